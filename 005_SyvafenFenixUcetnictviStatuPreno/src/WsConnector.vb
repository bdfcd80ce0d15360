' Connects to the CSÚIS web services using the endpoint URLs read from global settings at
' construction. Two sending methods are provided. OdeslatZpravuWS_C sends an envelope
' authenticated by a client certificate to the certificate URL, and OdeslatZpravuWS sends an
' encrypted message with user name and password to the public URL. Both methods share
' DejNastavenouProxy for the optional proxy and GetHttpCode for extracting a status number from
' the error text. Errors never escape: they are shown in message boxes and returned through the
' Boolean result and ByRef parameters.
Option Explicit On

Imports System
Imports System.Net
Imports System.Web

Partial Public Class WsConnector

    Private UrlCsuis As String
    Private UrlCsuisCert As String

    Private Const InternalTestLogFilePath As String = "D:\Fenix\!_HOTLINE\2022_06_USP_CSUIS_login_ERR_VS00013310"
    Private Const InternalTestLogFileNameBeforeSend As String = "pred_msg.log"
    Private Const InternalTestLogFileNameAfterSend As String = "po_msg.log"

    ''' <summary>
    ''' The URLs are copied once, so changing the settings later does not affect an instance that
    ''' already exists.
    ''' </summary>
    Public Sub New()
        UrlCsuis = Nastaveni.Globalni.UrlCsuis
        UrlCsuisCert = Nastaveni.Globalni.UrlCsuisCert

    End Sub
    ''' <summary>
    ''' Sends the envelope over the certificate-authenticated endpoint. It returns True only when
    ''' the call completes without an exception. The Envelope is passed ByRef to the proxy call.
    ''' </summary>
    Public Function OdeslatZpravuWS_C(ByRef Envelope As Csuis.csuis_v2.EnvelopeType, _
                                      ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate2, _
                                      ByRef ErrorMessage As String, ByRef HttpCode As Short) As Boolean

        Dim rc As Boolean = True

        'Inicializace služby CSUIS
        Dim ws As New Csuis.csuis_v2.ENVELOPE_MESSAGEService()
        Dim cookies As New CookieContainer

        'Zpracování chyb - volání služby
        Try
            With ws
                .CookieContainer = cookies
                .Url = UrlCsuisCert 'VEREJNY_CRT
                .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
                ' The certificate is attached as a client certificate for the HTTPS connection,
                ' instead of the network credentials the password-based method uses.
                .ClientCertificates.Add(cert)
                If Nastaveni.Globalni.Proxy.UseProxy Then
                    .Proxy = DejNastavenouProxy()
                End If

                .ENVELOPE_MESSAGE(Envelope)
            End With

            'Zpracování chyb - volání služby
        Catch wEx As System.Net.WebException
            rc = False
            ' A timeout is recognised only by this exact text. ErrorMessage is not filled in this
            ' branch, so HttpCode depends on the value the caller passed.
            If wEx.Message = "Platnost operace vypršela." Then  'timeout
                MsgBox(wEx.Message & vbCrLf & _
                       "Vzdálený server je přetížený nebo má jiné výkonnostní problémy," & vbCrLf & _
                       "takže nestačí zpracovávat příchozí zprávy." & vbCrLf & vbCrLf & _
                       "Opakujte odeslání zprávy později ...", MsgBoxStyle.Critical, "Pozor")

            Else
                rc = False
                ErrorMessage = wEx.Message
                If Not wEx.InnerException Is Nothing Then
                    ErrorMessage = ErrorMessage & "; " & wEx.InnerException.Message
                End If
                MsgBox("Chyba při odesílání zprávy do komunikačního serveru CSÚIS" & vbCrLf & ErrorMessage, MsgBoxStyle.Exclamation, "Pozor")
            End If

        Catch ex As Exception
            rc = False
            ErrorMessage = ex.Message
            If Not ex.InnerException Is Nothing Then
                ErrorMessage = ErrorMessage & "; " & ex.InnerException.Message
            End If
            MsgBox("Chyba při odesílání zprávy do komunikačního serveru CSÚIS" & vbCrLf & ErrorMessage, MsgBoxStyle.Exclamation, "Pozor")

        End Try

        'Return
        If Len(ErrorMessage) > 0 Then
            HttpCode = GetHttpCode(ErrorMessage)
        End If

        Return rc

    End Function
    '==========================================================================================
    Private Sub writeInternalTestLogFileBefore_ENCRYPTED_MESSAGE(ByVal Uid As String)

    End Sub
    Private Sub writeInternalTestLogFileAfter_ENCRYPTED_MESSAGE(ByVal Uid As String)

    End Sub


    ''' <summary>
    ''' Shared, so it can be used without a connector instance. With NTLM enabled, the proxy
    ''' authenticates as the current Windows user; otherwise it uses the login and password from the
    ''' settings. An invalid address makes the Uri constructor throw, which the senders catch inside
    ''' their Try blocks.
    ''' </summary>
    Public Shared Function DejNastavenouProxy() As WebProxy

        Dim Proxy As New WebProxy()
        With Proxy
            .Address = New Uri(Nastaveni.Globalni.Proxy.Adresa)
            If Not Nastaveni.Globalni.Proxy.NtlmOvereni Then
                .Credentials = New NetworkCredential(Nastaveni.Globalni.Proxy.Login, Nastaveni.Globalni.Proxy.Password)
            Else
                .Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
            End If
        End With

        Return Proxy
    End Function

    Private Function GetHttpCode(ByVal Message As String) As Short
        ' Reads the number that follows the first "HTTP" in the text. For example, "...HTTP 404
        ' Not Found" gives " 404 Not Found", and Val skips the leading space and returns 404. If
        ' "HTTP" is missing, InStr returns 0 and parsing starts at the fourth character. Text with
        ' no leading number gives 0.
        GetHttpCode = Val(Mid(Message, InStr(Message, "HTTP") + 4))
    End Function

