' Wraps records returned by the srKzr service types into read-only COM-visible objects: a place of
' birth or death, a guardian, and a person. Each class has three constructors: a public
' parameterless one that leaves fields at their defaults, a public one taking a string that fills
' fixed sample values, and a Friend one that copies each field from the matching srKzr object
' through Funkce.NaString, Funkce.NaDatum or Funkce.GuidNaString. AiseoOsoba builds its nested
' objects by calling the Friend or sample constructors of the other classes, so data flows one way
' from the service record into a tree of read-only properties. Its two arrays, for children and
' former partners, can be read through count and item methods as well as through array properties.
Option Strict On
Option Explicit On

''' <summary>
''' Registered for COM under the three fixed GUIDs below. Changing any of them makes the class a
''' different COM type for clients already built against it.
''' </summary>
<ComClass(AiseoMistoNarozeniUmrti.ClassId, AiseoMistoNarozeniUmrti.InterfaceId, AiseoMistoNarozeniUmrti.EventsId)> Public Class AiseoMistoNarozeniUmrti
    Public Const ClassId As String = "5D858ACD-1BEC-40BC-BEC0-CE699713276A"
    Public Const InterfaceId As String = "3927EFD1-DD9A-472C-89D0-7F1A1DF1C98F"
    Public Const EventsId As String = "2EFD6591-54B2-4E46-9BD1-C71754B45F83"

    Private _ObecKod As String
    Private _ObecKodCSU As String
    Private _ObecTxt As String
    Private _OkresKod As String
    Private _OkresKodCSU As String
    Private _OkresTxt As String
    Private _StatKod As String
    Private _StatKodCSU As String
    Private _StatTxt As String

    ''' <summary>
    ''' A public parameterless constructor lets COM clients create the object. All fields stay
    ''' Nothing.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Sample data: only the three names are set, and every code stays Nothing. The value of aTest
    ''' itself is never read.
    ''' </summary>
    Public Sub New(ByVal aTest As String)
        _ObecTxt = "Olomouc"
        _OkresTxt = "Olomouc"
        _StatTxt = "Česká republika"
    End Sub
    ''' <summary>
    ''' Friend, so only code in this assembly can build the object from a service record. A Nothing
    ''' misto copies nothing and gives the same empty object as the parameterless constructor.
    ''' </summary>
    Friend Sub New(ByVal misto As srKzr.AiseoNETMistoNarozeniUmrti)
        If misto IsNot Nothing Then
            With misto
                _ObecKod = Funkce.NaString(.ObecKod)
                _ObecKodCSU = Funkce.NaString(.ObecKodCSU)
                _ObecTxt = Funkce.NaString(.ObecTxt)
                _OkresKod = Funkce.NaString(.OkresKod)
                _OkresKodCSU = Funkce.NaString(.OkresKodCSU)
                _OkresTxt = Funkce.NaString(.OkresTxt)
                _StatKod = Funkce.NaString(.StatKod)
                _StatKodCSU = Funkce.NaString(.StatKodCSU)
                _StatTxt = Funkce.NaString(.StatTxt)
            End With
        End If
    End Sub

    Public ReadOnly Property ObecKod As String
        Get
            Return _ObecKod
        End Get
    End Property
    Public ReadOnly Property ObecKodCSU As String
        Get
            Return _ObecKodCSU
        End Get
    End Property
    Public ReadOnly Property ObecTxt As String
        Get
            Return _ObecTxt
        End Get
    End Property
    Public ReadOnly Property OkresKod As String
        Get
            Return _OkresKod
        End Get
    End Property
    Public ReadOnly Property OkresKodCSU As String
        Get
            Return _OkresKodCSU
        End Get
    End Property
    Public ReadOnly Property OkresTxt As String
        Get
            Return _OkresTxt
        End Get
    End Property
    Public ReadOnly Property StatKod As String
        Get
            Return _StatKod
        End Get
    End Property
    Public ReadOnly Property StatKodCSU As String
        Get
            Return _StatKodCSU
        End Get
    End Property
    Public ReadOnly Property StatTxt As String
        Get
            Return _StatTxt
        End Get
    End Property
End Class

''' <summary>
''' Same three-constructor pattern as above, for a guardian with five text fields. The fixed GUIDs
''' play the same COM role.
''' </summary>
<ComClass(AiseoOpatrovnik.ClassId, AiseoOpatrovnik.InterfaceId, AiseoOpatrovnik.EventsId)> Public Class AiseoOpatrovnik
    Public Const ClassId As String = "189C9FEC-2E37-43C5-9457-6E61837CE475"
    Public Const InterfaceId As String = "98EE947B-0449-4F46-8EFE-3F92D61FF112"
    Public Const EventsId As String = "23A4C736-834F-4992-B8EE-E59D4076A973"

    Private _Nazev As String
    Private _Obec As String
    Private _Okres As String
    Private _RCICO As String
    Private _Ulice As String

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Fills all five fields with fixed sample values. aTest is ignored.
    ''' </summary>
    Public Sub New(ByVal aTest As String)
        _Nazev = "Opatrovník"
        _Obec = "Křelov"
        _Okres = "Olomouc"
        _RCICO = "9060090633"
        _Ulice = "Křelovská 5"
    End Sub
    ''' <summary>
    ''' Copies the five fields from the service record. If the record is Nothing, nothing is copied
    ''' and every field stays Nothing.
    ''' </summary>
    Friend Sub New(ByVal opatrovnik As srKzr.AiseoNETOpatrovnik)
        If opatrovnik IsNot Nothing Then
            With opatrovnik
                _Nazev = Funkce.NaString(.Nazev)
                _Obec = Funkce.NaString(.Obec)
                _Okres = Funkce.NaString(.Okres)
                _RCICO = Funkce.NaString(.RCICO)
                _Ulice = Funkce.NaString(.Ulice)
            End With
        End If
    End Sub

    Public ReadOnly Property Nazev As String
        Get
            Return _Nazev
        End Get
    End Property
    Public ReadOnly Property Obec As String
        Get
            Return _Obec
        End Get
    End Property
    Public ReadOnly Property Okres As String
        Get
            Return _Okres
        End Get
    End Property
    Public ReadOnly Property RCICO As String
        Get
            Return _RCICO
        End Get
    End Property
    Public ReadOnly Property Ulice As String
        Get
            Return _Ulice
        End Get
    End Property
