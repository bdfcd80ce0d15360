''' <summary>
''' Nahrazení obyčejné formy pro zobrazení detailů o programu (včetně ikonky)
''' </summary>
Public NotInheritable Class frmAboutOld
    ''' <summary>
    ''' Helper that reads images embedded in the assembly; each form instance creates its own, and
    ''' only LoadPictures uses it.
    ''' </summary>
    Private mEmbeddedResourcesHelper As EmbeddedResourcesHelper = New EmbeddedResourcesHelper()

    Sub New()

        ' Tento kód volá návrhář.
        InitializeComponent()
        ' Must run after InitializeComponent, because the picture boxes it fills are created
        ' there.
        LoadPictures()
        ' Přidejte všechny inicializace po volání InitializeComponent().

    End Sub

    ''' <summary>
    ''' Načte obrázky do pictureboxů
    ''' </summary>
    Private Sub LoadPictures()
        ' Images are looked up by their embedded resource file name, so renaming a resource file
        ' requires changing these strings.
        picLogo.Image = mEmbeddedResourcesHelper.GetResourceImage("106_fenix.bmp")
        picSipka.Image = mEmbeddedResourcesHelper.GetResourceImage("sipka.png")
    End Sub

    ' Nastavte text dialogového okna na název aplikace.
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim title As String
        ' When the assembly has no title, the window caption falls back to the assembly name
        ' without its extension.
        If My.Application.Info.Title <> "" Then
            title = My.Application.Info.Title
        Else
            title = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("O aplikaci {0}", title)
        ' Inicializujte popisný a kopírovací text o vydání.
        Dim nazev As String = My.Application.Info.ProductName
        Me.LabelProductName.Text = "Produkt:  " & nazev
        Dim v As System.Version = My.Application.Info.Version
        Me.lblVersion.Text = v.Major & "." & Format(v.Minor, "00") & "." & Format(v.MinorRevision, "000")
        v = Nothing
        Me.LabelCopyright.Text = If(My.Application.Info.Copyright, "")
        Me.LabelCompanyName.Text = "Společnost: " & My.Application.Info.CompanyName

        ' The description box gets a fixed Czech legal notice that does not depend on assembly
        ' information.
        Me.TextBoxDescription.Text = _
            " Veškeré součásti a příslušenství produktu Helios Fenix, tedy zejména programy, databáze a " & _
            "dokumentace jsou autorskými díly (duševním vlastnictvím) ve smyslu zákona č. 121/2000 Sb., o právu " & _
            "autorském, o právech souvisejících s právem autorským a o změně některých zákonů (autorský zákon) ve " & _
            "znění pozdějších předpisů. Výhradním vykonavatelem práv duševního vlastnictví k produktu Helios " & _
            "Fenix je obchodní firma Syvafen Solutions, a.s., Vzorová 1/1, 100 00 Praha 1." & vbCrLf & _
            "Užití celku nebo částí produktu Helios Fenix v rozporu s autorským zákonem a licenčním ujednáním, " & _
            "tedy zejména jeho neoprávněný prodej, rozmnožování, šíření, půjčování, jiné úmyslné i " & _
            "nedbalostní zpřístupnění třetím osobám a zpětné inženýrství, je bez předchozího souhlasu Syvafen " & _
            "Solutions, a.s. sankcionovatelným porušením licenčního ujednání, tak i předmětem norem práva " & _
            "přestupkového a trestního, podle nichž bude Syvafen Solutions, a.s. v takových případech postupovat."
        ' Shows the window at 85 percent opacity, so what lies behind it stays faintly visible.
        Me.Opacity = 0.85
    End Sub

    Private Sub frmAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        OKButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This method has no Handles clause; the form, the picture, the label and the Escape-key
    ''' handlers all call it, so clicking almost anywhere closes the dialog.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub llbFirma_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbFirma.LinkClicked
        ' Opens the address through the shell, which uses the system's default browser.
        System.Diagnostics.Process.Start("http://www.vyrobce.example/")
    End Sub

    Private Sub frmAbout_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape arrives as character 27; any other key leaves the dialog open.
        If e.KeyChar = ChrW(Keys.Escape) Then OKButton_Click(sender, e)
    End Sub

    Private Sub picLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLogo.Click, pnlLogo.Click, picSipka.Click, lblVersion.Click
        OKButton_Click(sender, e)
    End Sub

    Private Sub lblHelios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHelios.Click, lblNazevApp.Click, LabelCopyright.Click, LabelCompanyName.Click, LabelProductName.Click
        OKButton_Click(sender, e)
    End Sub
End Class
