' Declares two message texts, each paired with a Boolean editing flag.
Imports GalmelioMais.Core

Public Interface IDadosDestaques
    Property Mensagem1 As String
    Property Mensagem2 As String

    Property PodeEditar1 As Boolean
    Property PodeEditar2 As Boolean

End Interface
