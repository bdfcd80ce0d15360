' Loads and holds one batch row from usp_davka, together with the ids linked to it in
' usp_davka_vykazy, and turns each linked id into a Zprava or an Obalka depending on the batch
' type. A batch can be built from values a caller has already read, and then both lists stay
' unloaded until SeznamZprav or SeznamObalek is first read. It can also be built from its id, and
' then the header and the matching list are read at once. For the two defined types only one list
' gets filled, and the counts never trigger a load.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

'------------------------------------------------------------------------------------
' Trida pro praci s davkami. Tj. nahravani, generovani davky XML apod.
'------------------------------------------------------------------------------------
'
Public Class Davka

#Region "Clenske promenne a typy"

    ''' <summary>
    ''' The underlying values are the defaults, 0 for SestaveniXML and 1 for OdeslaniXML, and these
    ''' numbers are written to and read from the typ column, so reordering or inserting members
    ''' would change how stored batches read back. Every alias equals one of these two, so code
    ''' cannot tell an alias from its base member.
    ''' </summary>
    Public Enum ETypDavky

        'Davky, ktere jsou tvoreny na zaklade vykazu z SESTAVENI XML
        SestaveniXML

        'Davky nahrane, nebo ve vyrobe
        OdeslaniXML

        ' The same values under the names the main program (058) uses.
        EXml = SestaveniXML
        Sestavene = SestaveniXML
        Zprava = SestaveniXML
        Sestaveni = SestaveniXML
        SestaveniOrp = SestaveniXML
        ExportXML = SestaveniXML
        EObalky = OdeslaniXML
        Zpracovani = OdeslaniXML
    End Enum

    ''' <summary>
    ''' Key of the usp_davka row; it stays 0 when the id constructor finds no matching row.
    ''' </summary>
    Private _Id As Integer
    Private _CasZahajeni As Date
    Private _CasDokonceni As Date
    Private _Uzivatel As String
    Private _Pocitac As String
    Private _TypDavky As ETypDavky
    ''' <summary>
    ''' Nothing means not loaded yet; the list getters and the counts both depend on that
    ''' distinction.
    ''' </summary>
    Private _SeznamZprav As List(Of Zprava)
    Private _SeznamObalek As List(Of Obalka)

#End Region

#Region "Konstruktory"
    ''' <summary>
    ''' Takes the header values as given without touching the database and leaves both lists Nothing
    ''' so they load lazily; DavkaList.DejSeznamDavek builds its results this way.
    ''' </summary>
    Public Sub New(ByVal Id As Integer, _
                   ByVal CasZahajeni As Date, _
                   ByVal CasDokonceni As Date, _
                   ByVal Uzivatel As String, _
                   ByVal Pocitac As String, _
                   ByVal TypDavky As ETypDavky)

        _Id = Id
        _CasZahajeni = CasZahajeni
        _CasDokonceni = CasDokonceni
        _Uzivatel = Uzivatel
        _Pocitac = Pocitac
        _TypDavky = TypDavky
    End Sub


    ''' <summary>
    ''' Reads the header for IdDavky and then all linked ids over one connection. If no row matches,
    ''' the header fields keep their defaults, so the type reads as SestaveniXML and any linked ids
    ''' become Zprava objects. A NULL in a date column makes CDate throw.
    ''' </summary>
    Public Sub New(ByVal IdDavky As Integer)

        'Kursor pro nacteni dat ze seznamu
        Const SQLCommand As String = _
           "SELECT  zahajeno, dokonceno, uzivatel, pocitac, typ " & _
           "FROM  usp_davka " & _
           " WHERE id_davka=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)

            Conn.Open()

            Using cmd As New OleDbCommand(SQLCommand, Conn)

                cmd.Parameters.Add(New OleDbParameter("id_davka", OleDbType.Integer)).Value = IdDavky

                Using Dr As OleDbDataReader = cmd.ExecuteReader()
                    Dim r As OleDbDataReader = Dr
                    While r.Read()
                        _Id = IdDavky
                        _CasZahajeni = CDate(r.Item(0))
                        _CasDokonceni = CDate(r.Item(1))
                        _Uzivatel = CStr(r.Item(2))
                        _Pocitac = CStr(r.Item(3))
                        _TypDavky = CType(CInt(r.Item(4)), ETypDavky)
                    End While
                End Using

                ' Both lists are created here even when nothing is linked, so later reads of
                ' SeznamZprav or SeznamObalek never query again and the counts reflect what was
                ' read.
                _SeznamZprav = New List(Of Zprava)
                _SeznamObalek = New List(Of Obalka)

                'Nacteni seznamu vykazu
                cmd.CommandText = "SELECT id_vykaz FROM usp_davka_vykazy WHERE id_davka=?"
                Using Dr As OleDbDataReader = cmd.ExecuteReader()
                    Dim r As OleDbDataReader = Dr
                    While r.Read()
                        ' Any type other than SestaveniXML and its aliases, including a stored
                        ' number outside the enum, sends the id to Obalka.
                        If _TypDavky = ETypDavky.SestaveniXML Then
                            _SeznamZprav.Add(New Zprava(CInt(r.Item(0))))
                        Else
                            _SeznamObalek.Add(New Obalka(CInt(r.Item(0))))
                        End If
                    End While
                End Using

            End Using

            Conn.Close()

        End Using
    End Sub

