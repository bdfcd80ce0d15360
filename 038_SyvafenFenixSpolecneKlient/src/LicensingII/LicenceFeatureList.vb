' Holds a bindable list of licence feature records, filled by the public constructor with a fixed
' catalogue of either main features or sub-features. Lookups run through Find. Find rewrites the
' retired codes SF27 to SF30 to their current codes and resolves the property name without regard
' to case. It then hands off to FindCore, which scans the items in order and compares each value
' through MatchFindValues. GetItemByCode and GetItemByPosition wrap Find and turn a miss into
' Nothing, while LicencedCount and GetNowEnabledItems filter the same items by their enablement
' checks.
Option Explicit On

Namespace LicensingII

Public Class LicenceFeatureList
    Inherits System.ComponentModel.BindingList(Of LicenceFeature)


#Region "Construction..."
    ''' <summary>
    ''' Returning True lets BindingList route IBindingList.Find calls to FindCore; without it those
    ''' calls are rejected as unsupported.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportsSearchingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Searches by plain index order and returns the index of the first matching item, or -1 when
    ''' the key is Nothing or no item matches.
    ''' </summary>
    Protected Overrides Function FindCore(ByVal prop As System.ComponentModel.PropertyDescriptor, ByVal key As Object) As Integer

        Dim typeOfItem As Type = GetType(LicenceFeature)
        ' The reflected property is looked up by prop.Name, so it carries the real casing of the
        ' name even when Find was called with different casing.
        Dim pi As System.Reflection.PropertyInfo = typeOfItem.GetProperty(prop.Name)

        ' A Nothing key skips the scan entirely, so searching for Nothing never matches anything.
        If key IsNot Nothing Then
            ' Loop through the items to see if the key
            ' value matches the property value.
            Dim item As LicenceFeature
            For i As Integer = 0 To Me.Count - 1
                item = Me.Items(i)
                ' The first match wins, so when several items qualify only the lowest index is
                ' returned.
                If MatchFindValues(prop.Name, pi.GetValue(item, Nothing), key) Then
                    Return i
                End If
            Next
        End If

        Return -1

    End Function

    ''' <summary>
    ''' Chooses the comparison by property name: Description matches on a substring, Code on the
    ''' whole value, and every other property on Equals. Both string rules trim the key and ignore
    ''' case.
    ''' </summary>
    Private Function MatchFindValues(ByVal propertyName As String, ByVal propertyValue As Object, ByVal key As Object) As Boolean
        Select Case propertyName
            Case "Description"
                ' InStr with CompareMethod.Text ignores case. For example, the key " kniha " is
                ' trimmed to "kniha", which first matches "Kniha vydaných faktur" at index 1 of
                ' the feature catalogue.
                Return InStr(1, propertyValue.ToString, Trim(key.ToString), CompareMethod.Text) > 0
            Case "Code"
                ' Matches the whole code ignoring case under the current culture, so "ban" finds
                ' "BAN" but "BA" finds nothing.
                Return propertyValue.ToString.Equals(Trim(key.ToString), StringComparison.CurrentCultureIgnoreCase)
            Case Else
                ' Object.Equals on boxed values also requires the same type, so a boxed Integer 5
                ' does not equal a boxed Long 5.
                Return propertyValue.Equals(key)
        End Select
    End Function


    ''' <summary>
    ''' Public entry point for searching. It returns -1 both for an unknown property name and for a
    ''' value that is not found.
    ''' </summary>
    Public Function Find(ByVal propertyName As String, ByVal key As Object) As Integer

        If propertyName = "Code" Then
            ' Retired SF codes are replaced before matching, so a search for "SF29" finds the item
            ' stored as "POKPTCSOB3"; any other code passes through unchanged.
            key = GetLastCodeVersion(key)
        End If


        ' Check the properties for a property with the specified name.
        Dim prop As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(GetType(LicenceFeature)).Find(propertyName, True)

        ' If there is not a property with the specified
        ' name, return -1.
        If prop Is Nothing Then
            Return -1
        End If

        ' Call FindCore method to find the index of the item.
        Return FindCore(prop, key)

    End Function

    ''' <summary>
    ''' Fills the list according to the requested kind; NONE, or any other value, leaves the list
    ''' empty.
    ''' </summary>
    Public Sub New(ByVal type As TypeOfContent)
        MyBase.New()
        Select Case type
            Case TypeOfContent.Features
                BuildFeatures()
            Case TypeOfContent.SubFeatures
                BuildSubFeatures()
        End Select
    End Sub

    ''' <summary>
    ''' Creates an empty list with no catalogue; only code in the same assembly can use it, as
    ''' GetNowEnabledItems does for its filtered result.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Sorting"
    Dim _Sorted As Boolean = False
    Dim _SortDirection As System.ComponentModel.ListSortDirection
    Dim _SortProperty As System.ComponentModel.PropertyDescriptor
#End Region


    Dim _TypeOfContent As TypeOfContent
    ''' <summary>
    ''' Only code in the same assembly can set this; GetNowEnabledItems copies it so the filtered
    ''' list reports the same kind of content.
    ''' </summary>
    Property Type() As TypeOfContent
        Get
            Return Me._TypeOfContent
        End Get
        Friend Set(ByVal Value As TypeOfContent)
            Me._TypeOfContent = Value
        End Set
    End Property


    ''' <summary>
    ''' Recomputed on every read by walking all items and counting those whose Enabled flag is set.
    ''' </summary>
    ReadOnly Property LicencedCount() As Integer
        Get
            Dim r As Integer = 0
            For Each li As LicenceFeature In Me
                If li.Enabled Then r += 1
            Next
            Return r
        End Get
    End Property

