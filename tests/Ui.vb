<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the screens as a user would: clicks, dialogs answered, messages pumped.</summary>
Friend Module Ui

    ''' <summary>
    ''' Pumps in roughly 5 ms steps and checks until after each pass. It returns once until holds,
    ''' throws TimeoutException after ms (5000 by default), and without a condition pumps the whole
    ''' time.
    ''' </summary>
    Friend Sub Pump(Optional ByVal until As Func(Of Boolean) = Nothing, Optional ByVal ms As Integer = 5000)
        Dim fim = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            If until IsNot Nothing AndAlso until() Then Return
            Threading.Thread.Sleep(5)
        Loop While DateTime.Now < fim
        If until IsNot Nothing Then Throw New TimeoutException()
    End Sub

    Friend Function Find(Of T As Control)(ByVal root As Control, ByVal name As String) As T
        ' Searches all descendants, and Single throws unless exactly one control has the name.
        Return CType(root.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>A left click at a point of the control (its centre by default).</summary>
    Friend Sub Click(ByVal control As Control, Optional ByVal at As Point? = Nothing)
        ' The centre uses integer division, so a 101 by 30 control is clicked at (50, 15).
        Dim p = If(at, New Point(control.Width \ 2, control.Height \ 2))
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)
        ' The protected handlers are raised by reflection in a click's order. OnClick takes plain
        ' EventArgs, and the loop stops if a handler disposed the control.
        For Each evento In {"OnMouseDown", "OnClick", "OnMouseClick", "OnMouseUp"}
            If control.IsDisposed Then Exit For
            Dim metodo = GetType(Control).GetMethod(evento, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            metodo.Invoke(control, {If(evento = "OnClick", CType(EventArgs.Empty, Object), args)})
        Next
    End Sub

    Friend Sub ClickCell(ByVal grid As DataGridView, ByVal column As String, ByVal row As Integer)
        Dim r = grid.GetCellDisplayRectangle(grid.Columns(column).Index, row, False)
        Click(grid, New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
    End Sub

    ''' <summary>When a form of type T opens (a modal box, the newest if several are), act runs on it once.</summary>
    Friend Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        ' Declared first so the lambda can remove itself. It runs at each idle until a visible
        ' modal T appears, and is removed before act so act runs once. Register it before the step
        ' that opens the box.
        Dim handler As EventHandler = Nothing
        handler = Sub(s, e)
                      Dim f = Application.OpenForms.OfType(Of T).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
                      If f Is Nothing Then Return
                      RemoveHandler Application.Idle, handler
                      act(f)
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    Friend Sub Press(ByVal form As Form, ByVal button As String)
        Find(Of Button)(form, button).PerformClick()
    End Sub
End Module

''' <summary>The highlights screen filled by PopulateForm on temporary databases, shown in a window.</summary>
Friend Class Ecra
    Implements IDisposable

    ''' <summary>
    ''' Each screen gets fresh databases, and Alteracoes counts calls of the callback given to
    ''' PopulateForm.
    ''' </summary>
    Public ReadOnly Ident As String = "Data Source=" & IO.Path.GetTempFileName()
    Public ReadOnly Imagens As String = "Data Source=" & IO.Path.GetTempFileName()
    Public Menu As MenuDestaques
    Public ReadOnly Janela As New Form With {.ClientSize = New Size(992, 562)}
    Public Alteracoes As Integer

    Public Sub Abre()
        Menu = New MenuDestaques
        Janela.Controls.Add(Menu)
        Menu.PopulateForm(2026, "P", Color.Blue, Color.Navy, New Destaques.Styler With {.BtGravar = "Gravar"}, Ident, Imagens, "u", Sub() Alteracoes += 1)
        Janela.Show()
        Pump(Function() Editor(1) IsNot Nothing AndAlso Editor(2) IsNot Nothing)
    End Sub

    Public Function Modelo() As MenuDestaquesVM
        Return New MenuDestaquesVM(2026, "P", Color.Blue, Color.Navy, Imagens, Ident, "")
    End Function

    ''' <summary>The RadEditor of the section's current frame, once its page has loaded.</summary>
    Public Function Editor(ByVal seccao As Integer) As TextBox
        Dim box = Find(Of Control)(Menu, "APB_contentorMensagem" & seccao)
        ' Returns Nothing until the frame's page has controls; the editor sits two levels down.
        Return If(box.Controls.Count = 0, Nothing, CType(box.Controls(0).Controls(0), TextBox))
    End Function

    ''' <summary>Waits for the section's editor frame to be swapped and loaded.</summary>
    Public Sub NovoEditor(ByVal seccao As Integer, ByVal antigo As TextBox)
        ' Waits for a loaded editor other than antigo, so Nothing waits only for a load.
        Pump(Function() Editor(seccao) IsNot Nothing AndAlso Editor(seccao) IsNot antigo)
    End Sub

    Public Function Grelha(ByVal seccao As Integer) As DataGridView
        Return Find(Of DataGridView)(Menu, "DGVSeccao" & seccao)
    End Function

    Public Function Linhas(ByVal seccao As Integer) As String()
        ' Column 1's text, plus " *" where column 0 is true.
        Return Grelha(seccao).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & If(CBool(r.Cells(0).Value), " *", "")).ToArray()
    End Function

    Public Function Controlo(Of T As Control)(ByVal name As String) As T
        Return Find(Of T)(Menu, name)
    End Function

    ''' <summary>Criar Destaque, a title and a message typed, saved; the activation question answered.</summary>
    Public Sub Cria(ByVal seccao As Integer, ByVal titulo As String, ByVal mensagem As String, ByVal ativar As Boolean)
        Dim antigo = Editor(seccao)
        Click(Controlo(Of LinkLabel)("btNovoDestaque" & seccao))
        NovoEditor(seccao, antigo)
        Controlo(Of TextBox)("TxtTituloSec" & seccao).Text = titulo
        Editor(seccao).Text = mensagem
        Grava(seccao, If(ativar, "BtSim", "BtNao"))
    End Sub

    Public Sub Grava(ByVal seccao As Integer, Optional ByVal resposta As String = "BtNao")
        Dim antigo = Editor(seccao)
        ' The answer is registered before the click because saving asks in a modal box. The wait
        ' after the click catches the frame swap.
        OnDialog(Of MyYesOrNoMessageBox)(Sub(f) Press(f, resposta))
        Controlo(Of Button)("btGravar" & seccao).PerformClick()
        NovoEditor(seccao, antigo)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Janela.Dispose()
    End Sub
End Class

''' <summary>What the program hands to the desktop's opener: a stand-in xdg-open first on PATH records it.</summary>
Friend Module Abridor
    Private ReadOnly pasta As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "abridor" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly registo As String = IO.Path.Combine(pasta, "aberto.txt")

    Friend Function Abertos(ByVal act As Action) As String()
        ' The script appends its first argument to the log, and its folder goes first on PATH so
        ' it is found first.
        IO.File.WriteAllText(IO.Path.Combine(pasta, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & registo & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(pasta, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", pasta & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Deleting the log keeps only what act opens. Waiting for a final newline avoids reading a
        ' half-written line.
        IO.File.Delete(registo)
        act()
        Pump(Function() IO.File.Exists(registo) AndAlso IO.File.ReadAllText(registo).EndsWith(vbLf))
        Return IO.File.ReadAllLines(registo)
    End Function
End Module
