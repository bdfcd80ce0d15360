' Wraps an inbox message received in one of three schema versions (Inbox50, Inbox52, Inbox54) into
' one flat, read-only object. It also provides a bindable list of these messages that can be
' sorted by any property. Each constructor copies the same fields from its version's message, so
' the rest of the program sees one shape whatever the version. After construction, JeUlozena and
' NactiStavId look the message ID up in usp_inbox_zprava_stav, and NactiStavId fills StavId, the
' only writable property. InboxZpravaList sorts its backing list in place and signals a reset so
' bound controls redraw.
Imports System.ComponentModel
Imports Syvafen.Fenix.SpolecneKlient

Public Class InboxZprava
    Enum EOznaceniTypuDatoveZpravy
        C101 = 3101
        C102 = 3102
        C103 = 3103
        C108 = 3108
        ' Message types the main program (058) compares by name.
        ADIS_002 = 2
        NV_003 = 3
        Zadanka_PKZ_Tvur_004 = 4
    End Enum

#Region "Contructor"


    ''' <summary>
    ''' The three constructors differ only in the namespace of the casts, so a change to the field
    ''' mapping must be repeated in all of them. Each element is cast to its wrapper type and its
    ''' Value is taken; RefIdPrenosu is the only element treated as optional.
    ''' </summary>
    Public Sub New(ZpravaType As Csuis.Inbox50.ZpravaType)
        With ZpravaType
            _DatumVytvoreni = .ZpravaDatumVytvoreni.Value
            _IC = CType(.IC, Csuis.Inbox50.IdentifikatorType).Value
            _IdZprava = CType(.ZpravaId, Csuis.Inbox50.IdentifikatorType).Value
            _Nazev = CType(.ZpravaNazev, Csuis.Inbox50.TextType).Value

            ' A missing transfer reference becomes an empty string rather than Nothing, so callers
            ' can compare RefIdPrenosu without a null check.
            If .RefIdPrenosu Is Nothing Then
                _RefIdPrenosu = String.Empty
            Else
                _RefIdPrenosu = CType(.RefIdPrenosu, Csuis.Inbox50.IdentifikatorType).Value
            End If
            ' Status holds display text, not the raw code: "N" becomes "Nová", and any other code,
            ' including an unexpected one, becomes "Přečt.".
            _Status = IIf(CType(.ZpravaStatus, Csuis.Inbox50.IdentifikatorType).Value = "N", "Nová", "Přečt.")
            _TypDatoveZpravy = CType(.TypDatoveZpravy, Csuis.Inbox50.KodType).Value
            _DatumPublikace = .ZpravaDatumPublikace.Value
        End With
    End Sub
    Public Sub New(ZpravaType As Csuis.Inbox52.ZpravaType)
        With ZpravaType
            _DatumVytvoreni = .ZpravaDatumVytvoreni.Value
            _IC = CType(.IC, Csuis.Inbox52.IdentifikatorType).Value
            _IdZprava = CType(.ZpravaId, Csuis.Inbox52.IdentifikatorType).Value
            _Nazev = CType(.ZpravaNazev, Csuis.Inbox52.TextType).Value

            If .RefIdPrenosu Is Nothing Then
                _RefIdPrenosu = String.Empty
            Else
                _RefIdPrenosu = CType(.RefIdPrenosu, Csuis.Inbox52.IdentifikatorType).Value
            End If
            _Status = IIf(CType(.ZpravaStatus, Csuis.Inbox52.IdentifikatorType).Value = "N", "Nová", "Přečt.")
            _TypDatoveZpravy = CType(.TypDatoveZpravy, Csuis.Inbox52.KodType).Value
            _DatumPublikace = .ZpravaDatumPublikace.Value
        End With
    End Sub
    Public Sub New(ZpravaType As Csuis.Inbox54.ZpravaType)
        With ZpravaType
            _DatumVytvoreni = .ZpravaDatumVytvoreni.Value
            _IC = CType(.IC, Csuis.Inbox54.IdentifikatorType).Value
            _IdZprava = CType(.ZpravaId, Csuis.Inbox54.IdentifikatorType).Value
            _Nazev = CType(.ZpravaNazev, Csuis.Inbox54.TextType).Value

            If .RefIdPrenosu Is Nothing Then
                _RefIdPrenosu = String.Empty
            Else
                _RefIdPrenosu = CType(.RefIdPrenosu, Csuis.Inbox54.IdentifikatorType).Value
            End If
            _Status = IIf(CType(.ZpravaStatus, Csuis.Inbox54.IdentifikatorType).Value = "N", "Nová", "Přečt.")
            _TypDatoveZpravy = CType(.TypDatoveZpravy, Csuis.Inbox54.KodType).Value
            _DatumPublikace = .ZpravaDatumPublikace.Value
        End With
    End Sub

#End Region


#Region "Properties"

    Private _IdZprava As String
    Public ReadOnly Property IdZprava() As String
        Get
            Return Me._IdZprava
        End Get
    End Property

    Private _RefIdPrenosu As String
    Public ReadOnly Property RefIdPrenosu() As String
        Get
            Return Me._RefIdPrenosu
        End Get
    End Property

    Private _IC As String
    Public ReadOnly Property IC() As String
        Get
            Return Me._IC
        End Get
    End Property

    Private _DatumVytvoreni As Date
    Public ReadOnly Property DatumVytvoreni() As Date
        Get
            Return Me._DatumVytvoreni
        End Get
    End Property

    Private _DatumPublikace As Date
    Public ReadOnly Property DatumPublikace() As Date
        Get
            Return Me._DatumPublikace
        End Get
    End Property

    Private _Status As String
    Public ReadOnly Property Status() As String
        Get
            Return Me._Status
        End Get
    End Property

    Private _TypDatoveZpravy As String
    Public ReadOnly Property TypDatoveZpravy() As String
        Get
            Return Me._TypDatoveZpravy
        End Get
    End Property

    Private _Nazev As String
    Public ReadOnly Property Nazev() As String
        Get
            Return Me._Nazev
        End Get
    End Property

    ''' <summary>
    ''' No constructor sets StavId; it stays Nothing until NactiStavId finds a row or a caller
    ''' assigns it.
    ''' </summary>
    Private _StavId As String
    Public Property StavId() As String
        Get
            Return Me._StavId
        End Get
        Set(ByVal value As String)
            Me._StavId = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Reports whether the message already has a row in usp_inbox_zprava_stav, matching
    ''' zprava_stav_id against IdZprava. ExecuteScalar returns the first column of the first
    ''' matching row, and the result is True when that id is greater than zero. Each call opens its
    ''' own connection.
    ''' </summary>
    Public Function JeUlozena() As Boolean
        Dim vysledek As Boolean = True

        Dim sql As String = "SELECT id_inbox_zprava_stav FROM usp_inbox_zprava_stav WHERE zprava_stav_id = ?"
        Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDb.OleDbCommand(sql, conn)
                ' OleDb parameters are positional, so this value is bound to the single ? in the
                ' query whatever its name.
                cmd.Parameters.Add(New OleDb.OleDbParameter("zprava_stav_id", OleDb.OleDbType.Char)).Value = _IdZprava
                vysledek = cmd.ExecuteScalar > 0
            End Using
            conn.Close()
        End Using

        Return vysledek
    End Function

    ''' <summary>
    ''' Loads stav_id for this message. If several rows match, the loop keeps the last one read; if
    ''' none match, _StavId keeps its previous value.
    ''' </summary>
    Public Sub NactiStavId()
        Dim sql As String = "SELECT stav_id FROM usp_inbox_zprava_stav WHERE zprava_stav_id = ?"
        Using conn As New OleDb.OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using cmd As New OleDb.OleDbCommand(sql, conn)
                cmd.Parameters.Add(New OleDb.OleDbParameter("zprava_stav_id", OleDb.OleDbType.Char)).Value = _IdZprava
                Using dtr As OleDb.OleDbDataReader = cmd.ExecuteReader
                    With dtr
                        Do While .Read
                            _StavId = DbFunkce.DbNaString(.Item(0))
                        Loop
                    End With
                End Using
            End Using
            conn.Close()
        End Using
    End Sub
End Class

''' <summary>
''' BindingList does not sort by itself, so the Core overrides below supply sorting and report its
''' state to bound grids.
''' </summary>
Public Class InboxZpravaList
    Inherits BindingList(Of InboxZprava)

    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    ''' <summary>
    ''' Sorts the backing list in place. Items is exposed only as IList, so it must be cast to
    ''' List(Of InboxZprava) to call Sort; if the backing store is another kind of list, nothing is
    ''' sorted and IsSortedCore reports False.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(prop As PropertyDescriptor, direction As ListSortDirection)
        Dim list As List(Of InboxZprava) = TryCast(Me.Items, List(Of InboxZprava))

        If list IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop

            Dim pc As New PropertyComparer(Of InboxZprava)(prop, direction)
            list.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If

        ' The Reset notification is raised in both branches and tells bound controls to reread
        ' every row, because item positions may have changed.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))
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
    ''' Only clears the flag; the items stay in their sorted order, and the stored property and
    ''' direction are kept.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub


    Protected Overrides ReadOnly Property SortDirectionCore() As ListSortDirection
        Get
            Return Me._SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As PropertyDescriptor
        Get
            Return Me._SortProperty
        End Get
    End Property
End Class
