' Supplies the credentials used to connect to the ČSÚIS web services, either from a login dialog
' or from a password-protected zip archive of personal codes, and also picks a ČSÚIS certificate.
' For the archive path, GetPersonalCodesStoragePath asks for the archive and its password, and
' ZjistiOsobniUdajeZeZip then extracts it into a temporary folder. It reads a 32-byte key and the
' login and password files from that folder and deletes the folder again. The shared tempWorkDir
' field links these steps: MakeTempDir sets and creates it before extraction, and CleanUpTempSpace
' deletes it on every exit after a failed file check or on success.
Imports System.IO

Public Class WsPripojovac

    ''' <summary>
    ''' Path of the temporary extraction folder, set by MakeTempDir and read by
    ''' ZjistiOsobniUdajeZeZip and CleanUpTempSpace; it stays empty until MakeTempDir has run.
    ''' </summary>
    Private Shared tempWorkDir As String = ""

#Region "Obsolete - jsou nahrazovány novějšími metodami"

    '************************************************************************************************************************************
    '*******************************           POZOR - METODA JE JIŽ DEAKTIVOVANÁ      **************************************************
    '************************************************************************************************************************************
    ''' <summary>
    ''' *** Není již potřeba - de facto ji nahrazuje metoda GetPersonalCodesStoragePath z téže třídy ***
    ''' Určuje přihlašovací údaje k web servisu ČSÚIS
    ''' </summary>
    ''' <param name="WsUid">přihlašovací jméno k počítači</param>
    ''' <param name="WsPwd">přihlašovací heslo</param>
    ''' <returns>Boolean - podařilo se přihlašovací údaje určit?</returns>
    ''' <remarks></remarks>
    <Obsolete("Není již potřeba - de facto ji nahrazuje metoda GetPersonalCodesStoragePath z téže třídy", True)>
    Public Shared Function GetWsCredentials(ByRef WsUid As String,
                                                  ByRef WsPwd As String) As Boolean

        ' The Obsolete attribute has its error flag set to True, so any call to this method fails
        ' to compile. The dialog is shown only when both values are empty, and the method fails
        ' only when both are still empty afterwards.
        If WsUid = "" And WsPwd = "" Then

            'Beru přihlašovací údaje z formuláře pro to určený
            Dim frm As New frmLoginCsuis
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
            If frm.DialogResult = DialogResult.OK Then
                WsUid = frm.txtJmeno.Text
                WsPwd = frm.txtHeslo.Text
            End If

            If WsUid = "" And WsPwd = "" Then
                MsgBox("Nebyly zadány přihlašovací údaje pro odeslání",
                        vbExclamation,
                        "Přerušeno")
                Return False
            End If
        End If

        Return True

    End Function

