''' <summary>
''' Shows a read-only snapshot of application, database and environment details taken from a
''' SysInfoContainer. The constructor builds the controls, sets the window icon from an embedded
''' image, centres the form on its parent and copies every value into its text box. Load shows a
''' wait cursor and resets opacity, and Activated restores the default cursor. Key handlers change
''' the form's opacity and close it with Cancel on Escape.
''' </summary>
Public Class frmSysInfo

    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper
    Private si As New SysInfoContainer

    Public Sub New()
        InitializeComponent()

        LoadPictures()

        Me.StartPosition = FormStartPosition.CenterParent

        ZobrazSysInfo()
    End Sub

    Private Sub LoadPictures()
        Me.Icon = mEmbeddedResourcesHelper.GetResourceIconFromImage("Settings.png", 16)
    End Sub

    ''' <summary>
    ''' Runs only from the constructor, so the boxes keep the values read at that moment and are not
    ''' refreshed while the form is open.
    ''' </summary>
    Private Sub ZobrazSysInfo()
        With si.AppInfo
            txtJmeno.Text = .Jmeno
            txtTitul.Text = .Titul
            txtPopis.Text = .Popis
            txtFirma.Text = .Firma
            txtCoypright.Text = .Copyright
            txtProdukt.Text = .Produkt
            txtSlozka.Text = .Slozka
            txtVerze.Text = .Verze
            txtAlokPamet.Text = .PridelenaPamet
        End With

        With si.DbInfo
            txtDbTyp.Text = .TypDb
            txtDbServer.Text = .Server
            txtDbDatabase.Text = .Database
            txtDbVelikost.Text = .VelikostDb
            rtbDbUpresneni.Text = .Upresneni
        End With

        With si.EnvironmentInfo
            txtPocitac.Text = .Pocitac
            txtFyzickaPamet.Text = .CelkovaFyzickaPamet
            txtVolnaPamet.Text = .DostupnaFyzickaPamet
            txtFormatCasu.Text = .FormatCasu
            txtFormatData.Text = .FormatData
            txtDomena.Text = .JmenoDomeny
            txtUzivatel.Text = .JmenoUzivatele
            txtKultura.Text = .Kultura
            txtNetFwk.Text = .NetFwk
            txtOsNazev.Text = .OsNazev
            txtOsVerze.Text = .OsVerze
            txtRozliseni.Text = .Rozliseni
            txtDokumenty.Text = .SlozkaDokumenty
        End With
    End Sub

    Private Sub frmSysInfo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Cursor = Cursors.Default
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Each press of plus or PageUp adds 0.05, and this handler sets no upper bound.
        If e.KeyCode = Keys.Add Or e.KeyCode = Keys.PageUp Then ' zesvetlovani
            Me.Opacity = Me.Opacity + 0.05
        End If

        ' ztemnovani
        If e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.PageDown Then
            ' Dims only while opacity is above 0.25; for example, 0.30 drops to 0.25 and further
            ' presses then do nothing.
            If Me.Opacity > 0.25 Then Me.Opacity = Me.Opacity - 0.05
        End If
    End Sub

    Private Sub frmSysInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If e.KeyCode = Keys.Escape Then
            ' On a form shown as a modal dialog, setting DialogResult closes it.
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub frmSysInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Activated sets the cursor back to the default once the form is shown.
        Me.Cursor = Cursors.WaitCursor

        Me.Opacity = 1
    End Sub

End Class
