''' <summary>
''' A yes/no dialog form whose title (upper-cased) and message are set through write-only
''' properties, and which reports the user's choice by raising one of two parameterless events. Each
''' button raises its event, then detaches every subscriber, closes and disposes the form. Closing
''' by any other route also detaches subscribers and disposes. Callers must attach handlers before
''' the user clicks, and get at most one notification.
''' </summary>
Public Class MyYesOrNoMessageBox
    Inherits GalmelioMais.Core.Web.FormBase

    <System.ComponentModel.Browsable(False)> _
    Public WriteOnly Property _TituloMensagem As String
        Set(value As String)
            Me.Text = value.ToUpper
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public WriteOnly Property _ConteudoMensagem As String
        Set(value As String)
            txtMsg.Text = value
        End Set
    End Property

    Event BotaoNaoClicked()
    Event BotaoSimClicked()

    Private Sub BtNao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtNao.Click
        ' Raised before DisposeHandlers so that subscribers are still attached when notified.
        RaiseEvent BotaoNaoClicked()
        DisposeHandlers()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub BtSim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSim.Click
        RaiseEvent BotaoSimClicked()
        DisposeHandlers()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' This also runs after a button click. The repeated DisposeHandlers call then finds both
    ''' backing fields Nothing and does nothing.
    ''' </summary>
    Private Sub MyYesOrNoMessageBox_FormClosing(ByVal sender As Object, ByVal e As Gizmox.WebGUI.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DisposeHandlers()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' BotaoNaoClickedEvent and BotaoSimClickedEvent are the backing delegates VB creates for the
    ''' events, and are Nothing when no one has subscribed. Each delegate in their invocation lists
    ''' is removed.
    ''' </summary>
    Private Sub DisposeHandlers()
        Dim d As [Delegate]
        If Not BotaoNaoClickedEvent Is Nothing Then
            For Each d In BotaoNaoClickedEvent.GetInvocationList()
                RemoveHandler BotaoNaoClicked, DirectCast(d, BotaoNaoClickedEventHandler)
            Next
        End If

        If Not BotaoSimClickedEvent Is Nothing Then
            For Each d In BotaoSimClickedEvent.GetInvocationList()
                RemoveHandler BotaoSimClicked, DirectCast(d, BotaoSimClickedEventHandler)
            Next
        End If
    End Sub
End Class