#End Region
    '************************************************************************************************************************************
    '*******************************           POZOR - METODA JE JIŽ DEAKTIVOVANÁ      **************************************************
    '************************************************************************************************************************************

    ''' <summary>
    ''' Vrací plnou cestu k archivu osobních identifikačních údajů
    ''' </summary>
    ''' <param name="ZipPwd">OUT Zde je pak vrácené heslo k archivu obsahujícímu osobní údaje</param>
    ''' <returns>Plná cesta k archivu obsahujícímu osobní identifikační údaje</returns>
    ''' <remarks></remarks>
    Public Shared Function GetPersonalCodesStoragePath(ByRef ZipPwd As String) As String
        ' When the dialog is not confirmed with OK, both the returned path and ZipPwd stay empty
        ' strings, which ZjistiOsobniUdajeZeZip rejects.
        Dim PersonalCodesStoragePath As String = ""
        ZipPwd = ""

        Dim frm As New frmVyberZipStorage
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            ZipPwd = frm.txtHeslo.Text
            PersonalCodesStoragePath = frm.txtCesta.Text
        End If
        frm = Nothing

        Return PersonalCodesStoragePath
    End Function

    ''' <summary>
    ''' Vrací login a heslo pro připojení k web službám ČSÚIS, případně data pro šifrování
    ''' </summary>
    ''' <param name="PersonCodesStorFullName">Plná cesta k archivu s osobními údaji</param>
    ''' <param name="PwdZip">Heslo k rozbalení archivu</param>
    ''' <param name="LoginZO">Zde bude vráceno přihlašovací jméno</param>
    ''' <param name="PwdZO">Zde bude vráceno přihlašovací heslo</param>
    ''' <param name="AesKey">Zde bude vrácen šifrovací klíč</param>
    ''' <returns>Boolean - byly osobní údaje čerpány platně?</returns>
    ''' <remarks></remarks>
    Public Shared Function ZjistiOsobniUdajeZeZip(PersonCodesStorFullName As String,
                                                  PwdZip As String,
                                                  ByRef LoginZO As String,
                                                  ByRef PwdZO As String,
                                                  Optional ByRef AesKey As Byte() = Nothing) As Boolean
        ' An empty or whitespace path or password returns False without any message, so a
        ' cancelled GetPersonalCodesStoragePath dialog ends here.
        If String.IsNullOrWhiteSpace(PersonCodesStorFullName) Or String.IsNullOrWhiteSpace(PwdZip) Then Return False
        If Not File.Exists(PersonCodesStorFullName) Then
            MsgBox("Soubor <" & PersonCodesStorFullName & ">" & vbCrLf &
                   "v daném umístění neexistuje",
                    vbCritical,
                    "Pozor")
            Return False
        End If

        ' When personal codes are not stored in the database, the archive password is upper-cased
        ' before extraction, so a typed "abc" is used as "ABC".
        If Not Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.PersonalCodesStoredInDB Then PwdZip = UCase(PwdZip)
        ' MakeTempDir must run first, because it sets tempWorkDir, which is the extraction target
        ' used below.
        If Not MakeTempDir() Then Return False

        ' Extraction failure returns False at this point; the key, login and password files are
        ' looked up in tempWorkDir only after a successful extraction.
        If Not Bussines.CompressUtility.Extract(PersonCodesStorFullName, tempWorkDir, PwdZip) Then Return False
        ' Waits two seconds after extraction before the extracted files are checked.
        System.Threading.Thread.Sleep(2000)

        Dim AesKeyFullName As String = Path.Combine(tempWorkDir, "AESKEY.DEC")
        If Not File.Exists(AesKeyFullName) Then
            MsgBox(String.Format("Soubor s klíčem nebyl v zadaném umístění nalezen.{0}({1})",
                                 Environment.NewLine,
                                 AesKeyFullName),
                   vbExclamation,
                   "Pozor")
            CleanUpTempSpace()
            Return False
        End If

        ' ReDim with upper bound 31 gives a fresh 32-byte array (indexes 0 to 31), replacing any
        ' array the caller passed in.
        ReDim AesKey(31)
        Dim keyReader As New BinaryReader(File.OpenRead(AesKeyFullName))
        ' Read returns the count of bytes actually read, at most 32; bytes beyond the first 32 in
        ' the file are ignored.
        Dim NacitanoBytes As Integer = keyReader.Read(AesKey, 0, 32)
        keyReader.Close()
        ' Any count other than 32 fails. Zero means an empty key file, which the message links to
        ' a damaged archive or a wrong password. A count from 1 to 31, such as 16, reports the
        ' wrong length instead.
        If NacitanoBytes <> 32 Then
            If NacitanoBytes = 0 Then
                MsgBox(String.Format("V souboru s klíčem nebyl nalezen šifrovací klíč. Klíč má délku 0.{0}", Environment.NewLine) &
                       String.Format("Buď je poškozený soubor ""{0}""{1}", PersonCodesStorFullName, Environment.NewLine) &
                       "nebo jste zadali nesprávné heslo k tomuto archivu",
                       vbCritical,
                       "Pozor")
            Else
                MsgBox("Šifrovací klíč přečtený ze souboru s klíčem má nesprávnou délku. Délka zjištěného klíče = " & NacitanoBytes & " byte, požadovaná délka klíče je 32 byte.",
                       vbCritical,
                       "Pozor")
            End If
            CleanUpTempSpace()
            Return False
        End If

        Dim LoginFullName As String = Path.Combine(tempWorkDir, "LOGIN.DEC")
        If Not File.Exists(LoginFullName) Then
            MsgBox("Soubor s loginem nebyl v zadaném umístění nalezen." & vbCrLf & "(" & LoginFullName & ")",
                   vbExclamation,
                   "Pozor")
            CleanUpTempSpace()
            Return False
        End If
        ' Only the first line of LOGIN.DEC becomes the login, so the login value excludes any line
        ' break.
        Dim ReadLogin = My.Computer.FileSystem.OpenTextFileReader(LoginFullName)
        LoginZO = ReadLogin.ReadLine
        ReadLogin.Close()

        Dim PwdFullName As String = Path.Combine(tempWorkDir, "PASSWD.DEC")
        If Not File.Exists(PwdFullName) Then
            MsgBox("Soubor s heslem nebyl v zadaném umístění nalezen." & vbCrLf & "(" & PwdFullName & ")",
                   vbExclamation,
                   "Pozor")
            CleanUpTempSpace()
            Return False
        End If
        Dim ReadPassword = My.Computer.FileSystem.OpenTextFileReader(PwdFullName)
        ' As with the login, only the first line of PASSWD.DEC is used as the password.
        PwdZO = ReadPassword.ReadLine
        ReadPassword.Close()

        ' The temporary folder is deleted on success as well, so the extracted key, login and
        ' password files do not remain on disk.
        CleanUpTempSpace()
        Return True
    End Function

    Private Shared Function MakeTempDir() As Boolean

        Try
            ' The folder is created as FenUSP under the user's temporary directory.
            Dim TempDir As String = My.Computer.FileSystem.SpecialDirectories.Temp

            Dim TempDirInfo As New DirectoryInfo(TempDir)
            tempWorkDir = Path.Combine(TempDirInfo.FullName, "FenUSP")

            ' Any existing FenUSP folder is deleted with all its content first, so files from an
            ' earlier extraction cannot be read in place of the new ones.
            If Directory.Exists(tempWorkDir) Then
                Directory.Delete(tempWorkDir, True)
            End If

            Dim NewTempDirInfo As DirectoryInfo = TempDirInfo.CreateSubdirectory("FenUSP")
            If Not Directory.Exists((NewTempDirInfo).FullName) Then
                MsgBox(String.Format("Nezdařilo se vytvořit dočasný adresář pro osobní identifikační údaje{0}({1})",
                                     Environment.NewLine,
                                     NewTempDirInfo.FullName),
                       vbCritical,
                       "Pozor")
                Return False
            End If
        Catch ex As Exception
            MsgBox(String.Format("Při pokusu o vytvoření dočasného adresáře pro osobní identifikační údaje došlo k chybě{0}({1})",
                                 Environment.NewLine,
                                 ex.Message),
                    vbCritical,
                    "Chyba")
            Return False
        End Try

        Return True
    End Function

    Private Shared Sub CleanUpTempSpace()
        ' Deletion errors are caught and ignored, so cleanup never raises an exception to its
        ' callers.
        Try
            If Directory.Exists(tempWorkDir) Then
                Directory.Delete(tempWorkDir, True)
            End If
        Catch ex As Exception
        End Try

        ' When personal codes are kept in the database, the database-side temporary space is also
        ' cleaned through ZOPersonalCodesStorage.
        If Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.PersonalCodesStoredInDB Then
            Bussines.ZOPersonalCodesStorage.CleanUpDbPersonalCodesTempSpace()
        End If
    End Sub


    ''' <summary>
    ''' Určuje přihlašovací údaje k web servisu ČSÚIS
    ''' </summary>
    ''' <param name="LogJmeno">Přihlašovací jméno k počítači</param>
    ''' <param name="LogHeslo">Přihlašovací heslo</param>
    ''' <returns>Boolean - podařilo se přihlašovací údaje určit?</returns>
    ''' <remarks></remarks>
    Public Shared Function DejPripojovaciUdaje(ByRef LogJmeno As String,
                                               ByRef LogHeslo As String) As Boolean
        ' The user is asked when either value is empty. The call fails when either is still
        ' empty after the dialog.
        If LogJmeno = "" Or LogHeslo = "" Then


            ' A local setting chooses the source: True shows the login dialog, False reads the
            ' credentials from the personal-codes zip archive.
            If Bussines.Nastaveni.Lokalni.InboxPresLoginAHeslo Then
                'Beru přihlašovací údaje z formuláře pro to určený
                Dim frm As New frmLoginCsuis
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                If frm.DialogResult = DialogResult.OK Then
                    LogJmeno = frm.txtJmeno.Text
                    LogHeslo = frm.txtHeslo.Text
                End If

                If LogJmeno = "" Or LogHeslo = "" Then
                    MsgBox("Nebyly zadány přihlašovací údaje pro odeslání",
                            vbExclamation,
                            "Přerušeno")
                    Return False
                End If
            Else
                Dim PwdZip As String = ""
                ' The archive path and password come from the selection dialog. If it is
                ' cancelled, both are empty, and ZjistiOsobniUdajeZeZip returns False, so the
                ' error message below appears.
                Dim PersonCodesStorePath As String = GetPersonalCodesStoragePath(PwdZip)
                ' The optional AesKey argument is omitted, so the key is read and checked but not
                ' returned to this caller.
                If Not ZjistiOsobniUdajeZeZip(PersonCodesStorePath, PwdZip, LogJmeno, LogHeslo) Then
                    MsgBox("Osobní přístupové údaje se nepodařilo zjistit, nelze pokračovat!",
                            vbCritical,
                            "Pozor")
                    Return False
                End If
            End If
        End If
        Return True

    End Function

    ''' <summary>
    ''' Určuje certifikát pro připojení k CSUIS
    ''' </summary>
    ''' <param name="CsuisCertifikat">Odkaz na certifikát</param>
    ''' <returns>Boolean - vrací se true při úspěchu</returns>
    ''' <remarks></remarks>
    Public Shared Function DejPripojovaciUdaje(ByRef CsuisCertifikat As System.Security.Cryptography.X509Certificates.X509Certificate2) As Boolean
        ' A certificate is looked up only when none was passed in and the ČSÚIS certificate is
        ' active for the signed-in person; otherwise the passed value decides the result.
        If CsuisCertifikat Is Nothing AndAlso Bussines.PrihlasenaOsobaUSP.CertifikatCsuisAktivni Then
            Select Case Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.StavCertifikatuCsuis
                ' This state takes no action, so a certificate that starts as Nothing stays
                ' Nothing and the function returns False.
                Case Bussines.ZodpovednaOsoba.StavCertifikatuCsuisEnum.StejnyJakoUDivize
                Case Bussines.ZodpovednaOsoba.StavCertifikatuCsuisEnum.JineZarizeni
                    ' For another device, the user picks a signing certificate from a selection
                    ' dialog.
                    CsuisCertifikat = SpolecneKlient.Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát:")
                Case Bussines.ZodpovednaOsoba.StavCertifikatuCsuisEnum.JeUlozen
                    ' A stored certificate is loaded from the database by the responsible person's
                    ' certificate id under the key "ZO_CSUIS".
                    CsuisCertifikat = SpolecneKlient.Certifikat.GetCertFromDb("ZO_CSUIS", Bussines.PrihlasenaOsobaUSP.ZodpovednaOsoba.IdCertifikat)
            End Select
        End If

        ' True whenever a certificate is set, whether it was passed in or found above.
        Return (Not CsuisCertifikat Is Nothing)
    End Function

End Class
