' Loads report type rows from uc_typ_vykazu into a sortable BindingList of TypVykazu, optionally
' narrowed to the types that a set of organisations has to compile. DejSeznamTypu builds the
' query. When given ICOs, it gets the allowed type numbers from DejSeznamSestavovanychTypuVykazu,
' which reads each organisation's row in uc_majitel, joins fixed groups of numbers and replaces
' the [80] placeholder with PKP part numbers worked out per ICO.
' NastavSeznamSestavovanychTypuVykazuPKP switches partners listed in uc_c_partneri_kon to part 806
' only. The other shared functions return a fixed subset, the two PKZ variants or the distinct
' years, and each query opens its own connection from ConnectionKeeper.ConnString.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports System.ComponentModel

Public Class TypVykazuList
    Inherits BindingList(Of TypVykazu)

    ''' <summary>
    ''' Sort state reported back through IsSortedCore, SortDirectionCore and SortPropertyCore, so
    ''' bound grids can show the current sort.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)
        ' Sorting only works when the backing store is a List(Of TypVykazu), which is what the
        ' parameterless BindingList constructor creates; any other store leaves the order
        ' unchanged and the list marked unsorted.
        Dim items As List(Of TypVykazu) = TryCast(Me.Items, List(Of TypVykazu))
        If items IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim comp As New PropertyComparer(Of TypVykazu)(prop, direction)
            ' Sorts the backing list in place, so no item events fire for the individual moves.
            items.Sort(comp)
            _Sorted = True
        Else
            _Sorted = False
        End If
        ' The items were reordered behind the BindingList, so a Reset is raised to make bound
        ' controls reload every row.
        OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    Protected Overrides Sub RemoveSortCore()
        ' Only clears the flag; the items keep the order of the last sort.
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Returns every type of the year Rok unless SeznamIco yields at least one allowed type number,
    ''' in which case the rows are filtered by that list. The two PKZ flags add 811 and 810 only
    ''' when that filter applies.
    ''' </summary>
    Overloads Public Shared Function DejSeznamTypu(ByVal Rok As Int16, ByVal DruhVykazu As TypVykazu.EDruhVykazu, Optional ByVal SeznamIco As String = "", Optional ByVal VcetnePrazdnehoTypu As Boolean = False, Optional ByVal VcetnePKZvykaz As Boolean = False, Optional ByVal VcetnePKZzadanka As Boolean = False) As TypVykazuList
        Dim TypVykazuList As New TypVykazuList
        If VcetnePrazdnehoTypu = True Then
            ' Both placeholder entries come first and carry the current calendar year, not Rok;
            ' their numbers 0 and 6364 match EOznaceniTypu.NEZNAMY and CASH_KAP. ORDER BY sorts
            ' only the rows that follow them.
            TypVykazuList.Add(New TypVykazu(Now.Year, 0, "<Všechny>", "", "", ""))
            TypVykazuList.Add(New TypVykazu(Now.Year, 6364, "CASH_KAP", "", "", ""))
        End If

        Dim SqlSelect As String = "SELECT rok,interni_cislo_typu_vyk,zkratka_typu_vykazu,nazev_typu_vykazu,"
        SqlSelect = SqlSelect & "povinna_obdobi,obdobi_pro_vystup FROM uc_typ_vykazu"
        SqlSelect = SqlSelect & " WHERE rok=?"
        ' An ICO list that resolves to no type numbers leaves the query unfiltered. The list is
        ' then computed again for the IN clause, so uc_majitel is read twice.
        If SeznamIco.Length > 0 AndAlso DejSeznamSestavovanychTypuVykazu(Rok, SeznamIco, DruhVykazu).Length > 0 Then
            ' The IN list is concatenated from numbers taken from constant strings, while the year
            ' stays a bound parameter.
            SqlSelect = SqlSelect + " AND interni_cislo_typu_vyk IN (" + _
                DejSeznamSestavovanychTypuVykazu(Rok, SeznamIco, DruhVykazu)
            If VcetnePKZvykaz Then
                SqlSelect = SqlSelect & "," & CInt(TypVykazu.EOznaceniTypu.PKZ_V)
            End If
            If VcetnePKZzadanka Then
                SqlSelect = SqlSelect & "," & CInt(TypVykazu.EOznaceniTypu.PKZ_Z)
            End If
            SqlSelect = SqlSelect & ")"
        End If

        SqlSelect = SqlSelect & " ORDER BY zkratka_typu_vykazu"
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using Comm As New OleDbCommand(SqlSelect, Conn)
                ' OleDb binds parameters by position, so this single parameter fills the only ? in
                ' the WHERE clause.
                Comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                Using Rdr As OleDbDataReader = Comm.ExecuteReader()
                    While Rdr.Read
                        ' Each column must be non-NULL: CStr of a DBNull throws
                        ' InvalidCastException, and so does the Int16 conversion.
                        Dim typVykazu As New TypVykazu(CType(Rdr(0), Int16), _
                               CType(Rdr(1), Int16), _
                               CStr(Rdr(2)), _
                               CStr(Rdr(3)), _
                               CStr(Rdr(4)), _
                               CStr(Rdr(5)))
                        TypVykazuList.Add(typVykazu)
                    End While
                End Using
            End Using
            Conn.Close()
        End Using
        Return TypVykazuList
    End Function

    ''' <summary>
    ''' Filters the full type list of the year down to FINOSS, SR, FINOSSX, NAR and ZAM, and then
    ''' always appends R67, UCT, FAP and FAV, whatever SeznamIco contains.
    ''' </summary>
    Public Shared Function DejSeznamTypuProJasu(ByVal Rok As Int16, ByVal DruhVykazu As TypVykazu.EDruhVykazu, Optional ByVal SeznamIco As String = "") As TypVykazuList
        'Returns List of vykazes to be displayed in Jasu module
        Dim typVykazuList As New TypVykazuList
        ' Calls DejSeznamTypu with all the optional additions turned off, so the <Všechny> and
        ' CASH_KAP placeholders and the PKZ variants never reach the filter.
        Dim seznamVsechTypu As TypVykazuList = DejSeznamTypu(Rok, DruhVykazu, SeznamIco, False, False, False)
        Dim zoznamPovolenychTypuVykazu() As Short = _
                    New Short() {TypVykazu.EOznaceniTypu.FINOSS, TypVykazu.EOznaceniTypu.SR, TypVykazu.EOznaceniTypu.FINOSSX, TypVykazu.EOznaceniTypu.NAR, TypVykazu.EOznaceniTypu.ZAM}
        Dim seznamPovolenychTypuVykazu As List(Of Short) = New List(Of Short)(zoznamPovolenychTypuVykazu)
        For Each typVykazu As TypVykazu In seznamVsechTypu
            ' InterniCislo and the allowed numbers are both Short, so Contains compares the values
            ' directly.
            If seznamPovolenychTypuVykazu.Contains(typVykazu.InterniCislo) Then
                typVykazuList.Add(typVykazu)
            End If
        Next
        '***********************************************************************
        'pripojeni reportovacich struktur
        typVykazuList.Add(New TypVykazu(Rok, TypVykazu.EOznaceniTypu.R67))
        ' Each of these entries costs a separate query through the TypVykazu(Rok, InterniCislo)
        ' constructor. If the year has no such row, the entry keeps default field values (zero and
        ' Nothing).
        typVykazuList.Add(New TypVykazu(Rok, TypVykazu.EOznaceniTypu.UCT))
        typVykazuList.Add(New TypVykazu(Rok, TypVykazu.EOznaceniTypu.FAP))
        typVykazuList.Add(New TypVykazu(Rok, TypVykazu.EOznaceniTypu.FAV))
        Return typVykazuList
    End Function

    Public Shared Function DejSeznamTypuPKZ(ByVal Rok As Int16) As TypVykazuList
        Dim TypVykazuList As New TypVykazuList
        Dim SqlSelect As String = "Select rok,interni_cislo_typu_vyk,zkratka_typu_vykazu,nazev_typu_vykazu,"
        SqlSelect = SqlSelect & "povinna_obdobi,obdobi_pro_vystup FROM uc_typ_vykazu"
        SqlSelect = SqlSelect & " WHERE rok=?"
        ' Limited to the two PKZ variants 810 and 811. The enum values are written into the SQL as
        ' integers.
        SqlSelect = SqlSelect & " And interni_cislo_typu_vyk In(" & CInt(TypVykazu.EOznaceniTypu.PKZ_Z) & ", " & CInt(TypVykazu.EOznaceniTypu.PKZ_V) & ")"
        SqlSelect = SqlSelect & " ORDER BY zkratka_typu_vykazu"
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using Comm As New OleDbCommand(SqlSelect, Conn)
                Comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                Using Rdr As OleDbDataReader = Comm.ExecuteReader()
                    While Rdr.Read
                        ' The reader values are passed as Object and converted implicitly to the
                        ' Int16 and String parameters of the constructor.
                        Dim typVykazu As New TypVykazu(Rdr(0), Rdr(1), Rdr(2), Rdr(3), Rdr(4), Rdr(5))
                        TypVykazuList.Add(typVykazu)
                    End While
                End Using
            End Using
            Conn.Close()
        End Using
        Return TypVykazuList
    End Function

    Public Shared Function DejSeznamRoku() As List(Of Int16)
        Dim RokList As New List(Of Int16)
        ' Years of zero or below are left out. DISTINCT with ORDER BY gives each year once, in
        ' ascending order.
        Dim SqlSelect As String = "Select DISTINCT rok FROM uc_typ_vykazu WHERE rok > 0 ORDER BY rok"

        ' Without a connection string nothing is queried, and the caller gets an empty list.
        If ConnectionKeeper.ConnString <> "" Then
            Using Conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
                If Conn IsNot Nothing Then
                    Conn.Open()
                    Using Comm As New OleDbCommand(SqlSelect, Conn)
                        Using Rdr As OleDbDataReader = Comm.ExecuteReader()
                            While Rdr.Read
                                RokList.Add(Rdr(0))
                            End While
                        End Using
                    End Using
                    Conn.Close()
                End If
            End Using
        End If
        Return RokList
    End Function

    ''' <summary>
    ''' Returns a comma-separated list of type numbers without a trailing comma, or an empty string
    ''' when no ICO matches a known kind of owner. Example: a single ICO with typ_org R, rizeni M
    ''' and odvetvi 11 that is not in uc_c_partneri_kon sets Pkp1345 and Pkp2. [80] then becomes
    ''' 801,803,804,805,802 inside the Výkaz group, giving
    ''' "40,60,…,15,16,801,803,804,805,802,86,87,88,89,90".
    ''' </summary>
    Private Shared Function DejSeznamSestavovanychTypuVykazu(ByVal Rok As Int16, _
             ByVal SeznamIco As String, _
             ByVal DruhVykazu As TypVykazu.EDruhVykazu) As String

        Dim SeznamTypuVykazuText As String = ""

        'seznam typu seznam vysledku vykaz
        Dim SeznamVysledkuVykaz As String = _
            "40,60,61,62,63,64, " &
            "661,662,663,664,665," & _
            "671,672,673,674," & _
            "15,16,[80],86,87,88,89,90,"
        'seznam typu seznam vysledku op.zaznam
        Dim SeznamVysledkuKap As String = _
            "20,45,47,48,60,61,62,63,64,117,118,119,120,121,122,46,50, " &
            "661,662,663,664,665," & _
            "671,672,673,674," & _
            "15,16,87,"
        'seznam typu seznam vysledku RNV
        Dim SeznamVysledkuRnv As String = _
            "60,61,62,63,64,49, " &
            "661,662,663,664,665," & _
            "672,673,674," & _
            "15,87,"
        'seznam typu seznam vysledku NRNV
        Dim SeznamVysledkuNrnv As String = _
            "60,61,62,63,64,69," & _
            "117,118,119,120,121,122,49,50,70,85, " &
            "661,662,663,664,665," & _
            "672,673,674," & _
            "15,87,"
        'seznam typu vykazu PPV, GAR, PAR
        Dim SeznamPpvGarPar As String = _
            "85,86,87,[80],"
        'seznam typu vykazu poskytnute pujcky
        Dim SeznamPtr As String = _
            "85,86,87,[80],"
        ' Quoted ICO list such as '123','456', built from the uc_majitel rows and handed to the
        ' partner lookup after its last comma is cut off.
        Dim SeznamVsechPkpPkz As String = _
            ""
        Dim PocetVsechPkpPkz As Int32 = 0
        Dim SeznamPkpPkzProIco As New List(Of TypVykazuPKPproIco)
        Dim PkpPkzOneIco, SeznamVsechPkpPkzProIco As TypVykazuPKPproIco
        Dim SeznamPkpPkzProIcoLine As String = ""
        Const RiziciOrganObecRada As Char = "R"
        Const RiziciOrganPodnikRada As Char = "P"
        Const RiziciOrganHlavickaRecord As Char = "H"
        Const KonsolidaceRecord As Char = "N"

        Dim JeRiziciOrganKrajRada As Boolean = False
        Dim JeRiziciOrganKrajZastupit As Boolean = False
        Dim JeRiziciOrganPartnerskyPodnikRada As Boolean = False
        Dim JeRiziciOrganPartnerskyPodnikZastupit As Boolean = False
        Dim JeRiziciOrganHlavickaRecord As Boolean = False
        Dim JeRiziciOrganKonsolidace As Boolean = False

        ' Vše and its aliases Vse and Vsechny match no Case and keep the groups declared above.
        ' Ucetni and vzUcetni equal Výkaz and take the first branch, which drops 117–122 from the
        ' Kap and Nrnv groups.
        Select Case DruhVykazu
            Case TypVykazu.EDruhVykazu.Výkaz
                SeznamVysledkuVykaz = "40,60,61,62,63,64, " &
                                       "661,662,663,664,665," & _
                                       "671,672,673,674," & _
                                       "15,16,[80],86,87,88,89,90,"
                SeznamVysledkuKap = "20,45,47,48,60,61,62,63,64,46,50, " &
                                       "661,662,663,664,665," & _
                                       "671,672,673,674," & _
                                       "15,16,87,"
                SeznamVysledkuRnv = "60,61,62,63,64,49, " &
                                       "661,662,663,664,665," & _
                                       "672,673,674," & _
                                       "15,87,"
                SeznamVysledkuNrnv = "60,61,62,63,64,69,49,50,70,85," & _
                                    "661,662,663,664,665," & _
                                    "672,673,674," & _
                                    "15,87,"
                SeznamPpvGarPar = "85,86,87,[80],"
                SeznamPtr = "85,86,87,[80],"
            ' For operative records the owner groups shrink to the 117–122 range or to 0, and none
            ' of these groups holds the [80] placeholder.
            Case TypVykazu.EDruhVykazu.OperativníZáznam
                SeznamVysledkuVykaz = "0,"
                SeznamVysledkuKap = "0117,118,119,120,121,122,"
                SeznamVysledkuRnv = "0,"
                SeznamVysledkuNrnv = "117,118,119,120,121,122,"
                SeznamPpvGarPar = "0,"
                SeznamPtr = "0,"
        End Select

        JeRiziciOrganKrajRada = False
        JeRiziciOrganKrajZastupit = False
        JeRiziciOrganPartnerskyPodnikRada = False
        JeRiziciOrganPartnerskyPodnikZastupit = False
        JeRiziciOrganHlavickaRecord = False
        JeRiziciOrganKonsolidace = False

        Dim IcoHodnoty As New List(Of Decimal)
        Dim IcoZnacky As New List(Of String)
        ' Accepts ICOs with or without single quotes around them. Empty items are skipped, and a
        ' non-numeric item makes Decimal.Parse throw FormatException.
        For Each Polozka As String In SeznamIco.Split(","c)
            Dim Hodnota As String = Polozka.Trim().Trim("'"c).Trim()
            If Hodnota.Length > 0 Then
                IcoHodnoty.Add(Decimal.Parse(Hodnota, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture))
                ' One ? marker per parsed ICO, so the IN list always has as many placeholders as
                ' parameters added below.
                IcoZnacky.Add("?")
            End If
        Next

        Dim SqlSelect = "Select  typ_org, rizeni, odvetvi, ico FROM uc_majitel WHERE "
        SqlSelect &= " ico In (" & String.Join(",", IcoZnacky.ToArray()) & ") And rok = ?"

        Using Conn As OleDbConnection = New OleDbConnection(ConnectionKeeper.ConnString)
            If Conn IsNot Nothing Then
                Conn.Open()
                Using Comm As OleDbCommand = New OleDbCommand(SqlSelect, Conn)
                    For i As Integer = 0 To IcoHodnoty.Count - 1
                        Comm.Parameters.Add(New OleDbParameter("ico" & i.ToString(), OleDbType.Decimal)).Value = IcoHodnoty(i)
                    Next
                    ' The year is added after all the ICO parameters because positional OleDb
                    ' binding must follow the order of the ? markers in the SQL.
                    Comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                    Using Rdr As OleDbDataReader = Comm.ExecuteReader()
                        Dim TypOrgan As String = ""
                        Dim ZpusobRizeni As String = ""
                        Dim OdvetviMajitele As Integer = 0
                        Dim pkpOrgICO As Decimal = 0
                        While Rdr.Read
                            TypOrgan = CStr(Rdr(0))
                            ZpusobRizeni = CStr(Rdr(1))
                            OdvetviMajitele = CInt(Rdr(2))
                            pkpOrgICO = CDec(Rdr(3))

                            ' Each row sets at most one flag, checked in this order. The flags add
                            ' up over all rows, so several ICOs can turn on several groups.
                            If TypOrgan = RiziciOrganObecRada And ZpusobRizeni = "M" Then
                                JeRiziciOrganKrajRada = True
                            ElseIf TypOrgan = RiziciOrganObecRada And ZpusobRizeni = "C" Then
                                JeRiziciOrganKrajZastupit = True
                            ElseIf TypOrgan = RiziciOrganPodnikRada And ZpusobRizeni = "C" Then
                                JeRiziciOrganPartnerskyPodnikZastupit = True
                            ElseIf TypOrgan = RiziciOrganPodnikRada And ZpusobRizeni = "M" Then
                                JeRiziciOrganPartnerskyPodnikRada = True
                            ElseIf TypOrgan = RiziciOrganHlavickaRecord Then
                                JeRiziciOrganHlavickaRecord = True
                            ElseIf TypOrgan = KonsolidaceRecord Then
                                JeRiziciOrganKonsolidace = True
                            End If
                            PkpPkzOneIco = New TypVykazuPKPproIco
                            PkpPkzOneIco.Ico = pkpOrgICO
                            ' By default every ICO gets parts 1, 3, 4 and 5. Part 2 is added only
                            ' for odvetvi 11, and part 6 comes only from the partner lookup.
                            PkpPkzOneIco.Pkp1345 = True
                            PkpPkzOneIco.Pkp2 = (OdvetviMajitele = 11)
                            PkpPkzOneIco.Pkp6 = False
                            SeznamPkpPkzProIco.Add(PkpPkzOneIco)
                            SeznamVsechPkpPkz &= "'" & pkpOrgICO.ToString & "',"
                            PocetVsechPkpPkz += 1
                        End While
                    End Using
                End Using
                Conn.Close()
            End If
        End Using

        ' The partner lookup runs only if uc_majitel returned at least one row, because an empty
        ' IN list would make invalid SQL.
        If Len(SeznamVsechPkpPkz) > 0 Then
            SeznamVsechPkpPkz = Mid(SeznamVsechPkpPkz, 1, Len(SeznamVsechPkpPkz) - 1)
            NastavSeznamSestavovanychTypuVykazuPKP(SeznamVsechPkpPkz, SeznamPkpPkzProIco, Rok)
        End If

        SeznamVsechPkpPkzProIco.Ico = 0
        SeznamVsechPkpPkzProIco.Pkp1345 = False
        SeznamVsechPkpPkzProIco.Pkp2 = False
        SeznamVsechPkpPkzProIco.Pkp6 = False
        ' Merges the flags of all ICOs with a logical OR: one ICO needing a part is enough to
        ' include it.
        For Each PkpPkzOneIco In SeznamPkpPkzProIco
            If PkpPkzOneIco.Pkp1345 Then SeznamVsechPkpPkzProIco.Pkp1345 = PkpPkzOneIco.Pkp1345
            If PkpPkzOneIco.Pkp2 Then SeznamVsechPkpPkzProIco.Pkp2 = PkpPkzOneIco.Pkp2
            If PkpPkzOneIco.Pkp6 Then SeznamVsechPkpPkzProIco.Pkp6 = PkpPkzOneIco.Pkp6
        Next

        If SeznamVsechPkpPkzProIco.Pkp1345 Then
            SeznamPkpPkzProIcoLine &= "801,803,804,805,"
        End If
        If SeznamVsechPkpPkzProIco.Pkp2 Then
            SeznamPkpPkzProIcoLine &= "802,"
        End If
        If SeznamVsechPkpPkzProIco.Pkp6 Then
            SeznamPkpPkzProIcoLine &= "806,"
        End If

        ' The groups overlap, so numbers such as 60 or 87 can appear more than once; duplicates
        ' inside an SQL IN list change nothing.
        If JeRiziciOrganKrajRada Then
            SeznamTypuVykazuText &= SeznamVysledkuVykaz
        End If

        If JeRiziciOrganKrajZastupit Then
            SeznamTypuVykazuText &= SeznamVysledkuKap
        End If

        If JeRiziciOrganPartnerskyPodnikZastupit Then
            SeznamTypuVykazuText &= SeznamVysledkuNrnv
        End If

        If JeRiziciOrganPartnerskyPodnikRada Then
            SeznamTypuVykazuText &= SeznamVysledkuRnv
        End If

        If JeRiziciOrganHlavickaRecord Then
            SeznamTypuVykazuText &= SeznamPpvGarPar
        End If

        If JeRiziciOrganKonsolidace Then
            SeznamTypuVykazuText &= SeznamPtr
        End If

        ' When no PKP flag is set the replacement is empty, so the placeholder just disappears
        ' from the list.
        SeznamTypuVykazuText = SeznamTypuVykazuText.Replace("[80],", SeznamPkpPkzProIcoLine)

        If SeznamTypuVykazuText.Length > 0 Then
            ' Every group ends with a comma, so exactly one trailing comma is cut off here.
            SeznamTypuVykazuText = Left(SeznamTypuVykazuText, SeznamTypuVykazuText.Length - 1)
        End If

        Return SeznamTypuVykazuText

    End Function

    ''' <summary>
    ''' PKP part flags for one ICO: Pkp1345 stands for 801, 803, 804 and 805, Pkp2 for 802, and Pkp6
    ''' for 806.
    ''' </summary>
    Private Structure TypVykazuPKPproIco
        Public Ico As Decimal
        Public Pkp1345 As Boolean
        Public Pkp2 As Boolean
        Public Pkp6 As Boolean
    End Structure

    ''' <summary>
    ''' SeznamPartner must be a non-empty list of quoted ICOs, because it is inserted directly into
    ''' the IN clause.
    ''' </summary>
    Private Shared Sub NastavSeznamSestavovanychTypuVykazuPKP(ByVal SeznamPartner As String, _
                                                              ByRef typVykazuPKPproIcoList As List(Of TypVykazuPKPproIco), _
                                                              ByVal Rok As Integer)
        Dim tmpTypVykazuPKPproIco As TypVykazuPKPproIco
        Dim idx As Int32 = 0
        Dim cmdText As String = _
            "SELECT id_partnera FROM uc_c_partneri_kon" & _
            " WHERE pkp_sestavuje=?" & _
            " AND RTRIM(LTRIM(pkp_casti))=?" & _
            " AND id_partnera IN(" & SeznamPartner & ")" & _
            " AND platnost_od<=?" & _
            " AND platnost_do>=?"
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using Comm As New OleDbCommand(cmdText, Conn)
                Comm.Parameters.Add(New OleDbParameter("pkp_sestavuje", OleDbType.VarChar)).Value = "X"
                Comm.Parameters.Add(New OleDbParameter("pkp_casti", OleDbType.VarChar)).Value = "VI."
                Dim platnostOd As Date = DateSerial(Rok, 1, 1)
                Dim platnostDo As Date = DateSerial(Rok, 12, 31)
                Comm.Parameters.Add(New OleDbParameter("platnost_od", OleDbType.Date)).Value = platnostOd
                Comm.Parameters.Add(New OleDbParameter("platnost_do", OleDbType.Date)).Value = platnostDo
                Using Rdr As OleDbDataReader = Comm.ExecuteReader()
                    Dim ICO_str As String = ""
                    Dim idIco As Decimal = Nothing
                    While Rdr.Read
                        ICO_str = CStr(Rdr(0))
                        idIco = CDec(Val(ICO_str))
                        ' Val reads the leading numeric part of id_partnera, so the match against
                        ' the Decimal ICO ignores any trailing text.
                        idx = typVykazuPKPproIcoList.FindIndex(Function(ByVal itemIco As TypVykazuPKPproIco) itemIco.Ico = idIco)
                        ' The list holds structures, so the item is copied, changed and written
                        ' back; changing the copy alone would leave the list unchanged.
                        tmpTypVykazuPKPproIco = typVykazuPKPproIcoList(idx)
                        tmpTypVykazuPKPproIco.Pkp1345 = CBool(False)
                        tmpTypVykazuPKPproIco.Pkp2 = CBool(False)
                        ' A matched partner drops parts 1 to 5 and gets only part 806.
                        tmpTypVykazuPKPproIco.Pkp6 = CBool(True)
                        typVykazuPKPproIcoList.Item(idx) = tmpTypVykazuPKPproIco
                    End While
                End Using
            End Using
            Conn.Close()
        End Using
    End Sub
End Class
