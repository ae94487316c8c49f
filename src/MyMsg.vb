Imports Gizmox.WebGUI.Forms
Imports GalmelioMais.Core.Web
Imports System.ComponentModel
Imports GalmelioMais.Core.Extensions

''' <summary>
''' Shared helpers for warning boxes (W), self-closing legends (L) and yes/no boxes (YN). Overloads
''' without a title use "AVISO", and overloads without a size use W_WIDTH by W_HEIGHT.
''' </summary>
Class MyMsg

    ''' <summary>
    ''' Default box width used by every W and YN overload that takes no size; the full W and YN
    ''' overloads assign it to the box's Width before showing it.
    ''' </summary>
    Private Const W_WIDTH As Integer = 320
    ''' <summary>
    ''' Default box height, paired with W_WIDTH; for example, W("Texto") opens a 320 by 205 box
    ''' titled "AVISO".
    ''' </summary>
    Private Const W_HEIGHT As Integer = 205

    ''' <summary>
    ''' Each Description text is what the box shows for that value, read through GetDescription.
    ''' </summary>
    Friend Enum MyWarnings

        <Description("Não selecionou a turma.")>
        NaoSelecionouATurma

        <Description("Não selecionou o(a) aluno(a).")>
        NaoSelecionouOAluno

        <Description("Não existem registos para imprimir.")>
        NaoExistemRegistosParaImprimir

        <Description("Dados gravados com sucesso.")>
        DadosGravadosComSucesso

        ''' <summary>
        ''' Holds a {0} placeholder, so pass the count through the W overload that takes args.
        ''' </summary>
        <Description("Foram importados {0} registo(s) com sucesso.")>
        ForamImportadosXRegistosComSucesso

        <Description("Ainda não existe informação sobre o estágio deste(a) aluno(a).")>
        FaltaDeInformacaoSobreEstagioDoAluno

        ''' <summary>
        ''' Unlike the other members this text is a question, which fits the YN overload that takes
        ''' a MyWarnings and shows its description as the yes/no body.
        ''' </summary>
        <Description("Aplicar alterações em todas as turmas do mesmo nível?")>
        AplicarAlteracoesTurmasMesmoNivel

        <Description("Não selecionou o(a) docente.")>
        NaoSelecionouODocente

        <Description("Não selecionou a empresa.")>
        NaoSelecionouAEmpresa

        <Description("Não selecionou a disciplina.")>
        NaoSelecionouADisciplina
    End Enum

    Friend Shared Sub W(ByVal body As String, ByVal subject As String)
        ' Caller gives the title but no closed handler, so nothing runs after the box closes
        ' beyond the box's own behaviour.
        W(body, subject, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(ByVal body As String,
                        ByVal closed As Action)
        ' Keeps the default title and size while still letting the caller react to the box
        ' closing, for example to move focus once the warning is dismissed.
        W(body, "AVISO", closed, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(ByVal body As String)
        W(body, "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(ByVal body As String, ByVal width As Integer, ByVal height As Integer)
        ' Only the size changes; a longer body can be given a larger box without touching the
        ' title or close handling.
        W(body, "AVISO", Nothing, width, height)
    End Sub

    Friend Shared Sub W(ByVal body As MyWarnings)
        ' The description is shown as it is, with no String.Format call, so a member holding {0}
        ' shows the placeholder literally through this overload.
        W(body.GetDescription, "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    ''' <summary>
    ''' Args fill the placeholders of the description with String.Format. Too few args for a
    ''' placeholder makes String.Format throw.
    ''' </summary>
    Friend Shared Sub W(ByVal body As MyWarnings, ParamArray args As String())
        ' Example: W(MyWarnings.ForamImportadosXRegistosComSucesso, "12") shows "Foram importados
        ' 12 registo(s) com sucesso."; the args are Strings, so a numeric count must be converted
        ' first.
        W(String.Format(body.GetDescription, args), "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    ''' <summary>
    ''' Lines are joined with the separator, a line break by default. An empty sequence gives an
    ''' empty body.
    ''' </summary>
    Friend Shared Sub W(ByVal body As IEnumerable(Of String),
                        Optional ByVal separator As String = vbCrLf)
        ' Example: {"Falta o nome", "Falta a data"} with the default separator becomes two lines
        ' in one box; a separator such as ", " keeps them on one line.
        W(String.Join(separator, body), "AVISO", Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub W(ByVal body As String,
                              ByVal subject As String,
                              ByVal closed As Action)

        ' Fills in only the default size, so this and the shorter overloads all end in the
        ' five-argument W below.
        W(body, subject, closed, W_WIDTH, W_HEIGHT)

    End Sub

    ''' <summary>
    ''' The closed handler is attached before ShowDialog so it runs when this box closes.
    ''' </summary>
    Friend Shared Sub W(ByVal body As String,
                              ByVal subject As String,
                              ByVal closed As Action,
                              ByVal width As Integer,
                              ByVal height As Integer)

        ' A new box is created on each call, so handlers added here belong to this one box only
        ' and nothing is shared between calls.
        Dim msg As New MyOwnMessageBox()
        msg.SetMessage(body)
        msg.SetTitle(subject)
        ' Height and width are set after the text and title and before ShowDialog, so the box
        ' opens at the requested size.
        msg.Height = height
        msg.Width = width

        If closed IsNot Nothing Then
            ' The lambda takes no parameters and ignores the sender and event arguments of
            ' FormClosed, so any plain Action can be attached.
            AddHandler msg.FormClosed, Sub() closed.Invoke()
        End If
        ' Shown as a modal dialog, unlike L, which uses ShowPopup.
        msg.ShowDialog()

    End Sub

    Friend Shared Sub L(ByVal body As String)
        ' A plain legend gets Time.None as its lifetime and no closed handler.
        L(body, Nothing, JLegenda.Time.None)
    End Sub

    Friend Shared Sub L(ByVal body As String,
                        ByVal lifeTime As JLegenda.Time)
        ' The caller picks the lifetime; there is still no closed handler.
        L(body, Nothing, lifeTime)
    End Sub

    Friend Shared Sub L(ByVal body As IEnumerable(Of String),
                        Optional ByVal separator As String = vbCrLf)
        ' Lines are joined the same way as in the W overload that takes a sequence, then shown
        ' with Time.None as the lifetime.
        L(String.Join(separator, body), Nothing, JLegenda.Time.None)
    End Sub

    Friend Shared Sub L(ByVal body As IEnumerable(Of String),
                        ByVal closed As Action,
                        Optional ByVal separator As String = vbCrLf)
        ' Same joining as above, but the caller's closed handler is passed through to the full L.
        L(String.Join(separator, body), closed, JLegenda.Time.None)
    End Sub

    ''' <summary>
    ''' The closed handler is attached before SetMessage, because with a lifetime the timer can
    ''' close the form. The popup does not block, and it disposes itself when it closes.
    ''' </summary>
    Friend Shared Sub L(ByVal body As String,
                         ByVal closed As Action,
                         ByVal lifeTime As JLegenda.Time)

        ' A new JLegenda per call, so each legend holds its own handler and lifetime.
        Dim msg As New JLegenda()
        If closed IsNot Nothing Then
            AddHandler msg.FormClosed, Sub() closed.Invoke()
        End If
        ' The lifetime goes together with the text into SetMessage, and the popup is shown only
        ' afterwards.
        msg.SetMessage(body, lifeTime)
        msg.ShowPopup()
    End Sub

    ''' <summary>
    ''' Overloads taking a plain Action pass it straight to the box events. The overloads further
    ''' down take Action(Of Object) with an argument.
    ''' </summary>
    Friend Shared Sub YN(ByVal body As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action,
                         ByVal no As Action)

        ' Keeps the caller's showCloseButton and no action while filling in the default title and
        ' size.
        Call YN(body, "AVISO", showCloseButton, yes, no, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                         ByVal subject As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action)

        ' With no no action, choosing no runs no caller code; only yes has a handler.
        Call YN(body, subject, showCloseButton, yes, Nothing, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                             ByVal showCloseButton As Boolean,
                             ByVal yes As Action)

        ' Only the yes action reaches the box; Nothing goes in place of a no action.
        Call YN(body, "AVISO", False, yes, Nothing, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                             ByVal subject As String,
                             ByVal yes As Action)

        ' The caller's title is kept, and showCloseButton is False.
        Call YN(body, subject, False, yes, Nothing, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                             ByVal subject As String,
                             ByVal yes As Action,
                             ByVal no As Action)

        ' Both actions are passed on, with the default size.
        Call YN(body, subject, False, yes, no, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                             ByVal subject As String,
                             ByVal yes As Action,
                             ByVal no As Action,
                             ByVal width As Integer,
                             ByVal height As Integer)

        ' Lets the caller size a two-action box while showCloseButton stays False.
        Call YN(body, subject, False, yes, no, width, height)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                         ByVal yes As Action,
                         ByVal no As Action)

        ' The most common two-action form: default title, default size, and both buttons wired.
        Call YN(body, "AVISO", False, yes, no, W_WIDTH, W_HEIGHT)

    End Sub


    Friend Shared Sub YN(ByVal body As String,
                         ByVal yes As Action)
        ' Only yes is wired, so choosing no runs no caller code.
        Call YN(body, "AVISO", False, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub


    Friend Shared Sub YN(ByVal body As String,
                         ByVal yes As Action,
                         ByVal width As Integer,
                         ByVal height As Integer)
        ' A custom size with only a yes action.
        Call YN(body, "AVISO", False, yes, Nothing, width, height)
    End Sub

    Friend Shared Sub YN(ByVal body As MyWarnings,
                         ByVal yes As Action)
        ' The description of the enum member becomes the body; it is not run through
        ' String.Format, so it suits members without placeholders, such as
        ' AplicarAlteracoesTurmasMesmoNivel.
        Call YN(body.GetDescription, "AVISO", False, yes, Nothing, W_WIDTH, W_HEIGHT)
    End Sub

    Friend Shared Sub YN(ByVal body As String,
                         ByVal subject As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action,
                         ByVal no As Action)

        ' Differs from the overload at 244's caller only in filling in the default size before the
        ' full call.
        Call YN(body, subject, showCloseButton, yes, no, W_WIDTH, W_HEIGHT)

    End Sub

    ''' <summary>
    ''' A button whose action is Nothing gets no handler.
    ''' </summary>
    Friend Shared Sub YN(ByVal body As String,
                         ByVal subject As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action,
                         ByVal no As Action,
                         ByVal width As Integer,
                         ByVal height As Integer)


        ' Text and title go into the box's own fields through the initializer, together with the
        ' size, before any handler is added.
        Dim msg As New MyYesOrNoMessageBox With {._ConteudoMensagem = body,
                                                 ._TituloMensagem = subject,
                                                 .Width = width,
                                                 .Height = height}

        If yes IsNot Nothing Then
            ' The Action is wrapped in the event's own delegate type, so the button runs it with
            ' no argument.
            AddHandler msg.BotaoSimClicked, New MyYesOrNoMessageBox.BotaoSimClickedEventHandler(AddressOf yes.Invoke)
        End If

        If no IsNot Nothing Then
            ' Same wrapping for the no button; with a no action of Nothing the button gets no
            ' handler, as with yes.
            AddHandler msg.BotaoNaoClicked, New MyYesOrNoMessageBox.BotaoNaoClickedEventHandler(AddressOf no.Invoke)
        End If

        ' Modal display; the handlers above are already attached when the user can click.
        msg.ShowDialog()

    End Sub

    ' Yes or no message box with parameters
    Friend Shared Sub YN(ByVal body As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action(Of Object),
                         ByVal yes_param As Object,
                         ByVal no As Action(Of Object),
                         ByVal no_param As Object)

        ' Both callbacks keep their own arguments, and the default title and size are filled in.
        Call YN(body, "AVISO", showCloseButton, yes, yes_param, no, no_param, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                         ByVal subject As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action(Of Object),
                         ByVal yes_param As Object)

        ' No no callback, so no_param is passed as Nothing as well.
        Call YN(body, subject, showCloseButton, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action(Of Object),
                         ByVal yes_param As Object)

        ' Only the yes callback and its argument reach the box; showCloseButton goes on as False.
        Call YN(body, "AVISO", False, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)

    End Sub

    Friend Shared Sub YN(ByVal body As String,
                         ByVal subject As String,
                         ByVal yes As Action(Of Object),
                         ByVal yes_param As Object)

        ' The caller's title with one callback; the no button gets no handler.
        Call YN(body, subject, False, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)

    End Sub


    Friend Shared Sub YN(ByVal body As String,
                             ByVal yes As Action(Of Object),
                             ByVal yes_param As Object,
                             ByVal no As Action(Of Object),
                             ByVal no_param As Object)

        ' Each callback is paired with its own argument; the two may differ, for example an id for
        ' yes and a form for no.
        Call YN(body, "AVISO", False, yes, yes_param, no, no_param, W_WIDTH, W_HEIGHT)

    End Sub


    Friend Shared Sub YN(ByVal body As String,
                         ByVal yes As Action(Of Object),
                         ByVal yes_param As Object,
                         ByVal no As Action(Of Object))

        ' The no action receives Nothing as its argument.
        Call YN(body, "AVISO", False, yes, yes_param, no, Nothing, W_WIDTH, W_HEIGHT)

    End Sub


    Friend Shared Sub YN(ByVal body As String,
                             ByVal yes As Action(Of Object),
                             ByVal yes_param As Object)

        ' Shortest parameterised form: default title and size, with only yes wired.
        Call YN(body, "AVISO", False, yes, yes_param, Nothing, Nothing, W_WIDTH, W_HEIGHT)

    End Sub


    Friend Shared Sub YN(ByVal body As String,
                             ByVal yes As Action(Of Object),
                             ByVal yes_param As Object,
                             ByVal width As Integer,
                             ByVal height As Integer)

        ' Same as above, but with the caller's size.
        Call YN(body, "AVISO", False, yes, yes_param, Nothing, Nothing, width, height)

    End Sub


    ''' <summary>
    ''' The button events take no arguments, so each box's handlers keep their own callback and
    ''' argument.
    ''' </summary>
    Friend Shared Sub YN(ByVal body As String,
                         ByVal subject As String,
                         ByVal showCloseButton As Boolean,
                         ByVal yes As Action(Of Object),
                         ByVal yes_param As Object,
                         ByVal no As Action(Of Object),
                         ByVal no_param As Object,
                         ByVal width As Integer,
                         ByVal height As Integer)

        ' Initialised the same way as the Action overload, so both families build identical boxes
        ' and differ only in how handlers are attached.
        Dim msg As New MyYesOrNoMessageBox With {._ConteudoMensagem = body,
                                                 ._TituloMensagem = subject,
                                                 .Width = width,
                                                 .Height = height}

        If yes IsNot Nothing Then
            ' The lambda captures yes and yes_param; for example, YN("Apagar?", AddressOf Apagar,
            ' 42) makes a click on yes call Apagar(42).
            AddHandler msg.BotaoSimClicked, Sub() yes.Invoke(yes_param)
        End If

        If no IsNot Nothing Then
            ' no_param is captured the same way; when a caller passed Nothing for it, the no
            ' callback receives Nothing.
            AddHandler msg.BotaoNaoClicked, Sub() no.Invoke(no_param)
        End If

        ' Shown modally only after both optional handlers are attached, so a click cannot arrive
        ' before its handler exists.
        msg.ShowDialog()

    End Sub

End Class
