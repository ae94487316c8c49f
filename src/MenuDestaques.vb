' Manages two footer highlight sections, left and right. Each section has a grid of entries with a
' title and a message, and entries can be marked active; the control also manages a school image.
' PopulateForm must run first: it builds the persistence object and the view model, wires the
' dirty-state warnings, registers the control in session and fills both grids. Grid clicks load
' the row's Destaque, kept in the row Tag, into the title box and message field, then delete it,
' unlock editing, toggle activation or preview it. Changes to entries, activation or section names
' are persisted by SerializeModelAndRaiseOnChanged, reported through the onChanged callback, and
' followed by a grid rebuild.
Imports System.IO
Imports Gizmox.WebGUI.Forms
Imports GalmelioMais.Core.Data
Imports GalmelioMais.Core
Imports GalmelioMais.Core.Shared
Imports CyvaTec.Destaques

Public Class MenuDestaques
    Inherits GalmelioMais.Core.Web.UserControlBase
    Implements IDadosDestaques

    ''' <summary>
    ''' View model created in PopulateForm; it supplies section names, entry lists, active entries
    ''' and the storage key, so every handler depends on PopulateForm having run.
    ''' </summary>
    Private vm As MenuDestaquesVM
    ''' <summary>
    ''' Persistence object built from the identity connection string;
    ''' SerializeModelAndRaiseOnChanged writes the view model's entries through it.
    ''' </summary>
    Private mp As NewModelPersistence
    Public Event ApagaImagem(ByVal key As String)
    Private seccao1 As String
    Private seccao2 As String
    ''' <summary>
    ''' Message of the entry loaded by EditarDestaque1; Gravar1_Click falls back to it when the
    ''' session holds no "Mensagem1" value, and PreencheSeccao1 resets it to empty.
    ''' </summary>
    Private msg1 As String
    Private msg2 As String
    Private NomePrograma As String
    ''' <summary>
    ''' Mirrors whether the section's title box and save button are enabled; AtribuirEnables1 sets
    ''' it and PodeEditar1 exposes it.
    ''' </summary>
    Private editavel1 As Boolean
    Private editavel2 As Boolean
    ''' <summary>
    ''' Chooses what Gravar1_Click does: True updates the Destaque in the current grid row, False
    ''' creates a new one through the view model.
    ''' </summary>
    Private estaEditar1 As Boolean
    Private estaEditar2 As Boolean
    ''' <summary>
    ''' Flags the save button when the watched title box changes; it is switched off around
    ''' programmatic rewrites of that box and switched back on afterwards.
    ''' </summary>
    Public dirtyWarningSec1 As New WarningOnDirty
    Public dirtyWarningSec2 As New WarningOnDirty
    Private conImagens As String

    ''' <summary>
    ''' Reads back whatever PopulateForm stored under SESSION_KEYDestaques, which is this control,
    ''' cast to IDadosDestaques.
    ''' </summary>
    Private ReadOnly Property SessaoDados() As IDadosDestaques
        Get
            Return CType(Me.Session(SESSION_KEYDestaques), IDadosDestaques)
        End Get
    End Property

    Private _onChanged As Action

    Public Sub PopulateForm(ByVal anoletivo As Integer, ByVal programa As String, corFundo As Color, ByVal corFooter As Color, ByVal s As Destaques.Styler, ByVal cnnIdent As String, ByVal cnnImagens As String, ByVal user As String, ByVal onChanged As Action)

        ' The persistence object must exist before any save path runs, so it is created before
        ' anything else.
        mp = New NewModelPersistence(cnnIdent)

        conImagens = cnnImagens
        '''''''''''''''''''''''''''''''''''''''DEFINE FORMATO DOS ELEMENTOS'''''''''''''''''''''''''''''''''
        btAdicionaImg.CustomTemplate = s.BtNovoLogotipo
        btApagaImg.CustomTemplate = s.BtApagarLogotipo
        btGravar1.CustomTemplate = s.BtGravar
        btGravar2.CustomTemplate = s.BtGravar
        btPrevisualizar1.CustomTemplate = s.BtPrevisualizar
        btPrevisualizar2.CustomTemplate = s.BtPrevisualizar
        NomePrograma = programa

        ''''''''''''''''Ativa os avisos de alteração no contentor da pré-visualização da mensagem''''''''''''''' 
        dirtyWarningSec1.SetWarningControl(btGravar1)
        ' Only the title text box is watched for changes; message edits do not go through this
        ' warning.
        dirtyWarningSec1.SetControlsToHandlerWhenDirty(Me.TxtTituloSec1)
        dirtyWarningSec2.SetWarningControl(btGravar2)
        dirtyWarningSec2.SetControlsToHandlerWhenDirty(Me.TxtTituloSec2)
        ' Warnings stay off while the grids are filled, because filling rewrites the title box;
        ' they are enabled again at the end of the method.
        dirtyWarningSec1.SetWarningsToEnableTo(False)
        dirtyWarningSec2.SetWarningsToEnableTo(False)
        dirtyWarningSec1.SetOriginalWarningControlTemplate()
        dirtyWarningSec2.SetOriginalWarningControlTemplate()

        _onChanged = onChanged


        ' Registered in session before the view model and grids are built, so anything reading
        ' SessaoDados during filling already finds this instance.
        Me.Session(SESSION_KEYDestaques) = Me
        vm = New MenuDestaquesVM(anoletivo, programa, corFundo, corFooter, cnnImagens, cnnIdent, user)

        ''''''''''''''''''Define os nomes que constam nos label''''''''''
        GroupBoxDestaque1.Text = vm.DaNomeSeccao1 & " (Título da secção esquerda do rodapé)"
        GroupBoxDestaque2.Text = vm.DaNomeSeccao2 & " (Título da secção direita do rodapé)"
        PreencheSeccao1()
        PreencheSeccao2()
        MostraFoto()
        GalmelioMais.Core.Web.Style.Styler.ForceApply(Me)

        dirtyWarningSec1.SetWarningsToEnableTo(True)
        dirtyWarningSec2.SetWarningsToEnableTo(True)

        ' The same instance is also stored under "RefMenuDestaques" in the HTTP session.
        System.Web.HttpContext.Current.Session("RefMenuDestaques") = Me
    End Sub

    ''' <summary>
    ''' Builds the preview arguments from the view model's colours and section names plus the two
    ''' given entries, and opens the preview as a modal dialog; callers decide which entry fills
    ''' each side.
    ''' </summary>
    Private Sub ShowPreview(ByVal Destaque1 As Destaques.Destaque, ByVal Destaque2 As Destaques.Destaque)
        Dim preview As New JPreVisualizarDestaque
        Dim args As New JPreVisualizarDestaque.PreVisualizarHelper
        args.CorFundo = vm.CorGeralPreVisualizar
        args.CorFooter = vm.CorBarraPreVisualizar

        args.NomeSeccao1 = vm.DaNomeSeccao1
        args.NomeSeccao2 = vm.DaNomeSeccao2


        args.Titulo1 = Destaque1.Titulo
        args.Titulo2 = Destaque2.Titulo
        args.Mensagem1 = Destaque1.Mensagem
        args.Mensagem2 = Destaque2.Mensagem
        preview.PopulateForm(args)
        preview.ShowDialog()
    End Sub

    ''' <summary>
    ''' Both preview buttons show the same result: the two active entries with their title and
    ''' message replaced by what is currently being edited.
    ''' </summary>
    Private Sub Previsualizar1_Click(sender As System.Object, e As System.EventArgs) Handles btPrevisualizar1.Click
        Dim DestaquesTuple As Tuple(Of Destaque, Destaque) = GetDestaquesAtivosToPreview()
        ShowPreview(Destaque1:=DestaquesTuple.Item1, Destaque2:=DestaquesTuple.Item2)
    End Sub

    Private Sub Previsualizar2_Click(sender As System.Object, e As System.EventArgs) Handles btPrevisualizar2.Click
        Dim DestaquesTuple As Tuple(Of Destaque, Destaque) = GetDestaquesAtivosToPreview()
        ShowPreview(Destaque1:=DestaquesTuple.Item1, Destaque2:=DestaquesTuple.Item2)
    End Sub

    ''' <summary>
    ''' Takes the view model's active entry for each section and overwrites its Titulo and Mensagem
    ''' with the title boxes and the session editor values. A session value that is missing becomes
    ''' a single space.
    ''' </summary>
    Private Function GetDestaquesAtivosToPreview() As Tuple(Of Destaque, Destaque)
        Dim D1 As CyvaTec.Destaques.Destaque = vm.DaDestaqueAtivo1
        Dim D2 As CyvaTec.Destaques.Destaque = vm.DaDestaqueAtivo2
        Dim mensagemEditor1 As String = If(System.Web.HttpContext.Current.Session("Mensagem1") Is Nothing, " ", System.Web.HttpContext.Current.Session("Mensagem1").ToString)
        Dim mensagemEditor2 As String = If(System.Web.HttpContext.Current.Session("Mensagem2") Is Nothing, " ", System.Web.HttpContext.Current.Session("Mensagem2").ToString)


        D1.Titulo = TxtTituloSec1.Text
        D1.Mensagem = mensagemEditor1
        D2.Titulo = TxtTituloSec2.Text
        D2.Mensagem = mensagemEditor2

        Return System.Tuple.Create(Of Destaques.Destaque, Destaques.Destaque)(D1, D2)
    End Function

    ''' <summary>
    ''' Rebuilds section 1's grid from the view model. Each row shows Ativo and "NomeSeccao -
    ''' Titulo", e.g. "Avisos - Reunião", and carries its Destaque in Tag. It then clears the title
    ''' and message and locks editing.
    ''' </summary>
    Public Sub PreencheSeccao1()

        DGBtAtivar1.Image = MyResources.GetIcon(MyResourcesIcons.ativar)
        DGBtPreVisualizar1.Image = MyResources.GetIcon(MyResourcesIcons.previsualizar)
        DGBtApagar1.Image = MyResources.GetIcon(MyResourcesIcons.delete)
        ' Program "InovarALunos" uses a different delete icon.
        If NomePrograma = "InovarALunos" Then
            DGBtApagar1.Image = MyResources.GetIcon(MyResourcesIcons.deleteNovo)
        End If
        DGVSeccao1.Rows.Clear()

        For Each dest As Destaque In vm.DaListaDestaquesSeccao1
            DGVSeccao1.Rows.Add(dest.Ativo, dest.NomeSeccao & " - " & dest.Titulo)
            ' The row Tag is the only link between the grid and the model; every handler that uses
            ' CurrentRow reads the Destaque from here.
            DGVSeccao1.LastRow().Tag = dest
        Next
        TxtTituloSec1.Text = ""
        msg1 = ""

        AtribuirEnables1(False)

    End Sub


    Public Sub PreencheSeccao2()
        DGBtAtivar2.Image = MyResources.GetIcon(MyResourcesIcons.ativar)
        DGBtPrevisualizar2.Image = MyResources.GetIcon(MyResourcesIcons.previsualizar)
        DGBtApagar2.Image = MyResources.GetIcon(MyResourcesIcons.delete)
        If NomePrograma = "InovarALunos" Then
            DGBtApagar2.Image = MyResources.GetIcon(MyResourcesIcons.deleteNovo)
        End If
        DGVSeccao2.Clear()

        For Each dest2 As Destaque In vm.DaListaDestaquesSeccao2
            DGVSeccao2.Rows.Add(dest2.Ativo, dest2.NomeSeccao & " - " & dest2.Titulo)
            DGVSeccao2.LastRow().Tag = dest2
        Next

        TxtTituloSec2.Text = ""
        msg2 = ""
        AtribuirEnables2(False)

    End Sub

    ''' <summary>
    ''' Every accepted click first loads the clicked row into the editor, read-only. Editing is
    ''' unlocked only when the click lands on the title column (Destaque1); other columns delete,
    ''' toggle activation or preview.
    ''' </summary>
    Private Sub DGVSeccao1_CellClick(sender As Object, e As Gizmox.WebGUI.Forms.DataGridViewCellEventArgs) Handles DGVSeccao1.CellClick
        If DGVSeccao1.SkipCellClick(e) Then Return
        AtribuirEnables1(False)
        EditarDestaque1()

        If DGVSeccao1.Columns(e.ColumnIndex).Name = DGBtApagar1.Name Then
            ' Deletion runs only after the user confirms, through the ApagaDestaque1 callback.
            MyMsg.YN("Deseja apagar o destaque selecionado?", AddressOf ApagaDestaque1)

        ElseIf DGVSeccao1.Columns(e.ColumnIndex).Name = Destaque1.Name Then
            AtribuirEnables1(True)

        ElseIf DGVSeccao1.Columns(e.ColumnIndex).Name = DGBtAtivar1.Name Then
            AtivaDestaque1()

        ElseIf DGVSeccao1.Columns(e.ColumnIndex).Name = DGBtPreVisualizar1.Name Then
            Dim destaqueClicado As Destaque = TryCast(DGVSeccao1.Rows(e.RowIndex).Tag, Destaque)
            If destaqueClicado Is Nothing Then Return

            ' Previews the clicked entry on the left next to the currently active right-hand
            ' entry.
            ShowPreview(destaqueClicado, vm.DaDestaqueAtivo2)
        End If

    End Sub


    Private Sub DGVSeccao2_CellClick(sender As Object, e As Gizmox.WebGUI.Forms.DataGridViewCellEventArgs) Handles DGVSeccao2.CellClick
        If DGVSeccao2.SkipCellClick(e) Then Return
        AtribuirEnables2(False)
        EditarDestaque2()
        If DGVSeccao2.Columns(e.ColumnIndex).Name = DGBtApagar2.Name Then
            MyMsg.YN("Deseja apagar o destaque selecionado?", AddressOf ApagaDestaque2)
        ElseIf DGVSeccao2.Columns(e.ColumnIndex).Name = Destaque2.Name Then
            AtribuirEnables2(True)
        ElseIf DGVSeccao2.Columns(e.ColumnIndex).Name = DGBtAtivar2.Name Then
            AtivaDestaque2()
        ElseIf DGVSeccao2.Columns(e.ColumnIndex).Name = DGBtPrevisualizar2.Name Then
            Dim destaqueClicado As Destaque = TryCast(DGVSeccao2.Rows(e.RowIndex).Tag, Destaque)
            If destaqueClicado Is Nothing Then Return

            ' Mirror of section 1: the clicked entry goes on the right, next to the active
            ' left-hand entry.
            ShowPreview(vm.DaDestaqueAtivo1, destaqueClicado)
        End If
    End Sub

    Private Sub LblLinkNomeSeccao1_LinkClicked(sender As Object, e As Gizmox.WebGUI.Forms.LinkLabelLinkClickedEventArgs) Handles LblLinkNomeSeccao1.LinkClicked
        Dim jnome As New JNomeSeccao
        ' The rename dialog reports the new name through AlterouNomeSeccao, handled by
        ' AlteraNomeSeccao1.
        AddHandler jnome.AlterouNomeSeccao, AddressOf AlteraNomeSeccao1
        jnome.ShowDialog()
    End Sub

    Private Sub LblLinkNomeSeccao2_LinkClicked(sender As Object, e As Gizmox.WebGUI.Forms.LinkLabelLinkClickedEventArgs) Handles LblLinkNomeSeccao2.LinkClicked
        Dim jnome As New JNomeSeccao
        AddHandler jnome.AlterouNomeSeccao, AddressOf AlteraNomeSeccao2
        jnome.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the current row from the grid and the model, persists, then clears the title,
    ''' message and editor.
    ''' </summary>
    Private Sub ApagaDestaque1()
        Dim D1 As Destaque = CType(DGVSeccao1.CurrentRow.Tag, Destaque)

        DGVSeccao1.Rows.Remove(DGVSeccao1.CurrentRow)
        vm.ApagaDestaque1(D1)

        SerializeModelAndRaiseOnChanged()
        RaiseOnChanged()

        TxtTituloSec1.Text = ""
        msg1 = ""
        ' A fresh editor control replaces the old one so the cleared message is shown.
        RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
    End Sub


    Private Sub ApagaDestaque2()
        Dim D2 As Destaque = CType(DGVSeccao2.CurrentRow.Tag, Destaque)

        DGVSeccao2.Rows.Remove(DGVSeccao2.CurrentRow)
        vm.ApagaDestaque2(D2)

        SerializeModelAndRaiseOnChanged()
        RaiseOnChanged()

        TxtTituloSec2.Text = ""
        msg2 = ""
        RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)

    End Sub

    ''' <summary>
    ''' Loads the current row's title and message and marks the section as editing an existing
    ''' entry; editing itself stays locked unless the caller unlocks it.
    ''' </summary>
    Private Sub EditarDestaque1()
        Dim D1 As Destaque = CType(DGVSeccao1.CurrentRow.Tag, Destaque)

        TxtTituloSec1.Text = D1.Titulo
        msg1 = D1.Mensagem


        RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
        estaEditar1 = True

    End Sub

    ''' <summary>
    ''' Replaces the editor with a new EditorAspxBox that copies the old one's layout and path. The
    ''' old name gets a trailing space before removal, and the new control takes the name without
    ''' spaces, e.g. "APB_contentorMensagem1 " becomes "APB_contentorMensagem1". Because the
    ''' parameter is ByRef, the caller's field ends up pointing at the new control.
    ''' </summary>
    Private Sub RefreshEditor(ByRef original As EditorAspxBox, container As GroupBox)
        Dim P As New EditorAspxBox

        P.Anchor = original.Anchor
        P.Location = original.Location
        original.Name = original.Name & " "
        P.Name = original.Name.Replace(" ", "")
        P.Path = original.Path
        P.Size = original.Size
        P.TabIndex = original.TabIndex

        container.Controls.Remove(original)
        original.Dispose()
        container.Controls.Add(P)
        original = P

    End Sub

    Private Sub EditarDestaque2()

        Dim D2 As Destaque = CType(DGVSeccao2.CurrentRow.Tag, Destaque)
        TxtTituloSec2.Text = D2.Titulo
        msg2 = D2.Mensagem

        RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)


        estaEditar2 = True
    End Sub

    ''' <summary>
    ''' Strips one trailing "&lt;br&gt;" from the message, in any letter case, e.g. "Olá&lt;BR&gt;"
    ''' becomes "Olá". It then either updates the current row's entry or creates a section-1 entry,
    ''' persists, offers to activate an inactive entry, and rebuilds the editor and grid.
    ''' </summary>
    Private Sub Gravar1_Click(sender As System.Object, e As System.EventArgs) Handles btGravar1.Click
        dirtyWarningSec1.SetWarningsToEnableTo(False)
        If System.Web.HttpContext.Current.Session("Mensagem1") Is Nothing Then
            msg1 = ""
        End If
        Dim str, str1 As String

        ' The session value written under "Mensagem1" takes priority; msg1 is only the fallback,
        ' and it was set to empty above when the session value is missing.
        str = If(System.Web.HttpContext.Current.Session("Mensagem1"), msg1).ToString
        str1 = "<br>"
        If str.ToLower().EndsWith(str1) Then
            str = str.Substring(0, str.Length - str1.Length)
        End If
        Dim dest As Destaque
        If estaEditar1 Then
            dest = CType(DGVSeccao1.CurrentRow.Tag, Destaque)
            dest.Titulo = TxtTituloSec1.Text
            dest.Mensagem = str
        Else
            dest = vm.CriarDestaque(vm.DaNomeSeccao1, TxtTituloSec1.Text, str, 1)
        End If
        SerializeModelAndRaiseOnChanged()
        If dest.Ativo = False Then
            ' The answer is handled asynchronously by Ativa1, which receives dest as its argument.
            MyMsg.YN("Deseja ativar o destaque criado?", AddressOf Ativa1, dest)
        End If
        RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
        ' Repopulating clears the title and message and locks editing again.
        PreencheSeccao1()
        dirtyWarningSec1.SetWarningsToEnableTo(True)
    End Sub

    ''' <summary>
    ''' Same flow as Gravar1_Click, for the right-hand section, session key "Mensagem2" and section
    ''' number 2.
    ''' </summary>
    Private Sub Gravar2_Click(sender As System.Object, e As System.EventArgs) Handles btGravar2.Click
        dirtyWarningSec2.SetWarningsToEnableTo(False)
        If System.Web.HttpContext.Current.Session("Mensagem2") Is Nothing Then
            msg2 = ""
        End If
        Dim str, str1 As String
        Dim dest As Destaque

        str = If(System.Web.HttpContext.Current.Session("Mensagem2"), msg2).ToString
        str1 = "<br>"
        If str.ToLower().EndsWith(str1) Then
            str = str.Substring(0, str.Length - str1.Length)
        End If

        If estaEditar2 Then
            dest = CType(DGVSeccao2.CurrentRow.Tag, Destaque)
            dest.Titulo = TxtTituloSec2.Text
            dest.Mensagem = str
        Else
            dest = vm.CriarDestaque(vm.DaNomeSeccao2, TxtTituloSec2.Text, str, 2)
        End If
        SerializeModelAndRaiseOnChanged()
        If dest.Ativo = False Then
            MyMsg.YN("Deseja ativar o destaque criado?", AddressOf Ativa2, dest)
        End If
        RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)

        PreencheSeccao2()
        dirtyWarningSec2.SetWarningsToEnableTo(True)
    End Sub

    ''' <summary>
    ''' Confirmation callback after saving: calls vm.DesativaDestaque1 before marking the chosen
    ''' entry active, then persists and redraws.
    ''' </summary>
    Private Sub Ativa1(ByVal i As Object)
        dirtyWarningSec1.SetWarningsToEnableTo(False)

        Dim dest As Destaque = CType(i, Destaque)
        vm.DesativaDestaque1()
        dest.Ativo = True
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao1()
        dirtyWarningSec1.SetWarningsToEnableTo(True)
    End Sub

    Private Sub Ativa2(ByVal i As Object)
        dirtyWarningSec2.SetWarningsToEnableTo(False)
        Dim dest As Destaque = CType(i, Destaque)

        vm.DesativaDestaque2()
        dest.Ativo = True
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao2()
        dirtyWarningSec2.SetWarningsToEnableTo(True)
    End Sub

    ''' <summary>
    ''' Toggle for the activation column. Both branches call vm.DesativaDestaque1, and only an entry
    ''' that was inactive is then set Ativo.
    ''' </summary>
    Private Sub AtivaDestaque1()
        Dim dest As Destaque = CType(DGVSeccao1.CurrentRow.Tag, Destaque)
        If dest.Ativo Then
            vm.DesativaDestaque1()
        Else
            vm.DesativaDestaque1()
            dest.Ativo = True
        End If

        SerializeModelAndRaiseOnChanged()
        PreencheSeccao1()
    End Sub

    Private Sub AtivaDestaque2()
        Dim dest As Destaque = CType(DGVSeccao2.CurrentRow.Tag, Destaque)
        If dest.Ativo Then
            vm.DesativaDestaque2()
        Else
            vm.DesativaDestaque2()
            dest.Ativo = True
        End If
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao2()
    End Sub

    ''' <summary>
    ''' Keeps the enabled state of the title box and save button in step with editavel1, which
    ''' PodeEditar1 reports.
    ''' </summary>
    Private Sub AtribuirEnables1(ByVal state As Boolean)
        TxtTituloSec1.Enabled = state
        btGravar1.Enabled = state
        editavel1 = state
    End Sub

    Private Sub AtribuirEnables2(ByVal state As Boolean)
        TxtTituloSec2.Enabled = state
        btGravar2.Enabled = state
        editavel2 = state
    End Sub

    ''' <summary>
    ''' Starts a new entry: clears estaEditar1 so the next save creates rather than updates, unlocks
    ''' editing, and empties the title, message and editor.
    ''' </summary>
    Private Sub btNovoDestaque1_LinkClicked(sender As Object, e As Gizmox.WebGUI.Forms.LinkLabelLinkClickedEventArgs) Handles btNovoDestaque1.LinkClicked
        estaEditar1 = False
        AtribuirEnables1(True)
        If DGVSeccao1.RowCount >= 0 Then
            TxtTituloSec1.Text = ""
            msg1 = ""

            RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
            TxtTituloSec1.Focus()
        End If
    End Sub

    Private Sub btNovoDestaque2_LinkClicked(sender As Object, e As Gizmox.WebGUI.Forms.LinkLabelLinkClickedEventArgs) Handles btNovoDestaque2.LinkClicked
        estaEditar2 = False
        AtribuirEnables2(True)
        If DGVSeccao2.RowCount >= 0 Then
            TxtTituloSec2.Text = ""
            msg2 = ""
            RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)

            TxtTituloSec2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Exposes the loaded message through IDadosDestaques; the setter stores nothing.
    ''' </summary>
    Public Property Mensagem1() As String Implements IDadosDestaques.Mensagem1

        Get
            Return msg1
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property Mensagem2() As String Implements IDadosDestaques.Mensagem2

        Get
            Return msg2
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Reports whether section 1 is unlocked for editing.
    ''' </summary>
    Public Property PodeEditar1() As Boolean Implements IDadosDestaques.PodeEditar1

        Get
            Return editavel1
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property PodeEditar2() As Boolean Implements IDadosDestaques.PodeEditar2

        Get
            Return editavel2
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Only configures and opens the file picker; the upload is handled in OpenFileDialog1_FileOk.
    ''' </summary>
    Private Sub btAdicionaImg_Click(sender As System.Object, e As System.EventArgs) Handles btAdicionaImg.Click

        Me.Cursor = Cursors.WaitCursor
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "Ficheiros JPEG (*.jpg)|*.jpg" & "|Ficheiros GIF (*.gif)|*.gif" & "|Ficheiros PNG (*.png)|*.png" & "|Todos os Ficheiros (*.*)|*.*"

        OpenFileDialog1.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim Opn As OpenFileDialog = CType(sender, OpenFileDialog)
        Dim PathNovoFicheiro As String = Opn.FileName
        Dim nomeFicheiro As String = ""


        ' The file name comes from the first posted file handle, not from FileName.
        nomeFicheiro &= Path.GetFileName(CType(Opn.Files(0), Gizmox.WebGUI.Common.Resources.HttpPostedFileHandle).PostedFileName)

        ' The file is stored only when both the path and the posted name are non-empty; the logo
        ' is refreshed either way.
        If PathNovoFicheiro <> "" And nomeFicheiro <> "" Then
            Me.Cursor = Cursors.WaitCursor

            ' The file is saved under the same key used for the entries, which is also the key
            ' MostraFoto loads from.
            vm.SendFileToSaveToDB(PathNovoFicheiro, vm.DaKeyDestaques)
            RaiseOnChanged()

            Me.Cursor = Cursors.Default
        End If

        MostraFoto()


    End Sub

    ''' <summary>
    ''' Shows the stored image, served from the image connection by key, or a white placeholder when
    ''' the view model reports none.
    ''' </summary>
    Sub MostraFoto()
        If vm.VerificaSeTemImagemEscola Then
            logo.Image = New DBFileResourceHandler(vm.DaKeyDestaques, conImagens)
        Else
            logo.Image = MyResources.GetImage(MyResourcesImages.white)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the image through the view model, notifies listeners with the key through
    ''' ApagaImagem, and falls back to the placeholder.
    ''' </summary>
    Private Sub btApagaImg_Click(sender As System.Object, e As System.EventArgs) Handles btApagaImg.Click
        vm.ApagarImagem()
        RaiseEvent ApagaImagem(vm.DaKeyDestaques)
        MostraFoto()
    End Sub

    ''' <summary>
    ''' Applies a new section name to the group box caption, to each entry's NomeSeccao and to the
    ''' view model, then persists and redraws, so grid rows show the new prefix.
    ''' </summary>
    Private Sub AlteraNomeSeccao1(ByVal nome As String)
        seccao1 = nome
        GroupBoxDestaque1.Text = seccao1 & " (Título da secção esquerda do rodapé)"

        vm.DaListaDestaquesSeccao1.ForEach(Sub(d) d.NomeSeccao = seccao1)
        vm.SetNomeSeccao1(nome)

        SerializeModelAndRaiseOnChanged()
        PreencheSeccao1()
    End Sub

    Private Sub AlteraNomeSeccao2(ByVal nome As String)
        seccao2 = nome
        GroupBoxDestaque2.Text = seccao2 & " (Título da secção direita do rodapé)"

        vm.DaListaDestaquesSeccao2.ForEach(Sub(d) d.NomeSeccao = seccao2)
        vm.SetNomeSeccao2(nome)

        SerializeModelAndRaiseOnChanged()
        PreencheSeccao2()
    End Sub

    ''' <summary>
    ''' Writes all entries from vm.GetDestaques under DaKeyDestaques, then notifies the host; save,
    ''' delete, activation and rename paths all go through here.
    ''' </summary>
    Private Sub SerializeModelAndRaiseOnChanged()
        mp.SerializeModel(vm.GetDestaques(), vm.DaKeyDestaques)
        RaiseOnChanged()

    End Sub

    Private Sub RaiseOnChanged()
        ' The host callback is optional; it is skipped when PopulateForm received Nothing.
        If Not _onChanged Is Nothing Then _onChanged()
    End Sub

    Private Sub LinkLabelManual_LinkClicked(sender As Object, e As Gizmox.WebGUI.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelManual.LinkClicked
        ' Sends the manual PDF from the application's physical web path as a download named
        ' "Destaques.pdf".
        SendFile(Utils.GetPhysicalWebPath(Me) & "Manuais/Destaques.pdf", "Destaques.pdf", DownloadContentType.Pdf)
    End Sub

End Class
