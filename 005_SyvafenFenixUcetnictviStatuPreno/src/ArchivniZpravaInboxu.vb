' Models archived inbox status messages and loads them from the database into bound lists.
' ArchivniZpravaInboxu holds one message together with its linked Zprava and exposes some of the
' Zprava's values as flat properties for binding; its shared DejSeznamDetailu reads the log lines
' of one message. ArchivniZpravaInboxuList is a sortable BindingList filled by
' DejSeznamArchivnichZpravInboxu. That method builds one query over status messages and, when the
' filters allow, appends request (zadanka) messages through UNION ALL.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports System.ComponentModel

Public Class ArchivniZpravaInboxu
    Public Enum ETypZpravyInboxu
        Všechny = 0
        INFO = 1
        CHYBA = 2
    End Enum

    Private _IdArchivniZpravaInboxu As Integer
    Private _ZpravaStavId As String
    Private _StavId As String
    Private _Nazev As String
    Private _Popis As String
    Private _Typ As String
    Private _RefIdPrenosu As String
    Private _DatumPrijeti As Date
    Private _Zprava As Zprava
    Private _TypDatoveZpravy As InboxZprava.EOznaceniTypuDatoveZpravy

    ''' <summary>
    ''' TypDatoveZpravy falls back to C101 when the caller omits it; the list loader always passes
    ''' the value read from the query.
    ''' </summary>
    Public Sub New(IdArchivniZpravaInboxu As Integer, ZpravaStavId As String, StavId As String, Nazev As String _
              , Popis As String, Typ As String, RefIdPrenosu As String, DatumPrijeti As Date, Zprava As Zprava, Optional TypDatoveZpravy As InboxZprava.EOznaceniTypuDatoveZpravy = InboxZprava.EOznaceniTypuDatoveZpravy.C101)

        Me._IdArchivniZpravaInboxu = IdArchivniZpravaInboxu
        Me._ZpravaStavId = ZpravaStavId
        Me._StavId = StavId
        Me._Nazev = Nazev
        Me._Popis = Popis
        Me._Typ = Typ
        Me._RefIdPrenosu = RefIdPrenosu
        Me._DatumPrijeti = DatumPrijeti
        Me._Zprava = Zprava
        Me._TypDatoveZpravy = TypDatoveZpravy

    End Sub

    Public ReadOnly Property IdArchivniZpravaInboxu As Integer
        Get
            Return Me._IdArchivniZpravaInboxu
        End Get
    End Property

    Public ReadOnly Property ZpravaStavId As String
        Get
            Return Me._ZpravaStavId
        End Get
    End Property

    Public ReadOnly Property StavId As String
        Get
            Return Me._StavId
        End Get
    End Property

    Public ReadOnly Property Nazev As String
        Get
            Return Me._Nazev
        End Get
    End Property

    Public ReadOnly Property Popis As String
        Get
            Return Me._Popis
        End Get
    End Property

    Public ReadOnly Property Typ As String
        Get
            Return Me._Typ
        End Get
    End Property

    ''' <summary>
    ''' Trimmed on every read while the stored value stays as given, so "ABC  " is returned as
    ''' "ABC".
    ''' </summary>
    Public ReadOnly Property RefIdPrenosu As String
        Get
            Return Trim(Me._RefIdPrenosu)
        End Get
    End Property

    Public ReadOnly Property DatumPrijeti As Date
        Get
            Return Me._DatumPrijeti
        End Get
    End Property

    Public ReadOnly Property Zprava As Zprava
        Get
            Return Me._Zprava
        End Get
    End Property

    Public ReadOnly Property ZpravaRok As Short
        Get
            Return Me._Zprava.Rok
        End Get
    End Property

    Public ReadOnly Property ZpravaObdobi As Short
        Get
            Return Me._Zprava.Obdobi
        End Get
    End Property

    ''' <summary>
    ''' Val parses the leading number of Ico and the format pads it to eight digits: "12345" becomes
    ''' "00012345", and a non-numeric Ico gives "00000000".
    ''' </summary>
    Public ReadOnly Property ZpravaIco As String
        Get
            Return Format(Val(Me._Zprava.Ico), "00000000")
        End Get
    End Property

    Public ReadOnly Property ZpravaTypVykazu As TypVykazu.EOznaceniTypu
        Get
            Return Me._Zprava.TypVykazu
        End Get
    End Property

    Public ReadOnly Property TypDatoveZpravy As InboxZprava.EOznaceniTypuDatoveZpravy
        Get
            Return Me._TypDatoveZpravy
        End Get
    End Property

    Public Class ArchivniZpravaInboxuDetail
        Private _Id As Integer
        Private _Cas As Date
        Private _Typ As String
        Private _Zaznam As String

        Public Sub New(Id As Integer, Cas As Date, Typ As String, Zaznam As String)

            Me._Id = Id
            Me._Cas = Cas
            Me._Typ = Typ
            Me._Zaznam = Zaznam

        End Sub

        Public ReadOnly Property Id As Integer
            Get
                Return Me._Id
            End Get
        End Property

        Public ReadOnly Property Čas As Date
            Get
                Return Me._Cas
            End Get
        End Property

        Public ReadOnly Property Typ As String
            Get
                Return Me._Typ
            End Get
        End Property

        Public ReadOnly Property Záznam As String
            Get
                Return Me._Zaznam
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns the log lines of one message in ascending detail-id order. An unknown id yields an
    ''' empty list, not Nothing.
    ''' </summary>
    Public Shared Function DejSeznamDetailu(IdArchivniZpravaInboxu As Integer) As List(Of ArchivniZpravaInboxuDetail)

        Dim seznam As New List(Of ArchivniZpravaInboxuDetail)
        Dim sql As String = "SELECT id_inbox_zprava_stav_detail,cas_zaznamu,typ_zaznamu,zaznam"
        sql &= "  FROM usp_inbox_zprava_stav_detail WHERE id_inbox_zprava_stav=?"
        sql &= " ORDER BY id_inbox_zprava_stav_detail"

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)

            Spojeni.Open()

            Using Prikaz As New OleDbCommand(sql, Spojeni)
                ' The parameter name has no effect: OleDb fills ? placeholders by position, so
                ' only their order matters.
                Prikaz.Parameters.Add(New OleDbParameter("id_inbox_zprava_stav_detail", OleDbType.Integer)).Value = IdArchivniZpravaInboxu
                Using rdr As OleDbDataReader = Prikaz.ExecuteReader
                    With rdr
                        While .Read
                            ' ToString turns a NULL type or text into an empty string. Id and time
                            ' are converted directly, so they must not be NULL.
                            seznam.Add(New ArchivniZpravaInboxuDetail(.Item(0), .Item(1), .Item(2).ToString, .Item(3).ToString))
                        End While
                    End With
                End Using
            End Using

            Spojeni.Close()

        End Using

        Return seznam

    End Function

