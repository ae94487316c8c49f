''' <summary>
''' The program's icons and images, files under Resources/Icons and Resources/Images beside the
''' program, named by each value's Description.
''' </summary>
Friend Module MyResources
    Friend Function GetIcon(ByVal icon As MyResourcesIcons) As Gizmox.WebGUI.Common.Resources.ResourceHandle
        Return New Gizmox.WebGUI.Common.Resources.ResourceHandle(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "Icons", GalmelioMais.Core.GetDescription(icon)))
    End Function

    Friend Function GetImage(ByVal image As MyResourcesImages) As Gizmox.WebGUI.Common.Resources.ResourceHandle
        Return New Gizmox.WebGUI.Common.Resources.ResourceHandle(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Resources", "Images", GalmelioMais.Core.GetDescription(image)))
    End Function
End Module

''' <summary>
''' The image stored under key in the images database, as a resource for a picture box.
''' </summary>
Public Class DBFileResourceHandler
    Inherits Gizmox.WebGUI.Common.Resources.ResourceHandle

    Private ReadOnly key As String
    Private ReadOnly cnnImagens As String

    Public Sub New(ByVal key As String, ByVal cnnImagens As String)
        Me.key = key
        Me.cnnImagens = cnnImagens
    End Sub

    Protected Overrides Function GetBytes() As Byte()
        Return New Persistence.FicheirosDB(cnnImagens).Get(key)
    End Function
End Class
