' Lists the statements that are ready for XML conversion, lets the user select grid rows, and
' builds XML messages for them. Depending on the button, the messages are only stored, also
' written to a folder the user picks, or written to a temporary folder and handed to an e-mail.
' The three click handlers call SestavitVybrane with a mode. SestavitVybrane walks the selected
' rows, pairs complementary types through the two checking functions, has TvurceVykazu build each
' message, then writes the files, records a batch and reloads the grid through
' ZobrazSeznamPripravenychVykazu. Grid columns are addressed by position: 0 is the statement id, 2
' the period, 3 the IČO and 4 the type code, with column 1 printed after the period in messages.
Imports System.Xml
Imports System.IO
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Formulář pro sestavení XML souborů pro všechny typy výkazů zařazené do aktuálního balíku (verze) 
''' </summary>
''' <remarks></remarks>
Public Class frmSestaveniXML
Inherits frmPredekZpracVykazu

    ''' <summary>
    ''' Selects what happens after the messages are built. JenSestavit only builds them and writes
    ''' no files. SestavitUlozit also writes files into a folder the user chooses.
    ''' SestavitOdeslatEmailem writes them into a new temporary folder and passes them as e-mail
    ''' attachments. Only the names are compared; the numeric values are not used anywhere.
    ''' </summary>
    Private Enum EZpusobSestaveni
        JenSestavit = 1
        SestavitUlozit = 2
        SestavitOdeslatEmailem = 3
    End Enum

    ''' <summary>
    ''' Událost vyvoláná během běhu hlavního formuláře, 
    ''' kdy dochází k potřebě naplnění datového gridu
    ''' </summary>
    ''' <remarks></remarks>
    Friend Overrides Sub NaplnSeznam()
        'Naplnění dtg
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Funkce získá odpovídající data ze třídy pro práci s výkazy, 
    ''' která obsahuje veškerou logiku nad objekty
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ZobrazSeznamPripravenychVykazu()
        ' Assigning a new DataSource regenerates the grid columns, so NastavHlavicku has to run
        ' afterwards to hide the id column and restore widths and headers.
        With Me.dgvVykazyPripravene
            ' The year comes from cboRok through CShort, so non-numeric text throws. The period
            ' goes through Val, so text that is not a number becomes 0. The type and IČO filters
            ' are the current selections that the base form returns.
            .DataSource = UcetniVykazList.DejSeznamPripravenychKeKonverziDoXml(CShort(cboRok.Text), Val(cboObdobi.Text), DejSeznamVybranychTypu(), DejSeznamVybranychIc())
            ' Only draws the ascending arrow on the CasSestaveni column; it does not sort the
            ' rows. A column with that name must exist in the returned data.
            .Columns("CasSestaveni").HeaderCell.SortGlyphDirection = SortOrder.Ascending
        End With
        NastavHlavicku()
    End Sub

    ''' <summary>
    ''' Funkce získá kolekci dat typů výkazu a předá je v generickém objektu pro naplnění datového zdroje
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetDataSourceTypyVykazu() As Object
        ' Unlike the grid query, this reads the year from SelectedItem rather than Text and asks
        ' for accounting statement types only, restricted to the currently selected IČOs.
        Return TypVykazuList.DejSeznamTypu(CShort(Me.cboRok.SelectedItem.ToString), TypVykazu.EDruhVykazu.Ucetni, DejSeznamVybranychIc(), False, False, False)
    End Function

    'Funkce nastaví hlavičku gridu včetně šířek jednotlivých sloupců
    Private Sub NastavHlavicku()
        ' Every column is addressed by index, so if the business list changes its column order,
        ' the widths and header texts below land on the wrong data. The widths add up to 936
        ' points.
        With dgvVykazyPripravene
            .RowHeadersVisible = False
            ' Column 0 holds the statement id; it stays hidden but is still read by
            ' SestavitVybrane, the checking functions and btnZobrazitVykaz_Click.
            .Columns(0).Visible = False

            'U šířek sloupců ponechat vždy 20 bodů pro scrollbar + rezervní mezeru

            With .Columns(1)
                ' No header text is set for column 1, so it keeps the caption taken from the data
                ' source.
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)
                .Width = 36
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Obd."
            End With
            With .Columns(3)
                .Width = 72
                .HeaderText = "IČO"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(4)
                .Width = 36
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Typ"
            End With
            With .Columns(5)
                .Width = 112
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Sestavil"
            End With
            With .Columns(6)
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderText = "Čas sestavení"
            End With
            With .Columns(7)
                .Width = 200
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderText = "Poslední akce"
            End With
            With .Columns(8)
                ' The widest column is the last one, so it takes up most of any overflow to the
                ' right.
                .Width = 340
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderText = "Osoba kontaktní   (jméno, e-mail, telefon)"
            End With
        End With
    End Sub

    ''' <summary>
    ''' Builds XML messages for every selected row in the given mode. It confirms with the user,
    ''' optionally picks a folder and a signing certificate, then loops over the rows. CASH/KAP
    ''' pairs and PRI/PAR/GAR groups become one combined message. PAP, PAPR and PKP become several
    ''' part messages. Every other type becomes one message. The ids of the built messages collect
    ''' in ArrIdVykazuOdeslane, which later drives the e-mail actions, the batch record and the
    ''' summary.
    ''' </summary>
    Private Sub SestavitVybrane(ByVal ZpusobSestaveni As EZpusobSestaveni)

        ' Fixed before the loop and used for the confirmation text and the progress bar. The final
        ' summary reads SelectedRows.Count again, and rows deselected while pairing CASH with KAP
        ' no longer count there.
        Dim PocetVybranych As Integer = Me.dgvVykazyPripravene.SelectedRows.Count
        Dim OdpovedUzivatele As MsgBoxResult
        Dim Slozka As String = ""
        Dim NazevEmailu As String = ""
        Dim CestyKPrilohamEmailu As New List(Of String)
        Dim BalicekObdobi As String = ""
        Dim CertificateForSigning As X509Certificate2
        Dim TvurceVykazu As TvurceVykazu

        ' With nothing selected the method ends before any state or UI changes.
        If PocetVybranych = 0 Then
            MsgBox("Nejsou vybrány žádné výkazy k sestavení", MsgBoxStyle.Information, "Upozornění")
            Exit Sub
        Else
            ' DefaultButton2 makes No the default, so pressing Enter cancels the run.
            OdpovedUzivatele = MsgBox("K převodu do XML je vybráno " & PocetVybranych & " výkazů z celkem " & Me.dgvVykazyPripravene.Rows.Count & " nabízených řádků." & Chr(13) & _
                                      Chr(10) & "Chcete záhajit převod do XML? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor")
            If OdpovedUzivatele = MsgBoxResult.No Then
                Exit Sub
            Else
                ' Years from 2011 up pass silently. For an earlier year the user may still go on
                ' after a second No-default question.
                If Val(Me.cboRok.Text) >= 2011 Then
                Else
                    OdpovedUzivatele = MsgBox("Tato verze USP slouží k vytváření výkazů dle specifikace pro rok 2011 nebo vyšší - nyní se pokoušíte sestavit výkaz pro rok " & Me.cboRok.Text & _
                                          Chr(13) & Chr(10) & "Opravdu chcete pokračovat?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor")
                    If OdpovedUzivatele = MsgBoxResult.No Then Exit Sub
                End If

                'podle toho, jestli chce uživatel sestavit jen nový XML soubor, nebo jej rovnou uložit do zadané složky si nejdřív vybere tuto složku
                If ZpusobSestaveni = EZpusobSestaveni.SestavitUlozit Then
                    ' An empty string means the user cancelled the folder choice. File paths are
                    ' later made by plain concatenation of this folder and a file name.
                    Slozka = Ukladac.VyberSlozkuProUkladaniXml
                    If Slozka = "" Then Exit Sub
                End If

                'pokud je požadováno odeslání, založíme novou, unikátní složku v temp pro uložení souborů před odesláním
                If ZpusobSestaveni = EZpusobSestaveni.SestavitOdeslatEmailem Then
                    ' GetTempPath ends with a separator, and the GUID name gets a trailing
                    ' backslash, so concatenating a file name gives a path inside the new folder.
                    ' The new GUID keeps runs from sharing attachments.
                    Dim cestaTempAdresare As String = System.IO.Path.GetTempPath
                    Dim nazevUnikatniSlozky As String
                    Dim novaUnikatniCestaProSoubory As New Guid
                    novaUnikatniCestaProSoubory = Guid.NewGuid
                    nazevUnikatniSlozky = novaUnikatniCestaProSoubory.ToString + "\"
                    Slozka = cestaTempAdresare & nazevUnikatniSlozky
                    Directory.CreateDirectory(Slozka)
                    ' Sending needs the target address from local settings; without it the run
                    ' stops before anything is built.
                    If Nastaveni.Lokalni.EmailProOdesilaniVykazu = "" Then 'vymáhání vyplnění v nastavení
                        MsgBox("V Nástroje->Možnosti není zadaná e-mailová adresa pro zasílání výkazů - nelze pokračovat", MsgBoxStyle.Exclamation, "Pozor")
                        Exit Sub
                    End If


                    ' The subject is prefix, placeholder, date, time, the eight-digit IČO and the
                    ' unit name. For period combo 3 and year 2024, BalicekObdobi is "03/2024", and
                    ' IČO 12345 is formatted as 00012345. The placeholder is replaced after the
                    ' loop, because by then the code knows whether every row was SUZ.
                    NazevEmailu = "WinVYK25_"
                    BalicekObdobi = Format(Val(Me.cboObdobi.Text), "00") & "/" & Val(Me.cboRok.Text)
                    ' The IČO and unit name come from the grid's current row, not from each
                    ' selected row, so a selection covering several units still gets one unit's
                    ' name in the subject.
                    NazevEmailu = NazevEmailu & "#{MAIL_SUBJECT_OBDOBI}#_" & _
                                                                    Format(Now, "dd.MM.yyyy") & "_" & Format(Now, "HH:mm:ss") & "_" & _
                                                                    Format(Val(Me.dgvVykazyPripravene.CurrentRow.Cells(3).Value), "00000000") & "_" & New UcetniJednotka(CDec(Me.dgvVykazyPripravene.CurrentRow.Cells(3).Value)).Nazev
                End If

                'předem v případě nastavení se zeptá, jaký certifikát chceme vlastně použít
                CertificateForSigning = Nothing
                ' A certificate is chosen once for the whole run when the local setting asks for
                ' signing. If none is chosen, the user must confirm unsigned output, and answering
                ' No ends the run before any message is built.
                If Nastaveni.Lokalni.PodepisovatXml() Then
                    CertificateForSigning = Podepisovac.VyberCertifikatProPodepsani("Vyberte certifikát pro podepsání sestavovaných XML výkazů:")
                    If CertificateForSigning Is Nothing Then
                        If MsgBox("Nevybrali jste žádný certifikát pro podpis - XML výkazy budou vytvořeny jako nepodepsané" & Chr(13) & Chr(10) & "Opravdu chcete vytvářet XML výkazy bez podpisu?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            MsgBox("Sestavování výkazů přerušeno", MsgBoxStyle.Information, "Info")
                            Exit Sub
                        End If
                    End If
                End If

                ' Shows the progress bar, the wait cursor and the status label, and repaints at
                ' once so they appear before the long loop starts.
                Me.pgbPrubeh.Visible = True
                Me.Cursor = Cursors.WaitCursor
                lblStatusInfo.Visible = True
                Me.Refresh()

                Dim IdZpravy As Integer
                Dim VybranyIDVykazu As Integer
                TvurceVykazu = New TvurceVykazu
                Dim ArrIdVykazuOdeslane As New List(Of Integer)
                Dim DatumACasSestaveni As DateTime = Now
                Dim NovaZprava As Zprava
                Dim NazevSouboru As String = ""
                Dim PocetVykazu As Integer = 0
                ' VB declares the upper bound here, so the array has Count+1 slots. The n-th
                ' processed row uses slot n-1, and rows that produce no message leave their slot
                ' Nothing.
                Dim ArrXml(dgvVykazyPripravene.SelectedRows.Count) As GXMLDavkaVykazy
                ' True when amounts for this year are not in crowns. It then chooses the IISSP
                ' wrapper instead of the Gordic wrapper for each GXML statement.
                Dim GXMLZobrazovatJakoCelociselne As Boolean = Not Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text))

                ' The build buttons are disabled because the loop calls DoEvents, and a second
                ' click could otherwise start another run inside this one. InterruptJobRequest is
                ' cleared here and read after every row.
                Me.btnPrerusitZpracovani.Visible = True
                Me.btnSestavit.Enabled = False
                Me.btnSaveXml.Enabled = False
                Me.btnSendEmail.Enabled = False
                InterruptJobRequest = False
                ' Holds IČO values whose CASH/KAP pair has already been built, so the partner row
                ' does not produce a second message.
                Dim ArrGenerovaneKombinaceIC As New List(Of String)
                ' Holds the ids of PRI/PAR/GAR rows already consumed by a combined message, so
                ' those rows are skipped when the loop reaches them.
                Dim ArrGenerovaneKombinaceIndexNum As New List(Of Integer)

                ' Caches units by IČO, so a unit is loaded only once even when several of its
                ' statements are selected.
                Dim ArrDohledaneUJ As New List(Of UcetniJednotka)
                ' ZkratkaTypuSUZ starts empty, takes the first row's type and turns into "-" as
                ' soon as a different type appears. If every selected row is SUZ it ends as "SUZ"
                ' with jeHomogenniVyberSUZ still True.
                Dim jeHomogenniVyberSUZ As Boolean = True
                Dim aktualniTypVykazu As String = ""
                Dim ZkratkaTypuSUZ As String = ""
                ' These three ids are filled per combination, reset before each check and passed
                ' by reference to OveritVyberVykazu_PRI_PAR_GAR_DejID.
                Dim idVykazPRI, idVykazPAR, idVykazGAR As Integer
                For Each listVybranychRadku As DataGridViewRow In dgvVykazyPripravene.SelectedRows
                    ' Clears the builder state, so StavTvorbyVykazu reflects only this row and a
                    ' previous interruption does not stop this row.
                    TvurceVykazu.ResetStavTvorbyVykazu()
                    PocetVykazu += 1
                    VybranyIDVykazu = CInt(listVybranychRadku.Cells(0).Value)
                    btnPrerusitZpracovani.Refresh()
                    Refresh()
                    Application.DoEvents()

                    ' Progress is the share of processed rows. With Maximum 100, the second of
                    ' three rows gives 100*2/3 = 66.67, which CInt rounds to 67.
                    pgbPrubeh.Value = CInt(pgbPrubeh.Maximum * PocetVykazu / PocetVybranych)
                    'Status bar
                    aktualniTypVykazu = Trim(listVybranychRadku.Cells(4).Value.ToString)
                    lblStatusInfo.Text = "Sestavuje se XML pro výkaz: " & aktualniTypVykazu & " pro IČO " & listVybranychRadku.Cells(3).Value _
                                                          & " na období " & listVybranychRadku.Cells(2).Value & "/" & listVybranychRadku.Cells(1).Value
                    lblStatusInfo.Refresh()
                    '======dohledaní UJ
                    Dim ArrIdVykazuPap As New List(Of Integer)
                    Dim ArrIdVykazuPkp As New List(Of Integer)
                    Dim idKomplementarnihoVykazu As Integer
                    Dim vybraneJednotky As UcetniJednotka

                    ' The cache lookup compares the unit's ICO with the cell's text, while a new
                    ' unit is built from the numeric Val of the same cell.
                    vybraneJednotky = ArrDohledaneUJ.Find(Function(itemJednotka) itemJednotka.ICO = listVybranychRadku.Cells(3).Value.ToString) 'zkusíme najit, jestli jsme už neřešili danou jednotku

                    If vybraneJednotky Is Nothing Then
                        vybraneJednotky = New UcetniJednotka(Val(listVybranychRadku.Cells(3).Value))
                        ArrDohledaneUJ.Add(vybraneJednotky) 'záměrně není ošetřeno, kdyby se uj nenašla (ošetřeno už dříve)
                    End If

                    If ZkratkaTypuSUZ = "" Then
                        ZkratkaTypuSUZ = aktualniTypVykazu
                    ElseIf ZkratkaTypuSUZ <> aktualniTypVykazu Then
                        ZkratkaTypuSUZ = "-"
                        jeHomogenniVyberSUZ = False
                    End If

                    '======generování XML==============
                    If aktualniTypVykazu = "CASH" Or aktualniTypVykazu = "KAP" Then
                        If Not ArrGenerovaneKombinaceIC.Contains(listVybranychRadku.Cells(3).Value) Then
                            idKomplementarnihoVykazu = OveritVyberKomplementarnihoVykazuDejID(aktualniTypVykazu, listVybranychRadku.Cells(3).Value.ToString, dgvVykazyPripravene.SelectedRows)
                            If idKomplementarnihoVykazu > 0 Then
                                IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, idKomplementarnihoVykazu, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.Zadny)
                                If IdZpravy > 0 Then
                                    ' The IČO is recorded only after a successful build, so the
                                    ' partner row, when reached, is skipped with IdZpravy 0.
                                    ArrGenerovaneKombinaceIC.Add(listVybranychRadku.Cells(3).Value)
                                End If
                            Else
                                IdZpravy = 0
                            End If
                        Else
                            IdZpravy = 0
                        End If

                    ElseIf aktualniTypVykazu = "PAP" Then
                        ' PAP becomes five separate messages. The main part is built first, and
                        ' parts A1 to A4 follow only if the builder reports JePripraven. The ids
                        ' of the main part and A1 to A3 are recorded here; A4's id stays in
                        ' IdZpravy and is recorded by the shared step after the branches, so each
                        ' id is listed once.
                        IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Pap, TvurceVykazu.EVykazPKP.Zadny)
                        If TvurceVykazu.StavTvorbyVykazu = TvurceVykazu.EStavTvorbyVykazu.JePripraven Then
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPap.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A1, TvurceVykazu.EVykazPKP.Zadny)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPap.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A2, TvurceVykazu.EVykazPKP.Zadny)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPap.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A3, TvurceVykazu.EVykazPKP.Zadny)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPap.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A4, TvurceVykazu.EVykazPKP.Zadny)
                            If IdZpravy > 0 Then ArrIdVykazuPap.Add(IdZpravy)
                        Else
                            ' If the main part was not ready, the row counts as not built, even if
                            ' an id was returned.
                            IdZpravy = 0
                        End If

                    ElseIf aktualniTypVykazu = "PAPR" Then
                        ' PAPR builds parts A5, A6 and A7 in the same way as PAP. Their ids go
                        ' into the PAP list, so the legacy file writer treats them the same, and
                        ' A7's id is left for the shared step.
                        IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A5, TvurceVykazu.EVykazPKP.Zadny)
                        If TvurceVykazu.StavTvorbyVykazu = TvurceVykazu.EStavTvorbyVykazu.JePripraven Then
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPap.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A6, TvurceVykazu.EVykazPKP.Zadny)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPap.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.A7, TvurceVykazu.EVykazPKP.Zadny)
                            If IdZpravy > 0 Then ArrIdVykazuPap.Add(IdZpravy)
                        Else
                            IdZpravy = 0
                        End If

                    ElseIf aktualniTypVykazu = "PKP" Then
                        ' PKP builds parts A to F after the first part reports ready. F's id is
                        ' left in IdZpravy for the shared step.
                        IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.A)
                        If TvurceVykazu.StavTvorbyVykazu = TvurceVykazu.EStavTvorbyVykazu.JePripraven Then
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPkp.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.B)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPkp.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.C)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPkp.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.D)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPkp.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.E)
                            If IdZpravy > 0 Then ArrIdVykazuOdeslane.Add(IdZpravy) : ArrIdVykazuPkp.Add(IdZpravy)
                            IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.F)
                            If IdZpravy > 0 Then ArrIdVykazuPkp.Add(IdZpravy)
                            ' If part F gave no id, IdZpravy takes the last recorded id, so the
                            ' logging and file-writing steps below still run for this row.
                            If IdZpravy = 0 And ArrIdVykazuOdeslane.Count > 0 Then
                                IdZpravy = ArrIdVykazuOdeslane(ArrIdVykazuOdeslane.Count - 1)
                            End If
                        Else
                            IdZpravy = 0
                        End If

                    ElseIf aktualniTypVykazu = "PRI" Or aktualniTypVykazu = "PAR" Or aktualniTypVykazu = "GAR" Then
                        If Not ArrGenerovaneKombinaceIndexNum.Contains(VybranyIDVykazu) Then
                            'dohledat všechny pro stejnou uj
                            idVykazPRI = 0
                            idVykazPAR = 0
                            idVykazGAR = 0
                            If aktualniTypVykazu = "PRI" Then
                                idVykazPRI = VybranyIDVykazu
                            ElseIf aktualniTypVykazu = "PAR" Then
                                idVykazPAR = VybranyIDVykazu
                            ElseIf aktualniTypVykazu = "GAR" Then
                                idVykazGAR = VybranyIDVykazu
                            End If

                            If OveritVyberVykazu_PRI_PAR_GAR_DejID(idVykazPRI, idVykazPAR, idVykazGAR, vybraneJednotky, dgvVykazyPripravene.SelectedRows, ArrGenerovaneKombinaceIndexNum) Then
                                ' When a PRI id is present it is the main statement, with the PAR
                                ' and GAR ids as the third and fourth arguments. Zero means no
                                ' partner of that type.
                                If idVykazPRI <> 0 Then
                                    IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(idVykazPRI, CertificateForSigning, idVykazPAR, idVykazGAR, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.Zadny)
                                Else
                                    ' Used when the check passed without a PRI id, for example a
                                    ' GAR row of a unit type that returns before searching for
                                    ' partners. The row is then built alone.
                                    IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.Zadny)
                                End If
                            Else
                                IdZpravy = 0
                            End If
                        Else
                            'když už je alespoň jeden z kompet. výkazů vygenerován, tak se další nemusí, protože se to stejně řeší v kombinaci
                            IdZpravy = 0
                        End If
                    Else
                        ' Every other type is built alone with no partner ids and no part
                        ' selector.
                        IdZpravy = TvurceVykazu.SestavXmlVykazDejIdZpravy(VybranyIDVykazu, CertificateForSigning, 0, 0, TvurceVykazu.EVykazPap.Zadny, TvurceVykazu.EVykazPKP.Zadny)
                    End If
                    'v případě, že je výkaz korektně sestaven, přidáme jeho id do pole pro generování dávky evidence existujících XML záznamů
                    If IdZpravy > 0 Then
                        ArrIdVykazuOdeslane.Add(IdZpravy)
                        'zápis s nejdůležitějšími informacemi do systémového logu
                        With listVybranychRadku
                            ' The log entry is tied to the unit through the IČO converted to
                            ' Decimal.
                            UdalostList.ZapisUdalost("Sestaven XML typu " & .Cells(4).Value.ToString() & " pro IČO " & .Cells(3).Value & " na období " & .Cells(2).Value & "/" & .Cells(1).Value, Udalost.ETypUdalosti.VytvoreniXml, CDec(.Cells(3).Value))
                        End With
                    End If

                    ' Files are produced only in the save and e-mail modes; JenSestavit stops
                    ' after the message is stored.
                    If Not (ZpusobSestaveni = EZpusobSestaveni.JenSestavit) And IdZpravy > 0 Then
                        NovaZprava = New Zprava(IdZpravy)
                        ' In GXML mode nothing is written per row. Each message's inner XML goes
                        ' into the slot for this row and is later serialised as one batch file.
                        If Nastaveni.Globalni.VykazyDoGXML Then 'formát produkovaný MF ČR
                            Dim domElemZpravyVykazu1 As XmlElement = NovaZprava.DejVnitrniXMLVykazu() 'zde se bude projevovat chyba, která může vzniknout pokud nebude šablona výkazu odpovídat DB datům
                            ArrXml(PocetVykazu - 1) = New GXMLDavkaVykazy
                            With ArrXml(PocetVykazu - 1)
                                .IC = NovaZprava.Ico
                                .UCS = NovaZprava.Ico
                                .Rok = NovaZprava.Rok
                                .Mesic = NovaZprava.Obdobi
                                ' The same inner XML is fetched a second time and wrapped as the
                                ' single element of the Any array. The first result only serves
                                ' for the Nothing check below.
                                Dim ArrVykaz(0) As XmlElement
                                ArrVykaz(0) = NovaZprava.DejVnitrniXMLVykazu()
                                If GXMLZobrazovatJakoCelociselne Then
                                    .IISSP = New GXMLDavkaVykazyIISSP
                                    .IISSP.Any = ArrVykaz
                                Else
                                    .Gordic = New GXMLDavkaVykazyGordic
                                    .Gordic.Any = ArrVykaz
                                End If
                            End With
                            ' A message without inner XML clears its slot, so it does not appear
                            ' in the batch.
                            If domElemZpravyVykazu1 Is Nothing Then
                                ArrXml(PocetVykazu - 1) = Nothing
                            End If
                        Else 'původní formát z VLM
                            If ArrIdVykazuPap.Count > 0 Then
                                Dim PomZp As Zprava = Nothing
                                For Each IdVykazu As Integer In ArrIdVykazuPap
                                    PomZp = New Zprava(IdVykazu)
                                    With PomZp
                                        NazevSouboru = "Vyk" & .Rok & Format(.Obdobi, "00") & .TypVykazu.ToString & "_" & .Ico & ".xml"
                                    End With
                                    Dim objWriter As New System.IO.StreamWriter(Slozka & NazevSouboru, False)
                                    If Not objWriter Is Nothing Then
                                        objWriter.Write(PomZp.Xml)
                                        objWriter.Close()
                                        objWriter = Nothing
                                        CestyKPrilohamEmailu.Add(Slozka & NazevSouboru)
                                    End If
                                Next
                            ElseIf ArrIdVykazuPkp.Count > 0 Then
                                Dim PomZp As Zprava = Nothing
                                For Each IdVykazu As Integer In ArrIdVykazuPkp
                                    PomZp = New Zprava(IdVykazu)
                                    With PomZp
                                        NazevSouboru = "Vyk" & .Rok & Format(.Obdobi, "00") & .TypVykazu.ToString & "_" & .Ico & ".xml"
                                    End With
                                    Dim objWriter As New System.IO.StreamWriter(Slozka & NazevSouboru, False)
                                    If Not objWriter Is Nothing Then
                                        objWriter.Write(PomZp.Xml)
                                        objWriter.Close()
                                        objWriter = Nothing
                                        CestyKPrilohamEmailu.Add(Slozka & NazevSouboru)
                                    End If
                                Next
                            Else
                                With NovaZprava
                                    NazevSouboru = "Vyk" & .Rok & Format(.Obdobi, "00") & .TypVykazu.ToString & .Ico & ".xml"
                                End With
                                Dim objWriter As New System.IO.StreamWriter(Slozka & NazevSouboru, False)
                                If Not objWriter Is Nothing Then
                                    objWriter.Write(NovaZprava.Xml)
                                    objWriter.Close()
                                    objWriter = Nothing
                                    CestyKPrilohamEmailu.Add(Slozka & NazevSouboru)
                                End If
                            End If
                        End If
                    End If

                    ' An interruption reported by the builder ends the loop at once, without
                    ' asking. A request from the user is confirmed first.
                    If TvurceVykazu.StavTvorbyVykazu = TvurceVykazu.EStavTvorbyVykazu.TvorbaPrerusena Then
                        Exit For
                    Else
                        If InterruptJobRequest Then 'požadavek na přerušení zpracování dávky nabízíme jen ve chvíli, kdy se spustí další tvorba výkazu
                            If MsgBox("Opravdu chcete přerušit zpracování?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Dotaz") = MsgBoxResult.Yes Then
                                Exit For
                            Else
                                ' Answering No clears the request, so the next row does not ask
                                ' again.
                                InterruptJobRequest = False
                            End If
                        End If
                    End If
                Next

                ' For an e-mail of SUZ statements only, and with the local setting on, the subject
                ' period comes from the current accounting period when its year equals the
                ' selected year. Example: current period 9 of 2024 with 2024 selected gives
                ' "09/2024" instead of the combo's period.
                If ZpusobSestaveni = EZpusobSestaveni.SestavitOdeslatEmailem Then
                    If jeHomogenniVyberSUZ AndAlso ZkratkaTypuSUZ = "SUZ" Then
                        If Nastaveni.Lokalni.MailSubjectMaxObdobiProSUZ Then
                            Dim aktualniObdobi As UcetniObdobi = UcetniObdobi.VratUcetniObdobi(ConnectionKeeper.ConnString)
                            If Me.cboRok.SelectedItem.ToString() = aktualniObdobi.Rok Then
                                BalicekObdobi = Format(aktualniObdobi.Obdobi, "00") & "/" & Val(Me.cboRok.Text)
                            End If
                        End If
                    End If
                    ' In every other case the placeholder becomes the period and year built before
                    ' the loop.
                    NazevEmailu = Replace(NazevEmailu, "#{MAIL_SUBJECT_OBDOBI}#", BalicekObdobi)
                End If

                ' The builder state is reset and the buttons restored before the batch file step,
                ' so the early exit on a refused overwrite leaves the buttons usable.
                TvurceVykazu.ResetStavTvorbyVykazu()
                Me.btnPrerusitZpracovani.Visible = False
                Me.btnSestavit.Enabled = True
                Me.btnSaveXml.Enabled = True
                Me.btnSendEmail.Enabled = True

                ' One GXML document holds all collected statements. Order and version are fixed at
                ' "1", and the sender IČO comes from the grid's current row. Empty slots are
                ' passed along with the filled ones.
                If (Nastaveni.Globalni.VykazyDoGXML And Not (ZpusobSestaveni = EZpusobSestaveni.JenSestavit)) Then
                    Dim GenerovaneXML As New GXML
                    GenerovaneXML.Davka = New GXMLDavka
                    With GenerovaneXML.Davka
                        .Poradi = "1"
                        .Verze = "1"
                        .Odesilatel = New GXMLDavkaOdesilatel
                        .Odesilatel.IC = Me.dgvVykazyPripravene.CurrentRow.Cells(3).Value
                        .Data = New GXMLDavkaData
                        .Vykazy = ArrXml
                    End With
                    Dim GenerovanaDavkaString As String = TvurceXML.SerializujObjekt(GenerovaneXML, TvurceXML.ETypKSerializaci.DoStringuInclXmlDeclarationEncoding1250, "")

                    ' The name has minute precision, e.g. GXML_202403151430.xml, so two runs
                    ' within the same minute into the same folder collide. In e-mail mode the
                    ' folder is new, so only the save mode can meet an existing file.
                    NazevSouboru = "GXML_" & Format(Now, "yyyyMMddHHmm") & ".xml"
                    If System.IO.File.Exists(Slozka & NazevSouboru) Then
                        ' Refusing the overwrite leaves the built messages stored but skips the
                        ' e-mail, compression, batch record and summary, and it reloads the grid
                        ' right away.
                        If MsgBox("Soubor " & Slozka & NazevSouboru & Chr(13) & Chr(10) & "už existuje" & Chr(13) & Chr(10) & "Opravdu ho chcete přepsat?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                            Me.Cursor = Cursors.Default : Me.pgbPrubeh.Visible = False : lblStatusInfo.Visible = False : ZobrazSeznamPripravenychVykazu()
                            MsgBox("XML výkaz sestaven, uložení do souboru bylo přerušeno", MsgBoxStyle.Exclamation, "Info")
                            Exit Sub
                        End If
                    End If

                    Dim objWriter As New System.IO.StreamWriter(Slozka & NazevSouboru, False)
                    If Not objWriter Is Nothing Then
                        objWriter.Write(GenerovanaDavkaString)
                        objWriter.Close()
                        objWriter = Nothing
                        CestyKPrilohamEmailu.Add(Slozka & NazevSouboru)
                    End If
                End If

                ' Underscores in the subject become spaces, including any in the unit name. The
                ' placeholder was already replaced.
                If ZpusobSestaveni = EZpusobSestaveni.SestavitOdeslatEmailem Then
                    NazevEmailu = Replace(NazevEmailu, "_", " ")
                    ' The local setting decides whether the message is only opened for editing or
                    ' sent at once. Both calls use the same address, subject and attachments.
                    If Nastaveni.Lokalni.EmailVykazuOtevritPredOdeslanim Then
                        EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, "", "", NazevEmailu, "", CestyKPrilohamEmailu, Mailer.EAkceEmailoveZpravy.VytvoritAOtevrit, Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Xml)
                    Else
                        EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailProOdesilaniVykazu, "", "", NazevEmailu, "", CestyKPrilohamEmailu, Mailer.EAkceEmailoveZpravy.Odeslat, Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Xml)
                    End If
                    If Nastaveni.Lokalni.PreferovatThunderbird = False Then ' při odesílání vlastním klientem je složka stále používaná, temp soubory se uklidí samy
                        ' Deleting recursively removes the folder together with all attachment
                        ' files written into it.
                        System.IO.Directory.Delete(Slozka, True)
                    End If

                    ' One send action is recorded for each message id, so a statement built as
                    ' several part messages gets one action per part. The statement is reached
                    ' through its message.
                    For Each IdOdeslaneZpravy As Integer In ArrIdVykazuOdeslane
                        Dim VykazKeKonvertovani As UcetniVykaz = (New Zprava(IdOdeslaneZpravy)).DejVykazZpravy
                        VykazKeKonvertovani.PridejAkciVykazu(AkceVykazu.EAkceVykazu.OdeslaniEmailemXml, VykazKeKonvertovani.InterniCisloTypu, Date.MinValue)
                    Next
                ElseIf ZpusobSestaveni = EZpusobSestaveni.SestavitUlozit Then
                    ' In save mode the list of written file paths goes to the compression helper,
                    ' which acts according to the user's choice.
                    CompressUtility.CompressFilesIfChosen(CestyKPrilohamEmailu, False, Nastaveni.Lokalni.TypVystupuSouboru.Xml)
                End If

                ' Restores the cursor and hides the progress controls before the batch record and
                ' the summary dialog.
                Me.Cursor = Cursors.Default
                Me.pgbPrubeh.Visible = False
                lblStatusInfo.Visible = False

                ' A batch record of type Sestaveni is created with the run's start time and every
                ' built message id, even when no message was built.
                Dim NovaDavka As New Davka(DavkaList.VytvoritDavku(Davka.ETypDavky.Sestaveni, DatumACasSestaveni, ArrIdVykazuOdeslane))


                ' The first number counts built messages, including each part message. The second
                ' counts rows still selected now.
                MsgBox("Bylo sestaveno " & ArrIdVykazuOdeslane.Count & " XML výkazů z " & Me.dgvVykazyPripravene.SelectedRows.Count & " vybraných řádků", MsgBoxStyle.Information, "Info")

                ' The batch form opens only when the local setting asks for it and at least one
                ' message was built.
                If Nastaveni.Lokalni.UkazatDavkuSestaveni AndAlso ArrIdVykazuOdeslane.Count > 0 Then
                    Dim FormDavky As New frmDavka
                    FormDavky.StartPosition = FormStartPosition.CenterScreen
                    FormDavky.Davka = NovaDavka
                    FormDavky.ShowDialog()
                End If

                ' Reloads the grid, so rows whose state changed by this run are shown up to date.
                Me.ZobrazSeznamPripravenychVykazu()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the format label and the tooltips of the three build buttons from global settings
    ''' and the selected year. Only the amount-scale check uses the Rok parameter; the
    ''' crowns-or-thousands text rereads cboRok.Text. Example: GXML on, a non-standard scale and
    ''' amounts in crowns give the label "Částky v KORUNÁCH; Formát GXML".
    ''' </summary>
    Private Sub IndikujZpusobSestaveni(ByVal Rok As Short)
        lblZpusobSestaveni.Visible = True
        If Nastaveni.Globalni.VykazyDoGXML Then
            lblZpusobSestaveni.Text = "Formát GXML"
        Else
            lblZpusobSestaveni.Text = ""
        End If
        If Nastaveni.Globalni.JeNestandardniRadCastek(Rok) Then
            lblZpusobSestaveni.Text = "Částky v " & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text)), "KORUNÁCH", "TISÍCÍCH") & IIf(Len(lblZpusobSestaveni.Text) > 0, "; ", "") & lblZpusobSestaveni.Text
        End If
        ' The first 36 characters of this text are the opening sentence, its comma and the CR LF.
        ' Strings.Left(Text, 36) below cuts each previous tooltip back to that opening before the
        ' next one is built.
        Dim Text As String = "Vybrané výkazy zkonvertuje do XML," & Chr(13) & Chr(10)
        Dim ZpravaText As String = Chr(13) & Chr(10) & "Částky výkazu v XML zprávě: V " & IIf(Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text)), "KORUNÁCH", "TISÍCÍCH") & Chr(13) & Chr(10)

        ' The four branches differ only in the format name. It is GXML when VykazyDoGXML is on and
        ' "DLE MFČR" otherwise. Crowns or thousands enter the text only through ZpravaText, so the
        ' first and third branches give the same tooltips, as do the second and fourth.
        If Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text)) And Nastaveni.Globalni.VykazyDoGXML Then
            Text = Strings.Left(Text, 36) & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            Text = Text & "Formát ukládaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSaveXml, Text)
            Text = Strings.Left(Text, 36) & "uloží do databáze a připraví k odeslání e-mailem" & Chr(13) & Chr(10)
            Text = Text & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            Text = Text & "Formát odesílaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSendEmail, Text)
            Text = Strings.Left(Text, 36) & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, Text)
        ElseIf Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text)) And Not Nastaveni.Globalni.VykazyDoGXML Then
            Text = Strings.Left(Text, 36) & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            Text = Text & "Formát ukládaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSaveXml, Text)
            Text = Strings.Left(Text, 36) & "uloží do databáze a připraví k odeslání e-mailem" & Chr(13) & Chr(10)
            Text = Text & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            Text = Text & "Formát odesílaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSendEmail, Text)
            Text = Strings.Left(Text, 36) & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, Text)
        ElseIf Not Nastaveni.Globalni.CenyDoVykazuvKc(CShort(Me.cboRok.Text)) And Nastaveni.Globalni.VykazyDoGXML Then
            Text = Strings.Left(Text, 36) & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            Text = Text & "Formát ukládaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSaveXml, Text)
            Text = Strings.Left(Text, 36) & "uloží do databáze a připraví k odeslání e-mailem" & Chr(13) & Chr(10)
            Text = Text & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            Text = Text & "Formát odesílaného souboru: GXML"
            ttpToolTip.SetToolTip(Me.btnSendEmail, Text)
            Text = Strings.Left(Text, 36) & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, Text)
        Else
            ' This branch builds the same texts from full literals; its build-only tooltip has no
            ' comma after XML.
            Text = "Vybrané výkazy zkonvertuje do XML," & Chr(13) & Chr(10)
            Text = Text & "uloží do databáze a do souboru v zadaném umístění." & ZpravaText
            Text = Text & "Formát ukládaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSaveXml, Text)
            Text = "Vybrané výkazy zkonvertuje do XML," & Chr(13) & Chr(10)
            Text = Text & "uloží do databáze a připraví k odeslání e-mailem" & Chr(13) & Chr(10)
            Text = Text & "(případně i odešle - dle lokálního nastavení)." & ZpravaText
            Text = Text & "Formát odesílaného souboru: DLE MFČR"
            ttpToolTip.SetToolTip(Me.btnSendEmail, Text)
            Text = "Vybrané výkazy zkonvertuje do XML" & Chr(13) & Chr(10)
            Text = Text & "a uloží do databáze." & ZpravaText
            ttpToolTip.SetToolTip(Me.btnSestavit, Text)
        End If
    End Sub

    ''' <summary>
    ''' Finds the partner of a CASH or KAP row: the other type of the pair for the same IČO among
    ''' the selected rows. The first match is deselected and its id returned. With no match a
    ''' warning is shown and 0 is returned. Any type other than CASH gets CASH as its partner, but
    ''' only CASH and KAP rows reach this call.
    ''' </summary>
    Private Function OveritVyberKomplementarnihoVykazuDejID(ByVal ZkratkaTypu As String, ByVal ICO As String, ByRef VybraneRadky As System.Windows.Forms.DataGridViewSelectedRowCollection) As Integer
        Dim Komplement As String = IIf(ZkratkaTypu = "CASH", "KAP", "CASH")
        For Each Radek As DataGridViewRow In VybraneRadky
            If Radek.Cells(4).Value.ToString = Komplement And Radek.Cells(3).Value.ToString = ICO Then
                ' Deselecting the partner takes it out of SelectedRows, which also lowers the row
                ' count in the final summary.
                Radek.Selected = False
                Return CInt(Radek.Cells(0).Value)
            End If
        Next
        MsgBox("K vybranému typu " & ZkratkaTypu & " pro IČO " & ICO & " nebyl vybrán komplementární typ " & Komplement & Chr(13) & Chr(10) & _
               "Výkaz " & ZkratkaTypu & " nebude zpracován!", MsgBoxStyle.Exclamation, "Pozor")
        Return 0
    End Function

    ''' <summary>
    ''' Checks whether the PRI, PAR and GAR statements that a unit's organisation type needs are
    ''' selected together. Missing partner ids are filled by reference from the selected rows with
    ''' the same IČO, and each id found is added to RealizedComplementaryIDs. Returns True when the
    ''' caller should build the message. When the set is incomplete, the decision depends on the
    ''' main type and on the period.
    ''' </summary>
    Private Function OveritVyberVykazu_PRI_PAR_GAR_DejID(ByRef idVykazPRI As Integer, ByRef idVykazPAR As Integer, ByRef idVykazGAR As Integer, _
                                                        ByVal uj As UcetniJednotka, ByRef VybraneRadky As System.Windows.Forms.DataGridViewSelectedRowCollection, ByRef RealizedComplementaryIDs As List(Of Integer)) As Boolean
        ' The three levels of required partners: none, PRI with PAR, or all three types.
        Const OrgBezRady As Integer = 1
        Const OrgPSOU As Integer = 2
        Const OrgOstatni As Integer = 3

        Dim TypOrganizace As UcetniJednotka.ETypOrg
        ' The organisation type is taken for the selected year, so a unit can need different
        ' partners in different years.
        TypOrganizace = uj.DejTypOrganizace(Val(Me.cboRok.Text))

        Dim ZkratkaHlavni As String
        Dim ComplementaryKeysRequired As Integer
        Dim ZkratkaKeZpracovani As String = ""
        Dim ZkratkaPrvniKomplet As String = ""
        Dim ZkratkaDruheKomplet As String = ""
        ' Despite its name, this holds the numeric value of the period combo. Period 12 is the one
        ' in which an incomplete PRI set needs confirmation.
        Dim aktualniRok As Integer = Val(cboObdobi.Text)
        Dim complementaryPRIOnlyPeriodWarning As String = ""

        ' Part of a municipality needs all three types. WSP, Obec and SOUPCE need PRI with PAR.
        ' Every other type needs no partner.
        Select Case TypOrganizace
            Case UcetniJednotka.ETypOrg.CastObce
                ComplementaryKeysRequired = OrgOstatni
            Case UcetniJednotka.ETypOrg.WSP, UcetniJednotka.ETypOrg.Obec, UcetniJednotka.ETypOrg.SOUPCE
                ComplementaryKeysRequired = OrgPSOU
            Case Else
                ComplementaryKeysRequired = OrgBezRady
        End Select

        ' With no partner required every row is built alone, and no ids are filled or marked
        ' consumed.
        If ComplementaryKeysRequired = OrgBezRady Then Return True

        If ComplementaryKeysRequired = OrgPSOU Then
            ' For the PRI-with-PAR level a GAR statement passes on its own, without any search for
            ' partners.
            If idVykazGAR <> 0 Then Return True
            If idVykazPAR <> 0 Then
                ' The main type is the one whose id the caller set. The partner names decide which
                ' selected rows are picked up; the second partner stays empty when only PRI and
                ' PAR are needed.
                ZkratkaHlavni = "PAR"
                ZkratkaPrvniKomplet = "PRI"
            Else
                ZkratkaHlavni = "PRI"
                ZkratkaPrvniKomplet = "PAR"
            End If
        ElseIf idVykazGAR <> 0 Then
            ZkratkaHlavni = "GAR"
            ZkratkaPrvniKomplet = "PAR"
            ZkratkaDruheKomplet = "PRI"
        ElseIf idVykazPAR <> 0 Then
            ZkratkaHlavni = "PAR"
            ZkratkaPrvniKomplet = "GAR"
            ZkratkaDruheKomplet = "PRI"
        Else
            ZkratkaHlavni = "PRI"
            ZkratkaPrvniKomplet = "PAR"
            ZkratkaDruheKomplet = "GAR"
        End If

        For Each Radek As DataGridViewRow In VybraneRadky
            ' IČOs are compared as numbers, so "00012345" and "12345" count as the same unit.
            If Val(Radek.Cells(3).Value) <> Val(uj.ICO) Then Continue For
            ZkratkaKeZpracovani = ""

            If Radek.Cells(4).Value.ToString = ZkratkaPrvniKomplet Then
                ZkratkaKeZpracovani = ZkratkaPrvniKomplet
            ElseIf Radek.Cells(4).Value.ToString = ZkratkaDruheKomplet Then
                ZkratkaKeZpracovani = ZkratkaDruheKomplet
            End If

            If ZkratkaKeZpracovani = "" Then Continue For

            Select Case ZkratkaKeZpracovani
                Case "PAR"
                    ' Only the first selected row of each partner type is taken; a second PAR row
                    ' of the same unit is ignored here. The main type is never among the partner
                    ' names, so the caller's own id is never replaced.
                    If idVykazPAR = 0 Then idVykazPAR = CInt(Radek.Cells(0).Value) : RealizedComplementaryIDs.Add(idVykazPAR)
                Case "GAR"
                    If idVykazGAR = 0 Then idVykazGAR = CInt(Radek.Cells(0).Value) : RealizedComplementaryIDs.Add(idVykazGAR)
                Case Else
                    If idVykazPRI = 0 Then idVykazPRI = CInt(Radek.Cells(0).Value) : RealizedComplementaryIDs.Add(idVykazPRI)
            End Select
        Next

        ' Incomplete PRI-with-PAR set. A PRI main with a period below 12 passes silently and is
        ' built alone. In period 12 the user is asked, with No as the default. A PAR main without
        ' PRI is always refused with a warning.
        If ComplementaryKeysRequired = OrgPSOU And (idVykazPRI = 0 Or idVykazPAR = 0) Then
            If ZkratkaHlavni = "PRI" Then
                If aktualniRok < 12 Then Return True
                complementaryPRIOnlyPeriodWarning = "Typy PRI a PAR je nutno v období 12 předávat současně!" & Chr(13) & Chr(10)
                If MsgBox("K vybranému typu " & ZkratkaHlavni & " pro IČO " & uj.ICO & " nebyl vybrán typ " & ZkratkaPrvniKomplet & "." & Chr(13) & Chr(10) & _
                     complementaryPRIOnlyPeriodWarning & Chr(13) & Chr(10) & _
                     "Výkaz " & ZkratkaHlavni & " sestavený bez výkazu " & ZkratkaPrvniKomplet & " nelze pro tento typ organizace použít k předání do CSÚIS!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & _
                     "Má být i přesto výkaz " & ZkratkaHlavni & " pro IČO " & uj.ICO & " sestaven?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                    Return False
                End If
                Return True
            End If

            ' The warning explains either that period 12 needs both types together or that the
            ' main type cannot be sent without PRI.
            If aktualniRok = 12 Then
                complementaryPRIOnlyPeriodWarning = "Typy PRI a PAR je nutno v období 12 předávat současně!" & Chr(13) & Chr(10)
            ElseIf ZkratkaHlavni <> "PRI" Then
                complementaryPRIOnlyPeriodWarning = "Typ " & ZkratkaHlavni & " nelze předávat samostatně, ale pouze ve spojení s typem PRI." & Chr(13) & Chr(10)
            Else
                complementaryPRIOnlyPeriodWarning = ""
            End If

            MsgBox("K vybranému typu " & ZkratkaHlavni & " pro IČO " & uj.ICO & " nebyl vybrán typ " & ZkratkaPrvniKomplet & "." & Chr(13) & Chr(10) & _
                   complementaryPRIOnlyPeriodWarning & _
                   "Výkaz " & ZkratkaHlavni & " nebude zpracován!", MsgBoxStyle.Exclamation, "Pozor")
            Return False
        End If

        ' Incomplete set of all three types. Each partner found clears its name and is remembered
        ' in ZkratkaKeZpracovani, so only missing types stay named. Example: PRI main with PAR
        ' found and GAR missing leaves ZkratkaKeZpracovani "PAR", and after the shift below the
        ' first partner is "GAR" and the second empty.
        If ComplementaryKeysRequired = OrgOstatni And (idVykazPRI = 0 Or idVykazPAR = 0 Or idVykazGAR = 0) Then
            If ZkratkaPrvniKomplet = "PAR" And idVykazPAR <> 0 Then
                ZkratkaKeZpracovani = ZkratkaPrvniKomplet : ZkratkaPrvniKomplet = ""
            End If
            If ZkratkaPrvniKomplet = "GAR" And idVykazGAR <> 0 Then
                ZkratkaKeZpracovani = ZkratkaPrvniKomplet : ZkratkaPrvniKomplet = ""
            End If
            If ZkratkaPrvniKomplet = "PRI" And idVykazPRI <> 0 Then
                ZkratkaKeZpracovani = ZkratkaPrvniKomplet : ZkratkaPrvniKomplet = ""
            End If

            If ZkratkaDruheKomplet = "PAR" And idVykazPAR <> 0 Then
                ZkratkaKeZpracovani = ZkratkaDruheKomplet : ZkratkaDruheKomplet = ""
            End If
            If ZkratkaDruheKomplet = "GAR" And idVykazGAR <> 0 Then
                ZkratkaKeZpracovani = ZkratkaDruheKomplet : ZkratkaDruheKomplet = ""
            End If
            If ZkratkaDruheKomplet = "PRI" And idVykazPRI <> 0 Then
                ZkratkaKeZpracovani = ZkratkaDruheKomplet : ZkratkaDruheKomplet = ""
            End If

            'chybějící typ se vždy uvádí jako první
            If ZkratkaPrvniKomplet = "" And ZkratkaDruheKomplet <> "" Then
                ZkratkaPrvniKomplet = ZkratkaDruheKomplet : ZkratkaDruheKomplet = ""
            End If

            ' A PRI main below period 12 passes silently. In period 12 the question is worded for
            ' one or two missing types, and the default answer No refuses the build.
            If ZkratkaHlavni = "PRI" Then
                If aktualniRok < 12 Then Return True
                complementaryPRIOnlyPeriodWarning = "Typy PRI, PAR a GAR je nutno v období 12 předávat současně!" & Chr(13) & Chr(10)
                If ZkratkaDruheKomplet = "" Then
                    If MsgBox("K vybraným typům " & ZkratkaHlavni & " a " & ZkratkaKeZpracovani & " pro IČO " & uj.ICO & " nebyl vybrán ještě typ " & ZkratkaPrvniKomplet & "." & Chr(13) & Chr(10) & _
                               complementaryPRIOnlyPeriodWarning & Chr(13) & Chr(10) & _
                               "Výkaz " & ZkratkaHlavni & " sestavený bez výkazu " & ZkratkaPrvniKomplet & " nelze pro tento typ organizace použít k předání do CSÚIS!" & _
                               Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Má být i přesto výkaz " & ZkratkaHlavni & " pro IČO " & uj.ICO & " sestaven?", _
                               MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                        Return False
                    End If
                    Return True
                End If
                If MsgBox("K vybranému typu " & ZkratkaHlavni & " pro IČO " & uj.ICO & " nebyly vybrány ještě typy " & ZkratkaPrvniKomplet & " a " & ZkratkaDruheKomplet & "." & Chr(13) & Chr(10) & _
                   complementaryPRIOnlyPeriodWarning & Chr(13) & Chr(10) & "Výkaz " & ZkratkaHlavni & " sestavený bez výkazů " & ZkratkaPrvniKomplet & " a " & ZkratkaDruheKomplet & _
                   " nelze pro tento typ organizace použít k předání do CSÚIS!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Má být i přesto výkaz " & ZkratkaHlavni & " pro IČO " & uj.ICO & " sestaven?", _
                   MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Pozor") = MsgBoxResult.No Then
                    Return False
                End If
                Return True
            End If

            ' A PAR or GAR main with a missing type is always refused; the wording depends on
            ' whether one or two types are missing.
            If aktualniRok = 12 Then
                complementaryPRIOnlyPeriodWarning = "Typy PRI, PAR a GAR je nutno v období 12 předávat současně!" & Chr(13) & Chr(10)
            ElseIf ZkratkaHlavni <> "PRI" Then
                complementaryPRIOnlyPeriodWarning = "Typ " & ZkratkaHlavni & " nelze předávat samostatně, ale pouze ve spojení s typem PRI." & Chr(13) & Chr(10)
            Else
                complementaryPRIOnlyPeriodWarning = ""
            End If

            If ZkratkaDruheKomplet = "" Then
                MsgBox("K vybraným typům " & ZkratkaHlavni & " a " & ZkratkaKeZpracovani & " pro IČO " & uj.ICO & " nebyl vybrán ještě typ " & ZkratkaPrvniKomplet & "." & _
                       Chr(13) & Chr(10) & complementaryPRIOnlyPeriodWarning & "Výkaz " & ZkratkaHlavni & " nebude zpracován!", MsgBoxStyle.Exclamation, "Pozor")
            Else
                MsgBox("K vybranému typu " & ZkratkaHlavni & " pro IČO " & uj.ICO & " nebyly vybrány ještě typy " & ZkratkaPrvniKomplet & " a " & ZkratkaDruheKomplet & "." & _
                  Chr(13) & Chr(10) & complementaryPRIOnlyPeriodWarning & "Výkaz " & ZkratkaHlavni & " nebude zpracován!", MsgBoxStyle.Exclamation, "Pozor")
            End If
            Return False
        End If

        ' Reached when all required partners were found.
        Return True
    End Function

    ''' <summary>
    ''' The indicator is refreshed whenever the form is activated, so changes to settings made
    ''' elsewhere show up when the user returns.
    ''' </summary>
    Private Sub frmSestaveniXML_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    ''' <summary>
    ''' F1 opens the help topic for building XML statements.
    ''' </summary>
    Private Sub frmSestaveniXML_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Otevírání nápovědy
        Helper.ZobrazTema(Me, "SestaveniXMLVykazu.htm")
    End Sub

    ''' <summary>
    ''' The base form's load routine runs first, then the grid colour is applied from local settings
    ''' before the list is filled and the indicator set.
    ''' </summary>
    Private Sub frmSestaveniXML_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frm_Load(sender, e)

        Me.dgvVykazyPripravene.BackgroundColor = System.Drawing.Color.FromArgb(Nastaveni.Lokalni.GridBackColor)

        'Naplnění dtg
        ZobrazSeznamPripravenychVykazu()
        NastavHlavicku()
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    ''' <summary>
    ''' This handler only reloads the grid, which then follows the current unit selection returned
    ''' by DejSeznamVybranychIc.
    ''' </summary>
    Private Sub btnUjAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUjAll.Click
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Reloads the grid in the same way as btnUjAll.
    ''' </summary>
    Private Sub btnUjNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUjNone.Click
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Reloads the list with the current year, period, type and unit filters.
    ''' </summary>
    Private Sub btnAktualizujVykazy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAktualizujVykazy.Click
        ZobrazSeznamPripravenychVykazu()
    End Sub

    ''' <summary>
    ''' Selects every row one by one; each change raises SelectionChanged, which updates the count
    ''' label.
    ''' </summary>
    Private Sub btnVykazyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVykazyAll.Click
        With Me.dgvVykazyPripravene
            For Each obr As DataGridViewRow In .Rows
                obr.Selected = True
            Next
        End With
    End Sub

    ''' <summary>
    ''' Clears the selection of every row one by one, which also updates the count label.
    ''' </summary>
    Private Sub btnVykazyNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVykazyNone.Click
        With Me.dgvVykazyPripravene
            For Each obr As DataGridViewRow In .Rows
                obr.Selected = False
            Next
        End With
    End Sub

    Private Sub btnSestavit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSestavit.Click
        'sestavíme a uložíme výkaz
        SestavitVybrane(EZpusobSestaveni.JenSestavit)
    End Sub

    ''' <summary>
    ''' The tooltip is rebuilt on hover, so it always matches the current year and settings.
    ''' </summary>
    Private Sub btnSestavit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSestavit.MouseEnter
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    Private Sub btnSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click
        'sestaví a odešle výkaz
        SestavitVybrane(EZpusobSestaveni.SestavitOdeslatEmailem)
    End Sub

    ''' <summary>
    ''' Rebuilds the tooltip on hover, as for the other build buttons.
    ''' </summary>
    Private Sub btnSendEmail_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendEmail.MouseEnter
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    Private Sub btnSaveXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveXml.Click
        'sestaví a uloží výkaz do souboru
        SestavitVybrane(EZpusobSestaveni.SestavitUlozit)
    End Sub

    ''' <summary>
    ''' Rebuilds the tooltip on hover, as for the other build buttons.
    ''' </summary>
    Private Sub btnSaveXml_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveXml.MouseEnter
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    ''' <summary>
    ''' Hovering over the label refreshes it in the same way.
    ''' </summary>
    Private Sub lblZpusobSestaveni_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblZpusobSestaveni.MouseEnter
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    ''' <summary>
    ''' The base handler runs first, then the indicator is updated for the new year.
    ''' </summary>
    Private Sub cboRok_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRok.SelectedIndexChanged
        MyBase.cboRok_SelectedIndexChanged(sender, e)
        IndikujZpusobSestaveni(Me.cboRok.Text)
    End Sub

    ''' <summary>
    ''' Opens the statement of the current row by the id in the hidden column 0. Nothing happens
    ''' when there is no current row.
    ''' </summary>
    Private Sub btnZobrazitVykaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZobrazitVykaz.Click
        If dgvVykazyPripravene.CurrentRow IsNot Nothing Then
            FormController.UcetniVykazZobrazit(CInt(dgvVykazyPripravene.CurrentRow.Cells(0).Value))
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the current row's statement in the same way as the button.
    ''' </summary>
    Private Sub dgvVykazyPripravene_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVykazyPripravene.DoubleClick
        btnZobrazitVykaz_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Adding, removing or selecting rows all refresh the label with the number of rows and the
    ''' number selected.
    ''' </summary>
    Private Sub dgvVykazyPripravene_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvVykazyPripravene.RowsAdded
        lblPocetVykazy.Text = mdiMain.DejPoctyRadku(dgvVykazyPripravene, "vybráno")
    End Sub

    Private Sub dgvVykazyPripravene_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvVykazyPripravene.RowsRemoved
        lblPocetVykazy.Text = mdiMain.DejPoctyRadku(dgvVykazyPripravene, "vybráno")
    End Sub

    Private Sub dgvVykazyPripravene_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvVykazyPripravene.SelectionChanged
        lblPocetVykazy.Text = mdiMain.DejPoctyRadku(dgvVykazyPripravene, "vybráno")
    End Sub
End Class
