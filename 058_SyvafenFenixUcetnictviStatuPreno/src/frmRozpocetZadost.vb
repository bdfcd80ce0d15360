' A modal dialog that requests either a budget-state or a spending-state batch from the Risre
' service for one chosen organisation and period. The user picks an IČO, an end date and a batch
' type, and a default batch name is generated whenever the type changes. On confirmation the name
' is checked for being non-empty and unique. A request carrying a single financial place is then
' built and sent through OdesilacRisre, and the returned batch id is kept in NewIdDavky for the
' caller to read after the dialog closes.
Imports System.Windows.Forms
Imports Syvafen.Fenix.Risre.Bussines
Imports Syvafen.Fenix.Risre.Bussines.WsRisre
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmRozpocetZadost
    ''' <summary>
    ''' Holds the batch id returned by the sender; it stays 0 until a send has completed.
    ''' </summary>
    Friend NewIdDavky As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' The start date is always 1 January of the end date's year, so the year passed to the
        ' sender matches the period.
        Me.dtpOdData.Value = New Date(dtpDoData.Value.Year, 1, 1)

        Me.cboIco.DataSource = Risre.Bussines.RisreHlavickaStavList.DejSeznamIc()


        If Me.cboIco.Items.Count > 0 Then
            Me.cboIco.SelectedIndex = 0
        End If

        Me.cboTypZadosti.DataSource = [Enum].GetValues(GetType(RisreHlavickaStav.ETypDavky))
        Me.cboTypZadosti.SelectedIndex = 0


    End Sub

    Private Sub frmRozpocetZadost_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txtNazevdavky.Focus()
    End Sub

    Private Function generujNazevDavky() As String

        ' Type value 1 gives the prefix "ROZ", and any other value gives "CER". The prefix is
        ' followed by "_" and today's short date.
        Return IIf(CInt(Me.cboTypZadosti.SelectedItem) = 1, "ROZ", "CER").ToString & "_" & Now.ToShortDateString()

    End Function

    Private Sub btnZadostRozpocet_Click(sender As Object, e As EventArgs) Handles btnZadostRozpocet.Click

        ' Resetting the result keeps the dialog open when a validation check exits early.
        DialogResult = DialogResult.None
        If Trim(txtNazevdavky.Text).Length = 0 Then
            MsgBox("Není zadán název dávky", MsgBoxStyle.Exclamation, "Pozor")
            Me.txtNazevdavky.Focus()
            Exit Sub
        End If

        ' Uniqueness is checked against existing batches before anything is sent.
        If Risre.Bussines.RisreHlavickaStavList.ExistujeNazevDavky(Me.txtNazevdavky.Text) Then
            MsgBox("Dávka s názvem <" & Me.txtNazevdavky.Text & "> už v systému existuje - zvolte jiný název dávky", MsgBoxStyle.Exclamation, "Pozor")
            Me.txtNazevdavky.SelectAll()
            Me.txtNazevdavky.Focus()
            Exit Sub
        End If

        ' If the send throws, Finally restores the cursor and the exception propagates, so the
        ' result stays None.
        Try
        Select Case CType(cboTypZadosti.SelectedItem, RisreHlavickaStav.ETypDavky)
            Case RisreHlavickaStav.ETypDavky.Stav_rozpočtu
                Dim req As New RozpocetStavPozadavekType

                Dim Mf(0) As WsRisre.MistoFinancniVyberType
                Mf(0) = New WsRisre.MistoFinancniVyberType
                Mf(0).Kod = New WsRisre.MistoFinancniType
                With req
                    .DavkaIdExterni.Value = Me.txtNazevdavky.Text
                    .StavDatum.Value = Me.dtpDoData.Value
                    ' Val keeps only the leading number of the combo text, so "00012345" becomes
                    ' "12345" and non-numeric text becomes "0".
                    Mf(0).Kod.Value = Risre.Bussines.Factory.getFinancniMisto(Val(Me.cboIco.Text).ToString(), CShort(Me.dtpOdData.Value.Year))
                    .MistoFinancniVyber = Mf
                End With
                Cursor = Cursors.WaitCursor
                Dim odesilac As New OdesilacRisre
                Dim StatusZpr As New Risre.Bussines.StatusZpracovani
                ' The same request, year, IČO, date, login, name and financial place are passed so
                ' the sender can store the batch header; the status object carries back any error.
                NewIdDavky = odesilac.NacistHlavickuRozpocetStav(req, CShort(Me.dtpOdData.Value.Year), Val(Me.cboIco.Text).ToString(), Me.dtpDoData.Value, PrihlasenaOsobaUSP.UzivatelFx.Login, Me.txtNazevdavky.Text, Mf(0).Kod.Value, StatusZpr)
                If StatusZpr.Kod <> 0 Then MsgBox(StatusZpr.Zprava, MsgBoxStyle.Exclamation, "Pozor")
            Case RisreHlavickaStav.ETypDavky.Stav_čerpání
                Dim req As New RozpocetCerpaniStavPozadavekType

                Dim Mf(0) As WsRisre.MistoFinancniVyberType
                Mf(0) = New WsRisre.MistoFinancniVyberType
                Mf(0).Kod = New WsRisre.MistoFinancniType
                With req
                    .DavkaIdExterni.Value = Me.txtNazevdavky.Text
                    .StavDatum.Value = Me.dtpDoData.Value
                    Mf(0).Kod.Value = Risre.Bussines.Factory.getFinancniMisto(Val(Me.cboIco.Text).ToString(), CShort(Me.dtpOdData.Value.Year))
                    .MistoFinancniVyber = Mf
                End With
                Cursor = Cursors.WaitCursor
                Dim odesilac As New OdesilacRisre
                Dim StatusZpr As New Risre.Bussines.StatusZpracovani
                NewIdDavky = odesilac.NacistHlavickuRozpocetCerpani(req, CShort(Me.dtpOdData.Value.Year), Val(Me.cboIco.Text).ToString(), Me.dtpDoData.Value, PrihlasenaOsobaUSP.UzivatelFx.Login, Me.txtNazevdavky.Text, Mf(0).Kod.Value, StatusZpr)
                If StatusZpr.Kod <> 0 Then MsgBox(StatusZpr.Zprava, MsgBoxStyle.Exclamation, "Pozor")
        End Select
        Finally
            Cursor = Cursors.Default
        End Try
        ' Reached even when a non-zero status was shown above, so the caller should check
        ' NewIdDavky.
        DialogResult = DialogResult.OK


    End Sub

    Private Sub dtpDoData_ValueChanged(sender As Object, e As EventArgs) Handles dtpDoData.ValueChanged
        ' Keeps the start date at 1 January whenever the end date moves to a different year.
        Me.dtpOdData.Value = New Date(dtpDoData.Value.Year, 1, 1)
    End Sub


    Private Sub btnZavrit_Click(sender As Object, e As EventArgs) Handles btnZavrit.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cboTypZadosti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTypZadosti.SelectedIndexChanged
        Me.txtNazevdavky.Text = generujNazevDavky()
    End Sub
End Class
