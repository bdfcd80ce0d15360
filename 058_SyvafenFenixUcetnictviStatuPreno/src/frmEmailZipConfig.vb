' Shows and saves zip settings for three file output types (Vykaz, PRI and JASU), each with its
' own set of controls that NaplnitPrvkyProTypVystupu picks by type so that one routine serves all
' three. On load, NastavitPrvky reads each type's flags and archive name from Nastaveni.Lokalni
' into the controls. The checkbox and radio handlers then enable or disable the radios and the
' file name box. The fileNames array keeps each type's name while the box is cleared. OK and
' Použít write every type's controls back to Nastaveni.Lokalni, and OK also sets the dialog
' result.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Nastaveni

Public Class frmEmailZipConfig

#Region "Private"

#Region "Struktury"

    ''' <summary>
    ''' Holds the six controls of one output type, so the shared handlers below can work on any type
    ''' without repeating code per type.
    ''' </summary>
    Private Structure PrvkyProTypVystupu
        Public CheckZipEmail As CheckBox
        Public CheckZipFile As CheckBox
        Public RbtFiles1 As RadioButton
        Public RbtFilesN As RadioButton
        Public TxtFileName As TextBox
        Public LblFileName As Label
    End Structure

#End Region

#Region "Metody"

    ''' <summary>
    ''' Returns references to the form's own controls, not copies, so callers change what is on
    ''' screen. For a type value other than the three cases, every field stays Nothing.
    ''' </summary>
    Private Function NaplnitPrvkyProTypVystupu(ByVal typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru) As PrvkyProTypVystupu
        Dim PrvkyPro As New PrvkyProTypVystupu
        Select Case typVystupuSouboru
            Case Lokalni.TypVystupuSouboru.Vykaz
                PrvkyPro.CheckZipEmail = Me.chkZipEmailVykaz
                PrvkyPro.CheckZipFile = Me.chkZipFileVykaz
                PrvkyPro.RbtFiles1 = Me.rbtZipConfigVykaz_1
                PrvkyPro.RbtFilesN = Me.rbtZipConfigVykaz_N
                PrvkyPro.TxtFileName = Me.txtZipConfigFileNameVykaz
                PrvkyPro.LblFileName = Me.lblZipConfigFileNameVykaz

            Case Lokalni.TypVystupuSouboru.PRI
                PrvkyPro.CheckZipEmail = Me.chkZipEmailPRI
                PrvkyPro.CheckZipFile = Me.chkZipFilePRI
                PrvkyPro.RbtFiles1 = Me.rbtZipConfigPRI_1
                PrvkyPro.RbtFilesN = Me.rbtZipConfigPRI_N
                PrvkyPro.TxtFileName = Me.txtZipConfigFileNamePRI
                PrvkyPro.LblFileName = Me.lblZipConfigFileNamePRI

            Case Lokalni.TypVystupuSouboru.JASU
                PrvkyPro.CheckZipEmail = Me.chkZipEmailJASU
                PrvkyPro.CheckZipFile = Me.chkZipFileJASU
                PrvkyPro.RbtFiles1 = Me.rbtZipConfigJASU_1
                PrvkyPro.RbtFilesN = Me.rbtZipConfigJASU_N
                PrvkyPro.TxtFileName = Me.txtZipConfigFileNameJASU
                PrvkyPro.LblFileName = Me.lblZipConfigFileNameJASU
        End Select
        Return PrvkyPro
    End Function

    Private Sub NastavitPrvky(ByVal typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru)
        Dim PrvkyPro As PrvkyProTypVystupu = NaplnitPrvkyProTypVystupu(typVystupuSouboru)

        ' The file name is loaded first because setting Checked below can raise CheckedChanged,
        ' which reaches RbtChanged, and that reads fileNames.
        Me.NastavitHodnotyFileName(typVystupuSouboru)

        PrvkyPro.CheckZipEmail.Checked = Nastaveni.Lokalni.EmailFilesToZip(typVystupuSouboru)
        PrvkyPro.CheckZipFile.Checked = Nastaveni.Lokalni.SaveFilesToZip(typVystupuSouboru)

        ' The radios make sense only when something is zipped: either checkbox being checked is
        ' enough.
        PrvkyPro.RbtFiles1.Enabled = PrvkyPro.CheckZipEmail.Checked Or PrvkyPro.CheckZipFile.Checked
        PrvkyPro.RbtFilesN.Enabled = PrvkyPro.RbtFiles1.Enabled

        ' Setting this raises the radios' CheckedChanged, so RbtChanged fills the box from
        ' fileNames when the second radio is active.
        PrvkyPro.RbtFilesN.Checked = Nastaveni.Lokalni.FilesToZipTogether(typVystupuSouboru)
        PrvkyPro.RbtFiles1.Checked = Not PrvkyPro.RbtFilesN.Checked

    End Sub

    ''' <summary>
    ''' Indexed by the output type's enum value, so each type must convert to 0, 1 or 2 or the
    ''' access throws.
    ''' </summary>
    Dim fileNames(2) As String

    Private Sub NastavitHodnotyFileName(ByVal typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru)
        ' All three types fall back to the same default name.
        Dim defaultFileName As String = ""

        Select Case typVystupuSouboru
            Case Lokalni.TypVystupuSouboru.Vykaz
                defaultFileName = "Vykazy.zip"
            Case Lokalni.TypVystupuSouboru.PRI
                defaultFileName = "Vykazy.zip"
            Case Lokalni.TypVystupuSouboru.JASU
                defaultFileName = "Vykazy.zip"
        End Select
        ' This is the name loaded when the dialog opens. RbtChanged copies a name shown in the
        ' text box back here before it clears the box.
        fileNames(typVystupuSouboru) = Nastaveni.Lokalni.GetFileNameFilesToZip(typVystupuSouboru, defaultFileName)

        ' An empty stored name is replaced and written back at once, before OK or Použít is
        ' pressed.
        If fileNames(typVystupuSouboru) = "" Then
            fileNames(typVystupuSouboru) = defaultFileName
            Nastaveni.Lokalni.SetFileNameFilesToZip(typVystupuSouboru, defaultFileName)
        End If

    End Sub

    Private Sub CheckedChanged(ByVal typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru)
        Dim PrvkyPro As PrvkyProTypVystupu = NaplnitPrvkyProTypVystupu(typVystupuSouboru)

        ' Example: unchecking the last checked box of PRI disables both PRI radios and the name
        ' box, but leaves the box text as it is.
        If PrvkyPro.CheckZipEmail.Checked Or PrvkyPro.CheckZipFile.Checked Then
            PrvkyPro.RbtFiles1.Enabled = True
            PrvkyPro.RbtFilesN.Enabled = True
            Me.RbtChanged(typVystupuSouboru)
        Else
            PrvkyPro.RbtFiles1.Enabled = False
            PrvkyPro.RbtFilesN.Enabled = False
            PrvkyPro.TxtFileName.Enabled = False
            PrvkyPro.LblFileName.Enabled = False
        End If
    End Sub

    Private Sub RbtChanged(ByVal typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru)

        Dim PrvkyPro As PrvkyProTypVystupu = NaplnitPrvkyProTypVystupu(typVystupuSouboru)

        ' The box is editable only when the second radio is both enabled and checked. Disabled
        ' radios therefore also disable the box.
        PrvkyPro.TxtFileName.Enabled = PrvkyPro.RbtFilesN.Enabled And PrvkyPro.RbtFilesN.Checked
        PrvkyPro.LblFileName.Enabled = PrvkyPro.TxtFileName.Enabled
        If PrvkyPro.TxtFileName.Enabled Then
            ' The box is refilled from fileNames, which keeps the last name shown in the box.
            PrvkyPro.TxtFileName.Text = fileNames(typVystupuSouboru)
        Else
            ' Only a non-empty text is kept. If the user empties the box and then switches radios,
            ' the earlier name is not overwritten and comes back when the box is enabled again.
            If PrvkyPro.TxtFileName.Text <> "" Then
                fileNames(typVystupuSouboru) = PrvkyPro.TxtFileName.Text
            End If
            PrvkyPro.TxtFileName.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Metoda ulozi veskere nastavene parametry.
    ''' </summary>
    Private Sub UlozitNastaveni()
        ' Every type is saved on each call, whether or not its controls were changed.
        UlozitPredvolbu(Lokalni.TypVystupuSouboru.Vykaz)
        UlozitPredvolbu(Lokalni.TypVystupuSouboru.PRI)
        UlozitPredvolbu(Lokalni.TypVystupuSouboru.JASU)
    End Sub

    ''' <summary>
    ''' Metoda ulozi pouze aktualni zvolene nastaveni.
    ''' </summary>
    Private Sub UlozitPredvolbu(ByVal typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru)

        Dim PrvkyPro As PrvkyProTypVystupu = NaplnitPrvkyProTypVystupu(typVystupuSouboru)

        Nastaveni.Lokalni.EmailFilesToZip(typVystupuSouboru) = PrvkyPro.CheckZipEmail.Checked
        Nastaveni.Lokalni.SaveFilesToZip(typVystupuSouboru) = PrvkyPro.CheckZipFile.Checked
        Nastaveni.Lokalni.FilesToZipTogether(typVystupuSouboru) = PrvkyPro.RbtFilesN.Checked
        ' When the box is disabled its text is "", so an empty name is stored. On the next load,
        ' NastavitHodnotyFileName turns that into "Vykazy.zip".
        Nastaveni.Lokalni.SetFileNameFilesToZip(typVystupuSouboru, PrvkyPro.TxtFileName.Text)

    End Sub

