Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Public Class UdalostFenixList

#Region " Class enums "

    Public Enum ZapisLogExInfo
        ''' <summary>
        ''' Přihlášení, odhlášení uživatele ['C']
        ''' </summary>
        PrihlaseniOdhlaseniUzivatele = 0
        ''' <summary>
        ''' Informativní zápis (defaultní typ) ['I']
        ''' </summary>
        Informace = 1
        ''' <summary>
        ''' Nastala obecná chyba ['E']
        ''' </summary>
        ObecnaChyba = 2
        ''' <summary>
        ''' Silný logovací bod. Např. spuštění uložené procedury, synchronizace, ... ['S']
        ''' </summary>
        KritickaOperace = 3
        ''' <summary>
        ''' Nastala varovná odarenost, která by mela upozornit na něco ['W']
        ''' </summary>
        Varovani = 4
        ''' <summary>
        ''' Sledování rozpracované databázové transakce ['T']
        ''' </summary>
        DBTransakce = 5
        ''' <summary>
        ''' Uložení záznamu do tabulek ve snimkové DB ['H']
        ''' </summary>
        HistorieEntity = 6
    End Enum

#End Region

#Region " Class methods "

    ''' <summary>
    ''' Procedura zapisuje událost do tabulky SAU_LOGFENIX
    ''' </summary>
    ''' <param name="Popis">Vlastní popis události</param>
    ''' <param name="Uloha">Kód úlohy, ze které byla událost zaznamenána</param>
    ''' <param name="Login">Login uživatele, u kterého nastala událost</param>
    ''' <param name="Info">Typ zaznamenané informace</param>
    ''' <param name="VazbaId">ID vazební tabulky</param>
    ''' <param name="VazbaTyp">Typ vazební entity</param>
    Public Shared Sub ZapisUdalostFenix(ByVal Popis As String, _
                                        ByVal Uloha As String, _
                                        ByVal Login As String, _
                                        ByVal Info As ZapisLogExInfo, _
                                        Optional ByVal VazbaId As Object = Nothing, _
                                        Optional ByVal VazbaTyp As Object = Nothing)
        ZapisUdalostFenix(ConnectionKeeper.ConnString, Popis, Uloha, Login, Info, VazbaId, VazbaTyp)
    End Sub

    ''' <summary>
    ''' Procedura zapisuje událost do tabulky SAU_LOGFENIX
    ''' </summary>
    ''' <param name="con">Spojení s databází</param>
    ''' <param name="Popis">Vlastní popis události</param>
    ''' <param name="Uloha">Kód úlohy, ze které byla událost zaznamenána</param>
    ''' <param name="Login">Login uživatele, u kterého nastala událost</param>
    ''' <param name="Info">Typ zaznamenané informace</param>
    ''' <param name="VazbaId">ID vazební tabulky</param>
    ''' <param name="VazbaTyp">Typ vazební entity</param>
    Public Shared Sub ZapisUdalostFenix(ByVal con As OleDbConnection, _
                                        ByVal Popis As String, _
                                        ByVal Uloha As String, _
                                        ByVal Login As String, _
                                        ByVal Info As ZapisLogExInfo, _
                                        Optional ByVal VazbaId As Object = Nothing, _
                                        Optional ByVal VazbaTyp As Object = Nothing)
        ZapisUdalostFenix(con.ConnectionString, Popis, Uloha, Login, Info, VazbaId, VazbaTyp)
    End Sub

    ''' <summary>
    ''' Procedura zapisuje událost do tabulky SAU_LOGFENIX
    ''' </summary>
    ''' <param name="ConnectionString">Připojovací řetezec do DB</param>
    ''' <param name="Popis">Vlastní popis události</param>
    ''' <param name="Uloha">Kód úlohy, ze které byla událost zaznamenána</param>
    ''' <param name="Login">Login uživatele, u kterého nastala událost</param>
    ''' <param name="Info">Typ zaznamenané informace</param>
    ''' <param name="VazbaId">ID vazební tabulky</param>
    ''' <param name="VazbaTyp">Typ vazební entity</param>
    Public Shared Sub ZapisUdalostFenix(ByVal ConnectionString As String, _
                                        ByVal Popis As String, _
                                        ByVal Uloha As String, _
                                        ByVal Login As String, _
                                        ByVal Info As ZapisLogExInfo, _
                                        Optional ByVal VazbaId As Object = Nothing, _
                                        Optional ByVal VazbaTyp As Object = Nothing)

        Dim trans As OleDbTransaction = Nothing
        If Trim(Uloha) = "" Then Uloha = SystemTools.GetCurrentAppShortCut

        Uloha = Left(Trim(Uloha), 8)

        Using con As New OleDbConnection(ConnectionString)
            Try
                con.Open()
                trans = con.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim ID As Integer = CInt(SpojeniDb.GetNextID("sau_logfenix", "klic", con, trans))

                Using cmd As New OleDb.OleDbCommand("INSERT INTO sau_logfenix (klic, popis, uloha, login_uziv, info, datum, cas, vazba_id, vazba_typ)" & _
                                                    "VALUES (?,?,?,?,?,?,?,?,?)", con, trans)

                    cmd.Parameters.Add(New OleDbParameter("@klic", OleDbType.Integer)).Value = ID
                    cmd.Parameters.Add(New OleDb.OleDbParameter("@popis", OleDb.OleDbType.VarChar, 250)).Value = Left(Popis, 250)
                    cmd.Parameters.Add(New OleDbParameter("@uloha", OleDbType.Char, 8)).Value = Uloha
                    cmd.Parameters.Add(New OleDbParameter("@login_uziv", OleDbType.VarChar, 20)).Value = Trim(Login)
                    cmd.Parameters.Add(New OleDbParameter("@info", OleDbType.Char, 1)).Value = mfGetStrInfo(Info)
                    cmd.Parameters.Add(New OleDbParameter("@datum", OleDbType.Date)).Value = Now
                    cmd.Parameters.Add(New OleDbParameter("@cas", OleDbType.Char)).Value = Now.ToString("HH:mm:ss")

                    Dim vystup As Boolean = False

                    Dim vazbaIdPom As Integer = 0
                    If VazbaId IsNot Nothing Then
                        Try
                            'zkusi ziskat vazba_id
                            vazbaIdPom = Val(VazbaId)
                            vystup = True
                        Catch ex As Exception
                        End Try
                    End If
                    If Not vystup Then
                        cmd.Parameters.Add(New OleDbParameter("@vazba_id", OleDbType.Integer)).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add(New OleDbParameter("@vazba_id", OleDbType.Integer)).Value = vazbaIdPom
                    End If
                    vystup = False

                    Dim vazbaTypPom As String = String.Empty
                    If VazbaTyp IsNot Nothing Then
                        Try
                            'zkusi ziskat vazba_typ
                            vazbaTypPom = Trim(VazbaTyp)
                            vystup = True
                        Catch ex As Exception
                        End Try
                    End If
                    If Not vystup Then
                        cmd.Parameters.Add(New OleDbParameter("@vazba_typ", OleDbType.VarChar, 30)).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add(New OleDbParameter("@vazba_typ", OleDbType.VarChar, 30)).Value = vazbaTypPom
                    End If
                    cmd.ExecuteNonQuery()
                    trans.Commit()
                End Using

                con.Close()
            Catch ex As Exception
                Try
                    If trans IsNot Nothing Then
                        trans.Rollback()
                    End If
                Catch
                End Try

                Throw New Exception("Nastala chyba zaznamenávání události" & vbNewLine & ex.Message, ex)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Vrací kód pro zápis informací 
    ''' </summary>
    ''' <param name="Info">vstup čísleníku</param>
    ''' <returns>kód pro zápis</returns>
    Private Shared Function mfGetStrInfo(ByVal Info As ZapisLogExInfo) As String
        Select Case Info
            Case ZapisLogExInfo.HistorieEntity
                Return "H"
            Case ZapisLogExInfo.DBTransakce
                Return "T"
            Case ZapisLogExInfo.Varovani
                Return "W"
            Case ZapisLogExInfo.KritickaOperace
                Return "S"
            Case ZapisLogExInfo.ObecnaChyba
                Return "E"
            Case ZapisLogExInfo.PrihlaseniOdhlaseniUzivatele
                Return "C"
            Case ZapisLogExInfo.Informace
                Return "I"
            Case Else
                Return "I"
        End Select
    End Function

#End Region


End Class
