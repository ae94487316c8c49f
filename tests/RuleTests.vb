Imports CyvaTec.Destaques
Imports GalmelioMais.Core.Extensions

''' <summary>The rules the jobs rest on, grouped by part.</summary>
Public Class MenuDestaquesVMTests

    ''' <summary>
    ''' Each GetTempFileName call makes a new empty file, so every model starts over empty
    ''' databases. The fifth argument is the image database and the sixth, ident, holds the
    ''' highlights, in the same order Ecra.Modelo uses.
    ''' </summary>
    Private Shared Function Modelo(ByVal ident As String) As MenuDestaquesVM
        Return New MenuDestaquesVM(7, "P", Color.Blue, Color.Navy, "Data Source=" & IO.Path.GetTempFileName(), ident, "u")
    End Function

    <Fact>
    Public Sub GeraChaveJoinsProgrammeAndYear()
        ' The key is the name, then the fixed word, then the number, joined by '#'. So 7 and "P"
        ' give "P#Destaques#7".
        Assert.Equal("P#Destaques#7", MenuDestaquesVM.GeraChave(7, "P"))
    End Sub

    <Fact>
    Public Sub CriarDestaquePutsSection1AndAnyOtherNumberInTheirListsInactive()
        ' Section 1 goes to the first list, while 2 and 5 both go to the second, so any number but
        ' 1 counts as section 2. Creation order is kept and new items are expected to start
        ' inactive.
        Dim vm = Modelo("Data Source=" & IO.Path.GetTempFileName())
        vm.CriarDestaque("S1", "a", "m", 1)
        vm.CriarDestaque("S2", "b", "m", 2)
        vm.CriarDestaque("S2", "c", "m", 5)
        Assert.Equal({"a"}, vm.DaListaDestaquesSeccao1().Select(Function(d) d.Titulo))
        Assert.Equal({"b", "c"}, vm.DaListaDestaquesSeccao2().Select(Function(d) d.Titulo))
        Assert.All(vm.GetDestaques().LDestaques2, Sub(d) Assert.False(d.Ativo))
    End Sub

    <Fact>
    Public Sub DaDestaqueAtivoGivesACopyOrABlankInactiveOne()
        Dim vm = Modelo("Data Source=" & IO.Path.GetTempFileName())
        ' Setting Ativo on the returned item must change the stored one, so CriarDestaque is
        ' expected to return the object the list keeps.
        vm.CriarDestaque("S1", "a", "m", 1).Ativo = True
        Dim copia = vm.DaDestaqueAtivo1()
        ' Renaming the result must leave the stored title "a", so DaDestaqueAtivo1 is expected to
        ' give a copy.
        copia.Titulo = "mudado"
        Assert.Equal("a", vm.DaListaDestaquesSeccao1().Single().Titulo)
        ' Section 2 has no active item, so a blank inactive one with empty strings comes back
        ' instead of Nothing.
        Dim vazio = vm.DaDestaqueAtivo2()
        Assert.Equal({"", "", ""}, {vazio.NomeSeccao, vazio.Titulo, vazio.Mensagem})
        Assert.False(vazio.Ativo)
    End Sub

    <Fact>
    Public Sub DesativaClearsOnlyItsSection()
        Dim vm = Modelo("Data Source=" & IO.Path.GetTempFileName())
        vm.CriarDestaque("S1", "a", "m", 1).Ativo = True
        vm.CriarDestaque("S2", "b", "m", 2).Ativo = True
        ' Deactivating section 1 must leave section 2's active item as it was.
        vm.DesativaDestaque1()
        Assert.False(vm.DaListaDestaquesSeccao1().Single().Ativo)
        Assert.True(vm.DaListaDestaquesSeccao2().Single().Ativo)
    End Sub

    <Fact>
    Public Sub MostraMensagemLoginReadsWhatASaveWrote()
        ' The model, the direct save and the login read share one connection string, so the read
        ' finds this save. The login call gets another fresh image database and other colours.
        Dim ident = "Data Source=" & IO.Path.GetTempFileName()
        Dim vm = Modelo(ident)
        vm.SetNomeSeccao2("S2")
        vm.CriarDestaque("S2", "b", "msg", 2).Ativo = True
        Call New NewModelPersistence(ident).SerializeModel(vm.GetDestaques(), vm.DaKeyDestaques())
        Dim login = MenuDestaquesVM.MostraMensagemLogin(7, "P", Color.Red, Color.Green, "Data Source=" & IO.Path.GetTempFileName(), ident)
        ' Only section 2 had an active item, so it comes back filled and section 1 blank, and the
        ' colours are returned as given.
        Assert.Equal({"S2", "b", "msg"}, {login.destaque2.NomeSeccao, login.destaque2.Titulo, login.destaque2.Mensagem})
        Assert.Equal("", login.destaque1.Titulo)
        Assert.Equal({Color.Red, Color.Green}, {login.corFundo, login.corFooter})
        Assert.Equal("P#Destaques#7", login.Key)
    End Sub