End Class

Partial Public Class WsConnector

    ''' <summary>
    ''' Sends the encrypted message over the password-authenticated public endpoint. The result and
    ''' error reporting follow the same rules as OdeslatZpravuWS_C.
    ''' </summary>
    Public Function OdeslatZpravuWS(ByRef SifrovanaZprava As Csuis.csuis.EncryptedMessageType, _
                                    ByVal Uid As String, ByVal Pwd As String, _
                                    ByRef ErrorMessage As String, ByRef HttpCode As Short) As Boolean


        Dim rc As Boolean = True

        'Inicializace služby CSUIS
        Dim ws As New Csuis.csuis.SI_ENCRYPTED_MESSAGEService() 'V ws se nyní nachází připojení do CSÚIS.
        Dim cookies As New CookieContainer     'CookieContainer je třída možná pro ukládání souborů cookie.

        'Zpracování chyb - volání služby
        Try
            With ws
                .CookieContainer = cookies
                .Url = UrlCsuis 'VEREJNY
                .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
                ' Uid and Pwd are passed as plain network credentials, and the service proxy uses
                ' them to authenticate the HTTP request.
                .Credentials = New NetworkCredential(Uid, Pwd)

                If Nastaveni.Globalni.Proxy.UseProxy Then
                    .Proxy = DejNastavenouProxy()
                End If

                writeInternalTestLogFileBefore_ENCRYPTED_MESSAGE(Uid)
                .ENCRYPTED_MESSAGE(SifrovanaZprava) 'Zde se odesílá zpráva. Předáváme zde šifrovanou zprávu.
                writeInternalTestLogFileAfter_ENCRYPTED_MESSAGE(Uid)
            End With

            'Zpracování chyb - volání služby
        Catch wEx As System.Net.WebException
            rc = False
            ' Only this exact timeout text selects the short "try again later" message. Every
            ' other WebException fills ErrorMessage.
            If wEx.Message = "Platnost operace vypršela." Then  'timeout
                MsgBox(wEx.Message & vbCrLf & _
                       "Vzdálený server je přetížený nebo má jiné výkonnostní problémy," & vbCrLf & _
                       "takže nestačí zpracovávat příchozí zprávy." & vbCrLf & vbCrLf & _
                       "Opakujte odeslání zprávy později ...", MsgBoxStyle.Critical, "Pozor")

            Else
                rc = False
                ErrorMessage = wEx.Message
                If Not wEx.InnerException Is Nothing Then
                    ErrorMessage = ErrorMessage & "; " & wEx.InnerException.Message
                End If
                MsgBox("Chyba při odesílání šifrované zprávy do komunikačního serveru CSÚIS" & vbCrLf & ErrorMessage, MsgBoxStyle.Exclamation, "Pozor")
            End If

        Catch ex As Exception
            rc = False
            ErrorMessage = ex.Message
            If Not ex.InnerException Is Nothing Then
                ErrorMessage = ErrorMessage & "; " & ex.InnerException.Message
            End If
            MsgBox("Chyba při odesílání šifrované zprávy do komunikačního serveru CSÚIS" & vbCrLf & ErrorMessage, MsgBoxStyle.Exclamation, "Pozor")

        End Try

        'Return
        If Len(ErrorMessage) > 0 Then
            HttpCode = GetHttpCode(ErrorMessage)
        End If

        Return rc

    End Function

End Class
