Imports Syvafen.Fenix.SpolecneKlient.FileSystem
Imports Syvafen.Fenix.SpolecneKlient.Routines


Namespace Starter
    ''' <summary>
    '''  Host třída pro obsluhu souboru přihlášení. 
    '''  Pokud vznikne nový dotaz na přihlašovací údaje, je vytvořeno standardní záznamové úložiště, které je připraveno k ulození a je vzhůledm ke standardu odkazováno argumenty.
    ''' </summary>
    Public Class SessionStartProperties

        Public Sub New()
            _fileName = String.Empty
            mSessionVaultClientProperties = New SessionVaultClientProperties
        End Sub
        Private mSessionVaultClientProperties As SessionVaultClientProperties

        ''' <summary>
        ''' Název souboru, odkud se načítají přihlašovací údaje, v případě vaultServeru je název = ¤
        ''' </summary>
        ''' <returns>Název souboru nebo ¤</returns>
        Public ReadOnly Property FileName() As String
            Get
                Return _fileName
            End Get
        End Property

        ''' <summary>
        ''' Vytvoření nového souboru přihlašovacích údajů.
        ''' </summary>
        Public Sub CreateSession()
            '' nejprve je třeba rozhodnout FileName v závislosti, jestli existuje VaultServer
            If mSessionVaultClientProperties.IsVaultServerAvailable() Then
                _fileName = "¤"
            Else
                ' vytvri se názvěm na gen. složce jednoúčelový soubor...
                ' následně bude nový název zaveden do kontextu následující akce.
                _fileName = TemporaryFileName.BuildName("fenix", "session", "txt")
            End If
        End Sub

        Public Sub CloseSession()
            If Not String.IsNullOrWhiteSpace(_fileName) Then
                If Left(_fileName, 1) = "¤" Then
                    If Len(_fileName) > 1 Then
                        Dim sessRef() As String = Split(_fileName, "|")
                        If mSessionVaultClientProperties.SessionId = sessRef(1) Then
                            mSessionVaultClientProperties.CloseSession()
                        End If
                    End If
                Else
                    If IO.File.Exists(_fileName) Then
                        IO.File.Delete(_fileName)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Nalezení existujícího souboru přihlašovacích údajů
        ''' </summary>
        ''' <param name="fileName">Název existujícího souboru s přihlašovacími daty</param>
        Public Sub OpenSession(ByVal fileName As String)
            If String.IsNullOrEmpty(fileName) Then
                Throw New ArgumentNullException("fileName")
            End If
            If Left(fileName, 1) <> "¤" Then
                If Not IO.File.Exists(StringRoutines.RemoveQuotationEnclosing(fileName)) Then
                    Throw New IO.FileNotFoundException("File not exists.", fileName)
                End If
            End If
            _fileName = StringRoutines.RemoveQuotationEnclosing(fileName)
        End Sub

        ''' <summary>
        ''' Zaznamenání přihlašovacích údajů do dříve vybraného jasného (nevyplněného) souboru
        ''' </summary>
        ''' <param name="data">Blok údajů na uložení</param>
        Public Sub SaveData(ByVal data As String)
            Dim hexaData As String = StringToHexaConvertor.TextToHexa(data)
            If Left(_fileName, 1) = "¤" Then
                ' New session start
                ' Save session to vault server
                With mSessionVaultClientProperties
                    .CreateSession(hexaData)
                    If .SessionId <> "" And .Nonce <> "" Then
                        _fileName = "¤|" & Trim(.SessionId) & "|" & Trim(.Nonce)
                    End If
                End With
            Else
                createFileAndWrite(hexaData)
            End If
        End Sub

        Private Sub createFileAndWrite(ByVal convertedData As String)
            Using fileWriter As New IO.StreamWriter(_fileName, False)
                fileWriter.WriteLine(convertedData)
                fileWriter.Close()
            End Using
        End Sub

        ''' <summary>
        ''' Načtení přihlašovacích údajů
        ''' </summary>
        ''' <returns>Text s načtenými daty</returns>
        Public Function ReadData() As String
            Return StringToHexaConvertor.HexaToText(readHexaData())
        End Function

        Private Function readHexaData() As String
            Dim hexaData As Object = String.Empty
            If Left(_fileName, 1) = "¤" Then
                If Len(_fileName) > 1 Then
                    Dim sessRef() As String = Split(_fileName, "|")
                    hexaData = mSessionVaultClientProperties.ReadSession(sessRef(1), sessRef(2))
                End If
            Else
                Using fileReader As New IO.StreamReader(FileName)
                    hexaData = fileReader.ReadLine()
                    fileReader.Close()
                End Using
            End If
            Return CStr(hexaData)
        End Function

        ''' <summary>
        ''' Vytvoření argumentu příkazové řádky pro předání dat přihlašovacího souboru nebo serveru
        ''' </summary>
        ''' <returns>Formátovaný argument pro příkazový řádek přihlašovacích údajů</returns>
        Public Function BuildSessionCommandLineArguments() As String
            Dim result As String = String.Empty
            If Not String.IsNullOrEmpty(_fileName) Then
                result = "-px """ + _fileName + """"
            End If
            Return result
        End Function
        Private _fileName As String

    End Class
End Namespace
