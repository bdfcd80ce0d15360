Imports System.Net.Http
Imports System.Text
Imports System.Text.Json
Imports System.Runtime.InteropServices

''' <summary>
''' Public DTO for SauKey items. Public contract for COM and .NET consumers.
''' KeyValue is mutable (unencrypted) in public DTO.
''' </summary>
Public Class SauKeyItem
    Public Property KeyText As String = ""
    Public Property KeyValue As Byte()
    Public Property Param1 As String = ""
    Public Property Param2 As String = ""
End Class

''' <summary>
''' Response model for API SauKey (AuthenticatedAdminDbAccessControllerBase)
''' </summary>
Public Class SauKeyResponse
    Public Property Success As Boolean
    Public Property Message As String = ""
    Public Property ErrorCode As String = ""
    Public Property AuthMethod As String = ""
    Public Property SKey As String = ""
    Public Property Keys As List(Of SauKeyItemResponse)
End Class


''' <summary>
''' Internal response model
''' </summary>
Public Class SauKeyItemResponse
    Public Property KeyId As Integer
    Public Property KeyText As String = ""
    Public Property EncryptedKeyText As String = ""
    Public Property Param1 As String = ""
    Public Property Param2 As String = ""
End Class

''' <summary>
''' Implementation of the SauKeyService for managing SAU keys.
''' </summary>
<ComVisible(True)>
<Guid("C3D4E5F6-7890-1234-5678-90ABCDEF1234")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.SauKeyService")>
Public Class SauKeyService
    Implements ISauKeyService

    Private _httpClient As HttpClient
    Private _baseUrl As String = "http://localhost:5000"
    Private _adminLogin As String = ""
    Private _adminPassword As String = ""
    Private _adminPasswordHash As String = ""
    Private _timeoutSeconds As Integer = 30

    Private Shared ReadOnly _jsonOptions As New JsonSerializerOptions() With {
        .PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
        .WriteIndented = False,
        .DefaultIgnoreCondition = System.Text.Json.Serialization.JsonIgnoreCondition.WhenWritingNull
    }

    ''' <summary>
    ''' Initializes a new instance of the <see cref="SauKeyService"/> class.
    ''' </summary>
    Public Sub New()
        _httpClient = New HttpClient()
        _httpClient.Timeout = TimeSpan.FromSeconds(_timeoutSeconds)
    End Sub

    ''' <summary>
    ''' Base URL of the SauKey API (without trailing slash).
    ''' </summary>
    Public Property BaseUrl As String Implements ISauKeyService.BaseUrl
        Get
            Return _baseUrl
        End Get
        Set(value As String)
            _baseUrl = value.TrimEnd("/"c)
        End Set
    End Property

    ''' <summary>
    ''' Administrator login sent with each request.
    ''' </summary>
    Public Property AdminLogin As String Implements ISauKeyService.AdminLogin
        Get
            Return _adminLogin
        End Get
        Set(value As String)
            _adminLogin = value
        End Set
    End Property

    ''' <summary>
    ''' Administrator password; its encoded form is sent with each request.
    ''' </summary>
    Public Property AdminPassword As String Implements ISauKeyService.AdminPassword
        Get
            Return _adminPassword
        End Get
        Set(value As String)
            _adminPassword = value
            If Not String.IsNullOrEmpty(value) Then
                Try
                    Dim passwordBytes As Byte() = Encoding.UTF8.GetBytes(value)
                    _adminPasswordHash = Convert.ToBase64String(passwordBytes)
                Catch ex As Exception
                    _adminPasswordHash = value
                End Try
            Else
                _adminPasswordHash = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Request timeout in seconds.
    ''' </summary>
    Public Property TimeoutSeconds As Integer Implements ISauKeyService.TimeoutSeconds
        Get
            Return _timeoutSeconds
        End Get
        Set(value As Integer)
            _timeoutSeconds = value
            If _httpClient IsNot Nothing Then
                _httpClient = New HttpClient() With {.Timeout = TimeSpan.FromSeconds(value)}
            End If
        End Set
    End Property


    ''' <summary>
    ''' Checks whether the SauKey service is available.
    ''' </summary>
    Public Function IsServiceAvailable() As Boolean Implements ISauKeyService.IsServiceAvailable
        Try
            Using healthRequest As New HttpRequestMessage(HttpMethod.Get, _baseUrl & "/api/health")
                Using tempClient As New HttpClient()
                    tempClient.Timeout = TimeSpan.FromSeconds(Math.Min(_timeoutSeconds, 10))

                    Dim retVal = MessagePumpHelper.WaitWithMessagePump(tempClient.SendAsync(healthRequest), 50)

                    If retVal.IsSuccessStatusCode Then
                        Try
                            Dim content = MessagePumpHelper.WaitWithMessagePump(retVal.Content.ReadAsStringAsync(), 50)
                            Dim healthData = JsonSerializer.Deserialize(Of Dictionary(Of String, Object))(content)
                            Return healthData IsNot Nothing AndAlso healthData.ContainsKey("status")
                        Catch
                            Return True
                        End Try
                    End If

                    Return False
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Create SAU keys using COM-visible model
    ''' </summary>
    ''' <param name="sKey">The SAU key identifier.</param>
    ''' <param name="keyData">Data object containing array of keys to create (SauKeyDataModel or JSON string)</param>
    ''' <param name="errorMessage">Error message if operation fails.</param>
    ''' <param name="databaseProfile">Database profile (optional).</param>
    ''' <returns>True if successful.</returns>
    Public Function CreateSauKeys(sKey As String, keyData As Object, ByRef errorMessage As String, Optional databaseProfile As String = "") As Boolean Implements ISauKeyService.CreateSauKeys
        Try
            Dim keyItems As List(Of SauKeyItem)

            ' Handle different input types for maximum compatibility
            If TypeOf keyData Is String Then
                ' JSON string (legacy/REST style)
                keyItems = JsonSerializer.Deserialize(Of List(Of SauKeyItem))(DirectCast(keyData, String), _jsonOptions)
            ElseIf TypeOf keyData Is ISauKeyData Then
                ' COM object interface - cast to implementation class
                Dim keyDataObj = TryCast(keyData, SauKeyData)
                If keyDataObj Is Nothing Then
                    errorMessage = "Invalid key data model provided"
                    Return False
                End If
                keyItems = keyDataObj.ToSauKeyItems()
            Else
                errorMessage = "keyData must be either JSON string or ISauKeyData model"
                Return False
            End If

            Dim request = New SauKeyCreateRequest With {
                .SKey = sKey,
                .DatabaseProfile = databaseProfile,
                .Keys = keyItems
            }

            Return ExecuteRequest(HttpMethod.Post, "/api/saukey/create", request, errorMessage)

        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Update existing SAU keys using COM-visible model
    ''' </summary>
    ''' <param name="sKey">The SAU key identifier.</param>
    ''' <param name="keyData">Data object containing array of keys to update (SauKeyDataModel or JSON string)</param>
    ''' <param name="errorMessage">Error message if operation fails.</param>
    ''' <param name="databaseProfile">Database profile (optional).</param>
    ''' <returns>True if successful.</returns>
    Public Function UpdateSauKeys(sKey As String, keyData As Object, ByRef errorMessage As String, Optional databaseProfile As String = "") As Boolean Implements ISauKeyService.UpdateSauKeys
        Try
            Dim keyItems As List(Of SauKeyItem)

            ' Handle different input types for maximum compatibility
            If TypeOf keyData Is String Then
                ' JSON string (legacy/REST style)
                keyItems = JsonSerializer.Deserialize(Of List(Of SauKeyItem))(DirectCast(keyData, String), _jsonOptions)
            ElseIf TypeOf keyData Is ISauKeyData Then
                ' COM object interface - cast to implementation class
                Dim keyDataObj = TryCast(keyData, SauKeyData)
                If keyDataObj Is Nothing Then
                    errorMessage = "Invalid key data model provided"
                    Return False
                End If
                keyItems = keyDataObj.ToSauKeyItems()
            Else
                errorMessage = "keyData must be either JSON string or ISauKeyData model"
                Return False
            End If

            Dim request = New SauKeyRequest With {
                .SKey = sKey,
                .DatabaseProfile = databaseProfile,
                .Keys = keyItems
            }

            Return ExecuteRequest(New HttpMethod("PATCH"), "/api/saukey/update", request, errorMessage)

        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Delete SAU keys
    ''' </summary>
    Public Function DeleteSauKeys(sKey As String, ByRef errorMessage As String, Optional databaseProfile As String = "") As Boolean Implements ISauKeyService.DeleteSauKeys
        Try
            Dim url = $"/api/saukey/{Uri.EscapeDataString(sKey)}"
            If Not String.IsNullOrEmpty(databaseProfile) Then
                url += $"?databaseProfile={Uri.EscapeDataString(databaseProfile)}"
            End If

            Return ExecuteRequest(HttpMethod.Delete, url, Nothing, errorMessage)

        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Create single SAU key - COM-clean signature
    ''' </summary>
    Public Function CreateSauKey(sKey As String, keyText As String, ByRef errorMessage As String, Optional param1 As String = "", Optional param2 As String = "", Optional databaseProfile As String = "") As Boolean Implements ISauKeyService.CreateSauKey
        Try
            Dim keyItem = New SauKeyItem With {
                .KeyText = keyText,
                .Param1 = param1,
                .Param2 = param2
            }

            Dim request = New SauKeyCreateRequest With {
                .SKey = sKey,
                .DatabaseProfile = databaseProfile,
                .Keys = New List(Of SauKeyItem) From {keyItem}
            }

            Return ExecuteRequest(HttpMethod.Post, "/api/saukey/create", request, errorMessage)

        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Execute HTTP request with error handling
    ''' </summary>
    Private Function ExecuteRequest(method As HttpMethod, endpoint As String, requestData As Object, ByRef errorMessage As String) As Boolean
        Try
            Using request As New HttpRequestMessage(method, _baseUrl & endpoint)
                ' Add authentication headers for AuthenticatedAdminDbAccessControllerBase
                request.Headers.Add("X-User-Login", _adminLogin)
                request.Headers.Add("X-User-Password-Hash", _adminPasswordHash)
                request.Headers.Add("X-Api-Timestamp", DateTimeOffset.UtcNow.ToUnixTimeSeconds().ToString())
                request.Headers.Add("X-Api-Nonce", Guid.NewGuid().ToString())

                ' Add request data if present
                If requestData IsNot Nothing Then
                    Dim jsonContent = JsonSerializer.Serialize(requestData, _jsonOptions)
                    request.Content = New StringContent(jsonContent, Encoding.UTF8, "application/json")
                End If

                ' Execute request
                Dim response = MessagePumpHelper.WaitWithMessagePump(_httpClient.SendAsync(request), 50)
                Dim responseContent = MessagePumpHelper.WaitWithMessagePump(response.Content.ReadAsStringAsync(), 50)

                If response.IsSuccessStatusCode Then
                    ' Try to deserialize response for success confirmation
                    Try
                        Dim result = JsonSerializer.Deserialize(Of SauKeyResponse)(responseContent, _jsonOptions)
                        If result.Success Then
                            errorMessage = ""
                            Return True
                        Else
                            errorMessage = If(String.IsNullOrEmpty(result.Message), "Unknown error occurred", result.Message)
                            Return False
                        End If
                    Catch
                        ' If deserialization fails, but HTTP status is success, assume success
                        errorMessage = ""
                        Return True
                    End Try
                Else
                    errorMessage = $"HTTP {response.StatusCode}: {responseContent}"
                    Return False
                End If
            End Using

        Catch ex As Exception
            errorMessage = ex.Message
            Return False
        End Try
    End Function
End Class
