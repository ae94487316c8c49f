' A small form that shows one legend message in a label. It closes and disposes itself either
' after a fixed delay or when the label is clicked.
Imports Gizmox.WebGUI.Forms
Imports GalmelioMais.Core.Web

Public Class JLegenda
    Inherits FormBase

    Private timer As Timer

    ''' <summary>
    ''' Values are milliseconds that are passed directly as the Timer interval: Short waits 2000 ms,
    ''' Long waits 5000 ms.
    ''' </summary>
    Public Enum Time
        None = 0
        [Short] = 2000
        [Long] = 5000
    End Enum

    Public Sub SetMessage(ByVal message As String, ByVal lifeTime As Time)
        SetMessage(message)
        ' With None no timer is created, so the form stays open until the label is clicked.
        If lifeTime = Time.None Then Return

        timer = New Timer
        AddHandler timer.Tick, AddressOf CloseMe
        timer.Interval = CType(lifeTime, Integer)
        timer.Enabled = True
        timer.Start()

    End Sub

    Private Sub SetMessage(ByVal message As String)
        Me.lblLegenda.Text = message
    End Sub

    Private Sub lblLegenda_Click(sender As Object,
                          e As EventArgs) Handles lblLegenda.Click
        CloseMe(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shared by the timer tick and the label click. The timer is unhooked and disposed first so
    ''' that no further tick reaches the disposed form.
    ''' </summary>
    Private Sub CloseMe(sender As Object, e As EventArgs)
        If timer IsNot Nothing Then
            RemoveHandler timer.Tick, AddressOf CloseMe
            timer.Enabled = False
            timer.Stop()
            timer.Dispose()
            timer = Nothing
        End If
        Me.Close()
        Me.Dispose()
    End Sub

End Class
