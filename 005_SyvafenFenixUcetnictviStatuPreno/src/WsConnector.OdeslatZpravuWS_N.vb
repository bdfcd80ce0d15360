' Sends an encrypted message to the CSÚIS service, using the user name and password as network
' credentials. It takes the same steps as OdeslatZpravuWS in the other WsConnector part: it uses
' the endpoint stored by the constructor, a proxy from DejNastavenouProxy when enabled, and
' GetHttpCode to read a status code from the error text. Failures are shown to the user in message
' boxes and reported through the Boolean result and the ByRef ErrorMessage and HttpCode.
Option Explicit On

Imports System
Imports System.Net
Imports System.Web

Partial Public Class WsConnector

    Public Function OdeslatZpravuWS_N(ByRef SifrovanaZprava As Csuis.csuis.EncryptedMessageType, _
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
                ' The setting is in seconds and Timeout expects milliseconds, so a setting of 60
                ' gives 60000.
                .Timeout = 1000 * Nastaveni.Globalni.TimeoutCSUIS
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
            ' A timeout is recognised only by this exact message text. In that case only a message
            ' box is shown, and ErrorMessage keeps whatever value the caller passed in.
            If wEx.Message = "Platnost operace vypršela." Then  'timeout
                MsgBox(wEx.Message & vbCrLf & _
                       "Vzdálený server je přetížený nebo má jiné výkonnostní problémy," & vbCrLf & _
                       "takže nestačí zpracovávat příchozí zprávy." & vbCrLf & vbCrLf & _
                       "Opakujte odeslání zprávy později ...", MsgBoxStyle.Critical, "Pozor")

            Else
                rc = False
                ErrorMessage = wEx.Message
                If Not wEx.InnerException Is Nothing Then
                    ' The inner exception text is appended after a semicolon, because it often
                    ' carries the transport-level cause.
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
