' Manages the two highlight sections for one program and school year. Each section has a name and
' a list of Destaque items. The model is loaded from persistence under a key built by GeraChave,
' or created empty when nothing is stored. The same key identifies the school image in the file
' store. All section and list members read and mutate that single loaded instance.
' MostraMensagemLogin builds a temporary instance only to extract the active items and colours for
' the login footer.
Imports System.IO
Imports System.Drawing
Imports GalmelioMais.Core.Extensions
Imports CyvaTec.Destaques
Imports CyvaTec.Persistence
Imports ServiceStack.ServiceModel

Public Class MenuDestaquesVM

    ''' <summary>
    ''' Every accessor and mutator works on this instance, and the list getters hand out the live
    ''' lists rather than copies.
    ''' </summary>
    Private objGlobal As SeccaoDeDestaquesDaAplicacao
    ''' <summary>
    ''' Built once in the constructor and used both as the persistence key and as the image key.
    ''' </summary>
    Dim key As String
    Dim CorGeral As Color
    Dim CorBarra As Color
    Dim ficheiros As FicheirosDB
    Dim cnnImagens As String
    Private username As String

    ''' <summary>
    ''' cnnImagem feeds the image store and cnnIdent feeds the model persistence. The colours are
    ''' only held for preview and are not persisted here.
    ''' </summary>
    Public Sub New(ByVal anoLetivo As Integer, ByVal programa As String, ByVal corFundo As Color, ByVal corFooter As Color, ByVal cnnImagem As String, ByVal cnnIdent As String, ByVal user As String)
        key = GeraChave(anoLetivo, programa)
        ficheiros = New FicheirosDB(cnnImagem)
        username = user
        CorGeral = corFundo
        CorBarra = corFooter
        Dim objPersistence = New NewModelPersistence(cnnIdent)
        Dim seccao = objPersistence.DeSerializeModel(Of SeccaoDeDestaquesDaAplicacao)(key)
        ' When nothing is stored under the key, an empty section model is started for this year
        ' and program.
        objGlobal = If(seccao Is Nothing, New SeccaoDeDestaquesDaAplicacao(anoLetivo, programa), seccao)

    End Sub

    Public Function VerificaSeTemImagemEscola() As Boolean
        Return ficheiros.VerificaSeTemImagem(key)
    End Function

    Public Sub ApagarImagem()
        ficheiros.ApagarImagem(key)
    End Sub

    Public Function GetDestaques() As SeccaoDeDestaquesDaAplicacao
        Return objGlobal
    End Function


    Public Function CorGeralPreVisualizar() As Color
        Return CorGeral
    End Function
    Public Function CorBarraPreVisualizar() As Color
        Return CorBarra
    End Function

    ''' <summary>
    ''' For example, programa "P" and anoLetivo 7 give "P#Destaques#7".
    ''' </summary>
    Public Shared Function GeraChave(ByVal anoLetivo As Integer, ByVal programa As String) As String
        Dim sb = New System.Text.StringBuilder
        sb.Append(programa)
        sb.Append("#")
        sb.Append("Destaques")
        sb.Append("#")
        sb.Append(anoLetivo)
        Return sb.ToString
    End Function

    Public Sub SetNomeSeccao1(nome As String)
        objGlobal.seccao1 = nome
    End Sub

    Public Sub SetNomeSeccao2(nome As String)
        objGlobal.seccao2 = nome
    End Sub

    Public Function DaNomeSeccao1() As String
        Return objGlobal.seccao1
    End Function
    Public Function DaNomeSeccao2() As String
        Return objGlobal.seccao2
    End Function

    Public Function DaListaDestaquesSeccao1() As List(Of Destaque)
        Return objGlobal.LDestaques1
    End Function
    Public Function DaListaDestaquesSeccao2() As List(Of Destaque)
        Return objGlobal.LDestaques2
    End Function

    ''' <summary>
    ''' DaDestaqueAtivo1 picks only the first active item, so clearing every flag lets a caller then
    ''' mark a single one active.
    ''' </summary>
    Public Sub DesativaDestaque1()
        For Each destaque In objGlobal.LDestaques1
            destaque.Ativo = False
        Next
    End Sub
    Public Sub DesativaDestaque2()
        For Each destaque In objGlobal.LDestaques2
            destaque.Ativo = False
        Next
    End Sub
    ''' <summary>
    ''' List.Remove drops the first item equal to the argument (reference equality unless Destaque
    ''' overrides Equals) and does nothing if it is absent.
    ''' </summary>
    Public Sub ApagaDestaque1(destaque As Destaque)
        objGlobal.LDestaques1.Remove(destaque)
    End Sub
    Public Sub ApagaDestaque2(destaque As Destaque)
        objGlobal.LDestaques2.Remove(destaque)
    End Sub

    Public Class LoginFooter
        Public Property Key As String
        Public Property destaque1 As Destaque
        Public Property destaque2 As Destaque
        Public Property corFundo As Drawing.Color
        Public Property corFooter As Drawing.Color
    End Class

    ''' <summary>
    ''' Uses an empty username and only reads from the temporary model.
    ''' </summary>
    Public Shared Function MostraMensagemLogin(ByVal anoLetivo As Integer, ByVal programa As String, ByVal corFundo As Color, ByVal corFooter As Color, ByVal connImagens As String, ByVal cnnIdent As String) As LoginFooter
        Dim login = New LoginFooter
        Dim model = New MenuDestaquesVM(anoLetivo, programa, corFundo, corFooter, connImagens, cnnIdent, "")
        login.destaque1 = model.DaDestaqueAtivo1()
        login.destaque2 = model.DaDestaqueAtivo2()

        login.corFundo = model.CorGeral
        login.corFooter = model.CorBarra
        login.Key = model.DaKeyDestaques
        Return login
    End Function

    ''' <summary>
    ''' The key parameter shadows the field, so the file is saved under the caller's key, not this
    ''' instance's.
    ''' </summary>
    Public Sub SendFileToSaveToDB(ByVal strFilePath As String, ByVal key As String)
        ficheiros.SendFileToSaveToDB(strFilePath, key)
    End Sub

    ''' <summary>
    ''' Returns a DeepClone of the first active item in list order. If none is active, it returns a
    ''' blank inactive Destaque, so callers never receive Nothing.
    ''' </summary>
    Function DaDestaqueAtivo1() As Destaque
        Dim destaque = objGlobal.LDestaques1.FirstOrDefault(Function(x) x.Ativo)
        If destaque IsNot Nothing Then
            Return destaque.DeepClone
        End If
        Return New Destaque("", "", "", False)
    End Function

    Function DaDestaqueAtivo2() As Destaque
        Dim destaque = objGlobal.LDestaques2.FirstOrDefault(Function(x) x.Ativo)
        If destaque IsNot Nothing Then
            Return destaque.DeepClone
        End If
        Return New Destaque("", "", "", False)
    End Function

    ''' <summary>
    ''' New items start inactive. Seccao 1 goes to list 1 and any other value, such as 0 or 3, goes
    ''' to list 2. The returned object is the stored instance, so edits through it change the model.
    ''' </summary>
    Public Function CriarDestaque(NomeSeccao As String, Titulo As String, Mensagem As String, Seccao As Integer) As Destaque
        Dim destaque = New Destaque(NomeSeccao, Titulo, Mensagem, False)
        If (Seccao = 1) Then
            objGlobal.LDestaques1.Add(destaque)
        Else
            objGlobal.LDestaques2.Add(destaque)
        End If
        Return destaque
    End Function


    Public Function DaKeyDestaques() As String
        Return key
    End Function
    ''' <summary>
    ''' The stored bytes are wrapped in a MemoryStream and Bitmap decodes whatever image format they
    ''' hold.
    ''' </summary>
    Public Function GetLogoInDb() As Image
        Return ByteToImage(ficheiros.Get(key))

    End Function

    Private Function ByteToImage(b As Byte()) As Image
        Return New Bitmap(New MemoryStream(b))
    End Function
End Class