End Class

Public Class PersistenceTests

    <Fact>
    Public Sub ModelsAreKeptPerKey()
        Dim p As New NewModelPersistence("Data Source=" & IO.Path.GetTempFileName())
        Assert.Null(p.DeSerializeModel(Of SeccaoDeDestaquesDaAplicacao)("k1"))
        p.SerializeModel(New SeccaoDeDestaquesDaAplicacao(1, "A") With {.seccao1 = "um"}, "k1")
        ' A second save under "k1" replaces the first, and "k2" is kept apart, so each key holds
        ' its latest model.
        p.SerializeModel(New SeccaoDeDestaquesDaAplicacao(1, "A") With {.seccao1 = "dois"}, "k1")
        p.SerializeModel(New SeccaoDeDestaquesDaAplicacao(1, "A") With {.seccao1 = "outra"}, "k2")
        Assert.Equal("dois", p.DeSerializeModel(Of SeccaoDeDestaquesDaAplicacao)("k1").seccao1)
        Assert.Equal("outra", p.DeSerializeModel(Of SeccaoDeDestaquesDaAplicacao)("k2").seccao1)
    End Sub

    <Fact>
    Public Sub ImagesAreStoredReplacedReadCheckedAndDeleted()
        Dim f As New Persistence.FicheirosDB("Data Source=" & IO.Path.GetTempFileName())
        Dim ficheiro = IO.Path.GetTempFileName()
        Assert.False(f.VerificaSeTemImagem("k"))
        Assert.Null(f.Get("k"))
        IO.File.WriteAllBytes(ficheiro, {1, 2})
        f.SendFileToSaveToDB(ficheiro, "k")
        ' The file is read when saved, so saving again under "k" replaces {1, 2} with {3, 4, 5}.
        IO.File.WriteAllBytes(ficheiro, {3, 4, 5})
        f.SendFileToSaveToDB(ficheiro, "k")
        Assert.Equal(New Byte() {3, 4, 5}, f.Get("k"))
        Assert.True(f.VerificaSeTemImagem("k"))
        Assert.False(f.VerificaSeTemImagem("outra"))
        f.ApagarImagem("k")
        Assert.False(f.VerificaSeTemImagem("k"))
    End Sub
End Class

Public Class MenuDestaquesTests

    ''' <summary>
    ''' One trailing break tag is stripped in any letter case: "a&lt;br&gt;&lt;br&gt;" keeps one,
    ''' and a break inside the text stays.
    ''' </summary>
    <Theory>
    <InlineData("Olá<BR>", "Olá")>
    <InlineData("a<br><br>", "a<br>")>
    <InlineData("a<br>b", "a<br>b")>
    Public Sub GravarStripsOneTrailingBreak(ByVal escrito As String, ByVal gravado As String)
        Using e As New Ecra
            e.Abre()
            e.Cria(2, "t", escrito, False)
            Assert.Equal(gravado, e.Modelo().DaListaDestaquesSeccao2().Single().Mensagem)
        End Using
    End Sub

    <Fact>
    Public Sub CriarDestaqueAfterAnEditCreatesANewOne()
        Using e As New Ecra
            e.Abre()
            e.Cria(1, "a", "m", False)
            ' Clicking the row loads the saved item and swaps the editor frame; the old editor is
            ' kept to wait for the new one.
            Dim antigo = e.Editor(1)
            ClickCell(e.Grelha(1), "Destaque1", 0)
            e.NovoEditor(1, antigo)
            ' Creating after that edit must add a second item, not overwrite "a". The grid shows
            ' titles after " - ", with no " *" since neither is active.
            e.Cria(1, "b", "n", False)
            Assert.Equal({" - a", " - b"}, e.Linhas(1))
            Assert.Equal({"m", "n"}, e.Modelo().DaListaDestaquesSeccao1().Select(Function(d) d.Mensagem))
        End Using
    End Sub
