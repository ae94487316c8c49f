''' <summary>
''' Does the host's part: creates the highlights screen with the login page's footer under it, or
''' with the argument "default" the default login footer, and passes them the host's settings.
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        ' A missing anoLetivo setting reads as Nothing and CInt turns it into 0, while text that
        ' is not a whole number throws here before any window exists.
        Dim anoLetivo = CInt(ConfigurationManager.AppSettings("anoLetivo"))
        Dim programa = ConfigurationManager.AppSettings("programa")
        Dim utilizador = ConfigurationManager.AppSettings("utilizador")
        ' Both connection strings must be configured, since a missing entry makes
        ' ConnectionStrings give Nothing and reading ConnectionString from it throws.
        Dim cnnIdent = ConfigurationManager.ConnectionStrings("cnnIdent").ConnectionString
        Dim cnnImagens = ConfigurationManager.ConnectionStrings("cnnImagens").ConnectionString
        Dim corFundo = Color.SteelBlue
        Dim corFooter = Color.MidnightBlue
        Dim janela As New Form With {.Text = "CyvaTec", .ClientSize = New Size(992, 762)}

        ' Contains matches whole arguments exactly and with case, so only the argument default,
        ' and not Default or --default, picks the default footer.
        If args.Contains("default") Then
            Dim login As New CyvaTec.VisualizarLoginDefault
            login.PopulateForm(CyvaTec.MenuDestaquesVM.MostraMensagemLogin(anoLetivo, programa, corFundo, corFooter, cnnImagens, cnnIdent))
            janela.Controls.Add(login)
        Else
            Dim menu As New CyvaTec.MenuDestaques
            ' The footer starts at the menu's height as it is right after construction, so it sits
            ' directly under the menu.
            Dim rodape As New CyvaTec.VisualizarDestaqueLogin With {.Top = menu.Height}
            Dim imagem As New PictureBox With {.Left = rodape.Width, .Top = menu.Height, .Size = New Size(220, 100), .BorderStyle = BorderStyle.FixedSingle}
            ' One refresh serves three callers: the menu gets it in PopulateForm, deleting an
            ' image runs it, and startup runs it once. Each run rebuilds the footer and the image
            ' from the stored data.
            Dim mostraLogin As Action =
                Sub()
                    rodape.PopulateForm(CyvaTec.MenuDestaquesVM.MostraMensagemLogin(anoLetivo, programa, corFundo, corFooter, cnnImagens, cnnIdent))
                    Dim vm As New CyvaTec.MenuDestaquesVM(anoLetivo, programa, corFundo, corFooter, cnnImagens, cnnIdent, "")
                    imagem.Image = If(vm.VerificaSeTemImagemEscola(), vm.GetLogoInDb(), Nothing)
                End Sub
            Dim styler As New CyvaTec.Destaques.Styler With {.BtNovoLogotipo = "BtNovo", .BtApagarLogotipo = "BtApagar", .BtGravar = "BtGravar", .BtPrevisualizar = "BtPrevisualizar"}
            menu.PopulateForm(anoLetivo, programa, corFundo, corFooter, styler, cnnIdent, cnnImagens, utilizador, mostraLogin)
            ' The deleted image's key is ignored, because the refresh reloads everything.
            AddHandler menu.ApagaImagem, Sub(key) mostraLogin()
            ' This fills the footer and image box before the window is first shown.
            mostraLogin()
            janela.Controls.AddRange({menu, rodape, imagem})
        End If
        Application.Run(janela)
    End Sub

End Module
