Namespace Destaques

    ''' <summary>
    ''' One highlight of the login page's footer: the section's name, its title and message, and
    ''' whether it is the one shown.
    ''' </summary>
    <Serializable>
    Public Class Destaque
        Public Property NomeSeccao As String
        Public Property Titulo As String
        Public Property Mensagem As String
        Public Property Ativo As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal NomeSeccao As String, ByVal Titulo As String, ByVal Mensagem As String, ByVal Ativo As Boolean)
            Me.NomeSeccao = NomeSeccao
            Me.Titulo = Titulo
            Me.Mensagem = Mensagem
            Me.Ativo = Ativo
        End Sub
    End Class

    ''' <summary>
    ''' The two footer sections of one programme and school year: their names and highlights.
    ''' </summary>
    <Serializable>
    Public Class SeccaoDeDestaquesDaAplicacao
        Public Property AnoLetivo As Integer
        Public Property Programa As String
        Public Property seccao1 As String = ""
        Public Property seccao2 As String = ""
        Public Property LDestaques1 As New List(Of Destaque)
        Public Property LDestaques2 As New List(Of Destaque)

        Public Sub New(ByVal anoLetivo As Integer, ByVal programa As String)
            Me.AnoLetivo = anoLetivo
            Me.Programa = programa
        End Sub
    End Class

    ''' <summary>
    ''' The host's template names for the screen's buttons.
    ''' </summary>
    Public Class Styler
        Public Property BtNovoLogotipo As String
        Public Property BtApagarLogotipo As String
        Public Property BtGravar As String
        Public Property BtPrevisualizar As String
    End Class

End Namespace
