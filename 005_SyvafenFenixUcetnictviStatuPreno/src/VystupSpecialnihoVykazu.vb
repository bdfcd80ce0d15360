' Builds an XML file for a reporting statement from the ledger indicators of one organisation ID,
' year and period. Only internal report type 97 is supported. VystupitVykazDoXML is the single
' entry point. It computes the output file name, lets VystupitDoXMLVykazR67 fill a
' Schemas.ResortVN object, and lets SerializujVykaz write it to disk. The builder also creates
' _UcetniVykaz, which the entry point later uses to record the XML action, so the builder must run
' before that step. Every failure writes an _Err.log file next to the expected output, and
' VystoupenySoubor then names that log instead of the XML.
Imports System
Imports System.Data.SqlClient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Public Class VystupSpecialnihoVykazu

    '==================================================================================================
    'Trida vytvari XML soubor podle schematu pro zadany rok, obdobi a ICO a typ vykazu
    '==================================================================================================

#Region "Private Property"
    ''' <summary>
    ''' Defaults to an empty string, so if the property is never set the output and log files are
    ''' written to a relative path.
    ''' </summary>
    Private _AdresarProVystup As String = ""
    Private _Obdobi As Short
    Private _Rok As Short
    Private _Ico As Decimal
    Private _MajitelRUV As UcetniJednotka
    Private _TypVykazu As TypVykazu
    Private _OutputFileName As String
    Private _UcetniVykaz As UcetniVykaz
    Private _VystoupenySoubor As String

    Private Const ICO_FORMAT As String = "00000000"

#End Region
#Region " New "

    Public Sub New _
            (ByVal Ico As Decimal,
             ByVal Obdobi As Short,
             ByVal Rok As Short,
             ByVal InterniCisloTypuVykazu As TypVykazu.EOznaceniTypu)

        ' Period 13 is folded into 12 (13 becomes 12, 6 stays 6), so the stored period is always
        ' in the range 1 to 12 for the usual inputs.
        _Obdobi = CType(IIf(Obdobi = 13, 12, Obdobi), Short)
        _Rok = Rok
        _TypVykazu = New TypVykazu(Rok, CType(InterniCisloTypuVykazu, Short))
        _Ico = Ico
        _MajitelRUV = New UcetniJednotka(Ico)
        _VystoupenySoubor = ""
    End Sub

#End Region
#Region " Public property & methods"

#Region " Public Property"

    Public Property AdresarProVystup() As String
        Get
            Return _AdresarProVystup
        End Get
        Set(ByVal Value As String)
            _AdresarProVystup = Value
            ' Appends a trailing backslash so file names can be concatenated directly, for example
            ' "C:\out" becomes "C:\out\". An empty value becomes "\".
            If Right(_AdresarProVystup, 1) <> "\" Then _AdresarProVystup = _AdresarProVystup + "\"
        End Set
    End Property
    Public ReadOnly Property Obdobi() As Short
        Get
            Return _Obdobi
        End Get
    End Property
    Public ReadOnly Property Rok() As Short
        Get
            Return _Rok
        End Get
    End Property
    Public ReadOnly Property TypVykazu() As TypVykazu
        Get
            Return _TypVykazu
        End Get
    End Property

    Public ReadOnly Property VystoupenySoubor() As String
        Get
            Return _VystoupenySoubor
        End Get
    End Property


