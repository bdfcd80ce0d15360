Imports Syvafen.Fenix.Security.Core.Helpers
Imports System.Data.OleDb

Namespace LicensingII
    Public Class LicenceRecordPersistor
        Private Const DEFAULT_LICENSE_RECORD_NAME As String = "fenix"
        Private Const KEY_PRIMARY_LICENCE_CLIENT As String = "SAU_PrimaryLicenceClient"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Zrušení uloženého licenčního záznamu zadaného klíčem KeyName
        ''' </summary>
        ''' <param name="KeyName">Klíč licenčního záznamu</param>
        Public Sub DeleteRecord(KeyName As String)
            Try
                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    con.Open()
                    Using cmd As New OleDbCommand("DELETE FROM sau_license_record WHERE license_record_name = ?", con)
                        cmd.Parameters.Add(New OleDbParameter("license_record_name", OleDbType.VarChar)).Value = KeyName
                        cmd.ExecuteNonQuery()
                    End Using
                    con.Close()
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o vymazání licenčního záznamu:" & vbCrLf & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Zrušení uloženého licenčního záznamu zadaného klíčem KeyName.
        ''' Vstup: aktivní spojení a aktivní transakce pro práci s databází.
        ''' </summary>
        ''' <param name="KeyName">Klíč licenčního záznamu</param>
        ''' <param name="con">Aktivní spojení s databází</param>
        ''' <param name="tran">Aktivní transakce</param>
        Private Sub DeleteRecord(KeyName As String, con As OleDbConnection, tran As OleDbTransaction)
            Try
                Using cmd As New OleDbCommand("DELETE FROM sau_license_record WHERE license_record_name = ?", con)
                    cmd.Transaction = tran
                    cmd.Parameters.Add(New OleDbParameter("license_record_name", OleDbType.VarChar)).Value = KeyName
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o vymazání licenčního záznamu:" & vbCrLf & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Uložení licenčního záznamu do databáze v režimu REPLACE. Volající zajistí, aby se při úspěšném uložení vrátila TRANS
        ''' </summary>
        ''' <param name="RecordValue">Uložená hodnota</param>
        ''' <param name="CustomerId">Jméno klienta. Je využito jako část klíče</param>
        ''' <param name="SavedKeyName">Vstup/výstup. Vstupem je klíč posledně zapsaného záznamu a zkoumá se, jestli je stále aktuální.
        ''' Po úspěšném zápisu se vrací klíč právě zapsaného záznamu.</param>
        ''' <returns>True - úspěšný zápis, False - neúspěšný zápis (nezměnila se obsah tabulky SAU_LICENSE_RECORD)</returns>
        Public Function SaveRecord(RecordValue As String, CustomerId As String, ByRef SavedKeyName As String) As Boolean
            Dim tran As OleDbTransaction = Nothing
            Dim retValue As Integer = 0
            Try
                Dim TheKeyName As String = String.Empty

                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    con.Open()
                    tran = con.BeginTransaction(IsolationLevel.ReadCommitted)
                    TheKeyName = KeyNameForSaveLicenceRecord(CustomerId, con, tran)
                    Dim bInsert As Boolean
                    If SavedKeyName = "" Then
                        bInsert = True
                    Else
                        If SavedKeyName = TheKeyName Then
                            bInsert = False
                        Else
                            DeleteRecord(SavedKeyName, con, tran)
                            'se zalomeným stringem pokud by náhodou v databázi nebyl save klíč uložen, pak bude právě uložen
                            bInsert = True
                        End If
                    End If

                    Using cmd As New OleDbCommand("", con, tran)
                        If bInsert Then
                            Dim retVal As Integer = SpojeniDb.GetNextID("sau_license_record", "license_record_id", con, tran)
                            cmd.CommandText = "INSERT INTO sau_license_record(license_record_id, license_record_name, license_record_value) VALUES(?, ?, ?)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(New OleDbParameter("license_record_id", OleDbType.Integer)).Value = retVal
                            cmd.Parameters.Add(New OleDbParameter("license_record_name", OleDbType.VarChar)).Value = TheKeyName
                            cmd.Parameters.Add(New OleDbParameter("license_record_value", OleDbType.LongVarChar)).Value = RecordValue
                        Else
                            cmd.CommandText = "UPDATE sau_license_record SET license_record_value = ? WHERE license_record_name = ?"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(New OleDbParameter("license_record_value", OleDbType.LongVarChar)).Value = RecordValue
                            cmd.Parameters.Add(New OleDbParameter("license_record_name", OleDbType.VarChar)).Value = SavedKeyName
                        End If
                        retValue = cmd.ExecuteNonQuery()
                    End Using

                    tran.Commit()

                    con.Close()
                End Using

                If retValue > 0 Then
                    SavedKeyName = TheKeyName
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Try
                    If tran IsNot Nothing Then
                        tran.Rollback()
                    End If
                    'Pokus o provedení Rollback končí chybou v případě, že se po chybě nepodaří provést UPDATE klíče objednávky (Warning - Query Rollback as the primary provider is not connected).
                Catch '//chybovou hlášku pokus o rollback nevypisujeme
                End Try

                Throw New Exception("Nastala chyba při pokusu o uložení licenčního záznamu:" & vbCrLf & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Vygeneruje a vrátí klíč pro uložení licenčního záznamu. Klíč je běžně vytvořen na základě
        ''' vstupního výchozího jména. V případě, že již existuje, je připojen další znak tak, aby byl 
        ''' vytvořen nový, dosud nepoužitý klíč.
        ''' </summary>
        ''' <param name="CustomerId">Bázový název klíče</param>
        ''' <param name="con">Aktivní spojení do databáze</param>
        ''' <param name="tran">Aktivní transakce pro práci s databází</param>
        ''' <returns>Nově vytvořený klíč</returns>
        Private Function KeyNameForSaveLicenceRecord(CustomerId As String, con As OleDbConnection, tran As OleDbTransaction) As String
            Dim ret As String = Trim(CustomerId)
            If ret = "" Then ret = DEFAULT_LICENSE_RECORD_NAME
            Do While KeyNameExist(ret, con, tran)
                Dim i As Integer = InStrRev(ret, "|")
                If i = 0 Then
                    ret = ret & "|01"
                Else
                    Dim index As Integer = Val(Mid(ret, i + 1))
                    index += 1
                    ret = Left(ret, i) & index.ToString("00")
                End If
            Loop
            Return ret
        End Function

        ''' <summary>
        ''' Zkoumá a podává informaci o existenci záznamu s zadaným klíčem licenčního záznamu
        ''' Vyžaduje aktivní spojení s databází a aktivní transakci
        ''' </summary>
        ''' <param name="con">Aktivní spojení s databází</param>
        ''' <param name="tran">Aktivní transakce pro práci s databází</param>
        Private Function KeyNameExist(KeyName As String, con As OleDbConnection, tran As OleDbTransaction) As Boolean
            Dim bRetValue As Boolean = False
            Try
                Dim sCommand As String = "SELECT COUNT(*) FROM sau_license_record WHERE license_record_name = ?"
                Using cmd As New OleDbCommand(sCommand, con)
                    cmd.Transaction = tran
                    cmd.Parameters.Add(New OleDbParameter("license_record_name", OleDbType.VarChar)).Value = KeyName
                    bRetValue = CInt(cmd.ExecuteScalar) > 0
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při zjišťování existence klíče licenčního záznamu:" & vbCrLf & ex.Message, ex)
            End Try
            Return bRetValue
        End Function

        ''' <summary>
        ''' Načtení licenčního záznamu zadaného svým klíčem
        ''' </summary>
        ''' <param name="KeyName">Klíč licenčního záznamu</param>
        ''' <returns>Načtená hodnota záznamu nebo pokud neexistuje, pokud nemůže být načten, nebo pokud je prázdná, vrací string.empty</returns>
        Public Function LoadRecord(KeyName As String) As String
            Try
                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    Dim ret As String = String.Empty
                    con.Open()

                    Using cmd As New OleDbCommand("SELECT license_record_value FROM sau_license_record WHERE license_record_name = ?", con)
                        cmd.Parameters.Add(New OleDbParameter("license_record_name", OleDbType.VarChar)).Value = KeyName
                        Dim o As Object = cmd.ExecuteScalar
                        If o IsNot Nothing Then
                            ret = o.ToString
                        End If
                    End Using

                    con.Close()

                    Return ret
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o načtení licenčního záznamu:" & vbCrLf & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Načtení seznamu IČO z číselníku majitelů SAU
        ''' </summary>
        Public Function GetListICOfromDB() As String()
            Try
                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    con.Open()

                    Dim ret As String() = Nothing

                    Using cmd As New OleDbCommand("SELECT ico FROM majitel ORDER BY ico", con)
                        Using rs As OleDbDataReader = cmd.ExecuteReader
                            Dim i As Integer = -1
                            Do While rs.Read
                                i += 1
                                ReDim Preserve ret(i)
                                ret(i) = rs(0).ToString
                                ret(i) = Right("00000000" & ret(i), 8)
                            Loop
                        End Using
                    End Using

                    con.Close()

                    Return ret
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o načtení seznamu IČO z číselníku majitelů SAU:" & vbCrLf & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Funkce načte seznam majitelů z tabulky SAU_UZIV_NAST, ke zjištěným IČO přidá NAZ_ORG z číselníku SAU a vrátí
        ''' pole zpráv ve formátu 'IČO - NAZ_ORG'. Pokud je záznam NAZ_ORG prázdný, pak zpráva obsahuje pouze IČO 'IČO'.
        ''' </summary>
        ''' <param name="ListICO">Seznam IČO klientů, pro které zjišťuji NAZ_ORG</param>
        Public Function GetLicenceClientListWithNames(ListICO As String()) As String()
            Try
                If ListICO.Length = 0 Then
                    Return Nothing
                End If

                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    con.Open()

                    Dim ret As String() = Nothing

                    Dim cmdString As String
                    cmdString = "SELECT ico, naz_org FROM majitel WHERE ico IN("
                    For iico = 0 To ListICO.Length - 1
                        cmdString = cmdString & "?, "
                    Next
                    cmdString = Left(cmdString, Len(cmdString) - 2)
                    cmdString = cmdString & ") ORDER BY ico"

                    Using cmd As New OleDbCommand(cmdString, con)
                        For iico = 0 To ListICO.Length - 1
                            cmd.Parameters.Add(New OleDbParameter("ico_" & iico, OleDbType.Decimal)).Value = CDec(Val(ListICO(iico)))
                        Next

                        Using rs As OleDbDataReader = cmd.ExecuteReader
                            Dim i As Integer = -1
                            Do While rs.Read
                                i += 1
                                ReDim Preserve ret(i)
                                ret(i) = rs(0).ToString
                                ret(i) = Right("00000000" & ret(i), 8)
                                Dim name As String
                                If IsDBNull(rs(1)) Then
                                    name = String.Empty
                                Else
                                    name = Trim(rs(1).ToString)
                                    If name <> String.Empty Then name = " - " & name
                                End If
                                ret(i) &= name
                            Loop
                        End Using
                    End Using

                    con.Close()

                    'Kontrola, jestli se v načteném poli vyskytují všechna IČO ze vstupního pole ListICO
                    For iico = 0 To ListICO.Length - 1
                        Dim sIco As String = Right("00000000" & ListICO(iico), 8)
                        Dim bExist As Boolean = False
                        For jico = 0 To ret.Length - 1
                            If Left(ret(jico), 8) = sIco Then
                                bExist = True
                                Exit For
                            End If
                        Next
                        If Not bExist Then
                            For jico = 0 To ret.Length - 1
                                If CLng(Val(Left(ret(jico), 8))) > CLng(Val(sIco)) Then
                                    For iindex As Integer = ret.Length - 2 To jico Step -1
                                        ret(iindex + 1) = ret(iindex)
                                    Next
                                    ret(jico) = sIco
                                    Exit For
                                ElseIf CLng(Val(Left(ret(jico), 8))) = 0 Then
                                    ret(jico) = sIco
                                    Exit For
                                End If
                            Next
                        End If
                    Next

                    Return ret
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o načtení seznamu majitelů z číselníku SAU:" & vbCrLf & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Vrácení IČO majitele poslední platné licence (pokud není zjištěno, pak řetězec prázdno/empty string)
        ''' </summary>
        Public Function GetPrimaryLicenceClientICO() As String
            Try
                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    Dim ret As String = String.Empty
                    con.Open()

                    Using cmd As New OleDbCommand("SELECT hodnota_polozky FROM sau_uziv_nast WHERE id_login = 0 AND id_apl = 0 AND nazev_polozky = ?", con)
                        cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = KEY_PRIMARY_LICENCE_CLIENT
                        Dim o As Object = cmd.ExecuteScalar
                        If o IsNot Nothing Then
                            ret = o.ToString
                        End If
                    End Using

                    con.Close()

                    Return ret
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o načtení zaznamenané hodnoty IČO majitele platné licence:" & vbCrLf & ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' Zaznamenání IČO majitele poslední platné licence
        ''' </summary>
        ''' <param name="ICO">IČO majitele poslední platné licence</param>
        Public Sub SavePrimaryLicenceClientICO(ICO As String)
            Dim tran As OleDbTransaction = Nothing
            Try
                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    con.Open()
                    tran = con.BeginTransaction(IsolationLevel.ReadCommitted)

                    Using cmd As New OleDbCommand("SELECT COUNT(*) AS found FROM sau_uziv_nast WHERE id_login = 0 AND id_apl = 0 AND nazev_polozky = ?", con, tran)
                        cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = KEY_PRIMARY_LICENCE_CLIENT
                        If CInt(cmd.ExecuteScalar) > 0 Then 'záznam již existuje
                            cmd.CommandText = "UPDATE sau_uziv_nast Set hodnota_polozky = ? WHERE id_login = 0 AND id_apl = 0 AND nazev_polozky = ?"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(New OleDbParameter("hodnota_polozky", OleDbType.VarChar)).Value = ICO
                            cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = KEY_PRIMARY_LICENCE_CLIENT
                        Else 'záznam bude přidán
                            Dim lngID As Integer = SpojeniDb.GetNextID("sau_uziv_nast", "id_nastaveni", con, tran)
                            cmd.CommandText = "INSERT INTO sau_uziv_nast(id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky) VALUES(?, 0, 0, ?, ?)"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add(New OleDbParameter("id_nastaveni", OleDbType.Integer)).Value = lngID
                            cmd.Parameters.Add(New OleDbParameter("nazev_polozky", OleDbType.VarChar)).Value = KEY_PRIMARY_LICENCE_CLIENT
                            cmd.Parameters.Add(New OleDbParameter("hodnota_polozky", OleDbType.VarChar)).Value = ICO
                        End If
                        cmd.ExecuteNonQuery()
                        tran.Commit()
                    End Using

                    con.Close()
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o uložení zaznamenané hodnoty IČO majitele platné licence:" & vbCrLf & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Načtení seznamu klíčů uložených záznamů (může být Nothing, pokud neexistuje ani jeden uložený záznam)
        ''' </summary>
        Public Function GetSavedLicenceRecordKeyNames() As String()
            Try
                Using con As New OleDbConnection(ConnectionKeeper.ConnString)
                    con.Open()

                    Dim ret As String() = Nothing
                    Using cmd As New OleDbCommand("SELECT license_record_name FROM sau_license_record ORDER BY license_record_id", con)
                        Using rs As OleDbDataReader = cmd.ExecuteReader
                            Dim i As Integer = -1
                            Do While rs.Read
                                i += 1
                                ReDim Preserve ret(i)
                                ret(i) = Trim(rs(0).ToString)
                            Loop
                        End Using
                    End Using

                    con.Close()

                    Return ret
                End Using
            Catch ex As Exception
                Throw New Exception("Nastala chyba při pokusu o načtení seznamu klíčů licenčních záznamů:" & vbCrLf & ex.Message, ex)
            End Try
        End Function

    End Class


End Namespace
