''' <summary>
''' Holds one shared constant string, named for use as a session key.
''' </summary>
Public Module Globais

    Public Const SESSION_KEYDestaques As String = "kjfgahsdgfsajdkfxxxxxDestaques"
End Module