#End Region

#Region "Vlastnosti"

    Public ReadOnly Property Id() As Integer
        Get
            Return _Id
        End Get
    End Property

    Public ReadOnly Property CasZahajeni() As Date
        Get
            Return _CasZahajeni
        End Get
    End Property

    Public ReadOnly Property CasDokonceni() As Date
        Get
            Return _CasDokonceni
        End Get
    End Property

    Public ReadOnly Property Uzivatel() As String
        Get
            Return _Uzivatel
        End Get
    End Property

    Public ReadOnly Property Pocitac() As String
        Get
            Return _Pocitac
        End Get
    End Property

    Public ReadOnly Property TypDavky() As ETypDavky
        Get
            Return _TypDavky
        End Get
    End Property

    ''' <summary>
    ''' Loads on the first read and caches the result; the result is always a list, and it is empty
    ''' when the batch type belongs to the other list.
    ''' </summary>
    Public ReadOnly Property SeznamZprav() As List(Of Zprava)
        Get
            If _SeznamZprav Is Nothing Then
                _SeznamZprav = DejSeznamZprav()
            End If
            Return _SeznamZprav
        End Get
    End Property

    Public ReadOnly Property SeznamObalek() As List(Of Obalka)
        Get
            If _SeznamObalek Is Nothing Then
                _SeznamObalek = DejSeznamObalek()
            End If
            Return _SeznamObalek
        End Get
    End Property

    ''' <summary>
    ''' Looks only at the cached list, so for a batch built from values it gives 0 until SeznamZprav
    ''' has been read once, even if the database holds linked ids.
    ''' </summary>
    Public ReadOnly Property PocetZprav() As Integer
        Get
            If _SeznamZprav IsNot Nothing Then
                Return _SeznamZprav.Count
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property PocetObalek() As Integer
        Get
            If _SeznamObalek IsNot Nothing Then
                Return _SeznamObalek.Count
            Else
                Return 0
            End If
        End Get
    End Property

#End Region

#Region "Privatni metody"

    ''' <summary>
    ''' For OdeslaniXML it returns a fresh empty list. Otherwise it queries the link table and fills
    ''' _SeznamZprav directly, so the field is already set before the getter assigns the same list
    ''' again.
    ''' </summary>
    Private Function DejSeznamZprav() As List(Of Zprava)
        Dim ret As New List(Of Zprava)

        'Pokud se jedna o davku pro odeslani,
        'pak seznam agendovych vykazu je 
        If TypDavky = ETypDavky.OdeslaniXML Then Return ret

        Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As New OleDb.OleDbCommand("SELECT id_vykaz FROM usp_davka_vykazy WHERE id_davka=?", conn)

                'Parametry pro dotaze
                cmd.Parameters.Add(New OleDb.OleDbParameter("id_davka", OleDbType.Integer)).Value = Me.Id

                _SeznamZprav = New List(Of Zprava)
                Using dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                    Dim r As OleDbDataReader = dr
                    While r.Read
                        _SeznamZprav.Add(New Zprava(CInt(r.Item(0))))
                    End While
                End Using

            End Using

            conn.Close()
        End Using
        Return _SeznamZprav

    End Function
    ''' <summary>
    ''' Mirrors DejSeznamZprav with the test reversed: SestaveniXML, and every alias equal to it,
    ''' returns an empty list, and any other type loads Obalka objects from the same link table.
    ''' </summary>
    Private Function DejSeznamObalek() As List(Of Obalka)
        Dim ret As New List(Of Obalka)

        If TypDavky = ETypDavky.SestaveniXML Then Return ret

        Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()

            Using cmd As New OleDb.OleDbCommand("SELECT id_vykaz FROM usp_davka_vykazy WHERE id_davka=?", conn)

                'Parametry pro dotaze
                cmd.Parameters.Add(New OleDb.OleDbParameter("id_davka", OleDbType.Integer)).Value = Me.Id

                _SeznamObalek = New List(Of Obalka)
                Using dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                    Dim r As OleDbDataReader = dr
                    While r.Read
                        _SeznamObalek.Add(New Obalka(CInt(r.Item(0))))
                    End While
                End Using

            End Using

            conn.Close()
        End Using
        Return _SeznamObalek

    End Function

#End Region

End Class
