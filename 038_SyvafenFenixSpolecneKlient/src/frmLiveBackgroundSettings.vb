' Shows a settings dialog for the dashboard background and keeps its values in the registry under
' the application's assembly name and the "Dashboard" section. The constructor fills the controls
' from the stored values through Registr.CtiReg. The picker buttons change only the controls. OK
' writes the controls back through Registr.PisReg, records the chosen content type in typObsahu
' and closes with DialogResult.OK. Cancel closes without writing anything.
Imports Microsoft.Win32

Public Class frmLiveBackgroundSettings

    ' Konstanty
    Private Const DASHBOARD As String = "Dashboard"
    '
    ' Proměnné
    '
    Friend typObsahu As frmDashboard.ETypObsahu
    '
    ' Konstruktor
    '
    Public Sub New()
        ' LoadSettings runs only after InitializeComponent because it writes into the
        ' designer-created controls.
        MyBase.New()

        'Volání Designeru
        Me.InitializeComponent()

        'Načtení nastavení
        LoadSettings()
    End Sub
    '
    ' Načte nastavení z registrů
    '
    Private Sub LoadSettings()
        ' The stored type defaults to "0". A value that matches neither case leaves both radio
        ' buttons in their designer state.
        Select Case CType(CInt(Registr.CtiReg(My.Application.Info.AssemblyName, "Type", 0.ToString(),
                                         DASHBOARD)), frmDashboard.ETypObsahu)
            Case frmDashboard.ETypObsahu.Infopanel
                rbtInfoPanel.Checked = True
            Case frmDashboard.ETypObsahu.Pictures
                rbtPictures.Checked = True
        End Select
        txtPictureFolder.Text = Registr.CtiReg(
             My.Application.Info.AssemblyName,
             "PicturesFolder",
             My.Computer.FileSystem.SpecialDirectories.MyPictures,
             DASHBOARD
         )

        ' The frequency is assigned as text, with a default of "30". It is read back through
        ' nudPictureFrequency.Value when saving.
        nudPictureFrequency.Text = Registr.CtiReg(
             My.Application.Info.AssemblyName,
             "PictureFrequency",
             "30",
             DASHBOARD
         )
        ' Načtení Způsobů zobrazení obrázků do seznamu
        cboZpusobZobrazeni.DataSource = [Enum].GetValues(GetType(frmDashboard.ETypZobrazeniObrazku))
        ' The stored value is a list index, not an enum value. It defaults to "3", so the fourth
        ' item in enum order is selected. Val returns 0 for non-numeric text, which selects the
        ' first item.
        cboZpusobZobrazeni.SelectedIndex = CInt(Val(Registr.CtiReg(
             My.Application.Info.AssemblyName,
             "PictureSizeMode",
             "3",
             DASHBOARD
                                                              )))

        ' Colors are stored as signed ARGB integers in string form. The default here is the
        ' reference panel pnlBackColorDef, the same source that btnSetColorDefault uses. Text that
        ' cannot be converted to Integer throws.
        pnlBackColor.BackColor = Color.FromArgb(CType(Registr.CtiReg(
             My.Application.Info.AssemblyName,
             "BckgColor",
             pnlBackColorDef.BackColor.ToArgb().ToString(),
             DASHBOARD
          ), Integer))

        ' If no value is stored, the label keeps the color it was given in the designer.
        lblForeColor.ForeColor = Color.FromArgb(CType(Registr.CtiReg(
            My.Application.Info.AssemblyName,
            "FontColor",
            lblForeColor.ForeColor.ToArgb().ToString(),
            DASHBOARD
         ), Integer))

    End Sub
    '
    ' Uloží nastavení do registrů
    '
    Private Sub saveSettings()
        ' If neither radio button is checked, typObsahu keeps its previous value and the Type key
        ' is not written.
        If rbtInfoPanel.Checked Then
            typObsahu = frmDashboard.ETypObsahu.Infopanel
            Registr.PisReg(My.Application.Info.AssemblyName, "Type", 0.ToString(),
                           RegistryValueKind.String, DASHBOARD)
        ElseIf rbtPictures.Checked Then
            typObsahu = frmDashboard.ETypObsahu.Pictures
            ' Type is written as the literal "0" or "1" as a string, and LoadSettings reads it
            ' back with CInt.
            Registr.PisReg(My.Application.Info.AssemblyName, "Type", 1.ToString(),
                           RegistryValueKind.String, DASHBOARD)
            ' The folder, frequency and size mode are written only when Pictures is selected. With
            ' Infopanel selected, the previously stored picture values stay unchanged.
            Registr.PisReg(My.Application.Info.AssemblyName, "PicturesFolder",
                           txtPictureFolder.Text, RegistryValueKind.String, DASHBOARD)
            Registr.PisReg(My.Application.Info.AssemblyName, "PictureFrequency",
                           nudPictureFrequency.Value.ToString(), RegistryValueKind.String, DASHBOARD)
            Registr.PisReg(My.Application.Info.AssemblyName, "PictureSizeMode",
                           cboZpusobZobrazeni.SelectedIndex.ToString(), RegistryValueKind.String, DASHBOARD)
        End If
        ' Both colors are written whichever content type is chosen.
        Registr.PisReg(My.Application.Info.AssemblyName, "BckgColor",
                           pnlBackColor.BackColor.ToArgb().ToString(), RegistryValueKind.String, DASHBOARD)

        Registr.PisReg(My.Application.Info.AssemblyName, "FontColor",
                           lblForeColor.ForeColor.ToArgb().ToString(), RegistryValueKind.String, DASHBOARD)
    End Sub

    ''' <summary>
    ''' No settings are written, so the registry keeps its previous values.
    ''' </summary>
    Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
        ' Zavřu formulář pouze na výsledek Zrušeno = Cancel

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The settings are saved before DialogResult is set. Setting the result closes a modal form,
    ''' so saving afterwards would be too late.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        saveSettings()

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub


    Private Sub frmLiveBackgroundSettings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub


    Private Sub btnPictureFolderBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPictureFolderBrowse.Click
        ' The dialog opens at the folder currently in the text box, under the Desktop root.
        With New FolderBrowserDialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = Me.txtPictureFolder.Text
            .Description = "Vyberte složku pro zobrazování obrázků"

            If .ShowDialog() = DialogResult.OK Then
                txtPictureFolder.Text = .SelectedPath
                ' A trailing backslash is added so that file names can be appended directly. For
                ' example, "C:\Obrazky" becomes "C:\Obrazky\", while "D:\" already ends with one
                ' and is left as it is.
                If Strings.Right(Me.txtPictureFolder.Text, 1) <> "\" Then Me.txtPictureFolder.Text = txtPictureFolder.Text & "\"
            End If
        End With


    End Sub

    Private Sub btnSetColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetColor.Click
        With New ColorDialog
            .AllowFullOpen = True
            .ShowHelp = True
            ' The dialog is seeded with the current color, so cancelling leaves the panel
            ' unchanged.
            .Color = pnlBackColor.BackColor

            ' Display the color dialog. If the user presses the OK, set
            ' the panel background color to the selected color value.
            If .ShowDialog() = DialogResult.OK Then
                pnlBackColor.BackColor = .Color
            End If
        End With
    End Sub

    Private Sub btnSetColorDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetColorDefault.Click
        ' The reference panel holds the default background color.
        pnlBackColor.BackColor = pnlBackColorDef.BackColor
    End Sub


    Private Sub btnSetFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFontColor.Click
        With New ColorDialog
            .AllowFullOpen = True
            .ShowHelp = True
            .Color = lblForeColor.ForeColor

            ' Display the color dialog. If the user presses the OK, set
            ' the font color to the selected color value.
            If .ShowDialog() = DialogResult.OK Then
                lblForeColor.ForeColor = .Color
            End If
        End With
    End Sub
    Private Sub btnSetFontColorDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFontColorDefault.Click
        ' The reset color comes from frmDashboard.DefBarvaFontu, not from the label's designer
        ' color used as the default in LoadSettings.
        lblForeColor.ForeColor = frmDashboard.DefBarvaFontu
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons and shows the selected one in bold.
    ''' </summary>
    Private Sub rbtInfoPanel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtInfoPanel.CheckedChanged, rbtPictures.CheckedChanged
        Dim pictures As Boolean = Me.rbtPictures.Checked

        ' IIf returns Object, so the style is converted through CInt back to FontStyle.
        Me.rbtPictures.Font = New Font(rbtPictures.Font,
                                       CType(CInt(IIf(pictures, FontStyle.Bold, FontStyle.Regular)), FontStyle))
        Me.rbtInfoPanel.Font = New Font(rbtInfoPanel.Font,
                                       CType(CInt(IIf(pictures, FontStyle.Regular, FontStyle.Bold)), FontStyle))

    End Sub

End Class
