''' <summary>
''' Dashboard form hosted by an MDI parent that shows either a live info panel or a timed slideshow
''' of JPEG files from a folder. The constructor reads the colours from the registry, styles the
''' settings button and hands the start-up content type to SetDashboardType. SetDashboardType swaps
''' which panel fills the form. For the slideshow it also reads the folder, interval and size mode
''' from the registry, starts the timer, collects the files and shows the first one. Each timer tick
''' calls ShowNextPicture. Accepting the settings dialog calls SetDashboardType again. Activating or
''' focusing the form or either panel asks the MDI parent to keep the dashboard underneath.
''' </summary>
Public Class frmDashboard

#Region "FÁZE I. - DEKLARACE A DEFINICE PROMĚNNÝCH"

    ''' <summary>
    ''' Default colours, passed as the fallback value to the registry reads of BckgColor and
    ''' FontColor.
    ''' </summary>
    Friend Shared DefBarvaPozadi As Color = Color.FromArgb(242, 248, 255)
    Friend Shared DefBarvaFontu As Color = Color.CornflowerBlue

    Dim mEmbeddedResourcesHelper As New EmbeddedResourcesHelper
    Private Const DASHBOARD As String = "Dashboard"

    Private _mojeMDI As mdiPredek
    Private _typObsahu As ETypObsahu

    'promenne pro zobrazeni obrazku
    Private _pictureFolder As String
    ''' <summary>
    ''' Seconds between slides, read from the registry and multiplied by 1000 for the timer
    ''' interval.
    ''' </summary>
    Private _pictureFrequency As Integer
    Private _pictures() As String
    ''' <summary>
    ''' Index of the next file in _pictures to show; it is not reset when the list is reloaded, and
    ''' ShowNextPicture wraps it back to 0 once it reaches the end.
    ''' </summary>
    Private _picCounter As Integer

    Private _BarvaPozadi As System.Drawing.Color
    Private _BarvaFontu As System.Drawing.Color

#End Region

    Public Enum ETypObsahu
        Infopanel = 0
        Pictures = 1
    End Enum

    Enum ETypZobrazeniObrazku
        Normální = 0
        Roztáhnout = 1
        Automaticky = 2
        Přizpůsobit = 3
        Centrovat = 4
    End Enum

    Sub New(ByVal vychoziTypObsahu As ETypObsahu, ByRef myMdiForm As mdiPredek)
        ' Colours are stored as the ARGB integer in text form, so CInt plus Color.FromArgb
        ' rebuilds the colour; stored text that is not a number makes CInt throw.
        _BarvaPozadi = Color.FromArgb(CInt(Registr.CtiReg(My.Application.Info.AssemblyName, "BckgColor", DefBarvaPozadi.ToArgb.ToString _
                                      , DASHBOARD)))
        _BarvaFontu = Color.FromArgb(CInt(Registr.CtiReg(My.Application.Info.AssemblyName, "FontColor", DefBarvaFontu.ToArgb.ToString, DASHBOARD)))

        'Tato metoda je vyžadována návrhářem Windows Form.
        InitializeComponent()
        LoadPictures()

        _mojeMDI = myMdiForm
        _typObsahu = vychoziTypObsahu

        With btnSettings
            .BringToFront()
            .Visible = True
            .Text = ""
            .UseVisualStyleBackColor = False
            .FlatAppearance.MouseOverBackColor = Color.Aqua
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .Cursor = Cursors.Hand
            .BackColor = Color.FromArgb(224, 224, 224)
        End With

        ' Has to follow InitializeComponent, because it works on LiveBackground, picBackground and
        ' tmrTimer created there.
        Me.SetDashboardType(_typObsahu)
    End Sub

    Private Sub LoadPictures()
        btnSettings.Image = mEmbeddedResourcesHelper.GetResourceImage("Settings.png")
    End Sub


    Public Property BarvaPozadi() As System.Drawing.Color
        Get
            Return _BarvaPozadi
        End Get
        Set(ByVal value As System.Drawing.Color)
            _BarvaPozadi = value
        End Set
    End Property

    Public Property BarvaFontu() As System.Drawing.Color
        Get
            Return _BarvaFontu
        End Get
        Set(ByVal value As System.Drawing.Color)
            _BarvaFontu = value
        End Set
    End Property

    Public ReadOnly Property MojeMDI() As Form
        Get
            Return _mojeMDI
        End Get
    End Property

    Public ReadOnly Property TypObsahu() As ETypObsahu
        Get
            Return _typObsahu
        End Get
    End Property

    ''' <summary>
    ''' Chooses the visible panel, loads the slideshow settings for the Pictures case, then re-reads
    ''' the colours for either case and repaints.
    ''' </summary>
    Sub SetDashboardType(ByVal ContentType As ETypObsahu)
        Select Case ContentType
            Case ETypObsahu.Infopanel
                '-------------------------------------------------
                'je zobrazen pouze live dashboard s infotky
                '-------------------------------------------------
                LiveBackground.Visible = True
                LiveBackground.Dock = DockStyle.Fill
                picBackground.Visible = False

            Case ETypObsahu.Pictures
                '-------------------------------------------------
                'promítají se obrázky
                '-------------------------------------------------
                LiveBackground.Visible = False
                picBackground.Visible = True
                picBackground.Dock = DockStyle.Fill

                'nacteni nastaveni prezentace obrazku
                picBackground.SizeMode = PictureBoxSizeMode.StretchImage
                _pictureFolder = Registr.CtiReg(My.Application.Info.AssemblyName, "PicturesFolder", My.Computer.FileSystem.SpecialDirectories.MyPictures, DASHBOARD)
                _pictureFrequency = CInt(Registr.CtiReg(My.Application.Info.AssemblyName, "PictureFrequency", "30", DASHBOARD))
                ' With the default "30", the interval is 30 * 1000 = 30000 ms.
                tmrTimer.Interval = 1000 * _pictureFrequency

                'nacteni vybraneho sizemode a prerazeni na pictureboxsizemode
                Dim sizeMode As ETypZobrazeniObrazku = CType(Val(Registr.CtiReg(My.Application.Info.AssemblyName, "PictureSizeMode", "3", DASHBOARD)), ETypZobrazeniObrazku)
                Dim pbxMode As PictureBoxSizeMode = PictureBoxSizeMode.Zoom

                Select Case sizeMode
                    Case ETypZobrazeniObrazku.Automaticky : pbxMode = PictureBoxSizeMode.AutoSize
                    Case ETypZobrazeniObrazku.Centrovat : pbxMode = PictureBoxSizeMode.CenterImage
                    Case ETypZobrazeniObrazku.Normální : pbxMode = PictureBoxSizeMode.Normal
                    Case ETypZobrazeniObrazku.Přizpůsobit : pbxMode = PictureBoxSizeMode.Zoom
                    Case ETypZobrazeniObrazku.Roztáhnout : pbxMode = PictureBoxSizeMode.StretchImage
                End Select

                picBackground.SizeMode = pbxMode

                tmrTimer.Enabled = True

                ' The file list must be filled before ShowNextPicture, which reads
                ' _pictures.Length.
                GetImages()
                ShowNextPicture()

        End Select

        ' Colours are read again on every switch, so values saved in the settings dialog take
        ' effect without recreating the form.
        _BarvaPozadi = Color.FromArgb(CInt(Registr.CtiReg(My.Application.Info.AssemblyName, "BckgColor", DefBarvaPozadi.ToArgb.ToString _
                                      , DASHBOARD)))
        _BarvaFontu = Color.FromArgb(CInt(Registr.CtiReg(My.Application.Info.AssemblyName, "FontColor", DefBarvaFontu.ToArgb.ToString, DASHBOARD)))

        NastavBarvy()
        ' Forces a paint so the new panel and colours appear at once.
        Me.InvokePaint(Me, Nothing)
    End Sub

#Region "Operace s obrazky"

    ''' <summary>
    ''' Collects every *.jpg under the folder, subfolders included; Directory.GetFiles throws if the
    ''' folder does not exist.
    ''' </summary>
    Private Sub GetImages()
        _pictures = New String() {}
        _pictures = System.IO.Directory.GetFiles(_pictureFolder, "*.jpg", IO.SearchOption.AllDirectories)
    End Sub

    Private Sub ShowNextPicture()
        If _pictures.Length > 0 Then
            ' With 3 files the counter shows 0, 1 and 2, and on the fourth tick it reaches 3 and
            ' is reset to 0.
            If _picCounter >= _pictures.Length Then
                _picCounter = 0
            End If
            Using fs As IO.FileStream = New IO.FileStream(_pictures(_picCounter), IO.FileMode.Open, IO.FileAccess.Read)
                Using img As Image = Image.FromStream(fs)
                    Dim oldImage As Image = picBackground.Image
                    ' The decoded image is copied into a new Bitmap so the stream and file can be
                    ' closed by the Using blocks. The previous image is disposed only after the
                    ' PictureBox holds the new one.
                    picBackground.Image = New Bitmap(img)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                End Using
            End Using
            _picCounter += 1
        End If
    End Sub

#End Region

    Sub NastavBarvy()
        LiveBackground.SetColors()
    End Sub

    Private Sub frmDashboard_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activation would otherwise bring the dashboard in front of the other MDI children.
        _mojeMDI.KeepDashboardDown()
    End Sub

    Private Sub frmDashboard_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub

    Private Sub frmDashboard_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        _mojeMDI.KeepDashboardDown()
    End Sub

    ''' <summary>
    ''' Also covers focus landing on either panel, which fill the form and so receive most clicks.
    ''' </summary>
    Private Sub _GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, _
            LiveBackground.GotFocus, picBackground.GotFocus
        _mojeMDI.KeepDashboardDown()
    End Sub

    Private Sub tmrTimer_Tick(sender As Object, e As EventArgs) Handles tmrTimer.Tick
        ShowNextPicture()
    End Sub


    ''' <summary>
    ''' Shared, so listeners can subscribe without a reference to a particular dashboard instance;
    ''' it is raised only after the settings dialog returns OK.
    ''' </summary>
    Public Shared Event BarevneSchemaZmeneno()

    ''' <summary>
    ''' Opens the settings dialog modally. On OK it stores and applies the chosen content type, then
    ''' signals the colour change. The dialog is disposed either way.
    ''' </summary>
    Public Sub btnSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Dim frm As New frmLiveBackgroundSettings
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            _typObsahu = frm.typObsahu
            SetDashboardType(frm.typObsahu)
            RaiseEvent BarevneSchemaZmeneno()
        End If
        frm.Dispose()
    End Sub

End Class
