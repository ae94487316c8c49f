Imports GalmelioMais.Core.Web
Imports Gizmox.WebGUI.Forms
Imports System.Web

''' <summary>
''' Shows a preview of two highlighted entries, each with a section name, a title and a message,
''' over a chosen background and footer colour. A caller fills a PreVisualizarHelper and passes it
''' to PopulateForm, which copies its values onto the labels and HTML boxes. The text colour depends
''' on the requesting browser. On load, the form shows the logo image.
''' </summary>
Public Class JPreVisualizarDestaque

    Inherits FormBase
#Region "Metodos e Eventos da Janela"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Messages are wrapped in a styled span, so any markup inside them is rendered as HTML.
    ''' </summary>
    Public Sub PopulateForm(p As PreVisualizarHelper)
        Me.LblNomeSec1.Text = p.NomeSeccao1
        Me.LblNomeSec2.Text = p.NomeSeccao2
        Me.LblTitulo1.Text = p.Titulo1
        Me.LblTitulo2.Text = p.Titulo2

        ' Needs a current web request, because HttpContext.Current is read here. Only the browser
        ' name "IE" gets black labels and messages; other browsers keep the designer's label
        ' colours and get white messages.
        If HttpContext.Current.Request.Browser.Browser = "IE" Then
            Me.LblNomeSec1.ForeColor = Drawing.Color.Black
            Me.LblNomeSec2.ForeColor = Drawing.Color.Black
            Me.LblTitulo1.ForeColor = Drawing.Color.Black
            Me.LblTitulo2.ForeColor = Drawing.Color.Black
            Me.HtmlBox1.Html = "<span  style=""font-size:11px; color:black; font-family:Arial"">" & p.Mensagem1 & "</span>"
            Me.HtmlBox2.Html = "<span style=""font-size:11px; color:black; font-family:Arial"">" & p.Mensagem2 & "</span>"
        Else
            Me.HtmlBox1.Html = "<span  style=""font-size:11px; color:white; font-family:Arial"">" & p.Mensagem1 & "</span>"
            Me.HtmlBox2.Html = "<span style=""font-size:11px; color:white; font-family:Arial"">" & p.Mensagem2 & "</span>"
        End If

        Me.BackColor = p.CorFundo
        Me.PnlFooter.BackColor = p.CorFooter
    End Sub
    Private Sub JPreVisualizarDestaque_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        PbLogoGalmelio.BackgroundImage = MyResources.GetImage(MyResourcesImages.LogoGalmelioSplash)
    End Sub
#End Region
    ''' <summary>
    ''' Plain data carrier; an unset text property stays Nothing.
    ''' </summary>
    Public Class PreVisualizarHelper
        Public Property NomeSeccao1 As String
        Public Property NomeSeccao2 As String
        Public Property Titulo1 As String
        Public Property Titulo2 As String
        Public Property Mensagem1 As String
        Public Property Mensagem2 As String
        Public Property CorFundo As Drawing.Color
        Public Property CorFooter As Drawing.Color
    End Class
End Class