End Class

''' <summary>
''' The main person record. Scalar fields keep the converted service values, nested service records
''' become the wrapper objects declared below, and service lists become arrays.
''' </summary>
<ComClass(AiseoOsoba.ClassId, AiseoOsoba.InterfaceId, AiseoOsoba.EventsId)> Public Class AiseoOsoba
    Public Const ClassId As String = "779E65B0-5687-4BA4-A896-187EAE3DD2CD"
    Public Const InterfaceId As String = "A7EC09A8-8D16-452A-9779-363DFB3FB204"
    Public Const EventsId As String = "D4E1695C-D1DC-45A1-A9C6-A4D569E79A36"

    Private _Aifo As String
    Private _AifoStav As String
    Private _DatumNarozeni As Date
    Private _DatumUmrti As Date
    Private _Jmeno As String
    Private _PobytDo As Date
    Private _PobytOd As Date
    Private _Pohlavi As String
    Private _Prijmeni As String
    Private _ProhlUmr As String
    Private _RodneCislo As String
    Private _RodnePrijmeni As String
    Private _RodStavKod As String
    Private _RodStavPl As String
    Private _RodStavTxt As String
    Private _StavOsobyDo As Date
    Private _StObcanKod As String
    Private _StObcanKodCSU As String
    Private _StObcanTxt As String
    Private _TypPobytuKod As String
    Private _TypPobytuTxt As String
    Private _UmrCJ As String
    Private _UmrDatNPM As String
    Private _UmrInterval As String
    Private _UmrPlatnost As String

    ''' <summary>
    ''' Nested records. Each one stays Nothing unless its source record was present in the Friend
    ''' constructor, or the sample constructor created it.
    ''' </summary>
    Private _AdresaPobytuObj As AiseoAdresa
    Private _AdresaDorucovaciObj As AiseoDorucovaciAdresa
    Private _MatkaObj As AiseoVazebniOsoba
    Private _MistoNarozeniObj As AiseoMistoNarozeniUmrti
    Private _MistoUmrtiObj As AiseoMistoNarozeniUmrti
    Private _OpatrovnikObj As AiseoOpatrovnik
    Private _OtecObj As AiseoVazebniOsoba
    Private _PartManObj As AiseoPartMan
    Private _ZpusobilostObj As AiseoZpusobilost

    ''' <summary>
    ''' Initialized here, so even a person built from Nothing still has a Status object and empty
    ''' arrays rather than Nothing.
    ''' </summary>
    Private _Status As New Status
    Private _PartManPuvodniColObj() As AiseoPartManPuvodni = New AiseoPartManPuvodni() {}
    Private _DetiColObj() As AiseoDite = New AiseoDite() {}


    ''' <summary>
    ''' Keeps only the field initializers: a new Status, empty arrays, and Nothing or the default
    ''' Date everywhere else.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Builds a sample person whose content depends on aTest. aTest also becomes the surname, and
    ''' it must not be Nothing because ToLower is called on it.
    ''' </summary>
    Public Sub New(ByVal aTest As String)
        ' Day and month are both 01, so the culture's day/month order cannot change the parsed
        ' date.
        _DatumNarozeni = Funkce.NaDatum(CDate("01.01.1970"))
        _Jmeno = "Test"
        _Pohlavi = "Muž"
        _Prijmeni = aTest
        _RodneCislo = "7001010544"
        _RodnePrijmeni = "Testovaci"
        _RodStavKod = "2"
        ' Case-insensitive, so "testa", "TestA" and "TESTA" all get two citizenships, given as
        ' comma-separated codes and names in matching order.
        If aTest.ToLower = "testa" Then
            _StObcanKodCSU = "203,703"
            _StObcanTxt = "Česká republika, Slovensko"
        Else
            _StObcanKodCSU = "203"
            _StObcanTxt = "Česká republika"
        End If
        _TypPobytuTxt = "Platný TP"
        ' Case-sensitive, unlike the check above. Only exactly "testZ" gives a deceased person
        ' with a place of death. "testz" falls to the Else branch, and MistoUmrtiObj stays
        ' Nothing.
        If aTest = "testZ" Then
            _DatumUmrti = Funkce.NaDatum(CDate("01.01.2017"))
            _UmrCJ = "č.j. 215847"
            _UmrDatNPM = "05.02.2017"
            _MistoUmrtiObj = New AiseoMistoNarozeniUmrti(aTest)
        Else
            ' 1 January 1753, not the default Date value.
            _DatumUmrti = Connector.MIN_DATE
            _UmrCJ = ""
            _UmrDatNPM = ""
        End If
        ' Most sub-objects receive the same aTest for their own sample constructors. Mother and
        ' father are built from fixed strings instead.
        _MistoNarozeniObj = New AiseoMistoNarozeniUmrti(aTest)
        _AdresaPobytuObj = New AiseoAdresa(aTest)
        _AdresaDorucovaciObj = New AiseoDorucovaciAdresa(aTest)
        _MatkaObj = New AiseoVazebniOsoba("Matka")
        _OtecObj = New AiseoVazebniOsoba("Otec")
        _PartManObj = New AiseoPartMan(aTest)
        _OpatrovnikObj = New AiseoOpatrovnik(aTest)
        _ZpusobilostObj = New AiseoZpusobilost(aTest)
        ' Only children are filled here. Former partners keep the empty array from the field
        ' initializer, and PobytOd, PobytDo and StavOsobyDo keep the default Date.
        _DetiColObj = AiseoDiteList.DejPoleDeti(aTest)
        ' The parameterless Guid constructor yields the same value on every call, so all sample
        ' persons share one Aifo.
        _Aifo = New Guid().ToString()
    End Sub
    ''' <summary>
    ''' Friend constructor that maps a service person. A Nothing osoba skips everything and leaves
    ''' the same defaults as the parameterless constructor.
    ''' </summary>
    Friend Sub New(ByVal osoba As srKzr.AiseoNetOsoba)
        If osoba IsNot Nothing Then
            With osoba
                ' Aifo goes through GuidNaString, while the other text fields go through NaString
                ' and the dates through NaDatum.
                _Aifo = Funkce.GuidNaString(.Aifo)
                _AifoStav = Funkce.NaString(.AifoStav)
                _DatumNarozeni = Funkce.NaDatum(.DatumNarozeni)
                _DatumUmrti = Funkce.NaDatum(.DatumUmrti)
                _Jmeno = Funkce.NaString(.Jmeno)
                _PobytDo = Funkce.NaDatum(.PobytDo)
                _PobytOd = Funkce.NaDatum(.PobytOd)
                _Pohlavi = Funkce.NaString(.Pohlavi)
                _Prijmeni = Funkce.NaString(.Prijmeni)
                _ProhlUmr = Funkce.NaString(.ProhlUmr)
                _RodneCislo = Funkce.NaString(.RodneCislo)
                _RodnePrijmeni = Funkce.NaString(.RodnePrijmeni)
                _RodStavKod = Funkce.NaString(.RodStavKod)
                _RodStavPl = Funkce.NaString(.RodStavPl)
                _RodStavTxt = Funkce.NaString(.RodStavTxt)
                _StavOsobyDo = Funkce.NaDatum(.StavOsobyDo)
                _StObcanKod = Funkce.NaString(.StObcanKod)
                _StObcanKodCSU = Funkce.NaString(.StObcanKodCSU)
                _StObcanTxt = Funkce.NaString(.StObcanTxt)
                _TypPobytuKod = Funkce.NaString(.TypPobytuKod)
                _TypPobytuTxt = Funkce.NaString(.TypPobytuTxt)
                _UmrCJ = Funkce.NaString(.UmrCJ)
                _UmrDatNPM = Funkce.NaString(.UmrDatNPM)
                _UmrInterval = Funkce.NaString(.UmrInterval)
                _UmrPlatnost = Funkce.NaString(.UmrPlatnost)
                ' Each nested record is wrapped only when present. A missing one leaves its
                ' property Nothing, so callers must test for Nothing before reading its members.
                If .AdresaPobytu IsNot Nothing Then
                    _AdresaPobytuObj = New AiseoAdresa(.AdresaPobytu)
                End If
                If .DorucovaciAdresa IsNot Nothing Then
                    _AdresaDorucovaciObj = New AiseoDorucovaciAdresa(.DorucovaciAdresa)
                End If
                If .Matka IsNot Nothing Then
                    _MatkaObj = New AiseoVazebniOsoba(.Matka)
                End If
                If .MistoNarozeni IsNot Nothing Then
                    _MistoNarozeniObj = New AiseoMistoNarozeniUmrti(.MistoNarozeni)
                End If
                If .MistoUmrti IsNot Nothing Then
                    _MistoUmrtiObj = New AiseoMistoNarozeniUmrti(.MistoUmrti)
                End If
                If .Opatrovnik IsNot Nothing Then
                    _OpatrovnikObj = New AiseoOpatrovnik(.Opatrovnik)
                End If
                If .Otec IsNot Nothing Then
                    _OtecObj = New AiseoVazebniOsoba(.Otec)
                End If
                If .PartMan IsNot Nothing Then
                    _PartManObj = New AiseoPartMan(.PartMan)
                End If
                ' Status is rebuilt from the source with no Nothing check, unlike the nested
                ' records around it. This replaces the instance created by the field initializer.
                _Status = New Status(.Status)
                If .Zpusobilost IsNot Nothing Then
                    _ZpusobilostObj = New AiseoZpusobilost(.Zpusobilost)
                End If
                ' Both lists are converted by their list helpers, and the results replace the
                ' empty initial arrays.
                _PartManPuvodniColObj = AiseoPartManPuvodniList.DejPolePartManPuvodni(.PartManPuvodni)
                _DetiColObj = AiseoDiteList.DejPoleDeti(.Deti)
            End With
        End If
    End Sub

    Public ReadOnly Property Aifo As String
        Get
            Return _Aifo
        End Get
    End Property
    Public ReadOnly Property AifoStav As String
        Get
            Return _AifoStav
        End Get
    End Property
    Public ReadOnly Property DatumNarozeni As Date
        Get
            Return _DatumNarozeni
        End Get
    End Property
    Public ReadOnly Property DatumUmrti As Date
        Get
            Return _DatumUmrti
        End Get
    End Property
    Public ReadOnly Property Jmeno As String
        Get
            Return _Jmeno
        End Get
    End Property
    Public ReadOnly Property PobytDo As Date
        Get
            Return _PobytDo
        End Get
    End Property
    Public ReadOnly Property PobytOd As Date
        Get
            Return _PobytOd
        End Get
    End Property
    Public ReadOnly Property Pohlavi As String
        Get
            Return _Pohlavi
        End Get
    End Property
    Public ReadOnly Property Prijmeni As String
        Get
            Return _Prijmeni
        End Get
    End Property
    Public ReadOnly Property ProhlUmr As String
        Get
            Return _ProhlUmr
        End Get
    End Property
    Public ReadOnly Property RodneCislo As String
        Get
            Return _RodneCislo
        End Get
    End Property
    Public ReadOnly Property RodnePrijmeni As String
        Get
            Return _RodnePrijmeni
        End Get
    End Property
    Public ReadOnly Property RodStavKod As String
        Get
            Return _RodStavKod
        End Get
    End Property
    Public ReadOnly Property RodStavPl As String
        Get
            Return _RodStavPl
        End Get
    End Property
    Public ReadOnly Property RodStavTxt As String
        Get
            Return _RodStavTxt
        End Get
    End Property
    Public ReadOnly Property StavOsobyDo As Date
        Get
            Return _StavOsobyDo
        End Get
    End Property
    Public ReadOnly Property StObcanKod As String
        Get
            Return _StObcanKod
        End Get
    End Property
    Public ReadOnly Property StObcanKodCSU As String
        Get
            Return _StObcanKodCSU
        End Get
    End Property
    Public ReadOnly Property StObcanTxt As String
        Get
            Return _StObcanTxt
        End Get
    End Property
    Public ReadOnly Property TypPobytuKod As String
        Get
            Return _TypPobytuKod
        End Get
    End Property
    Public ReadOnly Property TypPobytuTxt As String
        Get
            Return _TypPobytuTxt
        End Get
    End Property
    Public ReadOnly Property UmrCJ As String
        Get
            Return _UmrCJ
        End Get
    End Property
    Public ReadOnly Property UmrDatNPM As String
        Get
            Return _UmrDatNPM
        End Get
    End Property
    Public ReadOnly Property UmrInterval As String
        Get
            Return _UmrInterval
        End Get
    End Property
    Public ReadOnly Property UmrPlatnost As String
        Get
            Return _UmrPlatnost
        End Get
    End Property


    Public ReadOnly Property AdresaPobytuObj As AiseoAdresa
        Get
            Return _AdresaPobytuObj
        End Get
    End Property
    Public ReadOnly Property AdresaDorucovaciObj As AiseoDorucovaciAdresa
        Get
            Return _AdresaDorucovaciObj
        End Get
    End Property
    Public ReadOnly Property MatkaObj As AiseoVazebniOsoba
        Get
            Return _MatkaObj
        End Get
    End Property
    Public ReadOnly Property MistoNarozeniObj As AiseoMistoNarozeniUmrti
        Get
            Return _MistoNarozeniObj
        End Get
    End Property
    Public ReadOnly Property MistoUmrtiObj As AiseoMistoNarozeniUmrti
        Get
            Return _MistoUmrtiObj
        End Get
    End Property
    Public ReadOnly Property OpatrovnikObj As AiseoOpatrovnik
        Get
            Return _OpatrovnikObj
        End Get
    End Property
    Public ReadOnly Property OtecObj As AiseoVazebniOsoba
        Get
            Return _OtecObj
        End Get
    End Property
    Public ReadOnly Property PartManObj As AiseoPartMan
        Get
            Return _PartManObj
        End Get
    End Property
    Public ReadOnly Property Status As Status
        Get
            Return _Status
        End Get
    End Property
    Public ReadOnly Property ZpusobilostObj As AiseoZpusobilost
        Get
            Return _ZpusobilostObj
        End Get
    End Property
    ''' <summary>
    ''' Returns the array reference itself, so a caller can change its elements.
    ''' PartManPuvodniColObjPocet and PartManPuvodniColObjGetItem read this same array.
    ''' </summary>
    Public ReadOnly Property PartManPuvodniColObj() As AiseoPartManPuvodni()
        Get
            Return _PartManPuvodniColObj
        End Get
    End Property
    Public ReadOnly Property DetiColObj() As AiseoDite()
        Get
            Return _DetiColObj
        End Get
    End Property
    ''' <summary>
    ''' Counts the children and treats a Nothing array as zero. Callers can therefore loop from 0 to
    ''' the count minus one without checking for Nothing themselves.
    ''' </summary>
    Public Function DetiColObjPocet() As Integer
        Dim pocet As Integer = 0
        ' The Catch only rethrows, so any exception reaches the caller with its original type.
        Try
            If _DetiColObj Is Nothing Then
                pocet = 0
            Else
                pocet = _DetiColObj.Length
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return pocet
    End Function
    ''' <summary>
    ''' Returns the child at a zero-based index, or Nothing for any index when there are no
    ''' children. For example, with 3 children, index 2 returns the last child, and index 3 throws
    ''' with a message naming 2 as the maximum index.
    ''' </summary>
    Public Function DetiColObjGetItem(ByVal aIndex As Integer) As AiseoDite
        Dim pocet As Integer = 0
        Dim pom As AiseoDite = Nothing
        Try
            pocet = DetiColObjPocet()
            If pocet > 0 Then
                ' Only the upper bound is checked. A negative index passes this test and fails at
                ' the array access below with the runtime's own exception, which the Catch then
                ' rethrows.
                If aIndex > (pocet - 1) Then Throw New Exception("Dotaz na prvek " & aIndex & " ze seznamu Dětí je mimo rozsah. Maximální index v seznamu je " & pocet - 1 & ".")
                pom = _DetiColObj(aIndex)
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return pom
    End Function

    ''' <summary>
    ''' Same rule as DetiColObjPocet, for the former-partner array: Nothing counts as zero.
    ''' </summary>
    Public Function PartManPuvodniColObjPocet() As Integer
        Dim pocet As Integer = 0
        Try
            If _PartManPuvodniColObj Is Nothing Then
                pocet = 0
            Else
                pocet = _PartManPuvodniColObj.Length
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return pocet
    End Function
    ''' <summary>
    ''' Same rules as DetiColObjGetItem: Nothing when the list is empty, and a thrown exception when
    ''' the index passes the end. For example, with one former partner, index 0 returns it, and
    ''' index 1 throws with a message naming 0 as the maximum index.
    ''' </summary>
    Public Function PartManPuvodniColObjGetItem(ByVal aIndex As Integer) As AiseoPartManPuvodni
        Dim pocet As Integer = 0
        Dim pom As AiseoPartManPuvodni = Nothing
        Try
            pocet = PartManPuvodniColObjPocet()
            If pocet > 0 Then
                ' As with the children, a negative index is not caught here and fails at the array
                ' access instead.
                If aIndex > (pocet - 1) Then Throw New Exception("Dotaz na prvek " & aIndex & " ze seznamu Partnerů je mimo rozsah. Maximální index v seznamu je " & pocet - 1 & ".")
                pom = _PartManPuvodniColObj(aIndex)
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return pom
    End Function
End Class
