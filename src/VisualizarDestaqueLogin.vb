''' <summary>
''' Fills a login footer view from a LoginFooter model: two highlight blocks each show a section
''' name, title and HTML message, and the view and footer panel take the model's colours. Text
''' colour depends on the browser named in the current HTTP request, so PopulateForm needs an active
''' request. The logo shows an embedded image and opens a web page when clicked.
''' </summary>
Public Class VisualizarDestaqueLogin

    Public Sub PopulateForm(ByVal p As MenuDestaquesVM.LoginFooter)

        LblNomeSec1.Text = p.destaque1.NomeSeccao
        LblNomeSec2.Text = p.destaque2.NomeSeccao
        LblTitulo1.Text = p.destaque1.Titulo
        LblTitulo2.Text = p.destaque2.Titulo

        ' Only a browser reported exactly as "IE" gets black text; otherwise labels keep their
        ' designer colours and messages are white.
        If System.Web.HttpContext.Current.Request.Browser.Browser = "IE" Then
            LblNomeSec1.ForeColor = Drawing.Color.Black
            LblNomeSec2.ForeColor = Drawing.Color.Black
            LblTitulo1.ForeColor = Drawing.Color.Black
            LblTitulo2.ForeColor = Drawing.Color.Black
            ' Colour is set inside the span because the HTML box does not take label colours.
            HtmlBox1.Html = "<span  style=""font-size:11px; color:black; font-family:Arial"">" + p.destaque1.Mensagem + "</span>"
            HtmlBox2.Html = "<span style=""font-size:11px; color:black; font-family:Arial"">" + p.destaque2.Mensagem + "</span>"
        Else
            HtmlBox1.Html = "<span  style=""font-size:11px; color:white; font-family:Arial"">" + p.destaque1.Mensagem + "</span>"
            HtmlBox2.Html = "<span style=""font-size:11px; color:white; font-family:Arial"">" + p.destaque2.Mensagem + "</span>"
        End If

        Me.BackColor = p.corFundo
        PnlFooter.BackColor = p.corFooter
        PbLogoGalmelio.BackgroundImage = MyResources.GetImage(MyResourcesImages.LogoGalmelioSplash)
        Dim strMensagemRodapeLogin = "Galmelio +AZ - Sistemas de Informação© {0} - Todos os direitos reservados http:www.exemplo-software.example | geral@exemplo-software.example | +351 200 000 000"
        ' The {0} placeholder takes the server's current year, so the notice needs no yearly edit.
        lblInfoGalmelio.Text = String.Format(strMensagemRodapeLogin, DateTime.Now.Year)
    End Sub
    Private Sub PbLogoGalmelio_Click(sender As Object, e As EventArgs) Handles PbLogoGalmelio.Click
        Gizmox.WebGUI.Forms.Link.Open("http://www.exemplo-software.example/")
    End Sub

End Class
