Partial Public Class Connector

    ''' <summary>
    ''' Prescriptions changed in the ERP (its sync records, class CLS_PRESYNCHRO: externi_id = Fenix ocplat,
    ''' variabilni_symbol, vymahat) are written into Fenix one by one; each written one leaves the ERP's sync table.
    ''' </summary>
    Private Sub AktualizovatPredpisyZVypDoFenixu(ByVal logFileName As String, ByVal frmP As frmProgress)
        Try
            Dim tab As DataTable
            Using New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                tab = New BrowseRequest(PohPredpisFx.CLS_PRESYNCHRO, BrowseLookupType.Standard).Process(_HegConnection.SGC).Data.MainTable
            End Using
            For Each r As DataRow In tab.Rows
                Dim detail As String = ""
                If PohPredpisFx.AktualizovatPredpisZVypDoFenixu(DbVal.ToInt(r("externi_id")), CDbl(r("variabilni_symbol")), CByte(r("vymahat")), detail) _
                    AndAlso PohPredpisFx.VymazPriznakPredpisuProSynchroHeg(DbVal.ToInt(r("cislo_subjektu")), _HegConnection, detail) Then
                    LogToDb(Udalost.ETypUdalosti.PRE_PREDPIS_FX_SYNCHRO, "Fenix: aktualizován předpis z VYP: " & detail)
                Else
                    LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_FX_SYNCHRO, "Fenix: chyba při aktualizaci předpisu z VYP: " & detail)
                End If
                LogToFile(logFileName, detail, True, True)
            Next
        Catch ex As Exception
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_PREDPIS_FX_SYNCHRO, "Fenix: chyba při aktualizaci předpisů z VYP: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The state of every payment pairing in the ERP (class CLS_PRE_PAROVANI_PLATBY: variabilni_symbol, stav) is
    ''' carried into Fenix's poh_parovani_heg.
    ''' </summary>
    Private Sub AktualizovatStavyNararovanychSplatekZVypDoFenixu(ByVal logFileName As String, ByVal frmP As frmProgress)
        Try
            Dim tab As DataTable
            Using New LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo)
                tab = New BrowseRequest(CLS_PRE_PAROVANI_PLATBY, BrowseLookupType.Standard).Process(_HegConnection.SGC).Data.MainTable
            End Using
            For Each r As DataRow In tab.Rows
                AktualizovatStavNararovaneSplatkyZVypDoFenix(DbVal.ToInt(r("cislo_subjektu")), CDbl(r("variabilni_symbol")), DbVal.ToInt(r("stav")), logFileName)
            Next
        Catch ex As Exception
            LogToDb(Udalost.ETypUdalosti.ERR_PRE_SPLATKA_BLOKACE, "Fenix: chyba při aktualizaci stavů napárovaných splátek z VYP: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Prescriptions deleted in Fenix (trgVymazaniOcPlatby negates ocplat in poh_ocplat_heg) are deleted in the ERP.
    ''' </summary>
    Private Sub VymazatPredpisyZGreenu(ByVal logFileName As String, ByVal frmP As frmProgress)
        For Each smazany As Integer() In DejSmazaneHeg("SELECT h.ocplatheg, ISNULL((SELECT MAX(ABS(p.parovaniheg)) FROM poh_parovani_heg p WHERE p.ocplat = -h.ocplat), 0) FROM poh_ocplat_heg h WHERE h.ocplat < 0")
            VymazatPredpisZGreenu(smazany(0), smazany(1), logFileName, frmP)
        Next
    End Sub

    ''' <summary>
    ''' Instalments deleted in Fenix (trgVymazaniSplatky negates splatka in poh_splat_heg) are deleted in the ERP.
    ''' </summary>
    Private Sub VymazatSplatkyZGreenu(ByVal logFileName As String, ByVal frmP As frmProgress)
        For Each smazana As Integer() In DejSmazaneHeg("SELECT h.splatkaheg, ISNULL((SELECT MAX(ABS(p.parovaniheg)) FROM poh_parovani_heg p WHERE p.splatka = -h.splatka), 0) FROM poh_splat_heg h WHERE h.splatka < 0")
            VymazatSplatkuZGreenu(smazana(0), smazana(1), logFileName, frmP)
        Next
    End Sub

    Private Shared Function DejSmazaneHeg(ByVal sql As String) As List(Of Integer())
        Dim retVal As New List(Of Integer())
        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDbCommand(sql, conn)
                Using rd As OleDbDataReader = cmd.ExecuteReader()
                    While rd.Read
                        retVal.Add(New Integer() {DbVal.ToInt(rd.Item(0)), DbVal.ToInt(rd.Item(1))})
                    End While
                End Using
            End Using
        End Using
        Return retVal
    End Function

End Class
