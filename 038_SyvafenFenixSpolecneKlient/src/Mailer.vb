' Opens or sends an e-mail through one of three routes: Thunderbird started with a -compose
' command line, Outlook driven by late-bound COM automation, or the system mailto handler.
' VytvoritEmailovouZpravu picks the route from its two flags and the detected Outlook version. Its
' private helpers build the Outlook item or, on the mailto route, show the attachments for manual
' drag-and-drop. VerifyEmailAddress is a separate shape check on a single address string.
Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient.Data
Imports System.Text
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Class Mailer
    Private Const OUTLOOK_APP As String = "Outlook.Application"
    Public Enum EAkceEmailoveZpravy
        VytvoritAOtevrit
        Odeslat
    End Enum
    ''' <summary>
    ''' Starts or attaches to Outlook through CreateObject, logs on to its MAPI namespace and builds
    ''' a new item with recipients, subject, an HTML body and attachments. The item is returned
    ''' without being sent or shown, and the caller decides which to do.
    ''' </summary>
    Private Shared Function PripravitOutlookMessage(ByVal Komu As String, ByVal Kopie As String,
                                                    ByVal Skryta As String, Subjekt As String,
                                                    Telo As String, SouboryPriloh As List(Of String)) As Object
        Dim oOutlookApp As Object
        Dim oMailItem As Object = Nothing
        Dim oNameSpace As Object
        oOutlookApp = CreateObject(OUTLOOK_APP)
        oNameSpace = oOutlookApp.GetNamespace("MAPI")
        oNameSpace.Logon()

        oMailItem = oOutlookApp.CreateItem(0)

        With oMailItem
            .To = Komu
            .CC = Kopie
            .BCC = Skryta
            .Subject = Subjekt
            .BodyFormat = 2
            .HTMLBody = Telo
            ' A Nothing list means no attachments; otherwise each path is added as a file
            ' attachment.
            If SouboryPriloh IsNot Nothing Then
                For Each promSouborPrilohy As String In SouboryPriloh
                    .Attachments.Add(promSouborPrilohy)
                Next
            End If

        End With
        Return oMailItem
    End Function
    ''' <summary>
    ''' Used only on the mailto route, which cannot carry attachments. It opens Explorer at the
    ''' folder of the first attachment and blocks on a message box until the user confirms. Nothing
    ''' happens when the list is empty or the first file does not exist, and only that first file's
    ''' folder is shown.
    ''' </summary>
    Private Shared Sub ZobrazitOknoPriloh(ByVal SouboryPriloh As List(Of String))
        If SouboryPriloh IsNot Nothing AndAlso SouboryPriloh.Count > 0 Then
            Dim fiSoubor As FileInfo = New FileInfo(SouboryPriloh(0))
            If fiSoubor.Exists Then
                Dim sPath As String
                sPath = fiSoubor.DirectoryName
                Process.Start("Explorer.exe", sPath)
                MsgBox("Přetáhněte soubory XML do e-mailové zprávy, odešlete e-mail a pak klepněte na OK",
                       MsgBoxStyle.Information, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the major Outlook version, trying a running instance first and then starting one; 0
    ''' means Outlook could not be reached. Val reads the leading number, so a Version of
    ''' 16.0.0.1234 gives 16.
    ''' </summary>
    Public Shared Function InstalovanaVerzeOutlook() As Integer
        Dim oOutLookapp As Object
        Try
            oOutLookapp = GetObject(, OUTLOOK_APP)
            If oOutLookapp IsNot Nothing Then
                Return Val(oOutLookapp.Version)
            End If
        Catch ex As Exception
        End Try
        ' GetObject fails when no instance is running. That error is ignored and starting a new
        ' instance is tried instead.
        Try
            oOutLookapp = CreateObject(OUTLOOK_APP)
            If oOutLookapp IsNot Nothing Then
                ' Assigning to the function name sets the value returned when execution leaves the
                ' Try block.
                InstalovanaVerzeOutlook = Val(oOutLookapp.Version)
                oOutLookapp = Nothing
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Akce is honored only on the Outlook route; Thunderbird opens a compose window, and mailto
    ''' hands the message to the default client. On the Thunderbird route Kopie, Skryta and Telo
    ''' must not be Nothing, because their Length is read.
    ''' </summary>
    Public Shared Sub VytvoritEmailovouZpravu(ByVal Komu As String,
                                              ByVal Kopie As String,
                                              ByVal Skryta As String,
                                              ByVal Subjekt As String,
                                              ByVal Telo As String,
                                              ByVal SouboryPriloh As List(Of String),
                                              ByVal Akce As EAkceEmailoveZpravy, ByVal Optional IgnorovatOutlook As Boolean = False,
                                              ByVal Optional PreferovatThunderbird As Boolean = False)
        SystemTools.SetSecurityProtocols()
        If PreferovatThunderbird Then
            Dim sPrikazy As String
            ' The path comes from the shared registry value under Mail, falling back to the
            ' default install folder when the value is not set.
            Dim sThunderbirdFile = Registr.CtiSpolReg("ThunderExeFile",
                                              "C:\Program Files (x86)\Mozilla Thunderbird\thunderbird.exe",
                                              "Mail")
            If Not File.Exists(sThunderbirdFile) Then
                If MsgBox("Spouštěcí soubor poštovního klienta Thunderbird nebyl nalezen v očekávaném umístění (" &
                          sThunderbirdFile & ")" & vbNewLine &
                          "Chcete ho nyní ručně vybrat?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Pozor") =
                    MsgBoxResult.Yes Then

                    Using dialog As OpenFileDialog = New OpenFileDialog()
                        With dialog
                            .Multiselect = False
                            .Title = "Vyberte spouštěcí soubor aplikace Thunderbird:"
                            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
                            .Filter = "EXE (*.exe)|*.exe"
                            .FilterIndex = 1
                            If (.ShowDialog() = DialogResult.OK) Then
                                sThunderbirdFile = .FileName
                                If File.Exists(sThunderbirdFile) Then
                                    ' Only a chosen file that exists is saved back, so the next
                                    ' call finds it without asking again.
                                    Registr.PisSpolReg("ThunderExeFile", .FileName, Microsoft.Win32.RegistryValueKind.String, "Mail")
                                Else
                                    MsgBox("Nelze spustit poštovní klient Thunderbird - zpráva nemůže být odeslána",
                                           MsgBoxStyle.Exclamation, "Upozornění")
                                    Exit Sub
                                End If
                            Else
                                MsgBox("Nelze spustit poštovní klient Thunderbird - zpráva nemůže být odeslána",
                                       MsgBoxStyle.Exclamation, "Upozornění")
                                Exit Sub
                            End If
                        End With
                    End Using
                Else
                    MsgBox("Nelze spustit poštovní klient Thunderbird - zpráva nemůže být odeslána",
                           MsgBoxStyle.Exclamation, "Upozornění")
                    Exit Sub
                End If
            End If

            ' Thunderbird's -compose takes a single argument of comma-separated key='value' pairs,
            ' for example to='a',subject='b'. Optional pairs are added only when their value is
            ' non-empty.
            sPrikazy = " -compose "
            sPrikazy = sPrikazy & " to='" & Komu & "'"
            If Kopie.Length > 0 Then sPrikazy = sPrikazy & ",cc='" & Kopie & "'"
            If Skryta.Length > 0 Then sPrikazy = sPrikazy & ",bcc='" & Skryta & "'"
            sPrikazy = sPrikazy & ",subject='" & Subjekt & "'"
            If Telo.Length > 0 Then sPrikazy = sPrikazy & ",body='" & Telo & "'"
            If SouboryPriloh IsNot Nothing AndAlso SouboryPriloh.Count > 0 Then
                sPrikazy = sPrikazy & ",attachment='"
                For Each promSouborPrilohy As String In SouboryPriloh
                    ' A missing attachment file is reported and skipped rather than aborting the
                    ' whole message.
                    If File.Exists(promSouborPrilohy) Then
                        sPrikazy = sPrikazy & promSouborPrilohy & ","
                    Else
                        MsgBox("Soubor přílohy <" & promSouborPrilohy & ">" & vbNewLine &
                               "neexistuje, proto nebyl vložen do zprávy!",
                               MsgBoxStyle.Exclamation, "Pozor")
                    End If
                Next
                ' Cuts the trailing comma after the last path and closes the quote, so
                ' "attachment='a.xml,b.xml," becomes "attachment='a.xml,b.xml'". When no listed
                ' file exists, the whole attachment pair is removed.
                If sPrikazy.EndsWith(",") Then
                    sPrikazy = Left(sPrikazy, sPrikazy.Length - 1) & "'"
                Else
                    sPrikazy = Left(sPrikazy, sPrikazy.Length - ",attachment='".Length)
                End If
            End If

            Process.Start(sThunderbirdFile, sPrikazy)
        Else
            ' Outlook is used only when its version is above 9 and IgnorovatOutlook is False. And
            ' evaluates both sides, so the version probe runs even when IgnorovatOutlook is True.
            If InstalovanaVerzeOutlook() > 9 And Not IgnorovatOutlook Then
                Dim oMailItem As Object = Nothing
                oMailItem = PripravitOutlookMessage(Komu, Kopie, Skryta, Subjekt, Telo, SouboryPriloh)
                If Akce = EAkceEmailoveZpravy.Odeslat Then
                    oMailItem.Send()
                Else
                    ' Display(False) shows the item without waiting for the user to close it.
                    oMailItem.Display(False)
                End If
            Else
                ' The mailto link carries To, CC, BCC, subject and body. Akce and attachments are
                ' not passed, so attachments are handed over through an Explorer window instead.
                Process.Start("mailto:" & Komu & "?subject=" & Uri.EscapeDataString(If(Subjekt, "")) &
                              "&body=" & Uri.EscapeDataString(If(Telo, "")) &
                              If(String.IsNullOrEmpty(Kopie), "", "&cc=" & Uri.EscapeDataString(Kopie)) &
                              If(String.IsNullOrEmpty(Skryta), "", "&bcc=" & Uri.EscapeDataString(Skryta)))
                ZobrazitOknoPriloh(SouboryPriloh)
            End If
        End If
    End Sub
    Public Shared Function VerifyEmailAddress(ByVal emailAddress As String) As Boolean
        Dim pattern As String = "^[a-zA-Z0-9_.+-]+@[a-zA-Z0-9-]+\.[a-zA-Z0-9-.]+$"
        Return System.Text.RegularExpressions.Regex.Match(emailAddress, pattern, System.Text.RegularExpressions.RegexOptions.IgnoreCase).Success
    End Function
End Class
