' A dialog that shows one reservation and lets the user set its RIS state and identifier by hand.
' The constructor fills the controls from the RezervaceFx it is given. Save asks for confirmation,
' writes through RucniUpdateRezervace, logs the change and closes with OK. Storno closes with
' Cancel.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmRezervaceRucniVstup

    ''' <summary>
    ''' The reservation passed to the constructor, kept so the save handler can update it.
    ''' </summary>
    Private _rezFx As RezervaceFx

    Public Sub New(ByVal RezFx As RezervaceFx)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _rezFx = RezFx

        With RezFx
            txtCisloEkis.Text = .CisloEkis.ToString
            txtRok.Text = .Rok.ToString
            txtPopis.Text = .Popis

            ' The date picker starts at the current time rather than at a value from the
            ' reservation.
            dtpDatumRis.Value = Now()

            txtIdRis.Text = Trim(.IdentifikatorRis)

            ' Binding the enum values lets SelectedItem be set and read back as an EStavRis
            ' member.
            cboStavRis.DataSource = [Enum].GetValues(GetType(RezervaceFx.EStavRis))
            ' An empty code and any unrecognised code both show as Nepředaná, so the combo always
            ' has a valid selection.
            Select Case .StavRis
                Case ""
                    cboStavRis.SelectedItem = RezervaceFx.EStavRis.Nepředaná
                Case "U"
                    cboStavRis.SelectedItem = RezervaceFx.EStavRis.Uzavřená
                Case "Z"
                    cboStavRis.SelectedItem = RezervaceFx.EStavRis.Založená
                Case Else
                    cboStavRis.SelectedItem = RezervaceFx.EStavRis.Nepředaná
            End Select
        End With

    End Sub

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnUlozit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlozit.Click

        ' DefaultButton2 makes No the default answer, so pressing Enter does not confirm.
        If MsgBox("Opravdu chcete ručně nastavit rezervaci?",
                  MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo,
                  "Pozor") = MsgBoxResult.Yes Then
            If _rezFx.RucniUpdateRezervace(CType(cboStavRis.SelectedItem, RezervaceFx.EStavRis), txtIdRis.Text) Then
                UdalostList.ZapisUdalost("Ruční nastavení rezerevace " & _rezFx.CisloEkis &
                                         " do stavu " & CType(cboStavRis.SelectedItem, RezervaceFx.EStavRis).ToString &
                                         IIf(txtIdRis.Text.Length > 0, ", identifikátor RIS = " & txtIdRis.Text, "").ToString,
                                         Udalost.ETypUdalosti.Ostatní, 0D)
                MsgBox("Rezervace byla zaktulizována ve Fenixu", MsgBoxStyle.Information, "OK")
                ' The dialog closes with OK only on success. On failure it stays open so the user
                ' can retry or cancel.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox("Rezervace NEBYLA zaktulizována!", MsgBoxStyle.Information, "Pozor")
            End If
        End If

    End Sub

End Class