#End Region

    Public Function VystoupitVykazDoXML() As Boolean

        ' The organisation ID is zero-padded to eight digits, so 12345 gives "00012345_" followed
        ' by the report type abbreviation. The same base name is used for both the .xml file and
        ' the _Err.log file.
        _OutputFileName = _Ico.ToString(ICO_FORMAT) + "_" + _TypVykazu.Zkratka

        Try
            Dim vykaz As Object = Nothing
            ' Any internal type number other than 97 throws here, and the Catch below turns that
            ' into an error log and a False result.
            Select Case _TypVykazu.InterniCislo
                Case 97 : vykaz = VystoupitDoXMLVykazR67()
                Case Else : Throw New Exception("Pro tento typ výkatu není k dispozici výstup do XML !")
            End Select

            ' Nothing means the builder has already written its own error log, so there is nothing
            ' more to do here.
            If vykaz Is Nothing Then
                Return False
            Else
                If SerializujVykaz(GetType(Schemas.ResortVN), vykaz) Then
                    ' _UcetniVykaz was assigned inside VystupitDoXMLVykazR67. The action is
                    ' recorded only after the file has been written successfully.
                    _UcetniVykaz.PridejAkciVykazu(AkceVykazu.EAkceVykazu.VytvořeníXmlZprávy, _UcetniVykaz.InterniCisloTypu, Date.MinValue)
                    Return True
                Else
                    Return False
                End If
            End If


        Catch ex As Exception
            ' Overwrites any earlier log for the same base name, because the StreamWriter is
            ' opened with append set to False.
            _VystoupenySoubor = _AdresarProVystup & _OutputFileName & "_Err.log"
            Dim fi As New System.IO.StreamWriter(_VystoupenySoubor, False, System.Text.Encoding.UTF8)
            fi.Write("Nastala chyba při sestavování výkazu: " & ex.Message)
            fi.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Než dojde k vlastní serializaci, musíme vytvořit objekty tvořící podstatu vzoru.
    ''' </summary>
    ''' <returns>Instance R67</returns>
    ''' <remarks></remarks>
    Private Function VystoupitDoXMLVykazR67() As Schemas.ResortVN
        Try
            Dim ukazatele As New UkazatelVykazuList
            Dim radek As Integer = 0
            Dim sloupec As Short = 0
            Dim ucet As String
            Dim paragraf As Integer
            Dim polozka As String
            Dim nalezenyRadekNaklady As Integer = -1
            Dim nalezenyRadekVynosy As Integer = -1
            Dim hodnota As Decimal
            Dim r67 As New Schemas.ResortVN

            Dim hodnotaUkazateleEnum As UcetniVykaz.EHodnotaUkazatele
            ' The year-specific setting decides whether indicator values are in crowns or
            ' thousands. The header's FinancniCastkaRad then tells the reader the multiplier: 1 or
            ' 1000.
            If Nastaveni.Globalni.CenyDoVykazuvKc(_Rok) Then
                hodnotaUkazateleEnum = UcetniVykaz.EHodnotaUkazatele.vKorunach
            Else
                hodnotaUkazateleEnum = UcetniVykaz.EHodnotaUkazatele.vTisicich
            End If
            _UcetniVykaz = New UcetniVykaz(_Rok, _Obdobi, _Ico.ToString, CType(_TypVykazu.InterniCislo, TypVykazu.EOznaceniTypu))

            'Hlavicka
            r67.VykazHlavicka = New Schemas.ResortVNVykazHlavicka
            With r67.VykazHlavicka
                .SubjektICO = New Schemas.SubjektICOTypeR67
                .SubjektICO.Value = _Ico.ToString(ICO_FORMAT)
                .SubjectName = _MajitelRUV.Nazev
                .DatumSestaveni = _UcetniVykaz.CasSestaveni
                .DatumVykaz = _UcetniVykaz.DejDatumVykazuPodleObdobi
                If hodnotaUkazateleEnum = UcetniVykaz.EHodnotaUkazatele.vKorunach Then 'pokud je zadání vykazu v Kč, tak v XML1=1, pokud je zadán v tis.Kč, pak v XML=1000
                    .FinancniCastkaRad = 1
                Else
                    .FinancniCastkaRad = 1000
                End If
            End With

            ' The indicators are loaded for the year, period, ID and type number. The loop below
            ' assumes that, for one row and supplement, the column 1 item comes directly before
            ' the column 2 item.
            ukazatele = ukazatele.Nacist(_Rok, _Obdobi, _Ico, _TypVykazu.InterniCislo)

            'pokud pro daný rok, měsíc a ICO neni žádný výkaz, pak se bude vracet prázdný výkza (bez položek);
            If ukazatele.Pocet = 0 Then
                ' With no indicators, both arrays get a single empty slot, and the report returned
                ' has only a header.
                ReDim r67.Naklady(0)
                ReDim r67.Vynosy(0)
                Return r67
            End If

            For i As Long = 0 To ukazatele.Pocet - 1
                With ukazatele.Item(i)
                    hodnota = .HodnotaUkazateleVTisNeboKc2(_Rok)
                    ' Zero values are skipped entirely. If column 1 is zero, a nonzero column 2
                    ' for the same row starts its own entry that has only the second value filled.
                    If hodnota = 0 Then Continue For

                    ' Only rows 500–599 (costs, Naklady) and 600–699 (revenue, Vynosy) are
                    ' exported, and only in columns 1 and 2. All other indicators are ignored.
                    If (.Radek >= 500 And .Radek <= 599 And (.Sloupec = 1 Or .Sloupec = 2)) Or (.Radek >= 600 And .Radek <= 699 And (.Sloupec = 1 Or .Sloupec = 2)) Then
                        ' This is a merge case: the previous item created the entry for this same
                        ' row and supplement in column 1, so the column 2 value goes into that
                        ' last entry instead of a new one. On the first pass, radek is 0, so this
                        ' never matches.
                        If radek = .Radek And paragraf = .Doplnek And sloupec = 1 And .Sloupec = 2 Then  'naslo r+p
                            sloupec = .Sloupec
                            If radek >= 500 And radek <= 599 Then
                                r67.Naklady(nalezenyRadekNaklady).HrazenoDotaceHodnota = hodnota
                            Else
                                r67.Vynosy(nalezenyRadekVynosy).SledovanaDotaceHodnota = hodnota
                            End If
                        Else  ' je to nalezeny radek + paragraf. pokud to neni zmena - tak se to rozbiji zase na +1 
                            sloupec = .Sloupec
                            radek = .Radek
                            paragraf = .Doplnek
                            ' The supplement is padded to eight digits and split into four-digit
                            ' halves. For example, 22195169 becomes paragraph "2219" and item
                            ' "5169".
                            ucet = paragraf.ToString(ICO_FORMAT)
                            polozka = Mid(ucet, 5)
                            ucet = Mid(ucet, 1, 4)

                            If radek >= 500 And radek <= 599 Then
                                ' The counters start at -1, so the first entry lands at index 0.
                                ' Each new row or supplement grows its array by one, and ReDim
                                ' Preserve keeps the earlier entries.
                                nalezenyRadekNaklady += 1
                                ReDim Preserve r67.Naklady(nalezenyRadekNaklady)
                                r67.Naklady(nalezenyRadekNaklady) = New Schemas.ResortVNVykazRadek

                                With r67.Naklady(nalezenyRadekNaklady)
                                    .Ucet = New Schemas.UcetType
                                    ' The account is the row number written as three digits, for
                                    ' example 501 gives "501".
                                    .Ucet.Value = radek.ToString("000")
                                    .Paragraf = New Schemas.ParagrafType
                                    .Paragraf.Value = "" & ucet & ""
                                    .Polozka = New Schemas.PolozkaType
                                    .Polozka.Value = "" & polozka & ""
                                    .HrazenoDotaceAutomaticky = False
                                    ' A new entry started by a column 2 item stores the value in
                                    ' the second field only, and Hodnota stays unset.
                                    If sloupec = 1 Then
                                        .Hodnota = hodnota
                                    Else
                                        .HrazenoDotaceHodnota = hodnota
                                    End If
                                End With
                            Else
                                nalezenyRadekVynosy += 1
                                ReDim Preserve r67.Vynosy(nalezenyRadekVynosy)
                                r67.Vynosy(nalezenyRadekVynosy) = New Schemas.ResortVNVykazRadek1

                                With r67.Vynosy(nalezenyRadekVynosy)
                                    .Ucet = New Schemas.UcetType
                                    .Ucet.Value = radek.ToString("000")
                                    .Paragraf = New Schemas.ParagrafType
                                    .Paragraf.Value = "" & ucet & ""
                                    .Polozka = New Schemas.PolozkaType
                                    .Polozka.Value = "" & polozka & ""
                                    If sloupec = 1 Then
                                        .Hodnota = hodnota
                                    Else
                                        .SledovanaDotaceHodnota = hodnota
                                    End If
                                End With

                            End If
                        End If
                    End If
                End With
            Next

            Return r67

        Catch ex As Exception
            ' Errors during building are logged under the shared base name, and Nothing is
            ' returned so the caller reports False.
            _VystoupenySoubor = _AdresarProVystup & _OutputFileName & "_Err.log"
            Dim fi As New System.IO.StreamWriter(_VystoupenySoubor, False, System.Text.Encoding.UTF8)
            fi.Write("Nastala chyba při serializaci výkazu: " & ex.Message)
            fi.Close()
            Return Nothing
        End Try
    End Function

    ''' <summary>serializace vzoru</summary>
    ''' <param name="type">serializovaný objekt</param>
    ''' <param name="objVykaz">serializovaná instance</param>
    ''' <returns>true=XML soubor byl úspěšně vystoupen; false=chyba</returns>
    ''' <remarks></remarks>
    Private Function SerializujVykaz(ByVal type As System.Type, ByVal objVykaz As Object) As Boolean
        Try
            Dim ns As New Xml.Serialization.XmlSerializerNamespaces
            ' Registers the "xs" prefix for the XML Schema namespace, so the serializer uses it
            ' instead of generating its own prefixes.
            ns.Add("xs", "http://www.w3.org/2001/XMLSchema")

            Dim xMLSerializer As New Xml.Serialization.XmlSerializer(type)
            Dim memStm As New IO.MemoryStream
            xMLSerializer.Serialize(memStm, objVykaz, ns)
            ' After Serialize the stream position is at the end. Rewinding is needed, or ReadToEnd
            ' would return an empty string.
            memStm.Seek(0, IO.SeekOrigin.Begin)
            Dim xmlDoc As String = New IO.StreamReader(CType(memStm, IO.Stream)).ReadToEnd
            ' Only a declaration of exactly this form gets the encoding attribute. Any other form
            ' of declaration is left unchanged.
            xmlDoc = Replace(xmlDoc, "<?xml version=""1.0""?>", "<?xml version=""1.0"" encoding=""UTF-8"" ?>")

            _VystoupenySoubor = _AdresarProVystup & _OutputFileName & ".xml"
            ' Encoding.UTF8 writes a byte order mark before the XML text.
            Dim fi As New IO.StreamWriter(_VystoupenySoubor, False, System.Text.Encoding.UTF8)
            fi.Write(xmlDoc)
            fi.Close()

            Return True

        Catch ex As Exception
            _VystoupenySoubor = _AdresarProVystup & _OutputFileName & "_Err.log"
            Dim fi As New IO.StreamWriter(_VystoupenySoubor, False, System.Text.Encoding.UTF8)
            fi.Write("Nastala chyba při serializaci výkazu: " & ex.Message)
            fi.Close()
            Return False
        End Try
    End Function

#End Region


End Class
