' Stand-in for Gizmox.WebGUI.Common.Resources: resource handles stand for images that the web server
' would send; here a handle reads its bytes (a file beside the program, or what a derived class hands
' over) and converts to an Image where one is assigned.
Namespace Gizmox.WebGUI.Common.Resources

    Public Class ResourceHandle
        Private ReadOnly mstrFile As String

        Protected Sub New()
        End Sub

        Public Sub New(file As String)
            mstrFile = file
        End Sub

        Protected Overridable Function GetBytes() As Byte()
            Return IO.File.ReadAllBytes(mstrFile)
        End Function

        Public Shared Widening Operator CType(handle As ResourceHandle) As Image
            Return Image.FromStream(New IO.MemoryStream(handle.GetBytes()))
        End Operator
    End Class

    Public Class HttpPostedFileHandle
        Public Sub New(postedFileName As String)
            Me.PostedFileName = postedFileName
        End Sub
        Public ReadOnly Property PostedFileName As String
    End Class

End Namespace
