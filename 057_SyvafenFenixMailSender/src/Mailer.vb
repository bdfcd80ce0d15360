Imports Syvafen.Fenix.MailSender.Mailer
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports System.IO
Imports System.Net.Mail
Imports System.Runtime.InteropServices.Marshal
Imports System.Text.RegularExpressions

Friend Class Mailer
    ''' <summary>
    ''' Matches a whole address: a local part of lowercase letters, digits and the listed symbols
    ''' with single dots between runs, then '@' and dot-separated domain labels that begin and end
    ''' with a letter or digit. Without a case-insensitive option, uppercase letters do not match.
    ''' </summary>
    Friend Const EMAIL_REGEX = "[a-z0-9!#$%&'*+/=?^_`{|}~-]+(?:\.[a-z0-9!#$%&'*+/=?^_`{|}~-]+)*@(?:[a-z0-9](?:[a-z0-9-]*[a-z0-9])?\.)+[a-z0-9](?:[a-z0-9-]*[a-z0-9])"

    ''' <summary>
    ''' This ProgID serves both as the registry key for version detection and as the name used to
    ''' get the COM object.
    ''' </summary>
    Private Const OUTLOOK_APP = "Outlook.Application"

    ''' <summary>
    ''' tato funkce zjistí verzi outlooku
    ''' </summary>
    Public Shared Function InstalovanaVerzeOutlook() As Integer
        ' Returns the major version parsed from the registry, or 0 when a key is missing or any
        ' step throws. It follows CurVer to the versioned key, removes "Microsoft Outlook" from
        ' that key's default value and lets Val read the leading number. For example, "Microsoft
        ' Outlook 16" becomes " 16" and then 16.
        Dim verzeOutlook = 0

        Try
            Using rkOutlookCesta As RegistryKey = Registry.ClassesRoot.OpenSubKey(OUTLOOK_APP)
                If rkOutlookCesta IsNot Nothing Then
                    Using rkCurrentVersion = rkOutlookCesta.OpenSubKey("CurVer")
                        If rkCurrentVersion IsNot Nothing Then
                            Dim ReferencniRetezec As String = rkCurrentVersion.GetValue("")
                            If ReferencniRetezec <> "" Then
                                Using rkCurentVersionPath = Registry.ClassesRoot.OpenSubKey(ReferencniRetezec)
                                    If rkCurentVersionPath IsNot Nothing Then
                                        verzeOutlook = Val(Replace(rkCurentVersionPath.GetValue(""), "Microsoft Outlook", ""))
                                    End If
                                End Using
                            End If
                        End If
                    End Using
                    ' If the versioned key gave nothing numeric, the default value of the base key
                    ' is parsed the same way.
                    If verzeOutlook = 0 Then
                        verzeOutlook = Val(Replace(rkOutlookCesta.GetValue(""), "Microsoft Outlook", ""))
                    End If
                End If
            End Using

        Catch x As Exception

        End Try
        Return verzeOutlook
    End Function

    ''' <summary>
    ''' Chooses whether the prepared message is opened for editing or sent straight away.
    ''' </summary>
    Public Enum EAkceEmailoveZpravy
        VytvoritAOtevrit
        Odeslat
    End Enum

    ''' <summary>
    ''' When Outlook can be automated, the message is built and then sent or displayed. Otherwise a
    ''' mailto link opens the default mail program, and because mailto cannot carry files, the
    ''' folder of the attachments is shown instead.
    ''' </summary>
    Public Shared Sub VytvoritEmailovouZpravu(Komu As String, Kopie As String, Skryta As String, Subjekt As String, Telo As String, SouboryPriloh As List(Of String), Akce As EAkceEmailoveZpravy)
        Dim OutlookMessage As Object = Nothing

        ' test verzí outlooku.
        SystemTools.SetSecurityProtocols()

        ' A version of 0, from a failed lookup, also takes the mailto route.
        If InstalovanaVerzeOutlook() > 9 Then
            OutlookMessage = PripravitOutlookMessage(Komu, Kopie, Skryta, Subjekt, Telo, SouboryPriloh)
            If Akce = EAkceEmailoveZpravy.Odeslat Then
                OutlookMessage.Send
            Else
                OutlookMessage.Display(False)
            End If
        Else
            ' The subject, body, cc and bcc are URI-escaped and a Nothing subject or body becomes
            ' "". The recipient list is inserted as given.
            Process.Start("mailto:" & Komu & "?subject=" & Uri.EscapeDataString(If(Subjekt, "")) & "&body=" & Uri.EscapeDataString(If(Telo, "")) & If(String.IsNullOrEmpty(Kopie), "", "&cc=" & Uri.EscapeDataString(Kopie)) & If(String.IsNullOrEmpty(Skryta), "", "&bcc=" & Uri.EscapeDataString(Skryta)))
            ZobrazitOknoPriloh(SouboryPriloh)
        End If
    End Sub

    ''' <summary>
    ''' Works on the message as a late-bound Object. It returns Nothing when no Outlook object could
    ''' be obtained; otherwise it logs on to the MAPI namespace before creating the item.
    ''' </summary>
    Private Shared Function PripravitOutlookMessage(Komu As String, Kopie As String, Skryta As String, Subjekt As String, Telo As String, SouboryPriloh As List(Of String)) As Object
        Dim objApp As Object
        Dim objOutlookMsg As Object = Nothing

        ' Získejte objekt aplikace Outlook, pokud ještě neběží.
        objApp = getOutlook()

        If objApp Is Nothing Then
            Exit Function
        End If

        ' Připravte si položku zprávy.
        ' Parametrem pro vytvoření nové zprávy je 0.
        objApp.GetNamespace("MAPI").Logon()

        objOutlookMsg = objApp.CreateItem(0)

        With objOutlookMsg
            .To = Komu
            .CC = Kopie
            .BCC = Skryta
            .Subject = Subjekt
            .BodyFormat = 1 'Plain text

            .Body = Telo

            ' Přidání přílohy
            If SouboryPriloh IsNot Nothing Then
                For Each priloha As String In SouboryPriloh
                    ' Each path is passed to Attachments.Add as given. File existence is checked
                    ' by SendMailWithAttachments, not by this method.
                    .Attachments.Add(priloha)
                Next
            End If
        End With

        PripravitOutlookMessage = objOutlookMsg
    End Function

    'Tohle je pro starodávné outlooky
    Private Shared Function getOutlook() As Object
        ' Tries to attach to a running instance, then creates one with CreateObject. Only if that
        ' creation fails is the object built from the fixed class ID, and an error there is
        ' rethrown with the cause kept as the inner exception.
        Dim objApp As Microsoft.Office.Interop.Outlook.Application = Nothing
        Dim bolOutlookExists As Boolean = True

        Try

            objApp = GetObject(, OUTLOOK_APP)

        Catch exc As Exception

        End Try

        Try

            objApp = CreateObject(OUTLOOK_APP)

        Catch e As Exception

            bolOutlookExists = False

        End Try

        If Not bolOutlookExists Then

            Try

                objApp = System.Activator.CreateInstance(GetTypeFromCLSID(New Guid("0006F03A-0000-0000-C000-000000000046")))

            Catch exc As Exception

                Throw New Exception("Nastala chyba při pokusu o připojení Outlook: " & exc.Message, exc)

            End Try

        End If

        Return objApp

    End Function

    Friend Shared Function VybratAdresyOutlook() As String

        Dim vysledekMapi As String = ""

        Try

            Dim onameSpace As Outlook.NameSpace = CType(getOutlook(), Outlook.Application).GetNamespace("mapi")

            ' Zobrazení slozky KONTAKTY.
            Dim folder As Outlook.MAPIFolder = onameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderContacts)
            folder.ShowAsOutlookAB = True
            folder.Display()

            ' Získání všech kontaktů.
            Dim allContacts As Outlook.AddressEntries = onameSpace.AddressLists.Item(1).AddressEntries
            allContacts = allContacts.Item("").Members

            ' Prochazi celou kolekci kontaktů.
            Dim i As Integer
            For i = 1 To allContacts.Count

                MsgBox(allContacts.Item(i).Name)

            Next i

        Catch ex As Exception

        End Try

        Return vysledekMapi


    End Function

    ''' <summary>
    ''' Returns the names of all address lists in the Outlook session. Every error, including
    ''' failure to obtain Outlook, reaches the caller wrapped in one exception whose message carries
    ''' the original text.
    ''' </summary>
    Friend Shared Function dejSeznamAdresaruOutlook() As List(Of String)
        'on error an exception is thrown
        Dim seznamAdresaru As New List(Of String)
        Dim outlookApp As Outlook.Application = Nothing

        outlookApp = getOutlook()

        Try

            If outlookApp IsNot Nothing Then

                outlookApp.GetNamespace("mapi")
                Dim seznamAplikace As Outlook.AddressLists = outlookApp.Session.AddressLists
                Dim jmenoAdresare As String
                For Each seznam As Outlook.AddressList In seznamAplikace
                    jmenoAdresare = seznam.Name
                    seznamAdresaru.Add(jmenoAdresare)
                Next
            Else

                Throw New Exception("Nepodařilo se připojit Outlook")

            End If

            outlookApp = Nothing

        Catch ex As Exception
            Throw New Exception("Nastala chyba při získávání seznamu adresářů Outlook: " & ex.Message, ex)
        End Try

        Return seznamAdresaru
    End Function

    ''' <summary>
    ''' Builds contacts from one named address list, keeping only entries whose display name
    ''' contains '@'. The address part is taken with extractEmailAddress and the full name is kept
    ''' as the second value.
    ''' </summary>
    Friend Shared Function dejSeznamKontaktuOutlook(jmenoAdresare As String) As KontaktList
        Dim seznamKontaktu As New KontaktList
        Dim outlookApp As Outlook.Application

        Try

            ' vylistovat e-mailove kontakty
            outlookApp = getOutlook()
            If outlookApp IsNot Nothing Then

                Dim outlookIFACE As Outlook.NameSpace = outlookApp.GetNamespace("mapi")
                ' An unknown list name throws here, and the catch below returns the list gathered
                ' so far.
                Dim kontakty As Outlook.AddressEntries = outlookIFACE.AddressLists.Item(jmenoAdresare).AddressEntries
                Dim kontakt As String
                For Each kon As Outlook.AddressEntry In kontakty
                    kontakt = kon.Name
                    If kontakt.Contains("@") Then
                        seznamKontaktu.Add(New Kontakt(extractEmailAddress(kontakt), kontakt))
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        'pokud selže, vrátí se dosud načtený seznam
        Return seznamKontaktu
    End Function

    ''' <summary>
    ''' Opens only the folder of the first attachment. Nothing happens when the list is empty or
    ''' that file is missing. The message box blocks until the user confirms.
    ''' </summary>
    Private Shared Sub ZobrazitOknoPriloh(SouboryPriloh As List(Of String))

        If SouboryPriloh.Count > 0 Then
            Dim prvniPriloha As New FileInfo(SouboryPriloh(0))
            If prvniPriloha.Exists = True Then
                Dim adresarPrilohy = prvniPriloha.DirectoryName
                Process.Start("Explorer.exe", adresarPrilohy)
                MsgBox("Přetáhněte soubory XML do e-mailové zprávy, odešlete e-mail a pak klepněte na OK", vbInformation, "")
            End If
        End If

    End Sub

    ''' <summary>
    ''' vraci retezec adres separovany ";"
    ''' </summary>
    Friend Shared Function extractEmailAddress(source As String) As String
        Dim output As String = ""
        ' Finds every address-like run: name characters, '@', a domain, a dot and an ending of 2
        ' to 5 letters.
        Dim matcher As MatchCollection = Regex.Matches(source, "([a-zA-Z0-9_\-\.]+)@([a-zA-Z0-9_\-\.]+)\.([a-zA-Z]{2,5})")
        ' The temporary array has exactly Count elements, so c runs from 0 to Count - 1, and no
        ' match gives no pass. For example, two matches build "m1;m2;", and the trailing separator
        ' is cut to give "m1;m2".
        For c As Integer = 0 To New String(matcher.Count - 1) {}.Length - 1
            output &= matcher(c).Value & ";"
        Next
        If output.Length > 0 Then
            output = Left(output, output.Length - 1)
        End If
        Return output

    End Function

End Class
