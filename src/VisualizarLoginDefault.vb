Public Class VisualizarLoginDefault
    Inherits GalmelioMais.Core.Web.UserControlBase

    Public Sub PopulateForm(p As MenuDestaquesVM.LoginFooter)
        Me.BackColor = p.corFundo
        PnlFooter.BackColor = p.corFooter
        pb_logoGalmelio.BackgroundImage = MyResources.GetImage(MyResourcesImages.logoGalmelio)

        Dim copyright As String
        copyright = "Galmelio +AZ - Sistemas de Informação© {0} - Todos os direitos reservados"
        ' Replaces the designer's fixed 2015 text with the server clock's current year. Until
        ' PopulateForm runs, the label shows 2015.
        lbl_copyright.Text = String.Format(copyright, DateTime.Now.Year)
    End Sub

    Private Sub pb_logoGalmelio_Click(sender As Object, e As EventArgs) Handles pb_logoGalmelio.Click
        Gizmox.WebGUI.Forms.Link.Open("http://www.empresa.example/")

    End Sub

End Class