#Region "Nacitani ciselnikovych polozek"
    ''' <summary>
    ''' The ordinal positions run from 1 to 31, with 20 and 24 not used, so GetItemByPosition finds
    ''' nothing for those two numbers.
    ''' </summary>
    Private Sub BuildFeatures()
        AddNewItem("BAN", "Banka", 1)
        AddNewItem("KDD", "Kniha vydaných faktur", 2)
        AddNewItem("KDF", "Kniha došlých faktur", 3)
        AddNewItem("MAJ", "Majetek", 4)
        AddNewItem("MTZ", "Sklady", 5)
        AddNewItem("OBJ", "Objednávky", 6)
        AddNewItem("POH", "Pohledávky a místní poplatky", 7)
        AddNewItem("POK", "Pokladna", 8)
        AddNewItem("RUV", "Rozpočet", 9)
        AddNewItem("UCA", "Účetnictví", 10)
        AddNewItem("UCV", "Výkaznictví", 11)
        AddNewItem("MAT", "Matrika", 12)
        AddNewItem("REN", "Registr nemovitostí", 13)
        AddNewItem("IRE", "Insolvenční rejstřík", 14)
        AddNewItem("ROB", "Registr obyvatel", 15)
        AddNewItem("UIR", "Územně identifikační registr", 16)
        AddNewItem("RZP", "Rozpouštění nákladů a výnosů", 17)
        AddNewItem("PMA", "Podpora čárového kódu majetku", 18)
        AddNewItem("KPP", "Kniha platebních příkazů", 19)
        AddNewItem("ROR", "Rozklikávací rozpočet", 21)
        AddNewItem("CES", "Spouštěč pro Centrální evidence smluv", 22)
        AddNewItem("SCH", "Schvalování", 23)
        AddNewItem("VOL", "Organizace voleb", 25)
        AddNewItem("VIL", "Vidimace a legalizace", 26)
        AddNewItem("USP", "Účetnictví státu - přenosy", 27)
        AddNewItem("KZR", "Komponenta základních registrů", 28)
        AddNewItem("IDM", "Identity management (rozšíření nebo samostatně)", 29)
        AddNewItem("KZR_vazba_treti_strany", "Vazba KZR na agendový IS třetí strany", 30)
        AddNewItem("FIK", "Finanční kontrola", 31)

    End Sub

    ''' <summary>
    ''' Positions 3 and 4 are not used here. The items at 27 to 30 are the targets of the retired
    ''' SF27 to SF30 codes handled by GetLastCodeVersion.
    ''' </summary>
    Private Sub BuildSubFeatures()
        AddNewItem("UCVRVN", "Výkaznictví: Resortní výkaz nákladů a výnosů R 67", 1)
        AddNewItem("UCVPKP", "Výkaznictví: Výkaz PKP - sestavení a pořízení", 2)
        AddNewItem("POHWSL", "Pohledávky: Zpřístupnění datového rozhraní pro jiný IS", 5)
        AddNewItem("PDEJSW", "Společné: Napojení na spisovku jiného SW", 6)
        AddNewItem("UCAKRU", "Účetnictví: Výstup dat pro KrÚ UK", 7)
        AddNewItem("UCAPAP", "Účetnictví: Doplnění partnerů PAP", 8)
        AddNewItem("POKEET", "Pokladna: napojení na elektronickou evidenci tržeb (EET)", 9)
        AddNewItem("UCAINV", "Účetnictví: Inventurní sestava 39S - typ inventury", 10)
        AddNewItem("HEVAISEO", "Helios View: rozšíření o KS AISEO", 11)
        AddNewItem("HEVAISC", "Helios View: rozšíření o KS AISC", 12)
        AddNewItem("POHAISEO", "Pohledávky: rozšíření o KS AISEO", 13)
        AddNewItem("MATAISEO", "Matrika: rozšíření o KS AISEO", 14)
        AddNewItem("ROBAISEO", "Registr obyvatel: rozšíření o KS AISEO", 15)
        AddNewItem("UCAKPNV", "Účetnictví: Kontrola rozpočtových položek na náklady a výnosy", 16)
        AddNewItem("OOUEVS", "GDPR-OOU: Evidence souhlasů", 17)
        AddNewItem("UCVPPV", "Výkaznictví: Výkaz PPV - sestavení a pořízení", 18)
        AddNewItem("UCVGAR", "Výkaznictví: Výkaz GAR - sestavení a pořízení", 19)
        AddNewItem("UCVPAR", "Výkaznictví: Výkaz PAR - sestavení a pořízení", 20)
        AddNewItem("OOUZCZ", "GDPR-OOU: Záznamy o činnostech zpracování", 21)
        AddNewItem("POKPTGPE", "Pokladna: Platební terminál Global Payments Europe, s.r.o. (GPE); připojení COM", 22)
        AddNewItem("eFA", "Elektronická fakturace (formáty podle EU)", 23)
        AddNewItem("PCHEG", "Vyúčtování pracovní cesty založené v systému Helios Green", 24)
        AddNewItem("HFAI", "Automatické instalace opravných balíčků a nových verzí produktu", 25)
        AddNewItem("PMAMIM", "Integrace Podpory čárového kódu majetku na mobilní inventuru MIM", 26)
        AddNewItem("BANAZV", "Banka: Automatické zpracování výpisů", 27)
        AddNewItem("POHQR", "Pohledávky: Platby prostřednictvím QR kódů na webu QRkni.cz", 28)
        AddNewItem("POKPTCSOB3", "Pokladna: Platební terminál ČSOB; připojení UDP", 29)
        AddNewItem("EDS", "Export datových souborů pro eMatriku", 30)
        AddNewItem("SF31", "Nespecifikovaná placená funkce 31", 31)
        AddNewItem("SF32", "Nespecifikovaná placená funkce 32", 32)
        AddNewItem("SF33", "Nespecifikovaná placená funkce 33", 33)
        AddNewItem("SF34", "Nespecifikovaná placená funkce 34", 34)
        AddNewItem("SF35", "Nespecifikovaná placená funkce 35", 35)
        AddNewItem("SF36", "Nespecifikovaná placená funkce 36", 36)
    End Sub

    ''' <summary>
    ''' Maps each of the four retired placeholder codes to the code now stored at the same ordinal
    ''' position; SF31 to SF36 remain in the catalogue under their own names.
    ''' </summary>
    Private Function GetLastCodeVersion(ByVal Code As String) As String
        Select Case Code
            Case "SF27"
                Return "BANAZV"
            Case "SF28"
                Return "POHQR"
            Case "SF29"
                Return "POKPTCSOB3"
            Case "SF30"
                Return "EDS"
            Case Else
                Return Code
        End Select
    End Function

    ''' <summary>
    ''' The ordinal arrives as Long and is narrowed with CInt before the item is constructed. Each
    ''' Add raises the list's change notification, and the created item is returned to the caller.
    ''' </summary>
    Private Function AddNewItem(ByVal code As String, ByVal description As String, ByVal ordinalPosition As Long) As LicenceFeature
        Dim n As New LicenceFeature(code, description, CInt(ordinalPosition))
        Me.Add(n)
        Return n
    End Function
#End Region

    Function GetItemByCode(ByVal Code As String) As LicenceFeature
        ' Goes through Find, so matching ignores case and trims the key, and "SF27" returns the
        ' BANAZV item.
        Dim i As Integer = Find("Code", Code)
        If i = -1 Then
            Return Nothing
        Else
            Return Me.Item(i)
        End If
    End Function

    Function GetItemByPosition(ByVal Position As Integer) As LicenceFeature
        ' The Integer position is boxed and compared with Equals, so it matches only if the item's
        ' OrdinalPosition property holds an Integer equal to it.
        Dim i As Integer = Find("OrdinalPosition", Position)
        If i = -1 Then
            Return Nothing
        Else
            Return Me.Item(i)
        End If
    End Function


    Function GetNowEnabledItems() As LicenceFeatureList
        ' Builds a new list through the empty constructor and adds only the items whose
        ' IsNowEnabled call returns True at this moment.
        Dim r As New LicenceFeatureList With {.Type = Me._TypeOfContent}
        For Each li As LicenceFeature In Me
            If li.IsNowEnabled() Then r.Add(li)
        Next
        Return r
    End Function


    Public Enum TypeOfContent
        Features
        SubFeatures
        NONE
    End Enum

End Class

End Namespace
