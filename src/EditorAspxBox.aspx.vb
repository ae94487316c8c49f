' Handles message events sent from the hosted ASPX editor page. The event's "CaixaAtiva" value
' picks one of two editor boxes. The event text is stored in that box's session slot. The matching
' section of the highlights menu in session is then flagged as having unsaved edits.
Imports Gizmox.WebGUI.Forms
Imports Gizmox.WebGUI.Common.Gateways
Imports Gizmox.WebGUI.Forms.Hosts
Imports System.Web
Imports CyvaTec.Destaques
Imports GalmelioMais.Core.Web
Imports GalmelioMais.Core
Imports CyvaTec.Extensoes

Public Class EditorAspxBox
    Inherits AspPageBox

    ''' <summary>
    ''' Read from session on every access, so it always reflects whatever MenuDestaques instance is
    ''' currently stored under "RefMenuDestaques".
    ''' </summary>
    Private ReadOnly Property RefMenu As MenuDestaques
        Get
            Return CType(HttpContext.Current.Session("RefMenuDestaques"), MenuDestaques)
        End Get
    End Property

    Protected Overrides Sub FireEvent(objEvent As Gizmox.WebGUI.Common.Interfaces.IEvent)
        If (objEvent.Type = "message") Then
            ' Only box values 1 and 2 are handled; any other number leaves session and menu
            ' untouched.
            Select Case (CInt(objEvent("CaixaAtiva")))
                Case 1
                    HttpContext.Current.Session("Mensagem1") = objEvent("messagetext")
                    ' The dirty warning is raised only while that section's save button is
                    ' enabled.
                    If RefMenu.btGravar1.Enabled Then
                        RefMenu.dirtyWarningSec1.IsInEditMode = True
                    End If
                Case 2
                    HttpContext.Current.Session("Mensagem2") = objEvent("messagetext")
                    If RefMenu.btGravar2.Enabled Then
                        RefMenu.dirtyWarningSec2.IsInEditMode = True
                    End If
            End Select
        End If
    End Sub
End Class