End Class

''' <summary>
''' BindingList does not sort on its own, so the Core members below supply sorting to bound
''' controls.
''' </summary>
Public Class ArchivniZpravaInboxuList : Inherits BindingList(Of ArchivniZpravaInboxu)

    Private _Sorted As Boolean

    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Public Sub New()
        _Sorted = False
    End Sub

    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor,
                              direction As ListSortDirection)

        ' Items is the underlying IList. It is sorted in place only when it is a List(Of
        ' ArchivniZpravaInboxu); otherwise the list is left as it is and reported as unsorted.
        Dim items As List(Of ArchivniZpravaInboxu) = TryCast(Me.Items, List(Of ArchivniZpravaInboxu))

        If items IsNot Nothing Then

            _SortDirection = direction
            _SortProperty = prop

            Dim pc As New PropertyComparer(Of ArchivniZpravaInboxu)(prop, direction)
            items.Sort(pc)
            _Sorted = True

        Else

            _Sorted = False

        End If

        ' An in-place sort raises no per-item events, so a Reset notification makes bound controls
        ' reread the whole list.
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

    ''' <summary>
    ''' Only clears the flag; the items stay in their last sorted order, and the stored property and
    ''' direction are kept.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() _
      As ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() _
      As PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    ''' <summary>
    ''' Filters: the day range includes both dates, and each of these means no filter: Ico of zero
    ''' or less, InterniCisloTypu 0, and an empty StavTyp. VcetneNeidentifikovanych keeps inbox rows
    ''' whose envelope or message is not found.
    ''' </summary>
    Public Shared Function DejSeznamArchivnichZpravInboxu(OdData As Date, DoData As Date, Ico As Decimal, Optional InterniCisloTypu As Short = 0, Optional StavTyp As String = "", Optional VcetneNeidentifikovanych As Boolean = False) As ArchivniZpravaInboxuList
        Dim seznam As New ArchivniZpravaInboxuList

        Dim sql As String = "SELECT id_inbox_zprava_stav, zprava_stav_id, stav_id, stav_nazev, stav_popis, stav_typ, ref_id_prenosu, datum_vytvoreni, id_zprava, rok, obdobi, ico, typ_vykazu, xml_zprava, vytvoreno, vytvoril, vlozeno_do_obalky, typ_castky_vykazu, " &
            CStr(3101) & " AS typ_datove_zpravy" &
            " FROM usp_inbox_zprava_stav i "
        ' LEFT OUTER turns each inner JOIN into an outer one, so status rows with no matching
        ' usp_obalka or usp_zprava remain, with NULL in the message columns.
        If VcetneNeidentifikovanych Then
            sql &= " LEFT OUTER "
        End If
        sql &= " JOIN usp_obalka o ON (i.id_obalka = o.id_obalka)"
        If VcetneNeidentifikovanych Then
            sql &= " LEFT OUTER "
        End If
        sql &= " JOIN usp_zprava z ON (o.id_obalka = z.id_zprava)"

        sql &= " WHERE  datum_vytvoreni >= ? AND datum_vytvoreni < ?"
        If Ico > 0 Then
            sql &= " AND z.ico = ?"
        End If
        If StavTyp <> "" Then
            sql &= " AND i.stav_typ = ?"
        End If
        If InterniCisloTypu > 0 Then
            sql &= " AND z.typ_vykazu = ?"
        End If

        ' The request branch is added only when its fixed values can pass the filters. Its rows
        ' always carry typ_vykazu 810 and stav_typ 'INFO', so a filter on any other type or state
        ' would exclude them all anyway, and its own WHERE needs no type or state test.
        If InterniCisloTypu = 0 Or InterniCisloTypu = 810 Then
            If (StavTyp = "" Or UCase(StavTyp) = "INFO") Then

                ' Both SELECTs return the same 19 columns in the same order, because UNION ALL
                ' matches columns by position and the reader reads indexes 0 to 18. Columns the
                ' request table lacks are filled with NULL or a blank.
                sql &= " UNION ALL " &
                    "SELECT id_inbox_zprava_zadanka AS id_inbox_zprava_stav, zprava_zadanka_id AS zprava_stav_id, ' ' AS stav_id, zadanka_nazev AS stav_nazev, ' ' AS stav_popis," &
                    " 'INFO' AS stav_typ, ref_id_prenosu, datum_vytvoreni, i.id_zadanka AS id_zprava," &
                    "  NULL AS rok, NULL AS obdobi, ico, " & CStr(810) & " AS typ_vykazu, xml_zadanka AS xml_zprava, NULL AS" &
                    " vytvoreno, NULL AS vytvoril, NULL AS vlozeno_do_obalky, NULL AS typ_castky_vykazu, " &
                    CStr(3108) & " AS typ_datove_zpravy" &
                    " FROM usp_inbox_zprava_zadanka i LEFT OUTER JOIN usp_zadanka_pkz z ON (i.id_zadanka = z.id_zadanka)" &
                    " WHERE datum_vytvoreni >= ? AND datum_vytvoreni < ?"
                If Ico > 0 Then
                    sql &= " AND z.ico = ?"
                End If
            End If

        End If

        ' The ORDER BY applies to the whole union, so status and request messages are interleaved,
        ' newest first.
        sql &= " ORDER BY datum_vytvoreni DESC"

        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)

            Spojeni.Open()

            Using Prikaz As New OleDbCommand(sql, Spojeni)
                ' Parameters are added in the exact order of the ? marks: from and to, then ico,
                ' state and type when used, then the request branch's own from, to and ico.
                Prikaz.Parameters.Add(New OleDbParameter("datum_vytvoreni_od", OleDbType.Date)).Value = OdData.Date
                ' The upper bound is midnight after DoData and is exclusive, so the whole last day
                ' is included. For example, OdData at 14:30 on day 5 and DoData on day 7 give day
                ' 5 00:00 up to, but not including, day 8 00:00.
                Prikaz.Parameters.Add(New OleDbParameter("datum_vytvoreni_do", OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DoData.Date)
                If Ico > 0 Then
                    Prikaz.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                End If
                If StavTyp <> "" Then
                    ' The state is upper-cased before binding, matching the UCase test that
                    ' decides whether the request branch is added.
                    Prikaz.Parameters.Add(New OleDbParameter("stav_typ", OleDbType.VarChar)).Value = UCase(StavTyp)
                End If
                If InterniCisloTypu > 0 Then
                    Prikaz.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = InterniCisloTypu
                End If
                If InterniCisloTypu = 0 Or InterniCisloTypu = 810 Then
                    If (StavTyp = "" Or UCase(StavTyp) = "INFO") Then
                        Prikaz.Parameters.Add(New OleDbParameter("datum_vytvoreni_od2", OleDbType.Date)).Value = OdData.Date
                        Prikaz.Parameters.Add(New OleDbParameter("datum_vytvoreni_do2", OleDbType.Date)).Value = DateAdd(DateInterval.Day, 1, DoData.Date)
                        If Ico > 0 Then
                            Prikaz.Parameters.Add(New OleDbParameter("ico2", OleDbType.Decimal)).Value = Ico
                        End If
                    End If
                End If

                Using rdr As OleDbDataReader = Prikaz.ExecuteReader
                    With rdr
                        While .Read
                            ' Columns 0 and 7 are converted directly, so they must not be NULL.
                            ' Columns 8 to 18 go through the SpojeniDb helpers, because columns
                            ' such as rok and obdobi are NULL in request rows and unmatched rows.
                            ' A NULL typ_castky_vykazu becomes Nezjištěno.
                            seznam.Add(New ArchivniZpravaInboxu(.Item(0), .Item(1).ToString, .Item(2).ToString, .Item(3).ToString, .Item(4).ToString, .Item(5).ToString, .Item(6).ToString, .Item(7), New Zprava(SpojeniDb.GetIntFromReader(.Item(8)), CShort(SpojeniDb.GetIntFromReader(.Item(9))), CShort(SpojeniDb.GetIntFromReader(.Item(10))),
                                                                                                  SpojeniDb.GetStringFromReader(.Item(11)), CType(SpojeniDb.GetIntFromReader(.Item(12)), TypVykazu.EOznaceniTypu), SpojeniDb.GetStringFromReader(.Item(13)), SpojeniDb.GetDateFromReader(.Item(14)),
                                                                                                  SpojeniDb.GetStringFromReader(.Item(15)), SpojeniDb.GetDateFromReader(.Item(16)), CType(IIf(.Item(17) Is DBNull.Value, Zprava.ETypCastkyVykazu.Nezjištěno, .Item(17)), Zprava.ETypCastkyVykazu)), CType(SpojeniDb.GetIntFromReader(.Item(18)), InboxZprava.EOznaceniTypuDatoveZpravy)))
                        End While
                    End With
                End Using

            End Using

            Spojeni.Close()

        End Using

        Return seznam
    End Function

End Class
