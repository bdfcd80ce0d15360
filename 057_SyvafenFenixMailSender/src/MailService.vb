Imports System.Net.Http
Imports System.Text
Imports System.Text.Json
Imports System.Runtime.InteropServices

''' <summary>
''' HTTP client wrapper for mail-sender API
''' Verejné rozhranie pre odosielanie emailov zo ScriptDriver skriptov
''' </summary>
<ComVisible(True)>
<Guid("C3D4E5F6-7890-1234-5678-90ABCDEF1235")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.MailService")>
Public Class MailService
	Implements IMailService

	Private _httpClient As HttpClient
	Private _baseUrl As String = "http://localhost:5000"
	Private _userLogin As String = ""
	Private _userPassword As String = ""  ' Raw password from user
	Private _userPasswordHash As String = ""  ' Base64-encoded password for API
	Private _timeoutSeconds As Integer = 30

	Private Shared ReadOnly _jsonOptions As JsonSerializerOptions = New JsonSerializerOptions() With {
		.PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
		.WriteIndented = False,
		.DefaultIgnoreCondition = Serialization.JsonIgnoreCondition.WhenWritingNull
	}

	''' <summary>
	''' Initializes a new instance of the MailService class
	''' </summary>
	Public Sub New()
		_httpClient = New HttpClient()
		_httpClient.Timeout = TimeSpan.FromSeconds(_timeoutSeconds)
	End Sub

	''' <summary>
	''' Gets or sets the base URL of the mail-sender API
	''' </summary>
	Public Property BaseUrl As String Implements IMailService.BaseUrl
		Get
			Return _baseUrl
		End Get
		Set(value As String)
			_baseUrl = value.TrimEnd("/"c)
		End Set
	End Property

	''' <summary>
	''' Gets or sets the user login for API authentication
	''' Format: DOMENA\username
	''' </summary>
	Public Property UserLogin As String Implements IMailService.UserLogin
		Get
			Return _userLogin
		End Get
		Set(value As String)
			_userLogin = value
		End Set
	End Property

	''' <summary>
	''' Gets or sets the user password for API authentication
	''' When set, it automatically generates and stores the Base64-encoded password
	''' The encoded value is what gets sent to the API (X-User-Password-Hash header)
	''' </summary>
	Public Property UserPassword As String Implements IMailService.UserPassword
		Get
			' Return the raw password (not sent via API)
			Return _userPassword
		End Get
		Set(value As String)
			_userPassword = value
			' Encode for API calls
			If Not String.IsNullOrEmpty(value) Then
				Try
					Dim bytes = Encoding.UTF8.GetBytes(value)
					_userPasswordHash = Convert.ToBase64String(bytes)
				Catch ex As Exception
					_userPasswordHash = value
				End Try
			Else
				_userPasswordHash = ""
			End If
		End Set
	End Property

	''' <summary>
	''' Gets or sets the request timeout in seconds
	''' </summary>
	Public Property TimeoutSeconds As Integer Implements IMailService.TimeoutSeconds
		Get
			Return _timeoutSeconds
		End Get
		Set(value As Integer)
			_timeoutSeconds = value
			If _httpClient IsNot Nothing Then
				' HttpClient.Timeout cannot change after the first request, so use a new client
				_httpClient = New HttpClient() With {.Timeout = TimeSpan.FromSeconds(value)}
			End If
		End Set
	End Property

	''' <summary>
	''' Checks if the mail-sender service is available
	''' </summary>
	Public Function IsServiceAvailable() As Boolean Implements IMailService.IsServiceAvailable
		Try
			Using request = New HttpRequestMessage(HttpMethod.[Get], $"{_baseUrl}/api/health")
				' Use a separate HttpClient with shorter timeout for health checks
				' to avoid blocking UI for too long
				Using healthClient = New HttpClient()
					healthClient.Timeout = TimeSpan.FromSeconds(Math.Min(_timeoutSeconds, 10))
					Dim response = MessagePumpHelper.WaitWithMessagePump(healthClient.SendAsync(request))
					If response.IsSuccessStatusCode Then
						' Parse response to check if service is available
						Try
							Dim jsonContent = MessagePumpHelper.WaitWithMessagePump(response.Content.ReadAsStringAsync())
							Dim healthResponse = JsonSerializer.Deserialize(Of Dictionary(Of String, Object))(jsonContent)
							Return healthResponse IsNot Nothing AndAlso healthResponse.ContainsKey("status")
						Catch
							' If we can't parse JSON but the endpoint responded with success,
							' assume service is available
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
	''' Sends an email using SKey or database profile for sender resolution
	''' Zjednodušená metóda vhodná pre jednoduché skripty
	''' </summary>
	''' <param name="sKey">SKey of the user sending the email (recommended)</param>
	''' <param name="recipients">Email recipients (semicolon or comma separated)</param>
	''' <param name="subject">Email subject</param>
	''' <param name="body">Email body</param>
	''' <param name="errorMessage">Error message output</param>
	''' <param name="isHtml">Whether body is HTML</param>
	''' <param name="databaseProfile">Database profile (alternative to SKey)</param>
	''' <param name="cc">Carbon copy recipients (optional)</param>
	''' <param name="bcc">Blind carbon copy recipients (optional)</param>
	''' <param name="replyTo">Reply-to address (optional)</param>
	''' <returns>True if mail sent successfully</returns>
	Public Function SendMail(sKey As String, recipients As String, subject As String,
							 body As String, ByRef errorMessage As String, Optional isHtml As Boolean = False,
							 Optional databaseProfile As String = "", Optional cc As String = "",
							 Optional bcc As String = "", Optional replyTo As String = "") As Boolean Implements IMailService.SendMail
		Try
			Dim request = New MailSendRequest() With {
				.SKey = sKey,
				.DatabaseProfile = databaseProfile,
				.Subject = subject,
				.Body = body,
				.IsHtml = isHtml
			}

			request.ToRecipients = SplitEmailList(recipients)

			If Not String.IsNullOrEmpty(cc) Then
				request.Cc = SplitEmailList(cc)
			End If

			If Not String.IsNullOrEmpty(bcc) Then
				request.Bcc = SplitEmailList(bcc)
			End If

			If Not String.IsNullOrEmpty(replyTo) Then
				request.ReplyTo = replyTo
			End If

			Return SendMailInternal(request, errorMessage)
		Catch ex As Exception
			errorMessage = ex.Message
			Return False
		End Try
	End Function

	''' <summary>
	''' Sends an email using IMailData model or JSON string
	''' Pokročilá metóda pre zložité emaily s prílohami a hlavičkami
	''' </summary>
	''' <param name="mailData">Mail data as IMailData model or JSON string</param>
	''' <param name="errorMessage">Error message output</param>
	''' <returns>True if mail sent successfully</returns>
	Public Function SendMailAdvanced(mailData As Object, ByRef errorMessage As String) As Boolean Implements IMailService.SendMailAdvanced
		Try
			Dim request As MailSendRequest

			' Handle both JSON string and IMailData object
			If TypeOf mailData Is String Then
				' JSON string input
				Dim jsonString = CType(mailData, String)
				request = JsonSerializer.Deserialize(Of MailSendRequest)(jsonString, _jsonOptions)
			ElseIf TypeOf mailData Is IMailData Then
				' IMailData model input - convert to MailSendRequest
				Dim mailDataModel = TryCast(mailData, MailData)
				If mailDataModel Is Nothing Then
					errorMessage = "Invalid mail data model provided"
					Return False
				End If
				request = mailDataModel.ToMailSendRequest()
			Else
				errorMessage = "mailData must be either JSON string or IMailData model"
				Return False
			End If

			Return SendMailInternal(request, errorMessage)
		Catch ex As Exception
			errorMessage = $"Invalid request data: {ex.Message}"
			Return False
		End Try
	End Function

	''' <summary>
	''' Vnútorná metóda pre odoslanie emailu cez API
	''' </summary>
	Private Function SendMailInternal(request As MailSendRequest, ByRef errorMessage As String) As Boolean
		Try
			Using requestMessage = New HttpRequestMessage(HttpMethod.Post, $"{_baseUrl}/api/mail/send")
				' Add validation headers
				requestMessage.Headers.Add("X-User-Login", _userLogin)
				requestMessage.Headers.Add("X-User-Password-Hash", _userPasswordHash)
				requestMessage.Headers.Add("X-Api-Timestamp", DateTimeOffset.UtcNow.ToUnixTimeSeconds().ToString())
				requestMessage.Headers.Add("X-Api-Nonce", Guid.NewGuid().ToString())

				' Serialize request to JSON
				Dim json = JsonSerializer.Serialize(request, _jsonOptions)
				requestMessage.Content = New StringContent(json, Encoding.UTF8, "application/json")

				' Send request using _httpClient with configured timeout
				Dim response = MessagePumpHelper.WaitWithMessagePump(_httpClient.SendAsync(requestMessage))
				Dim responseJson = MessagePumpHelper.WaitWithMessagePump(response.Content.ReadAsStringAsync())

				If response.IsSuccessStatusCode Then
					' Parse response to check success status
					Try
						Dim mailResponse = JsonSerializer.Deserialize(Of MailSendResponse)(responseJson, _jsonOptions)
						If mailResponse.Success Then
							errorMessage = ""
							Return True
						Else
							errorMessage = If(String.IsNullOrEmpty(mailResponse.Message), "Unknown error occurred", mailResponse.Message)
							Return False
						End If
					Catch
						' If we can't parse JSON but response was successful, assume success
						errorMessage = ""
						Return True
					End Try
				Else
					errorMessage = $"HTTP {response.StatusCode}: {responseJson}"
					Return False
				End If
			End Using
		Catch ex As Exception
			errorMessage = ex.Message
			Return False
		End Try
	End Function

	''' <summary>
	''' Splits a semicolon or comma separated list of emails into a list
	''' </summary>
	''' <returns>List(Of String) pre kompatibilitu s MailSendRequest</returns>
	Private Function SplitEmailList(emailList As String) As List(Of String)
		If String.IsNullOrEmpty(emailList) Then
			Return New List(Of String)()
		End If

		' Split by semicolon, comma, or both, remove empty entries
		Return emailList.Split(New Char() {";"c, ","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(email) email.Trim()).Where(Function(email) Not String.IsNullOrEmpty(email)).ToList()
	End Function
End Class