#End Region

#Region "Eventy"

#Region "OKBtn"

    ''' <summary>
    ''' Ulozeni nastaveni pri kliknuti na OK
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.UlozitNastaveni()
        ' When the form is shown with ShowDialog, setting DialogResult closes it and returns OK to
        ' the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

#End Region

#Region "PouzitBtn"

    Private Sub btnPouzit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPouzit.Click
        ' Saves without closing. Switching radios afterwards shows the last name shown in the box.
        Me.UlozitNastaveni()
    End Sub

#End Region

#Region "LoadEvent"

    Private Sub frmEmailZipConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each type is loaded independently. The order only affects which handlers fire first.
        Me.NastavitPrvky(Nastaveni.Lokalni.TypVystupuSouboru.Vykaz)
        Me.NastavitPrvky(Nastaveni.Lokalni.TypVystupuSouboru.PRI)
        Me.NastavitPrvky(Nastaveni.Lokalni.TypVystupuSouboru.JASU)
    End Sub

#End Region

#Region "Checks"

    ''' <summary>
    ''' Both checkboxes of a type share one handler, because the result depends on the two of them
    ''' together.
    ''' </summary>
    Private Sub chkZipEmailVykaz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZipEmailVykaz.CheckedChanged
        Me.CheckedChanged(Lokalni.TypVystupuSouboru.Vykaz)
    End Sub

    Private Sub chkZipFileVykaz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZipFileVykaz.CheckedChanged
        Me.CheckedChanged(Lokalni.TypVystupuSouboru.Vykaz)
    End Sub

    Private Sub chkZipEmailPRI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZipEmailPRI.CheckedChanged
        Me.CheckedChanged(Lokalni.TypVystupuSouboru.PRI)
    End Sub

    Private Sub chkZipFilePRI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZipFilePRI.CheckedChanged
        Me.CheckedChanged(Lokalni.TypVystupuSouboru.PRI)
    End Sub

    Private Sub chkZipEmailJASU_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZipEmailJASU.CheckedChanged
        Me.CheckedChanged(Lokalni.TypVystupuSouboru.JASU)
    End Sub

    Private Sub chkZipFileJASU_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZipFileJASU.CheckedChanged
        Me.CheckedChanged(Lokalni.TypVystupuSouboru.JASU)
    End Sub

