Namespace Persistence

    ''' <summary>
    ''' Runs one statement on an SQLite database, creating its table first when it is missing.
    ''' The values are the parameters @p0, @p1, ...
    ''' </summary>
    Friend Module BaseDados
        Friend Function Executa(ByVal connectionString As String, ByVal tabela As String, ByVal sql As String, ByVal ParamArray valores() As Object) As Object
            Using cnn As New Mono.Data.Sqlite.SqliteConnection(connectionString)
                cnn.Open()
                Using cmd As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE IF NOT EXISTS " & tabela, cnn)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cnn)
                    For i = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                    Dim resultado = cmd.ExecuteScalar()
                    Return If(TypeOf resultado Is DBNull, Nothing, resultado)
                End Using
            End Using
        End Function
    End Module

    ''' <summary>
    ''' The files (the school's login-page image) kept in the host's images database, one per key.
    ''' </summary>
    Public Class FicheirosDB
        Private Const TABELA As String = "Ficheiros (Chave TEXT PRIMARY KEY, Conteudo BLOB NOT NULL)"
        Private ReadOnly cnnImagens As String

        Public Sub New(ByVal connectionString As String)
            cnnImagens = connectionString
        End Sub

        ''' <summary>
        ''' Stores the file's bytes under key, replacing what the key held.
        ''' </summary>
        Public Sub SendFileToSaveToDB(ByVal strFilePath As String, ByVal key As String)
            Executa(cnnImagens, TABELA, "INSERT OR REPLACE INTO Ficheiros (Chave, Conteudo) VALUES (@p0, @p1)", key, IO.File.ReadAllBytes(strFilePath))
        End Sub

        ''' <summary>
        ''' The bytes stored under key, or Nothing when it has none.
        ''' </summary>
        Public Function [Get](ByVal key As String) As Byte()
            Return CType(Executa(cnnImagens, TABELA, "SELECT Conteudo FROM Ficheiros WHERE Chave = @p0", key), Byte())
        End Function

        Public Function VerificaSeTemImagem(ByVal key As String) As Boolean
            Return CLng(Executa(cnnImagens, TABELA, "SELECT COUNT(*) FROM Ficheiros WHERE Chave = @p0", key)) > 0
        End Function

        Public Sub ApagarImagem(ByVal key As String)
            Executa(cnnImagens, TABELA, "DELETE FROM Ficheiros WHERE Chave = @p0", key)
        End Sub
    End Class

End Namespace

''' <summary>
''' Keeps models serialized in the host's identity database, one per key.
''' </summary>
Public Class NewModelPersistence
    Private Const TABELA As String = "Modelos (Chave TEXT PRIMARY KEY, Modelo BLOB NOT NULL)"
    Private ReadOnly cnnIdent As String

    Public Sub New(ByVal connectionString As String)
        cnnIdent = connectionString
    End Sub

    ''' <summary>
    ''' Writes the model under key; a second write replaces the first.
    ''' </summary>
    Public Sub SerializeModel(ByVal model As Object, ByVal key As String)
        Using stream As New IO.MemoryStream
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            formatter.Serialize(stream, model)
            Persistence.Executa(cnnIdent, TABELA, "INSERT OR REPLACE INTO Modelos (Chave, Modelo) VALUES (@p0, @p1)", key, stream.ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' Reads back the model written under key, or Nothing when the key has none.
    ''' </summary>
    Public Function DeSerializeModel(Of T)(ByVal key As String) As T
        Dim bytes = CType(Persistence.Executa(cnnIdent, TABELA, "SELECT Modelo FROM Modelos WHERE Chave = @p0", key), Byte())
        If bytes Is Nothing Then Return Nothing
        Using stream As New IO.MemoryStream(bytes)
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
            Return CType(formatter.Deserialize(stream), T)
        End Using
    End Function
End Class