End Class

Public Class EditorTests

    ''' <summary>Raises the frame's event as the page's script would, with any attributes.</summary>
    Private Class Caixa
        Inherits EditorAspxBox
        Implements Gizmox.WebGUI.Common.Interfaces.IEvent

        ''' <summary>
        ''' Holds the attributes of the last Dispara; Item reads here, so an unset name throws
        ''' KeyNotFoundException.
        ''' </summary>
        Private valores As Dictionary(Of String, String)

        Public Sub Dispara(ByVal caixaAtiva As String, ByVal texto As String)
            valores = New Dictionary(Of String, String) From {{"CaixaAtiva", caixaAtiva}, {"messagetext", texto}}
            ' Passes itself to FireEvent as the event, so handlers read type "message" and the
            ' attributes through Item.
            FireEvent(Me)
        End Sub

        Public ReadOnly Property Type As String Implements Gizmox.WebGUI.Common.Interfaces.IEvent.Type
            Get
                Return "message"
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As String Implements Gizmox.WebGUI.Common.Interfaces.IEvent.Item
            Get
                Return valores(name)
            End Get
        End Property
    End Class

    <Fact>
    Public Sub EachPageReachesItsOwnSessionKeyAndMarksOnlyAnEnabledSection()
        Using e As New Ecra
            e.Abre()
            Dim sessao = System.Web.HttpContext.Current.Session
            Click(e.Controlo(Of LinkLabel)("btNovoDestaque1"))
            e.NovoEditor(1, Nothing)
            e.Editor(1).Text = "um"
            e.Editor(2).Text = "dois"
            ' Each page's editor writes to its own session key, and only section 1, the one
            ' opened, gets a "Dirty" save button.
            Assert.Equal({"um", "dois"}, {sessao("Mensagem1"), sessao("Mensagem2")})
            Assert.Equal("Dirty", e.Controlo(Of Gizmox.WebGUI.Forms.Button)("btGravar1").CustomTemplate)
            Assert.Equal("Gravar", e.Controlo(Of Gizmox.WebGUI.Forms.Button)("btGravar2").CustomTemplate)
            ' A box number no section has must change neither session value.
            Call New Caixa().Dispara("3", "tres")
            Assert.Equal({"um", "dois"}, {sessao("Mensagem1"), sessao("Mensagem2")})
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTheHighlightsInSessionThePageLoadsNothing()
        Using janela As New GalmelioMais.Core.Web.FormBase
            Dim sessao = System.Web.HttpContext.Current.Session
            ' With the highlights key removed, the page must show nothing and leave Mensagem1's
            ' earlier value alone.
            sessao.Remove(SESSION_KEYDestaques)
            sessao("Mensagem1") = "antes"
            Dim caixa As New EditorAspxBox With {.Path = "WebComponent/Mensagem1.aspx"}
            janela.Controls.Add(caixa)
            janela.Show()
            ' The page adds its controls only once loaded, so the test waits for them.
            Pump(Function() caixa.Controls.Count > 0)
            Assert.Equal("", caixa.Controls(0).Controls(0).Text)
            Assert.Equal("antes", sessao("Mensagem1"))
        End Using
    End Sub
End Class

Public Class UiExtensionsTests

    ''' <summary>
    ''' A one-column grid with rows "l1" to "lN"; novaLinha turns on the blank row for adding.
    ''' </summary>
    Private Shared Function Grelha(ByVal linhas As Integer, ByVal novaLinha As Boolean) As Gizmox.WebGUI.Forms.DataGridView
        Dim g As New Gizmox.WebGUI.Forms.DataGridView With {.AllowUserToAddRows = novaLinha}
        g.Columns.Add("c", "c")
        For i = 1 To linhas
            g.Rows.Add("l" & i)
        Next
        Return g
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub LastRowIsTheLastRealRow(ByVal novaLinha As Boolean)
        ' That blank row is last in Rows, so LastRow is expected to skip it and give "l2" either
        ' way.
        Dim g = Grelha(2, novaLinha)
        Assert.Equal("l2", g.LastRow().Cells(0).Value)
        Assert.IsType(Of Gizmox.WebGUI.Forms.DataGridViewRow)(g.LastRow())
    End Sub

    <Fact>
    Public Sub SkipCellClickSkipsHeadersAndEmptyGrids()
        Using janela As New Form
            Dim g = Grelha(1, False)
            janela.Controls.Add(g)
            janela.Show()
            ' Row -1 is the header. Once rows are cleared, even cell (0, 0) is skipped.
            g.CurrentCell = g(0, 0)
            Assert.False(g.SkipCellClick(New Gizmox.WebGUI.Forms.DataGridViewCellEventArgs(0, 0)))
            Assert.True(g.SkipCellClick(New Gizmox.WebGUI.Forms.DataGridViewCellEventArgs(0, -1)))
            g.Rows.Clear()
            Assert.True(g.SkipCellClick(New Gizmox.WebGUI.Forms.DataGridViewCellEventArgs(0, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub DisposeChildrenDisposesEveryChild()
        Dim pai As New Gizmox.WebGUI.Forms.Control
        Dim filhos = {New Gizmox.WebGUI.Forms.Control, New Gizmox.WebGUI.Forms.Control, New Gizmox.WebGUI.Forms.Control}
        pai.Controls.AddRange(filhos)
        ' A grandchild checks that disposal reaches nested controls and that the parent is left
        ' empty.
        filhos(0).Controls.Add(New Gizmox.WebGUI.Forms.Control)
        Dim neto = filhos(0).Controls(0)
        pai.DisposeChildren()
        Assert.All(filhos.Append(neto), Sub(c) Assert.True(c.IsDisposed))
        Assert.Empty(pai.Controls)
    End Sub

    <Fact>
    Public Sub IsBetweenIncludesBothBounds()
        ' Both bounds count: 1 and 3 are inside, 0 and 4 outside.
        Assert.Equal({False, True, True, True, False}, {0, 1, 2, 3, 4}.Select(Function(i) i.IsBetween(1, 3)))
    End Sub
End Class

Public Class MyMsgTests

    <Fact>
    Public Sub WarningsShowTheirDescription()
        Assert.Equal("Não selecionou a turma.", MyMsg.MyWarnings.NaoSelecionouATurma.GetDescription())
        Assert.Equal("Dados gravados com sucesso.", MyMsg.MyWarnings.DadosGravadosComSucesso.GetDescription())
    End Sub

    <Fact>
    Public Sub NoRunsItsOwnCallbackWithItsArgument()
        Dim recebido As New List(Of Object)
        ' The answer is set before YN, since YN shows a modal box that the idle handler answers
        ' no.
        OnDialog(Of MyYesOrNoMessageBox)(Sub(f) Press(f, "BtNao"))
        ' On no, only the no callback runs, with its own argument 2.
        MyMsg.YN("?", Sub(x) recebido.Add(("sim", x)), 1, Sub(x) recebido.Add(("nao", x)), 2)
        OnDialog(Of MyYesOrNoMessageBox)(Sub(f) Press(f, "BtNao"))
        MyMsg.YN("?", Sub() recebido.Add("sim"), Sub() recebido.Add("nao"))
        Assert.Equal(New Object() {("nao", CObj(2)), "nao"}, recebido)
    End Sub
End Class