#End Region


#Region "Radios"

    ''' <summary>
    ''' Switching radios raises CheckedChanged on both the one unchecked and the one checked, so
    ''' RbtChanged runs twice. The second run leaves the same state.
    ''' </summary>
    Private Sub rbtZipConfigVykaz_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtZipConfigVykaz_1.CheckedChanged
        Me.RbtChanged(Lokalni.TypVystupuSouboru.Vykaz)
    End Sub

    Private Sub rbtZipConfigVykaz_N_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtZipConfigVykaz_N.CheckedChanged
        Me.RbtChanged(Lokalni.TypVystupuSouboru.Vykaz)
    End Sub

    Private Sub rbtZipConfigPRI_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtZipConfigPRI_1.CheckedChanged
        Me.RbtChanged(Lokalni.TypVystupuSouboru.PRI)
    End Sub

    Private Sub rbtZipConfigPRI_N_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtZipConfigPRI_N.CheckedChanged
        Me.RbtChanged(Lokalni.TypVystupuSouboru.PRI)
    End Sub

    Private Sub rbtZipConfigJASU_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtZipConfigJASU_1.CheckedChanged
        Me.RbtChanged(Lokalni.TypVystupuSouboru.JASU)
    End Sub

    Private Sub rbtZipConfigJASU_N_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtZipConfigJASU_N.CheckedChanged
        Me.RbtChanged(Lokalni.TypVystupuSouboru.JASU)
    End Sub

#End Region

#End Region

#End Region

#Region "Construkce"

    ''' <summary>
    ''' The controls collected by NaplnitPrvkyProTypVystupu exist only after InitializeComponent has
    ''' run.
    ''' </summary>
    Public Sub New()
        ' Inicializace. Toto volání je požadováno návrhářem formulářů systému Windows.
        InitializeComponent()
        ' Inicializace libovolných dalších podání po volání InitializeComponent().

    End Sub

#End Region

End Class
