Imports CyvaTec.Destaques

''' <summary>One test a job of the highlights screen and the login footers.</summary>
Public Class JobTests

    ''' <summary>
    ''' Stores a model for year 2026 and programme P in the identity database, with sections named
    ''' Avisos and Eventos, under the key GeraChave gives. Tests call it before Abre so the screen
    ''' loads this data.
    ''' </summary>
    Private Shared Sub Guarda(ByVal e As Ecra, ByVal seccao1 As Destaque(), ByVal seccao2 As Destaque())
        Dim modelo As New SeccaoDeDestaquesDaAplicacao(2026, "P") With {.seccao1 = "Avisos", .seccao2 = "Eventos"}
        modelo.LDestaques1.AddRange(seccao1)
        modelo.LDestaques2.AddRange(seccao2)
        Call New NewModelPersistence(e.Ident).SerializeModel(modelo, MenuDestaquesVM.GeraChave(2026, "P"))
    End Sub

    <Fact>
    Public Sub OpenListsTheStoredHighlights()
        Using e As New Ecra
            Guarda(e, {New Destaque("Avisos", "A1", "m1", False), New Destaque("Avisos", "A2", "m2", True)}, {New Destaque("Eventos", "E1", "m3", False)})
            e.Abre()
            ' Each row reads "section - title", and a trailing " *" marks the active highlight, so
            ' only A2 carries it.
            Assert.Equal({"Avisos - A1", "Avisos - A2 *"}, e.Linhas(1))
            Assert.Equal({"Eventos - E1"}, e.Linhas(2))
            Assert.StartsWith("Avisos (", e.Controlo(Of GroupBox)("GroupBoxDestaque1").Text)
            Assert.StartsWith("Eventos (", e.Controlo(Of GroupBox)("GroupBoxDestaque2").Text)
            ' With no image stored, the logo box is expected white at pixel (5,5), the same as
            ' after a deletion.
            Assert.Equal(Color.White.ToArgb(), CType(e.Controlo(Of PictureBox)("logo").Image, Bitmap).GetPixel(5, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub CreateWithAndWithoutActivating()
        Using e As New Ecra
            e.Abre()
            ' Cria takes the section, the title, the message and whether to activate. No model was
            ' stored, so the section name is empty and rows start with " - ".
            e.Cria(1, "Reunião", "Dia 20", True)
            e.Cria(1, "Férias", "Agosto", False)
            Assert.Equal({" - Reunião *", " - Férias"}, e.Linhas(1))
            Dim lista = e.Modelo().DaListaDestaquesSeccao1()
            Assert.Equal({"Reunião", "Férias"}, lista.Select(Function(d) d.Titulo))
            Assert.Equal({"Dia 20", "Agosto"}, lista.Select(Function(d) d.Mensagem))
            Assert.Equal({True, False}, lista.Select(Function(d) d.Ativo))
            ' After creating, the section's editor is expected empty.
            Assert.Equal("", e.Editor(1).Text)
            For seccao = 1 To 2
                ' Saved before the new frame has loaded: the session holds no message yet.
                System.Web.HttpContext.Current.Session.Remove("Mensagem" & seccao)
                ' A new highlight in each section gets only a title, so its message is saved as
                ' the empty string rather than Nothing.
                Click(e.Controlo(Of LinkLabel)("btNovoDestaque" & seccao))
                e.Controlo(Of TextBox)("TxtTituloSec" & seccao).Text = "Sem texto"
                e.Grava(seccao)
            Next
            ' The untitled-message highlight is appended last, after Reunião and Férias.
            Assert.Equal(" - Sem texto", e.Linhas(1).Last())
            Assert.Equal({""}, e.Modelo().DaListaDestaquesSeccao2().Select(Function(d) d.Mensagem))
        End Using
    End Sub

    <Fact>
    Public Sub EditLoadsAndSavesTheClickedHighlight()
        Using e As New Ecra
            Guarda(e, {}, {New Destaque("Eventos", "E1", "m1", True), New Destaque("Eventos", "E2", "m2", False)})
            e.Abre()
            ' The editor is read before the row click and passed to NovoEditor, so the editor read
            ' afterwards is the one the click loads the highlight into.
            Dim antigo = e.Editor(2)
            ' ClickCell takes the grid, the column name and the row index, and row 1 here is E2.
            ClickCell(e.Grelha(2), "Destaque2", 1)
            e.NovoEditor(2, antigo)
            Assert.Equal("E2", e.Controlo(Of TextBox)("TxtTituloSec2").Text)
            Assert.Equal("m2", e.Editor(2).Text)
            e.Controlo(Of TextBox)("TxtTituloSec2").Text = "E2b"
            e.Editor(2).Text = "novo"
            e.Grava(2)
            ' Saving an edited highlight replaces it in place, so E1 stays first and stays active.
            Assert.Equal({"Eventos - E1 *", "Eventos - E2b"}, e.Linhas(2))
            Assert.Equal({"m1", "novo"}, e.Modelo().DaListaDestaquesSeccao2().Select(Function(d) d.Mensagem))
        End Using
    End Sub

    ''' <summary>
    ''' Answering BtSim removes one of the two highlights, while BtNao keeps both. Either way the
    ''' last row is A2, because row 0 (A1) is the one asked about.
    ''' </summary>
    <Theory>
    <InlineData("BtSim", 1)>
    <InlineData("BtNao", 2)>
    Public Sub DeleteAsksFirst(ByVal resposta As String, ByVal ficam As Integer)
        Using e As New Ecra
            Guarda(e, {New Destaque("Avisos", "A1", "m1", False), New Destaque("Avisos", "A2", "m2", False)}, {})
            e.Abre()
            Dim pergunta As String = Nothing
            ' OnDialog registers what to do with the next dialog of that type before the click
            ' that opens it. The handler records the question and then answers it.
            OnDialog(Of MyYesOrNoMessageBox)(Sub(f)
                                                 pergunta = Find(Of TextBox)(f, "txtMsg").Text
                                                 Press(f, resposta)
                                             End Sub)
            ClickCell(e.Grelha(1), "DGBtApagar1", 0)
            Assert.Equal("Deseja apagar o destaque selecionado?", pergunta)
            Assert.Equal(ficam, e.Linhas(1).Length)
            Assert.Equal(ficam, e.Modelo().DaListaDestaquesSeccao1().Count)
            Assert.Equal("Avisos - A2", e.Linhas(1).Last())
        End Using
    End Sub

    <Fact>
    Public Sub ActivateMakesTheOnlyActiveOneAndTogglesOff()
        Using e As New Ecra
            Guarda(e, {New Destaque("Avisos", "A1", "m1", True), New Destaque("Avisos", "A2", "m2", False)}, {New Destaque("Eventos", "E1", "m3", True)})
            e.Abre()
            ' Activating A2 turns A1 off, so at most one highlight per section is active. A second
            ' click on A2 turns it off and leaves none active, and section 2 is untouched.
            ClickCell(e.Grelha(1), "DGBtAtivar1", 1)
            Assert.Equal({"Avisos - A1", "Avisos - A2 *"}, e.Linhas(1))
            ClickCell(e.Grelha(1), "DGBtAtivar1", 1)
            Assert.Equal({"Avisos - A1", "Avisos - A2"}, e.Linhas(1))
            Assert.Equal({False, False}, e.Modelo().DaListaDestaquesSeccao1().Select(Function(d) d.Ativo))
            Assert.Equal({"Eventos - E1 *"}, e.Linhas(2))
        End Using
    End Sub

    <Fact>
    Public Sub PreviewShowsBothSectionsWithTheEditedTexts()
        Using e As New Ecra
            Guarda(e, {New Destaque("Avisos", "A1", "m1", True)}, {New Destaque("Eventos", "E1", "m3", True), New Destaque("Eventos", "E2", "m4", False)})
            e.Abre()
            Dim antigo = e.Editor(1)
            ' Loading A1 and changing its title and message without saving lets the preview show
            ' the unsaved texts.
            ClickCell(e.Grelha(1), "Destaque1", 0)
            e.NovoEditor(1, antigo)
            e.Controlo(Of TextBox)("TxtTituloSec1").Text = "A1 editado"
            e.Editor(1).Text = "em curso"
            Dim textos As String() = Nothing
            OnDialog(Of JPreVisualizarDestaque)(Sub(f)
                                                    textos = {"LblNomeSec1", "LblTitulo1", "HtmlBox1", "LblNomeSec2", "LblTitulo2", "HtmlBox2"}.Select(Function(n) Find(Of Control)(f, n).Text).ToArray()
                                                    f.Close()
                                                End Sub)
            e.Controlo(Of Button)("btPrevisualizar1").PerformClick()
            ' The section 1 button previews section 1's edited texts and, for section 2, only its
            ' name, with empty title and message even though E1 is active.
            Assert.Equal({"Avisos", "A1 editado", "em curso", "Eventos", "", ""}, textos)
            OnDialog(Of JPreVisualizarDestaque)(Sub(f)
                                                    textos = {"LblTitulo1", "LblTitulo2", "HtmlBox2"}.Select(Function(n) Find(Of Control)(f, n).Text).ToArray()
                                                    f.Close()
                                                End Sub)
            ' A grid preview shows the clicked row of its own section even when it is inactive
            ' (E2), and section 1's saved A1 rather than the unsaved edit.
            ClickCell(e.Grelha(2), "DGBtPrevisualizar2", 1)
            Assert.Equal({"A1", "E2", "m4"}, textos)
        End Using
    End Sub

    <Fact>
    Public Sub RenameSectionRenamesGroupAndHighlights()
        Using e As New Ecra
            Guarda(e, {New Destaque("Avisos", "A1", "m1", True)}, {})
            e.Abre()
            OnDialog(Of JNomeSeccao)(Sub(f)
                                         Find(Of TextBox)(f, "txtNome").Text = "Notícias"
                                         Press(f, "btGravar")
                                     End Sub)
            ' Renaming through the dialog changes the group box caption, every row prefix, the
            ' model's section name and the NomeSeccao of each highlight in that section.
            Click(e.Controlo(Of LinkLabel)("LblLinkNomeSeccao1"))
            Assert.StartsWith("Notícias (", e.Controlo(Of GroupBox)("GroupBoxDestaque1").Text)
            Assert.Equal({"Notícias - A1 *"}, e.Linhas(1))
            Assert.Equal("Notícias", e.Modelo().DaNomeSeccao1())
            Assert.Equal("Notícias", e.Modelo().DaListaDestaquesSeccao1().Single().NomeSeccao)
        End Using
    End Sub

    <Fact>
    Public Sub ImageIsStoredShownAndDeleted()
        ' The .png suffix gives a path different from the empty file GetTempFileName creates, and
        ' Save writes the image there.
        Dim ficheiro = IO.Path.GetTempFileName() & ".png"
        Using imagem As New Bitmap(20, 10)
            ' A red fill lets the checks below tell this image apart from the white of no image.
            Graphics.FromImage(imagem).Clear(Color.Red)
            imagem.Save(ficheiro, Imaging.ImageFormat.Png)
        End Using
        Using e As New Ecra
            e.Abre()
            ' The file dialog is a Windows Forms form here, so the path is typed into its editable
            ' combo box and its Open button is pressed.
            OnDialog(Of Form)(Sub(f)
                                  f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ficheiro
                                  f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                              End Sub)
            e.Controlo(Of Button)("btAdicionaImg").PerformClick()
            Dim logo = e.Controlo(Of PictureBox)("logo")
            Assert.Equal(Color.Red.ToArgb(), CType(logo.Image, Bitmap).GetPixel(5, 5).ToArgb())
            Assert.True(e.Modelo().VerificaSeTemImagemEscola())
            Assert.Equal(Color.Red.ToArgb(), CType(e.Modelo().GetLogoInDb(), Bitmap).GetPixel(5, 5).ToArgb())
            Assert.Equal(1, e.Alteracoes)
            Dim apagada As String = Nothing
            ' The handler is added after the upload, so it records only the deletion's key, built
            ' from programme P and year 2026.
            AddHandler e.Menu.ApagaImagem, Sub(chave) apagada = chave
            e.Controlo(Of Button)("btApagaImg").PerformClick()
            Assert.Equal("P#Destaques#2026", apagada)
            Assert.False(e.Modelo().VerificaSeTemImagemEscola())
            ' The same logo box is reused after deletion and goes back to white.
            Assert.Equal(Color.White.ToArgb(), CType(logo.Image, Bitmap).GetPixel(5, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ManualIsHandedToTheUser()
        Using e As New Ecra
            e.Abre()
            ' Abridor.Abertos runs the click and returns the addresses handed to the opener. The
            ' manual is expected as the program folder plus Manuais/Destaques.pdf, and that file
            ' must exist.
            Dim abertos = Abridor.Abertos(Sub() Click(e.Controlo(Of LinkLabel)("LinkLabelManual")))
            Assert.Equal(GalmelioMais.Core.Utils.GetPhysicalWebPath(Nothing) & "Manuais/Destaques.pdf", abertos.Single())
            Assert.True(IO.File.Exists(abertos.Single()))
        End Using
    End Sub

    <Fact>
    Public Sub LoginFooterShowsTheActiveHighlights()
        Using e As New Ecra
            ' Only active highlights reach the login footer. The tags of A2's HTML message are
            ' stripped by the HtmlBox stub, which leaves "m2".
            Guarda(e, {New Destaque("Avisos", "A1", "m1", False), New Destaque("Avisos", "A2", "<b>m2</b>", True)}, {New Destaque("Eventos", "E1", "m3", False)})
            Using rodape As New VisualizarDestaqueLogin
                rodape.PopulateForm(MenuDestaquesVM.MostraMensagemLogin(2026, "P", Color.Blue, Color.Navy, e.Imagens, e.Ident))
                Dim texto = Function(n As String) Find(Of Control)(rodape, n).Text
                ' Section 2 has no active highlight, so its name, title and message all come out
                ' empty.
                Assert.Equal({"Avisos", "A2", "m2", "", "", ""}, {"LblNomeSec1", "LblTitulo1", "HtmlBox1", "LblNomeSec2", "LblTitulo2", "HtmlBox2"}.Select(texto))
                Assert.Contains("© " & DateTime.Now.Year & " ", texto("lblInfoGalmelio"))
                ' The footer takes its background from the first colour argument and the footer
                ' panel's from the second.
                Assert.Equal(Color.Blue, rodape.BackColor)
                Assert.Equal(Color.Navy, Find(Of Panel)(rodape, "PnlFooter").BackColor)
                Assert.Equal({"http://www.exemplo-software.example/"}, Abridor.Abertos(Sub() Click(Find(Of PictureBox)(rodape, "PbLogoGalmelio"))))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DefaultFooterShowsYearAndOpensTheCompany()
        Using e As New Ecra
            Dim rodape As New VisualizarLoginDefault
            ' The default footer is placed on a shown window before PopulateForm, so the panel
            ' bounds checked below are the laid-out ones: y 170, 690 by 30.
            e.Janela.Controls.Add(rodape)
            e.Janela.Show()
            rodape.PopulateForm(MenuDestaquesVM.MostraMensagemLogin(2026, "P", Color.Blue, Color.Navy, e.Imagens, e.Ident))
            Assert.Contains("© " & DateTime.Now.Year & " ", Find(Of Label)(rodape, "lbl_copyright").Text)
            Assert.Equal(Color.Navy, Find(Of Panel)(rodape, "PnlFooter").BackColor)
            Assert.Equal(New Rectangle(0, 170, 690, 30), Find(Of Panel)(rodape, "PnlFooter").Bounds)
            Assert.Equal({"http://www.empresa.example/"}, Abridor.Abertos(Sub() Click(Find(Of PictureBox)(rodape, "pb_logoGalmelio"))))
            ' The logo opens the address with a trailing slash, and LinkLabel6 opens it without
            ' one.
            Assert.Equal({"http://www.empresa.example"}, Abridor.Abertos(Sub() Click(Find(Of LinkLabel)(rodape, "LinkLabel6"))))
        End Using
    End Sub

    <Fact>
    Public Sub MessageBoxesShowTheirTextAndRunTheChosenCallback()
        Dim recebidos As New List(Of Object)
        OnDialog(Of MyYesOrNoMessageBox)(Sub(f)
                                             ' While the first question is open, a second YN is
                                             ' raised and answered first. Its callback therefore
                                             ' records 7 before the outer one records 42, and each
                                             ' callback receives the value passed as YN's third
                                             ' argument.
                                             OnDialog(Of MyYesOrNoMessageBox)(Sub(g) Press(g, "BtSim"))
                                             MyMsg.YN("Outra pergunta?", Sub(x) recebidos.Add(x), 7)
                                             Press(f, "BtSim")
                                         End Sub)
        MyMsg.YN("Pergunta?", Sub(x) recebidos.Add(x), 42)
        Assert.Equal(New Object() {7, 42}, recebidos)
        Dim textos As New List(Of String)
        OnDialog(Of MyOwnMessageBox)(Sub(f)
                                         textos.Add(Find(Of TextBox)(f, "txtMsg").Text)
                                         Press(f, "btnOK")
                                     End Sub)
        ' W fills the warning's placeholder with "3", which gives the text checked at the end.
        MyMsg.W(MyMsg.MyWarnings.ForamImportadosXRegistosComSucesso, "3")
        Dim inicio = DateTime.Now
        ' A Short legend closes itself. Pump processes messages until the legend is disposed, and
        ' 1900 to 4000 ms are allowed for it.
        MyMsg.L("Legenda", JLegenda.Time.Short)
        Dim legenda = Application.OpenForms.OfType(Of JLegenda).Single()
        textos.Add(Find(Of Label)(legenda, "lblLegenda").Text)
        Pump(Function() legenda.IsDisposed)
        Assert.InRange((DateTime.Now - inicio).TotalMilliseconds, 1900, 4000)
        ' Without a time the legend stays open until its label is clicked.
        MyMsg.L("Sem tempo")
        legenda = Application.OpenForms.OfType(Of JLegenda).Single()
        Click(Find(Of Label)(legenda, "lblLegenda"))
        Assert.True(legenda.IsDisposed)
        Assert.Equal({"Foram importados 3 registo(s) com sucesso.", "Legenda"}, textos)
    End Sub

    <Fact>
    Public Sub TypingMarksTheSectionAsChangedButFillingDoesNot()
        Using e As New Ecra
            Guarda(e, {New Destaque("Avisos", "A1", "m1", True)}, {})
            e.Abre()
            Dim gravar1 = e.Controlo(Of Gizmox.WebGUI.Forms.Button)("btGravar1")
            Dim gravar2 = e.Controlo(Of Gizmox.WebGUI.Forms.Button)("btGravar2")
            Dim antigo = e.Editor(1)
            ClickCell(e.Grelha(1), "Destaque1", 0)
            e.NovoEditor(1, antigo)
            ' Filling the fields from a clicked row leaves the save button at its Gravar template.
            Assert.Equal("Gravar", gravar1.CustomTemplate)
            Dim titulo = e.Controlo(Of TextBox)("TxtTituloSec1")
            ' Only a change in a focused control marks the section, so focusing first makes the
            ' typing count.
            titulo.Focus()
            titulo.Text = "A1b"
            Assert.NotEqual("Gravar", gravar1.CustomTemplate)
            ' Text set on section 2's editor without focus leaves btGravar2 unmarked.
            e.Editor(2).Text = "escrito sem poder editar"
            Assert.Equal("Gravar", gravar2.CustomTemplate)
        End Using
    End Sub

End Class
