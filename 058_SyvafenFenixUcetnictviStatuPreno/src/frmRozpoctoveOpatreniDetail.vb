' Shows the passed RozpoctoveOpatreniFx object in a form. The constructor stores it and at once
' calls ZobrazitRop, which fills the text boxes from its properties. ZobrazitRop also binds two
' grids to item rows and states loaded by the object's id. The close button only sets
' DialogResult.
Imports Syvafen.Fenix.Risre.Bussines

Public Class frmRozpoctoveOpatreniDetail
    ''' <summary>
    ''' Rozpočtové opatřeni
    ''' </summary>
    Private _RopFx As RozpoctoveOpatreniFx

    ''' <summary>
    ''' Vytvoří instanci detailu ROP
    ''' </summary>
    Friend Sub New(ByVal rop As RozpoctoveOpatreniFx)
        InitializeComponent()

        ' The field must be set before ZobrazitRop runs, because that method reads every value
        ' through it; a Nothing argument would fail there.
        _RopFx = rop

        ZobrazitRop()

    End Sub

    Private Sub ZobrazitRop()
        With _RopFx
            txtAhlavickaCislo.Text = .AplikaceHlavickaCislo
            txtAhlavickaRok.Text = .AplikaceHlavickaRok.ToString()
            txtCisloRo.Text = .CisloRO.ToString
            txtCjKapitola.Text = .CisloJednaciKapitola
            txtCjOss.Text = .CisloJednaciOSS

            ' The date pattern gives day, month and four-digit year separated by dots.
            txtDatumChevid.Text = Format(.DatumChronologickaEvidenceRis, "dd.MM.yyyy")
            txtDatumPorizeni.Text = Format(.DatumPorizeni, "dd.MM.yyyy")
            txtDatumPrijeti.Text = Format(.DatumPrijetiRis, "dd.MM.yyyy")
            txtDatumRo.Text = Format(.DatumRO, "dd.MM.yyyy")
            txtDruhDokladu.Text = .DruhDokladuRis.ToString
            txtIco.Text = .Ico
            txtId.Text = .IdRozpoctoveOpatreni.ToString
            txtIdentifikatorRis.Text = .IdentifikatorRis
            txtKapitola.Text = .Kapitola.ToString
            txtLoginPorizeni.Text = .LoginPorizeni
            txtPracovnikKapitola.Text = .PracovnikKapitola
            txtPracovnikOss.Text = .PracovnikOSS
            txtRok.Text = .Rok.ToString
            txtRozKapRis.Text = .CisloRopKapRis

            txtTextDoprovodny.Text = .TextDoprovodny
            txtTextRo.Text = .Text
            txtTypOperace.Text = .TypOperace.ToString()

            ' When ZamestnanostRegulace is Nothing, its labels and boxes are disabled and cleared.
            ' Otherwise they are enabled and filled, so the section never keeps values from an
            ' earlier state.
            If .ZamestnanostRegulace Is Nothing Then
                lblRZamTitle.Enabled = False
                lblRZamRok.Enabled = False
                lblRZamObdobi.Enabled = False
                txtRZamRok.Enabled = False
                txtRZamObdobi.Enabled = False
                txtRZamRok.Text = String.Empty
                txtRZamObdobi.Text = String.Empty
            Else
                lblRZamTitle.Enabled = True
                lblRZamRok.Enabled = True
                lblRZamObdobi.Enabled = True
                txtRZamRok.Enabled = True
                txtRZamObdobi.Enabled = True
                txtRZamRok.Text = .ZamestnanostRegulace.Rok
                txtRZamObdobi.Text = .ZamestnanostRegulace.Obdobi
            End If

            ' Both grids are loaded once, by IdRozpoctoveOpatreni, when the form is built; they do
            ' not refresh afterwards.
            dgvRadkyRop.DataSource = RozpoctoveOpatreniPolozkaFxList.DejSeznamRozpoctoveOpatreniPolozka(.IdRozpoctoveOpatreni)
            dgvStavyRop.DataSource = StavRopFxList.DejSeznamStavuRopFx(.IdRozpoctoveOpatreni)


        End With

    End Sub

    Private Sub btnZavrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZavrit.Click
        ' On a form shown with ShowDialog, setting DialogResult closes it and returns Cancel to
        ' the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub
End Class
