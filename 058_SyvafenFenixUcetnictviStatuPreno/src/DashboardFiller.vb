' Builds a task overview on a dashboard's live background when the dashboard shows the info panel.
' The overview has three rows, each with a caption, a bold value and a button that opens a form.
' NaplnObsahDashboardu keeps the dashboard in a shared WithEvents field, so a later color-scheme
' change on that dashboard rebuilds the overview through ZmenitBarvy. Each rebuild first removes
' the previous shared controls, then creates fresh ones styled from the grid's default cell style,
' wires their clicks and fills the values. Because every field is shared, only one dashboard is
' tracked at a time.
Imports System.Drawing
Imports System.Windows.Forms
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

Public Class DashboardFiller


    ''' <summary>
    ''' Assigning this WithEvents field moves BarevneSchemaZmeneno handling from the previous
    ''' dashboard to the new one; assigning Nothing leaves no dashboard handled.
    ''' </summary>
    Private Shared WithEvents fDash As SpolecneKlient.frmDashboard
    Private Shared lblVykazyKSestaveni As Label

    Private Shared lblVykazyKSestaveniValue As New Label
    Private Shared btnVykazyKSestaveni As New Button

    Private Shared lblVykazyKOdeslani As New Label

    Private Shared lblVykazyKOdeslaniValue As New Label
    Private Shared btnVykazyKOdeslani As New Button

    Private Shared lblAktualizaceInboxu As New Label

    Private Shared lblAktualizaceInboxuValue As New Label
    Private Shared btnAktualizaceInboxu As New Button

    ''' <summary>
    ''' Returns the dashboard it received, even when that is Nothing or shows another content type;
    ''' in those cases nothing is built.
    ''' </summary>
    Public Shared Function NaplnObsahDashboardu(ByRef vfDash As SpolecneKlient.frmDashboard) As SpolecneKlient.frmDashboard
        fDash = vfDash
        If Not vfDash Is Nothing Then
            If fDash.TypObsahu = frmDashboard.ETypObsahu.Infopanel Then
                With fDash.LiveBackground

                    ' Nejprve vložím aktuální počet úkolů
                    naplnPrehledUkolu()
                    ' Hides the second panel of the inner split, so only the overview in Panel1
                    ' shows.
                    .spcVnitrniLevy.Panel2.Hide()
                End With
            End If
        End If
        Return fDash
    End Function


    ''' <summary>
    ''' Rebuilding is what carries the new colors to the controls, because each control reads them
    ''' from the grid's style only when it is created.
    ''' </summary>
    Private Shared Sub ZmenitBarvy() Handles fDash.BarevneSchemaZmeneno
        If fDash.TypObsahu = frmDashboard.ETypObsahu.Infopanel Then
            NaplnObsahDashboardu(fDash)
        End If
    End Sub

    Private Shared Sub naplnPrehledUkolu()

        Dim l As ctlLiveBackground = fDash.LiveBackground
        ' The caption gets the current time, so it shows when the overview was last rebuilt.
        l.lblFenix.Text = "Úkoly k vypořádání v úloze USP: " & DateTime.Now.ToString
        ' The grid is hidden, but it still supplies the ForeColor and Font for every control
        ' created below.
        l.dgvFenix.Visible = False

        ' Removal must come first, or each rebuild would stack another set of controls in Panel1.
        ' Nothing and parentless controls, as on the first build, are skipped. True marks the
        ' three value labels, which own a bold Font made here; the other controls share the grid's
        ' Font.
        odeberOvladac(lblVykazyKSestaveni, False)
        odeberOvladac(lblVykazyKSestaveniValue, True)
        odeberOvladac(btnVykazyKSestaveni, False)
        odeberOvladac(lblVykazyKOdeslani, False)
        odeberOvladac(lblVykazyKOdeslaniValue, True)
        odeberOvladac(btnVykazyKOdeslani, False)
        odeberOvladac(lblAktualizaceInboxu, False)
        odeberOvladac(lblAktualizaceInboxuValue, True)
        odeberOvladac(btnAktualizaceInboxu, False)

        ' The layout is fixed. Rows sit at y 80, 140 and 200 and captions at x 30. Values sit in a
        ' 120-pixel box at x 220, so they end at 340. Buttons are 160 by 30 at x 380.
        lblVykazyKSestaveni = New Label()
        l.spcVnitrniLevy.Panel1.Controls.Add(lblVykazyKSestaveni)
        With lblVykazyKSestaveni
            .AutoSize = True
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font
            .Text = "Počet výkazů k sestavení:"
            .Location = New Point(30, 80)
        End With
        lblVykazyKSestaveniValue = New Label()
        l.spcVnitrniLevy.Panel1.Controls.Add(lblVykazyKSestaveniValue)
        With lblVykazyKSestaveniValue
            ' With AutoSize off, the fixed Width and MiddleRight keep each number right-aligned
            ' next to its button.
            .AutoSize = False
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = New Font(fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font.Name, fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font.Size, FontStyle.Bold)
            ' The placeholder stays visible until the value assignments at the end; if one of
            ' those queries throws, the placeholder remains.
            .Text = "---"
            .Location = New Point(220, 80)
            .Width = 120
            .TextAlign = ContentAlignment.MiddleRight
        End With
        btnVykazyKSestaveni = New Button()
        l.spcVnitrniLevy.Panel1.Controls.Add(btnVykazyKSestaveni)
        With btnVykazyKSestaveni
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font
            .Text = "Přejít k sestavení"
            .Location = New Point(380, 80)
            .Width = 160
            .Height = 30
        End With

        lblVykazyKOdeslani = New Label()
        l.spcVnitrniLevy.Panel1.Controls.Add(lblVykazyKOdeslani)
        With lblVykazyKOdeslani
            .AutoSize = True
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font
            .Text = "Počet výkazů k odeslání:"
            .Location = New Point(30, 140)
        End With
        lblVykazyKOdeslaniValue = New Label()
        l.spcVnitrniLevy.Panel1.Controls.Add(lblVykazyKOdeslaniValue)
        With lblVykazyKOdeslaniValue
            .AutoSize = False
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = New Font(fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font.Name, fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font.Size, FontStyle.Bold)
            .Text = "---"
            .Location = New Point(220, 140)
            .Width = 120
            .TextAlign = ContentAlignment.MiddleRight
        End With
        btnVykazyKOdeslani = New Button()
        l.spcVnitrniLevy.Panel1.Controls.Add(btnVykazyKOdeslani)
        With btnVykazyKOdeslani
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font
            .Text = "Přejít k odeslání"
            .Location = New Point(380, 140)
            .Width = 160
            .Height = 30
        End With
        lblAktualizaceInboxu = New Label()
        l.spcVnitrniLevy.Panel1.Controls.Add(lblAktualizaceInboxu)
        With lblAktualizaceInboxu
            .AutoSize = True
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font
            .Text = "Poslední načtení Inboxu:"
            .Location = New Point(30, 200)
        End With
        lblAktualizaceInboxuValue = New Label()
        If l.spcVnitrniLevy.Panel1.Controls.Contains(lblAktualizaceInboxuValue) Then l.spcVnitrniLevy.Panel1.Controls.Remove(lblAktualizaceInboxuValue)
        l.spcVnitrniLevy.Panel1.Controls.Add(lblAktualizaceInboxuValue)
        With lblAktualizaceInboxuValue
            .AutoSize = False
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = New Font(fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font.Name, fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font.Size, FontStyle.Bold)
            .Text = "---"
            ' The inbox value box starts at x 200 and is 160 wide, so it ends at 360, 20 pixels
            ' past the count boxes.
            .Location = New Point(200, 200)
            .Width = 160
            .TextAlign = ContentAlignment.MiddleRight
        End With
        btnAktualizaceInboxu = New Button()
        l.spcVnitrniLevy.Panel1.Controls.Add(btnAktualizaceInboxu)
        With btnAktualizaceInboxu
            .ForeColor = fDash.LiveBackground.dgvFenix.DefaultCellStyle.ForeColor
            .Font = fDash.LiveBackground.dgvFenix.DefaultCellStyle.Font
            .Text = "Přejít do Inboxu "
            .Location = New Point(380, 200)
            .Width = 160
            .Height = 30
        End With
        ' Handlers go on the new buttons; the old ones were disposed above, so a click never fires
        ' twice after a rebuild.
        AddHandler btnVykazyKSestaveni.Click, AddressOf volejSestaveniXML
        AddHandler btnVykazyKOdeslani.Click, AddressOf volejOdeslaniXML
        AddHandler btnAktualizaceInboxu.Click, AddressOf volejInbox

        ' Shows the stored LastInbox user setting for the current application, read through the
        ' shared connection string.
        lblAktualizaceInboxuValue.Text = Syvafen.Fenix.SpolecneKlient.SauUzivNastaveni.GetForApp(Syvafen.Fenix.SpolecneKlient.ConnectionKeeper.ConnString, "LastInbox", mdiMain.MojeAplikace.Id, "(nezjištěno)")

        ' Both counts are queried again on every rebuild, including each color-scheme change.
        lblVykazyKSestaveniValue.Text = UcetniVykazList.DejPocetPripravenychKeKonverziDoXml().ToString

        lblVykazyKOdeslaniValue.Text = ZpravaList.DejpocetZpravKOdeslani(True).ToString

    End Sub

    ''' <summary>
    ''' Takes the control out of its parent and disposes it. The Font is captured before Dispose so
    ''' it can be released afterwards, but only when vlastniFont is True, because the other controls
    ''' share the grid's Font.
    ''' </summary>
    Private Shared Sub odeberOvladac(ByVal c As Control, ByVal vlastniFont As Boolean)
        If c Is Nothing OrElse c.Parent Is Nothing Then Return
        Dim f As Font = c.Font
        c.Parent.Controls.Remove(c)
        c.Dispose()
        If vlastniFont Then f.Dispose()
    End Sub

    Private Shared Sub volejSestaveniXML(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the XML assembly form with no role check. DirectCast needs the dashboard's
        ' MdiParent to be mdiMain and throws InvalidCastException otherwise.
        DirectCast(fDash.MdiParent, mdiMain).ZobrazForm(frmSestaveniXML, False)
    End Sub

    Private Shared Sub volejOdeslaniXML(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sending opens only for a signed-in responsible person who is not Neaktivni. Each failed
        ' check shows a warning naming the person or login, and no form opens.
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            If PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
                MsgBox("Přihlášená zodpovědná osoba " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny & vbNewLine & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
            Else
                DirectCast(fDash.MdiParent, mdiMain).ZobrazForm(frmOdesilaniXML, False)
            End If
        Else
            MsgBox("Přihlášená osoba (" & PrihlasenaOsobaUSP.UzivatelFx.Login & ") není Zodpovědnou Osobou", MsgBoxStyle.Exclamation, "Přístup odepřen")
        End If
    End Sub

    Private Shared Sub volejInbox(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The inbox form is guarded by the same two checks as sending.
        If PrihlasenaOsobaUSP.JeZodpovednaOsoba Then
            If PrihlasenaOsobaUSP.ZodpovednaOsoba.Neaktivni Then
                MsgBox("Přihlášená zodpovědná osoba " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny & vbNewLine & "je ve stavu Neaktivní", MsgBoxStyle.Exclamation, "Pozor")
            Else
                DirectCast(fDash.MdiParent, mdiMain).ZobrazForm(frmInbox, False)
            End If
        Else
            MsgBox("Přihlášená osoba (" & PrihlasenaOsobaUSP.UzivatelFx.Login & ") není Zodpovědnou Osobou", MsgBoxStyle.Exclamation, "Přístup odepřen")
        End If
    End Sub


    ''' <summary>
    ''' Configures a grid with six fixed columns bound to subject properties. AutoGenerateColumns is
    ''' off and the columns are cleared first, so repeated calls still end with only these columns.
    ''' </summary>
    Private Shared Sub naplnSledovaneSubjekty(ByVal dgv As DataGridView, ByVal fDash As frmDashboard)
        With dgv
            .ColumnHeadersVisible = True
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            ' The header background, font and color match the grid body, and headers have no
            ' border, so they blend into the list.
            .ColumnHeadersDefaultCellStyle.BackColor = dgv.BackgroundColor
            .ColumnHeadersDefaultCellStyle.Font = dgv.DefaultCellStyle.Font
            .ColumnHeadersDefaultCellStyle.ForeColor = dgv.DefaultCellStyle.ForeColor
            .AutoGenerateColumns = False
            .Columns.Clear()
            UiTools.PridejSloupec(dgv, "IČO", "IcoSubjektu", 60, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgv, "RČ", "RcSubjektu", 60, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgv, "Název/Příjmení", "NazevSubjektu", 60, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgv, "Jméno", "Jmeno", 60, DataGridViewContentAlignment.MiddleLeft, True)
            UiTools.PridejSloupec(dgv, "Stav", "StavKonkursuString", 60, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgv, "Stav od", "StavOd", 60, DataGridViewContentAlignment.MiddleCenter, True)
            .RowHeadersVisible = False
            ' The lookup by header text finds a column only if PridejSloupec named it that way.
            ' The name column then takes the remaining width while the others size to their cells.
            .Columns("Název/Příjmení").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            .AllowUserToResizeColumns = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AutoResizeColumns()
            ' Clears any selection the grid made, so no row starts highlighted.
            For Each r As DataGridViewRow In .Rows
                r.Selected = False
            Next
        End With
    End Sub

End Class
