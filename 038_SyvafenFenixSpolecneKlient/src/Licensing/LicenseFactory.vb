Namespace Licensing
    Public Class LicenseFactory

        ''' <summary>
        ''' Builds the main license model, whose key is stored under LicenseKey and checked against
        ''' the application catalog below. Each call returns a new, independent License.
        ''' </summary>
        Public Function CreateFeatureLicense() As License

            Dim model As New License

            ' KeyName keeps this key apart from the sub-feature key in storage, so the two dialogs
            ' read and write different entries.
            model.KeyName = "LicenseKey"
            ' Only the checker receives the catalog; the License itself keeps no copy.
            model.Checker.AllFeatures = buildFeatures()

            Return model

        End Function

        ''' <summary>
        ''' Each entry has a code, a Czech display name and a number, and the numbers run from 1 to
        ''' 30 in order. LicenseKey.BuildFeatureFlags ORs every Feature.Flag into one Integer, and
        ''' TryParse accepts only a positive flags part of at most ten digits, so the combined flags
        ''' of this catalog have to fit that range.
        ''' </summary>
        Private Function buildFeatures() As FeatureCollection

            Dim features As New FeatureCollection

            features.AddNewItem("BAN", "Banka", 1)
            features.AddNewItem("KDD", "Kniha vydaných faktur", 2)
            features.AddNewItem("KDF", "Kniha došlých faktur", 3)
            features.AddNewItem("MAJ", "Majetek", 4)
            features.AddNewItem("MTZ", "Sklady", 5)
            features.AddNewItem("OBJ", "Objednávky", 6)
            features.AddNewItem("POH", "Pohledávky a místní poplatky", 7)
            features.AddNewItem("POK", "Pokladna", 8)
            features.AddNewItem("RUV", "Rozpočet", 9)
            features.AddNewItem("UCA", "Účetnictví", 10)
            features.AddNewItem("UCV", "Výkaznictví", 11)
            features.AddNewItem("MAT", "Matrika", 12)
            features.AddNewItem("REN", "Registr nemovitostí", 13)
            features.AddNewItem("IRE", "Insolvenční rejstřík", 14)
            features.AddNewItem("ROB", "Registr obyvatel", 15)
            features.AddNewItem("UIR", "Územně identifikační registr", 16)
            features.AddNewItem("RZP", "Rozpouštění nákladů a výnosů", 17)
            features.AddNewItem("AIM", "Podpora čárového kódu majetku", 18)
            features.AddNewItem("KPP", "Kniha platebních příkazů", 19)
            features.AddNewItem("MEN", "Evidence nemovitostí pro Majetek", 20)
            features.AddNewItem("ROR", "Rozklikávací rozpočet", 21)
            features.AddNewItem("CES", "Spouštěč pro Centrální evidence smluv", 22)
            features.AddNewItem("SCH", "Schvalování", 23)
            features.AddNewItem("ESD", "E-komunikace se sociálními dávkami", 24)
            features.AddNewItem("VOL", "Organizace voleb", 25)
            features.AddNewItem("VIL", "Vidimace a legalizace", 26)
            features.AddNewItem("USP", "Účetnictví státu - přenosy", 27)
            features.AddNewItem("KZR", "Komponenta základních registrů", 28)
            features.AddNewItem("IDM", "Identity management (rozšíření nebo samostatně)", 29)
            features.AddNewItem("KZR_vazba_treti_strany", "Vazba KZR na agendový IS třetí strany", 30)

            Return features

        End Function

        ''' <summary>
        ''' Same construction as CreateFeatureLicense, but with its own storage name and the paid
        ''' sub-feature catalog. A key is therefore checked against a different catalog in each
        ''' license.
        ''' </summary>
        Public Function CreateSubFeatureLicense() As License

            Dim model As New License

            model.KeyName = "SubFeaturesKey"
            model.Checker.AllFeatures = buildSubFeatures()

            Return model

        End Function

        ''' <summary>
        ''' Numbers run from 1 to 31 without gaps. Entries 3 and 4 are reserved, and entries 23 to
        ''' 31 carry generic descriptions.
        ''' </summary>
        Private Function buildSubFeatures() As FeatureCollection

            Dim features As New FeatureCollection

            features.AddNewItem("UCVRVN", "Výkaznictví: Resortní výkaz nákladů a výnosů R 67", 1)
            features.AddNewItem("UCVPKP", "Výkaznictví: Výkaz PKP - sestavení a pořízení", 2)
            ' A reserved entry takes only a code and a number, so numbers 3 and 4 stay occupied in
            ' the sequence without a display name.
            features.AddNewReservedItem("MAJUDS", 3)
            features.AddNewReservedItem("CESODU", 4)
            features.AddNewItem("POHWSL", "Pohledávky: Zpřístupnění datového rozhraní pro jiný IS", 5)
            features.AddNewItem("PDEJSW", "Společné: Napojení na spisovku jiného SW", 6)
            features.AddNewItem("UCAKRU", "Účetnictví: Výstup dat pro KrÚ UK", 7)
            features.AddNewItem("UCAPAP", "Účetnictví: Doplnění partnerů PAP", 8)
            features.AddNewItem("POKEET", "Pokladna: napojení na elektronickou evidenci tržeb (EET)", 9)
            features.AddNewItem("UCAINV", "Účetnictví: Inventurní sestava 39S - typ inventury", 10)

            features.AddNewItem("HEVAISEO", "Helios View: rozšíření o KS AISEO", 11)
            features.AddNewItem("HEVAISC", "Helios View: rozšíření o KS AISC", 12)
            features.AddNewItem("POHAISEO", "Pohledávky: rozšíření o KS AISEO", 13)
            features.AddNewItem("MATAISEO", "Matrika: rozšíření o KS AISEO", 14)
            features.AddNewItem("ROBAISEO", "Registr obyvatel: rozšíření o KS AISEO", 15)

            features.AddNewItem("UCAKPNV", "Účetnictví: Kontrola rozpočtových položek na náklady a výnosy", 16)
            features.AddNewItem("OOUEVS", "GDPR-OOU: Evidence souhlasů", 17)
            features.AddNewItem("UCVPPV", "Výkaznictví: Výkaz PPV - sestavení a pořízení", 18)
            features.AddNewItem("UCVGAR", "Výkaznictví: Výkaz GAR - sestavení a pořízení", 19)
            features.AddNewItem("UCVPAR", "Výkaznictví: Výkaz PAR - sestavení a pořízení", 20)
            features.AddNewItem("OOUZCZ", "GDPR-OOU: Záznamy o činnostech zpracování", 21)
            features.AddNewItem("POKPTGPE", "Pokladna: Platební terminál Global Payments Europe, s.r.o. (GPE)", 22)

            ' Entries 23 to 31 follow one pattern: the code is SF plus the number, with a generic
            ' paid-function description.
            features.AddNewItem("SF23", "Nespecifikovaná placená funkce 23", 23)
            features.AddNewItem("SF24", "Nespecifikovaná placená funkce 24", 24)
            features.AddNewItem("SF25", "Nespecifikovaná placená funkce 25", 25)
            features.AddNewItem("SF26", "Nespecifikovaná placená funkce 26", 26)
            features.AddNewItem("SF27", "Nespecifikovaná placená funkce 27", 27)
            features.AddNewItem("SF28", "Nespecifikovaná placená funkce 28", 28)
            features.AddNewItem("SF29", "Nespecifikovaná placená funkce 29", 29)
            features.AddNewItem("SF30", "Nespecifikovaná placená funkce 30", 30)
            features.AddNewItem("SF31", "Nespecifikovaná placená funkce 31", 31)

            Return features

        End Function

        ''' <summary>
        ''' Puts the application license into a controller and labels its view. The caption and icon
        ''' reach the form only when it is shown.
        ''' </summary>
        Public Function CreateFeaturesDialog() As FeatureLicensesController

            Dim model = CreateFeatureLicense()
            Dim controller = buildController(model)

            ' The icon is loaded by its resource file name, and each of the two dialogs uses its
            ' own icon resource.
            Dim resources As New EmbeddedResourcesHelper
            With controller.View
                .Caption = "Licencované aplikace"
                .Icon = resources.GetResourceIcon("LicensingFeaturesViewIcon.ico")
            End With

            Return controller

        End Function

        Public Function CreateSubFeaturesDialog() As FeatureLicensesController

            Dim model = CreateSubFeatureLicense()
            Dim controller = buildController(model)

            Dim resources As New EmbeddedResourcesHelper
            With controller.View
                .Caption = "Licencované placené funkce"
                .Icon = resources.GetResourceIcon("LicensingSubFeaturesViewIcon.ico")
            End With

            Return controller

        End Function

        ''' <summary>
        ''' Only the model is set here. The view is created on first access to controller.View,
        ''' which both dialog factories do right after this call.
        ''' </summary>
        Private Function buildController(ByVal model As License) As FeatureLicensesController

            Dim controller As New FeatureLicensesController

            controller.Model = model

            Return controller

        End Function

    End Class
End Namespace
