' Stand-in for Telerik.Web.UI, the web editor controls that cannot be had here: the RadEditor is a
' multiline text box whose Content is its text.
Namespace Telerik.Web.UI

    Public Class RadEditor
        Inherits SWF.TextBox

        Public Sub New()
            Multiline = True
            ScrollBars = SWF.ScrollBars.Vertical
        End Sub

        Public Property Content As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    Public Class RadScriptManager
        Inherits ComponentModel.Component
    End Class

End Namespace
