' Dialog that asks the logged-in responsible person for the password and path to the
' PersonalCodesStorage ZIP archive, or for the password alone when their codes are stored in the
' database. Load first runs the database-mode check. In database mode it hides the path controls,
' extracts the archive from the database into a temporary location, and puts the returned path
' into the hidden path box. Otherwise it prefills the path from a registry value, defaulting to My
' Documents. OK validates the inputs, saves the path to the registry outside database mode, and
' closes with DialogResult.OK.
Imports System.IO
Imports Microsoft.Win32
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

Public Class frmVyberZipStorage

    ''' <summary>
    ''' The responsible person's IdKod is passed as the last argument of both registry calls. It is
    ''' read when the form is constructed, so the logged-in person must already be set by then.
    ''' </summary>
    Dim Podklic As String = PrihlasenaOsobaUSP.ZodpovednaOsoba.IdKod()

    ''' <summary>
    ''' Set during Load by DetectAndAdjustmentForDBMode. While it is True, the registry is neither
    ''' read nor written.
    ''' </summary>
    Private DBMode As Boolean = False

    ''' <summary>
    ''' Created only in database mode, to load the archive from the database.
    ''' </summary>
    Private ZoPcStor As ZOPersonalCodesStorage

    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Trim(txtCesta.Text) = "" Then
            MsgBox("Není zadána cesta k ZIP-archivu PersonalCodesStorage.zip", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                "Pozor")
            Exit Sub
        End If

        ' This check runs in database mode too, against the text put into the hidden path box
        ' during Load.
        If Not File.Exists(txtCesta.Text) Then
            MsgBox("Neplatná cesta k ZIP-archivu PersonalCodesStorage.zip", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                "Pozor")
            Exit Sub
        End If

        ' Trim makes a password of only spaces count as empty.
        If Trim(txtHeslo.Text) = "" Then
            MsgBox("Není zadáno heslo k ZIP-archivu", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                "Pozor")
            Exit Sub

        End If
        ' Saving the path here means the next Load prefills it from the registry.
        If Not DBMode Then
            Registr.PisReg(My.Application.Info.AssemblyName, "ZipStorage", txtCesta.Text, RegistryValueKind.String, Podklic)
        End If

        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' The path is usually prefilled, so focus goes to the password box each time the form is
    ''' activated.
    ''' </summary>
    Private Sub frmVyberZipStorage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtHeslo.Focus()
    End Sub
    Private Sub frmVyberZipStorage_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "VyberZipStorage.htm")
    End Sub

    Private Sub frmVyberZipStorage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.DetectAndAdjustmentForDBMode()
        If Not DBMode Then

            Dim DefaultDir As String = String.Empty
            ' If the My Documents folder cannot be resolved, the registry read falls back to an
            ' empty default.
            Try
                DefaultDir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Catch ex As Exception
                DefaultDir = String.Empty
            End Try

            txtCesta.Text = Registr.CtiReg(My.Application.Info.AssemblyName, "ZipStorage", DefaultDir, Podklic)
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim openFileDialog0 As New OpenFileDialog()

        openFileDialog0.InitialDirectory = txtCesta.Text
        openFileDialog0.Filter = "ZIP archiv (*.zip)|*.zip"
        openFileDialog0.FilterIndex = 1
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        openFileDialog0.RestoreDirectory = True

        If openFileDialog0.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtCesta.Text = openFileDialog0.FileName
        End If
        openFileDialog0.Dispose()
        openFileDialog0 = Nothing
    End Sub

    Private Sub txtHeslo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeslo.KeyPress
        Select Case e.KeyChar
            ' Enter does not press OK. It sends a Tab so focus moves on to the next control.
            Case vbCr
                SendKeys.Send("{TAB}")
        End Select
    End Sub

    ''' <summary>
    ''' Switches the form into database mode when the person's codes are stored in the database,
    ''' reshaping the layout and loading the archive before the user types anything.
    ''' </summary>
    Private Sub DetectAndAdjustmentForDBMode()
        Me.DBMode = PrihlasenaOsobaUSP.ZodpovednaOsoba.DetectIfPersonalCodesStoredInDB()
        If Me.DBMode = True Then
            ' Chr(160) is a non-breaking space, keeping the joined words on one line.
            Me.Text = Chr(160) & "Heslo k přístupovým údajům"

            lblCesta.Visible = False
            txtCesta.Visible = False
            btnBrowse.Visible = False
            Me.lblDescription.Text = "Zadejte heslo, pod kterým jsou uloženy vaše osobní přístupové kódy pro komunikaci s" _
                                        & Chr(160) & "CSÚIS"
            Dim oFont As System.Drawing.Font = lblDescription.Font
            Me.lblDescription.Font = New System.Drawing.Font(oFont.Name, 9.0)
            Me.lblDescription.Height = 40
            lblDbDescription.Visible = True
            ' The label's designer text contains a "####" placeholder, which is replaced with the
            ' person's first and last name.
            Me.lblDbDescription.Text = Me.lblDbDescription.Text.Replace("####", PrihlasenaOsobaUSP.ZodpovednaOsoba.Jmeno _
                                & Chr(160) & PrihlasenaOsobaUSP.ZodpovednaOsoba.Prijmeni)
            Me.lblHeslo.Text = "Zadejte heslo:"

            Dim errMsg As String = String.Empty

            'Create new instance.
            ZoPcStor = New ZOPersonalCodesStorage

            'Load, decrypt, parse and fill ZO personal codes data.
            Dim tmpDirFeLoadResult As String = ZoPcStor.LoadPersonalCodesStorageZipFromDBToTempDir( _
                                                                PrihlasenaOsobaUSP.ZodpovednaOsoba.Id, errMsg)
            'We have to find out if extract and fill alright.
            If tmpDirFeLoadResult = String.Empty Then
                'Informs the user.
                lblDbDescription.Text = errMsg
                ' On failure errMsg replaces the label text in red, and the password box and OK
                ' are disabled, leaving only Cancel.
                lblDbDescription.ForeColor = System.Drawing.Color.FromArgb(255, 50, 50)
                txtHeslo.Enabled = False
                btnOK.Enabled = False
            End If

            ' The load result is stored even when empty, so the path check in OK would then reject
            ' it.
            Me.txtCesta.Text = tmpDirFeLoadResult

        End If
    End Sub

End Class
