Public Class MyOwnMessageBox
    Inherits GalmelioMais.Core.Web.FormBase


    Public Sub SetTitle(ByVal title As String)
        Me.Text = title
    End Sub

    Public Sub SetMessage(ByVal message As String)
        txtMsg.Text = message
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Closing by any route, not only the OK button, disposes the form once it has closed.
    ''' </summary>
    Private Sub MyOwnMessageBox_FormClosed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
End Class
