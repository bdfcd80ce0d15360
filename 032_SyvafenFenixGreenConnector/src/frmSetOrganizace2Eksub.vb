' Links or unlinks a Fenix economic subject (EksubFx) and an organization record identified by a
' subject number, which is fetched through the ServiceGate connector. The constructor only stores
' the connection data and ids. Load then resolves the economic subject, loads the organization and
' decides whether the main button connects or disconnects. The user can replace the organization
' by typing a number and pressing Enter, or by picking one in frmOrganizaceVyber, and
' ZobrazitOrganizaci refreshes the fields after each change. Confirming writes the new subject
' number to the economic subject, logs an event and exposes the result through CisloSubjektu.
Imports Noris.Clients.ServiceGate

Friend Class frmSetOrganizace2Eksub

    Friend Sub New(conStr As String, Li As LogOnInfo, Sgc As ServiceGateConnector, ByVal IdEksub As Integer, ByVal vCisloSubjektu As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _conStr = conStr
        _li = Li
        _sgc = Sgc
        _IdEksub = IdEksub
        _CisloSubjektu = vCisloSubjektu
    End Sub
    Private _conStr As String
    Private _li As LogOnInfo
    Private _sgc As ServiceGateConnector
    Private _IdEksub As Integer
    Private _CisloSubjektu As Integer
    Private _Eksub As EksubFx
    Private _Organizace As OrganizaceHeg
    ''' <summary>
    ''' The caller reads this after the dialog closes: 0 after a disconnect, the organization's
    ''' number after a connect, otherwise the value passed to the constructor.
    ''' </summary>
    Public ReadOnly Property CisloSubjektu As Integer
        Get
            Return _CisloSubjektu
        End Get
    End Property
    ''' <summary>
    ''' Copies the current _Organizace into the text boxes, or clears them and unlocks the number
    ''' box so a number can be typed when there is none.
    ''' </summary>
    Private Sub ZobrazitOrganizaci()
        If Not _Organizace Is Nothing Then
            With _Organizace
                Me.txtCisloSubjektu.Text = .CisloSubjektu.ToString
                Me.txtOrgNazev.Text = .Nazev
                Me.txtOrgReference.Text = .Referenece
                Me.txtOrgRcIc.Text = .Ico
                ' A Poradac of 6884 is shown as "Občané", any other value as "Organizace".
                Me.txtOrgTrida.Text = IIf(.Poradac = 6884, "Občané", "Organizace").ToString
            End With
        Else
            Me.txtCisloSubjektu.ReadOnly = False
            Me.txtCisloSubjektu.Text = ""
            Me.txtOrgNazev.Text = ""
            Me.txtOrgReference.Text = ""
            Me.txtOrgRcIc.Text = ""
            Me.txtOrgTrida.Text = ""
        End If

    End Sub
    Private Sub frmSetOrganizace2Eksub_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Eksub
        If _IdEksub = 0 Then
            ' Without an explicit id, the economic subject is looked up by subject number and the
            ' link button is disabled, so the form then only displays the pair.
            _IdEksub = EksubFx.DejIdEkosubDleCislaSubjektu(_CisloSubjektu)
            Me.btnPropojitOdpojit.Enabled = False
        End If
        _Eksub = New EksubFx(_IdEksub, False)
        If Not Me._Eksub Is Nothing Then
            With Me._Eksub
                Me.txtEksId.Text = .Id.ToString
                Me.txtEksIC.Text = .Ico
                Me.txtEksNazev.Text = .Nazev
            End With
        End If
        'Organizace
        If Me._CisloSubjektu > 0 Then
            _Organizace = OrganizaceHegList.DejOrganizaci(Me._CisloSubjektu, _sgc, _li)
        Else
            _Organizace = Nothing
        End If

        ZobrazitOrganizaci()
        ' The button caption doubles as the mode flag that btnPropojitOdpojit_Click tests, and
        ' searching is blocked while an organization is linked.
        If Not _Organizace Is Nothing Then
            Me.btnPropojitOdpojit.Text = "Odpojit"
            Me.btnVyhledat.Enabled = False
        Else
            Me.btnPropojitOdpojit.Text = "Propojit"
            Me.btnVyhledat.Enabled = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnStorno_Click(sender As Object, e As EventArgs) Handles btnStorno.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnVyhledat_Click(sender As Object, e As EventArgs) Handles btnVyhledat.Click
        ' The typed number is passed in as the starting search value. On OK the chosen
        ' organization replaces the current one, but nothing is saved until the main button is
        ' confirmed.
        Using frm As New frmOrganizaceVyber(_conStr, _li, _sgc, Me.txtCisloSubjektu.Text)
            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                _Organizace = frm.Organizace
                ZobrazitOrganizaci()
            End If
        End Using

    End Sub

    Private Sub btnPropojitOdpojit_Click(sender As Object, e As EventArgs) Handles btnPropojitOdpojit.Click
        If Me.btnPropojitOdpojit.Text = "Odpojit" Then
            If MsgBox("Opravdu chcete ODPOJIT subjekt <" & _Organizace.Nazev & ">" &
                       vbNewLine & "od ekonomického subjektu Fenix <" & _Eksub.Nazev & "> ?",
                           MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = vbYes Then
                ' Writing 0 as the subject number removes the link.
                _Eksub.NastavitCisloSubjektuHeg(0)
                UdalostList.Add(Udalost.ETypUdalosti.Org_ruční_úprava, "Odpojen subjekt <" & _Organizace.Nazev & "> od ekonomického subjektu Fenix <" & _Eksub.Nazev & ">")
                _CisloSubjektu = 0
                ' Both outcomes close with Cancel, so the caller learns of the change through
                ' CisloSubjektu.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        Else
            ' With no organization loaded, the typed number is tried directly. For example, "123"
            ' builds OrganizaceHeg(123), and a Referenece of Nothing is taken to mean no record
            ' exists for that number.
            If _Organizace Is Nothing Then
                Dim cislo As Integer
                If Integer.TryParse(Me.txtCisloSubjektu.Text, cislo) AndAlso cislo > 0 Then
                    ' MaxLength is 8, so the number is at most 99999999, which fits an Integer.
                    _Organizace = New OrganizaceHeg(cislo, _sgc, _li)
                    If _Organizace.Referenece Is Nothing Then
                        MsgBox("Pro zadané číslo subjektu nenalezena organizace", MsgBoxStyle.Exclamation, "Pozor")
                        _Organizace = Nothing
                        Exit Sub
                    End If
                Else
                    MsgBox("Není zadána organizace k propojení", MsgBoxStyle.Exclamation, "Pozor")
                    Exit Sub
                End If
            End If
            If MsgBox("Opravdu chcete PŘIPOJIT subjekt <" & _Organizace.Nazev & ">" &
                      vbNewLine & "k ekonomickému subjektu Fenix <" & _Eksub.Nazev & "> ?",
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Pozor") = vbYes Then
                _Eksub.NastavitCisloSubjektuHeg(_Organizace.CisloSubjektu)
                UdalostList.Add(Udalost.ETypUdalosti.Org_ruční_úprava, "Připojen subjekt <" & _Organizace.Nazev & "> k ekonomickému subjektu Fenix <" & _Eksub.Nazev & ">")
                _CisloSubjektu = _Organizace.CisloSubjektu
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub txtCisloSubjektu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCisloSubjektu.KeyPress
        If e.KeyChar = Convert.ToChar(System.Windows.Forms.Keys.Enter) Then
            ' Val returns 0 for empty, zero or non-numeric text, so pressing Enter then does
            ' nothing.
            If Val(Me.txtCisloSubjektu.Text) <> 0 Then
                ' pokud existuje Org. tak ji zobraz
                _Organizace = Nothing
                Me.Cursor = Cursors.WaitCursor
                Dim cislo As Integer
                If Integer.TryParse(Me.txtCisloSubjektu.Text, cislo) Then _Organizace = OrganizaceHegList.DejOrganizaci(cislo, _sgc, _li)
                Me.Cursor = Cursors.Default
                If _Organizace Is Nothing Then
                    MsgBox("Záznam Organizace/Občan s číslem subjektu <" & Me.txtCisloSubjektu.Text & "> nebyl nalezen", MsgBoxStyle.Exclamation, "Pozor")
                    Me.txtCisloSubjektu.Focus()
                End If
                ZobrazitOrganizaci()
            End If
        End If
        ' Every non-digit, Enter included, is swallowed. Backspace (code 8) is then let through
        ' again so the box can still be edited.
        If Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        If AscW(e.KeyChar) = 8 Then e.Handled = False
    End Sub

End Class
