''' <summary>
''' Asks for a section's name and hands the typed name to AlterouNomeSeccao.
''' </summary>
Public Class JNomeSeccao
    Inherits GalmelioMais.Core.Web.FormBase

    Public Event AlterouNomeSeccao(ByVal nome As String)

    Private Sub btGravar_Click(sender As System.Object, e As System.EventArgs) Handles btGravar.Click
        RaiseEvent AlterouNomeSeccao(txtNome.Text)
        Me.Close()
    End Sub
End Class
