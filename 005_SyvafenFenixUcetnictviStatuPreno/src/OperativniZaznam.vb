' Loads one operative record header from uc_oper_zaznam_hlavicka together with its three kinds of
' indicator rows, and records or lists the actions logged against it in
' uc_oper_zaznam_hlavicka_akce. Constructing OperativniZaznam by id fills everything over one
' connection, while the multi-argument constructor sets only header fields and leaves the
' indicator lists empty. OperativniZaznamList is a sortable BindingList whose shared query builds
' such header-only records. All database access uses OleDb with the connection string from
' ConnectionKeeper and positional ? parameters.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.ConnectionKeeper

Public Class OperativniZaznam

    ''' <summary>
    ''' These values are read straight from the cislo_oper_zaznam column and also compared against
    ''' it in filters, so they must match the numbers stored there.
    ''' </summary>
    Public Enum ETypOperativnihoZaznamu
        Pohledavky = 117
        Zavazky = 118
        PohledavkyPodminene = 119
        ZavazkyPodminene = 120
        PenezniProstredky = 121
        MajetekDisponibilni = 122
    End Enum

#Region " Properties "

    Private _ID As Int32
    Private _Rok As Int16
    Private _Obdobi As Int16
    Private _Ico As String
    Private _InterniCisloTypu As ETypOperativnihoZaznamu
    Private _DatumOd As DateTime
    Private _DatumDo As DateTime
    Private _LoginSestaveni As String
    Private _CasSestaveni As DateTime
    Private _PocetUkazatelu As Int32
    Private _IdXmlZprava As Int32

    Private _AkceVykazuList As List(Of AkceVykazu)

    Public ReadOnly Property ID() As Int32
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property Rok() As Int16
        Get
            Return _Rok
        End Get
    End Property
    Public ReadOnly Property Obdobi() As Int16
        Get
            Return _Obdobi
        End Get
    End Property
    Public ReadOnly Property Ico() As String
        Get
            ' Normalizes to eight digits: Val takes the leading number of the stored text, so
            ' "12345" gives "00012345", and text with no leading digit gives "00000000".
            Return Format(Val(_Ico), "00000000")
        End Get
    End Property
    Public ReadOnly Property InterniCisloTypu() As ETypOperativnihoZaznamu
        Get
            Return _InterniCisloTypu
        End Get
    End Property
    Public ReadOnly Property DatumOd() As DateTime
        Get
            Return _DatumOd
        End Get
    End Property
    Public ReadOnly Property DatumDo() As DateTime
        Get
            Return _DatumDo
        End Get
    End Property
    Public ReadOnly Property LoginSestaveni() As String
        Get
            Return _LoginSestaveni
        End Get
    End Property
    Public ReadOnly Property CasSestaveni() As DateTime
        Get
            Return _CasSestaveni
        End Get
    End Property
    Public ReadOnly Property PocetUkazatelu() As Int32
        Get
            Return _PocetUkazatelu
        End Get
    End Property
    Public ReadOnly Property IdXmlZprava() As Int32
        Get
            Return _IdXmlZprava
        End Get
    End Property

    ''' <summary>
    ''' The class never assigns _AkceVykazuList, so each read runs DejAkceVykazu afresh and returns
    ''' a new list built from the database.
    ''' </summary>
    Public ReadOnly Property AkceVykazuList() As List(Of AkceVykazu)
        Get
            If _AkceVykazuList Is Nothing Then
                Return DejAkceVykazu()
            Else
                Return _AkceVykazuList
            End If
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Loads the header and all indicator lists in one pass; if no header row matches Id, the
    ''' header fields keep their defaults and ID stays 0.
    ''' </summary>
    Public Sub New(ByVal Id As Int32)
        NaplnDleID(Id)
    End Sub

    ''' <summary>
    ''' Builds a header-only record, as the list query does; UkazatelePoh, UkazateleBan and
    ''' UkazateleMaj stay empty because nothing loads them here.
    ''' </summary>
    Public Sub New(ByVal ID As Int32, ByVal Rok As Int16, ByVal Obdobi As Int16, ByVal Ico As String, _
                ByVal InterniCisloTypu As ETypOperativnihoZaznamu, _
                ByVal DatumOd As DateTime, ByVal DatumDo As DateTime, ByVal CasSestaveni As DateTime, _
                ByVal LoginSestaveni As String, ByVal PocetUkazatelu As Int32, ByVal IdXmlZprava As Int32)
        _ID = ID
        _Rok = Rok
        _Obdobi = Obdobi
        _Ico = Ico
        _InterniCisloTypu = InterniCisloTypu
        _DatumOd = DatumOd
        _DatumDo = DatumDo
        _LoginSestaveni = LoginSestaveni
        _CasSestaveni = CasSestaveni
        _PocetUkazatelu = PocetUkazatelu
        _IdXmlZprava = IdXmlZprava


    End Sub

    ''' <summary>
    ''' Runs four reads on one open connection: the header first, then the _poh, _ban and _maj
    ''' indicator tables, appending to the lists created by the field initializers.
    ''' </summary>
    Private Sub NaplnDleID(ByVal IdOperZaznamu As Int32)
        Dim sqlText As String = _
        "SELECT id_oper_zaznam, rok, obdobi, ico, cislo_oper_zaznam, datum_od, datum_do," & _
        " okamzik_sestaveni,login_sestaveni,pocet_ukazatelu,id_xml_zprava" & _
        " FROM  uc_oper_zaznam_hlavicka  WHERE id_oper_zaznam=?"

        Using connection As New OleDbConnection(ConnString)
            connection.Open()
            Using cmd As OleDbCommand = New OleDbCommand(sqlText, connection)
                ' OleDb binds ? markers by position, not by name; this single parameter stays on
                ' the command and serves all three later queries, each of which has exactly one ?.
                cmd.Parameters.Add(New OleDbParameter("id_oper_zaznam", OleDbType.Integer)).Value = IdOperZaznamu
                Using myReader As OleDbDataReader = cmd.ExecuteReader()
                    With myReader
                        ' If several rows matched, the last one would win; if none match, the loop
                        ' body never runs.
                        While .Read()
                            _ID = CInt(.Item(0))
                            _Rok = CShort(.Item(1))
                            _Obdobi = CShort(.Item(2))
                            _Ico = CStr(.Item(3))
                            ' The integer is assigned to the enum directly, so a number not listed
                            ' in ETypOperativnihoZaznamu is kept unchanged.
                            _InterniCisloTypu = CInt(.Item(4))
                            ' A stored date equal to 1 January 1990 becomes Nothing, which for
                            ' DateTime is DateTime.MinValue; any other value is taken as read.
                            _DatumOd = IIf(.Item(5) = #1/1/1990#, Nothing, .Item(5))
                            _DatumDo = IIf(.Item(6) = #1/1/1990#, Nothing, .Item(6))
                            _CasSestaveni = IIf(.Item(7) = #1/1/1990#, Nothing, .Item(7))
                            _LoginSestaveni = CStr(.Item(8))
                            _PocetUkazatelu = CInt(.Item(9))
                            _IdXmlZprava = CInt(.Item(10))
                        End While
                    End With
                End Using

                ' Changing CommandText keeps the Parameters collection, so the id bound above
                ' applies to this query as well.
                cmd.CommandText = "SELECT id_oper_zaznam_poh,id_oper_zaznam,su,ico_partner,datum_splatnosti,cinnost,volny_text,castka_kc," _
                 + "castka_kc2,titul_vecny,titul_porizeni FROM uc_oper_zaznam_ukazatele_poh WHERE id_oper_zaznam=?"

                Using myReader As OleDbDataReader = cmd.ExecuteReader()
                    With myReader
                        While .Read()
                            ' Column order in the SELECT must match the argument order of
                            ' UkazatelOzPoh; a DBNull in any of these columns makes its cast
                            ' throw.
                            _UkazatelePoh.Add(New UkazatelOzPoh( _
                                        CInt(.Item(0)), CInt(.Item(1)), CShort(.Item(2)), CDec(.Item(3)), CDate(.Item(4)), _
                                        CStr(.Item(5)), CStr(.Item(6)), CDec(.Item(7)), CDec(.Item(8)), CStr(.Item(9)), CStr(.Item(10)) _
                                        ))
                        End While
                    End With
                End Using

                cmd.CommandText = "SELECT id_oper_zaznam_ban,id_oper_zaznam,su,popis_text,bankovni_ucet,kod_banky,pocatecni_stav," _
                                + "obrat_md,obrat_dal,konecny_stav,mena_kod, konecny_stav_cm, datum_ukonceni " _
                                + " FROM uc_oper_zaznam_ukazatele_ban WHERE id_oper_zaznam=?"

                Using myReader As OleDbDataReader = cmd.ExecuteReader()
                    With myReader
                        While .Read()
                            ' Only datum_ukonceni is checked for DBNull and passed as Nothing in
                            ' that case; every other column is cast directly.
                            _UkazateleBan.Add(New UkazatelOzBan( _
                                        CInt(.Item(0)), CInt(.Item(1)), CShort(.Item(2)), CStr(.Item(3)), CStr(.Item(4)), CStr(.Item(5)), _
                                        CDec(.Item(6)), CDec(.Item(7)), CDec(.Item(8)), CDec(.Item(9)), CStr(.Item(10)), CDec(.Item(11)), _
                                        IIf(.Item(12) Is System.DBNull.Value, Nothing, .Item(12)) _
                                        ))
                        End While
                    End With
                End Using

                cmd.CommandText = "SELECT id_oper_zaznam_maj,id_oper_zaznam,su,analyticka_hladina,castka_kc,castka_mena,mena_kod," _
                    + "termin_likvidity,popis_text,rezerva_text FROM uc_oper_zaznam_ukazatele_maj WHERE id_oper_zaznam=?"

                Using myReader As OleDbDataReader = cmd.ExecuteReader()
                    With myReader
                        While .Read()
                            _UkazateleMaj.Add(New UkazatelOzMaj( _
                                        CInt(.Item(0)), CInt(.Item(1)), CShort(.Item(2)), CStr(.Item(3)), _
                                        CDec(.Item(4)), CDec(.Item(5)), CStr(.Item(6)), CDate(.Item(7)), CStr(.Item(8)), CStr(.Item(9)) _
                                        ))
                        End While
                    End With
                End Using

            End Using
            connection.Close()
        End Using
    End Sub

#Region " Akce vykazu "

    ''' <summary>
    ''' Reads every action row for this record's ID and wraps each in an AkceVykazu with its type,
    ''' time and login; with no rows the result is an empty list, not Nothing.
    ''' </summary>
    Private Function DejAkceVykazu() As List(Of AkceVykazu)

        Dim lst As New List(Of AkceVykazu)

        Dim sqlText As String = _
        "SELECT typ_akce, okamzik_akce, login_akce" & _
        " FROM  uc_oper_zaznam_hlavicka_akce  WHERE id_oper_zaznam=?"
        Using connection As New OleDbConnection(ConnString)
            connection.Open()
            Using cmd As OleDbCommand = New OleDbCommand(sqlText, connection)
                cmd.Parameters.Add(New OleDbParameter("id_oper_zaznam", OleDbType.Integer)).Value = ID
                Using myReader As OleDbDataReader = cmd.ExecuteReader()
                    With myReader
                        While .Read()
                            lst.Add(New AkceVykazu(ID, CInt(.Item(0)), CDate(.Item(1)), CStr(.Item(2))))
                        End While
                    End With
                End Using
            End Using
            connection.Close()
        End Using
        Return lst
    End Function

    ''' <summary>
    ''' Replaces rather than duplicates: first deletes any existing row of this action type for the
    ''' record, then inserts a new one stamped with the current time and the signed-in user's login.
    ''' </summary>
    Public Sub PridejAkciOperativnihoZaznamu(ByVal TypAkce As AkceVykazu.EAkceVykazu)
        Dim sqlText As String = _
        "DELETE uc_oper_zaznam_hlavicka_akce WHERE id_oper_zaznam=? AND typ_akce=?"

        Using connection As New OleDbConnection(ConnString)
            connection.Open()
            Using cmd As New OleDbCommand(sqlText, connection)
                cmd.Parameters.Add(New OleDbParameter("id_oper_zaznam", OleDbType.Integer)).Value = ID
                cmd.Parameters.Add(New OleDbParameter("typ_akce", OleDbType.SmallInt)).Value = TypAkce
                cmd.ExecuteNonQuery()

                cmd.CommandText = "INSERT INTO uc_oper_zaznam_hlavicka_akce " _
                + "(id_oper_zaznam,typ_akce,okamzik_akce,login_akce) " _
                + "VALUES (?, ?, ?, ?)"

                ' The two new parameters are appended after id_oper_zaznam and typ_akce, so the
                ' INSERT's four ? markers bind as id, type, time, login; the DELETE above ran with
                ' only the first two.
                cmd.Parameters.Add(New OleDbParameter("okamzik_akce", OleDbType.Date)).Value = Now
                cmd.Parameters.Add(New OleDbParameter("login_akce", OleDbType.VarChar)).Value = PrihlasenaOsobaUSP.UzivatelFx.Login

                cmd.ExecuteNonQuery()
            End Using
            connection.Close()
        End Using
    End Sub

#End Region

#Region " Ukazatele "

    ''' <summary>
    ''' Field initializers run before any constructor body, so these lists already exist when
    ''' NaplnDleID adds to them.
    ''' </summary>
    Private _UkazatelePoh As New List(Of UkazatelOzPoh)
    Private _UkazateleBan As New List(Of UkazatelOzBan)
    Private _UkazateleMaj As New List(Of UkazatelOzMaj)

    ''' <summary>
    ''' Returns the live list, so changes made by callers alter this record's in-memory data;
    ''' nothing in the class writes them back.
    ''' </summary>
    Public ReadOnly Property UkazatelePoh() As List(Of UkazatelOzPoh)
        Get
            Return _UkazatelePoh
        End Get
    End Property

    Public ReadOnly Property UkazateleBan() As List(Of UkazatelOzBan)
        Get
            Return _UkazateleBan
        End Get
    End Property

    Public ReadOnly Property UkazateleMaj() As List(Of UkazatelOzMaj)
        Get
            Return _UkazateleMaj
        End Get
    End Property

#End Region


End Class

#Region " Kolekce "

''' <summary>
''' Binding list for OperativniZaznam that supports sorting on any property through PropertyComparer
''' and remembers the last sort property and direction.
''' </summary>
Public Class OperativniZaznamList
    Inherits Global.System.ComponentModel.BindingList(Of OperativniZaznam)

    Dim _Sorted As Boolean = False
    Dim _SortDirection As Global.System.ComponentModel.ListSortDirection
    Dim _SortProperty As Global.System.ComponentModel.PropertyDescriptor

    Public Sub New()
    End Sub

    Protected Overrides Sub ApplySortCore(ByVal prop As Global.System.ComponentModel.PropertyDescriptor, ByVal direction As Global.System.ComponentModel.ListSortDirection)
        ' Items is the BindingList's inner list; with the parameterless constructor it is a
        ' List(Of T), so the cast succeeds and the list is sorted in place.
        Dim itemsList As List(Of OperativniZaznam) = TryCast(Me.Items, List(Of OperativniZaznam))

        If Not itemsList Is Nothing Then

            _SortDirection = direction
            _SortProperty = prop

            Dim comparer As New PropertyComparer(Of OperativniZaznam)(prop, direction)
            itemsList.Sort(comparer)

            _Sorted = True
        Else

            _Sorted = False

        End If

        ' Raised in both branches so bound views redraw the whole list; -1 means no single item is
        ' meant.
        OnListChanged(New Global.System.ComponentModel.ListChangedEventArgs(Global.System.ComponentModel.ListChangedType.Reset, -1))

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
    ''' Only clears the flag; the items keep their sorted order.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As Global.System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As Global.System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

#Region " Filtracni metody "

    ''' <summary>
    ''' Returns header-only records for the given year and period that have an action of type 1 and
    ''' id_xml_zprava of 0, oldest okamzik_sestaveni first. SeznamTypuVykazu and SeznamIco are
    ''' comma-separated lists inserted into IN clauses after OcistiSeznam; an empty string skips
    ''' that filter.
    ''' </summary>
    Public Shared Function DejSeznamPripravenychKeKonverziDoXml(ByVal Rok As Int16, ByVal Obdobi As Int16, ByVal SeznamTypuVykazu As String, ByVal SeznamIco As String) As OperativniZaznamList

        Dim lst As New OperativniZaznamList

        Dim sqlText As String = _
        "SELECT h.id_oper_zaznam, rok, obdobi, ico, cislo_oper_zaznam, datum_od, datum_do," & _
        " okamzik_sestaveni,login_sestaveni,pocet_ukazatelu,id_xml_zprava" & _
        " FROM  uc_oper_zaznam_hlavicka h JOIN uc_oper_zaznam_hlavicka_akce a ON (h.id_oper_zaznam=a.id_oper_zaznam)"
        ' The action type is a literal in the text, while year and period are bound below as
        ' positional parameters, so they must be added in the order rok, obdobi.
        sqlText += " WHERE typ_akce = " & CStr(1)
        sqlText += " AND rok=? AND obdobi=? "

        ' Example: SeznamTypuVykazu "117, 119" appends " AND cislo_oper_zaznam IN (117, 119)".
        If Len(SeznamTypuVykazu) > 0 Then sqlText += " AND cislo_oper_zaznam IN (" & OcistiSeznam(SeznamTypuVykazu) & ")"
        If Len(SeznamIco) > 0 Then sqlText += " AND ico IN (" & OcistiSeznam(SeznamIco) & ")"

        sqlText += " AND id_xml_zprava = 0"
        sqlText += " ORDER BY okamzik_sestaveni"


        Using connection As New OleDbConnection(ConnString)
            connection.Open()
            Using cmd As OleDbCommand = New OleDbCommand(sqlText, connection)
                cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                cmd.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                Using myReader As OleDbDataReader = cmd.ExecuteReader()
                    With myReader
                        While .Read()
                            ' The join yields one row per matching action row, so a header with
                            ' two type-1 action rows would be listed twice; rows written through
                            ' PridejAkciOperativnihoZaznamu keep one per type.
                            lst.Add(New OperativniZaznam( _
                                    CInt(.Item(0)), _
                                    CShort(.Item(1)), _
                                    CShort(.Item(2).ToString), _
                                    CStr(.Item(3)), _
                                    CInt(.Item(4)), _
                                    IIf(.Item(5) = #1/1/1990#, Nothing, .Item(5)), _
                                    IIf(.Item(6) = #1/1/1990#, Nothing, .Item(6)), _
                                    IIf(.Item(7) = #1/1/1990#, Nothing, .Item(7)), _
                                    CStr(.Item(8)), _
                                    CInt(.Item(9)), _
                                    CInt(.Item(10))
                                    ))
                        End While
                    End With
                End Using
            End Using
            connection.Close()
        End Using

        Return lst
    End Function

    ' Ponecha v seznamu jen cislice, carky, mezery a apostrofy
    Private Shared Function OcistiSeznam(ByVal Seznam As String) As String
        ' Example: "117,119;x" becomes "117,119", and "'12345678'" passes whole because
        ' apostrophes are kept.
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In Seznam
            If (c >= "0"c AndAlso c <= "9"c) OrElse c = ","c OrElse c = " "c OrElse c = "'"c Then sb.Append(c)
        Next
        Return sb.ToString
    End Function

#End Region

End Class


#End Region
