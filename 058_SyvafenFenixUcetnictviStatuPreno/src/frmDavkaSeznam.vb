' Shows a list of batches of one type within a date range, with the details of the selected batch.
' Load sets the range to the last 14 days and fills the batch grid. Any later change to a date
' picker refills it, and each change of selection reloads the detail text boxes and the second
' grid. That grid lists messages for assembled batches and envelopes for all other batches. The
' button opens the XML of the chosen row, and closing the form saves its state.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class frmDavkaSeznam

    ''' <summary>
    ''' Must be set before the form loads, because it chooses which batches are fetched, the
    ''' caption, the detail grid's column layout and the flag passed to the XML viewer.
    ''' </summary>
    Friend TypKZobrazeni As Davka.ETypDavky

    Private Sub NaplnDavky()
        dgvDavky.DataSource = DavkaList.DejSeznamDavek(Me.TypKZobrazeni, Me.dtpOd.Value, Me.dtpDo.Value)
        ' Column 1 is the first column left shown once the layout is applied, so it is made the
        ' current cell. Column 0 holds the id that the detail view reads.
        If (dgvDavky.Rows.Count > 0) Then
            dgvDavky.Rows(0).Selected = True
            dgvDavky.CurrentCell = dgvDavky.Rows(0).Cells(1)
        End If
        ' The layout is reapplied after each rebinding of the data source.
        NastavHlavickuDavek()
        ZobrazDetailDavky()
    End Sub


    ''' <summary>
    ''' Columns are configured by position, so this depends on the column order of the list returned
    ''' by DejSeznamDavek. Columns 0 and 5–7 are hidden, and columns 1–4 get fixed widths and
    ''' captions.
    ''' </summary>
    Private Sub NastavHlavickuDavek()
        With Me.dgvDavky
            .RowHeadersVisible = False
            .Columns.Item(0).Visible = False
            .Columns.Item(5).Visible = False
            .Columns.Item(6).Visible = False
            .Columns.Item(7).Visible = False

            With .Columns.Item(1)
                .Width = 100
                .HeaderText = "Zahájeno"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns.Item(2)
                .Width = 100
                .HeaderText = "Dokončeno"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns.Item(3)
                .Width = 100
                .HeaderText = "Uživatel"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns.Item(4)
                .Width = 100
                .HeaderText = "Počítač"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
        End With

    End Sub

    Private Sub ZobrazDetailDavky()
        Dim Dav As Davka
        If Not dgvDavky.CurrentRow Is Nothing Then
            ' Column 0 of the batch grid carries the batch id, and a new Davka is built from that
            ' id.
            Dav = New Davka(CInt(dgvDavky.CurrentRow.Cells(0).Value))
            If Not Dav Is Nothing Then
                With Dav
                    txtId.Text = CStr(.Id)
                    txtCasZahajeni.Text = CStr(.CasZahajeni)
                    txtCasDokonceni.Text = CStr(.CasDokonceni)
                    txtUzivatel.Text = .Uzivatel
                    txtPocitac.Text = .Pocitac
                    txtTypDavky.Text = .TypDavky.ToString
                    If Dav.TypDavky = Davka.ETypDavky.Sestavene Then
                        dgvVykazy.DataSource = .SeznamZprav
                    Else
                        dgvVykazy.DataSource = .SeznamObalek
                    End If
                End With
                With dgvVykazy
                    .RowHeadersVisible = False
                    .Columns.Item(0).Visible = False
                    ' The layout follows the form's type, not the loaded batch's type. For other
                    ' types, only column 4 stays visible among columns 0–5.
                    If Me.TypKZobrazeni = Davka.ETypDavky.Sestavene Then
                        .Columns.Item(1).Width = 35

                        With .Columns.Item(2)
                            .Width = 25
                            .HeaderText = "Období"
                        End With

                        With .Columns.Item(3)
                            .Width = 75
                            .HeaderText = "IČO"
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End With

                        With .Columns.Item(4)
                            .Width = 62
                            .HeaderText = "Typ"
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End With
                        .Columns.Item(5).Visible = False
                    Else
                        .Columns.Item(1).Visible = False
                        .Columns.Item(2).Visible = False
                        .Columns.Item(3).Visible = False
                        .Columns.Item(5).Visible = False
                    End If
                End With
            Else
                VyprazdnitDetail()
            End If
        Else
            VyprazdnitDetail()
        End If
        ' Focus goes back to the batch grid only while neither date picker is focused, so a refill
        ' does not interrupt date entry.
        If Not dtpOd.Focused AndAlso Not dtpDo.Focused Then dgvDavky.Focus()
    End Sub

    ''' <summary>
    ''' Only TextBoxes placed directly in grbDetail are cleared, because the loop does not descend
    ''' into nested containers.
    ''' </summary>
    Private Sub VyprazdnitDetail()
        Dim Kontrola As Control
        For Each Kontrola In grbDetail.Controls
            If TypeOf Kontrola Is TextBox Then
                Kontrola.Text = ""
            End If
        Next

        dgvVykazy.DataSource = Nothing
    End Sub

    Private Sub frmDavkaSeznam_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormStateSaver.Ulozit(Me)
    End Sub

    Private Sub frmDavkaSeznam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from 14 days before now up to now.
        dtpOd.Value = DateAdd(DateInterval.Day, -14, Now)
        dtpDo.Value = Now
        NaplnDavky()
        NastavHlavickuDavek()
        ZobrazDetailDavky()
        Me.Text = "Přehled dávek - " & IIf(Me.TypKZobrazeni = Davka.ETypDavky.Sestavene, "sestavené", "odeslané")
        ' The setting holds the colour as an ARGB integer.
        dgvDavky.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
        dgvVykazy.BackgroundColor = Color.FromArgb(Nastaveni.Lokalni.GridBackColor)
    End Sub

    Private Sub dtpDatumy_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDo.ValueChanged, dtpOd.ValueChanged
        ' CanFocus is false until the form is visible, so the date assignments in Load do not
        ' trigger refills. The first fill happens once, from Load.
        If dgvDavky.CanFocus Then
            NaplnDavky()
        End If
    End Sub

    Private Sub dgvDavky_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDavky.SelectionChanged
        ZobrazDetailDavky()
    End Sub

    Private Sub btnZobrazitXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZobrazitXML.Click
        If dgvVykazy.CurrentRow IsNot Nothing Then
            ' Column 0 of the detail grid holds the id of the message or envelope. The flag tells
            ' the viewer whether the form shows assembled batches.
            frmXMLVykaz.ZobrazXmlVykaz(CInt(dgvVykazy.CurrentRow.Cells(0).Value), Me.TypKZobrazeni = Davka.ETypDavky.Sestavene)
        End If
    End Sub
End Class
