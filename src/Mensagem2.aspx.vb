Imports System.Web
Imports GalmelioMais.Core.Web

Imports Telerik.Web.UI

Public Class Mensagem2
    Inherits Gizmox.WebGUI.Forms.Hosts.AspPageBase

    Private ReadOnly Property SessaoDados As IDadosDestaques
        Get
            Return DirectCast(Session(SESSION_KEYDestaques), IDadosDestaques)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Reads the same session key as Mensagem1. When it is absent, the editor keeps its markup
        ' content.
        If (SessaoDados Is Nothing) Then
            Exit Sub
        End If


        ' Only the first view loads the stored message, so a postback keeps the user's edits.
        If Not IsPostBack Then

            HttpContext.Current.Session("Mensagem2") = SessaoDados.Mensagem2

            RadEditor1.Content = SessaoDados.Mensagem2

        End If

    End Sub

End Class
