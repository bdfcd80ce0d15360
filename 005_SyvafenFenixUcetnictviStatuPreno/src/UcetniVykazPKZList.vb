' Holds report rows for a bindable grid and loads the ones that still need converting to XML. The
' list sorts in place: ApplySortCore orders the inner List with a PropertyComparer, stores the
' chosen property and direction for the Sort*Core getters, and raises a Reset so bound controls
' redraw. DejSeznamPripravenychKeKonverziDoXml builds one parameterised query. DejZastupceIn turns
' each comma-separated filter into ? placeholders plus OleDbParameters in matching order. Each
' reader row is then mapped into an UcetniVykazPKZ.
Imports System.Data.oledb

Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Interface.Csuis

Imports Syvafen.Fenix.SpolecneKlient

Public Class UcetniVykazPkzList
    Inherits System.ComponentModel.BindingList(Of IUcetniVykazPkzGridView)

    Private _Sorted As Boolean = False
    Private _SortDirection As System.ComponentModel.ListSortDirection
    Private _SortProperty As System.ComponentModel.PropertyDescriptor

    Protected Overrides Sub ApplySortCore(ByVal prop As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection)
        ' Items is the wrapped IList, and the sort only runs when it is a List(Of T), as it is for
        ' a BindingList built with the default constructor. Otherwise the list is marked unsorted,
        ' but the Reset below still fires.
        Dim itemsList = TryCast(Me.Items, List(Of IUcetniVykazPkzGridView))
        If itemsList IsNot Nothing Then
            _SortDirection = direction
            _SortProperty = prop
            Dim _PropertyComparer As New PropertyComparer(Of IUcetniVykazPkzGridView)(prop, direction)
            itemsList.Sort(_PropertyComparer)
            _Sorted = True
        Else
            _Sorted = False
        End If
        OnListChanged(New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, -1))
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
    ''' Only clears the flag: the items keep their sorted order, because no earlier order is stored
    ''' anywhere.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property

    'pro konverzi do XML
    Public Shared Function DejSeznamPripravenychKeKonverziDoXml(ByVal SeznamTypuVykazu As String, ByVal SeznamIco As String) As UcetniVykazPkzList
        Dim ls As New UcetniVykazPkzList()

        Dim sSQL As String = "SELECT h.id_vykaz, h.ico, h.typ_pkz, h.zadanka_identifikace, h.datum_obdobi, h.datum_vykazu, "
        sSQL &= "h.termin_zaslani, h.okamzik_vytvoreni, h.login_vytvoreni, h.id_xml_zprava, "
        sSQL &= "k.jmeno, k.email, k.telefon"
        ' The inner join keeps only reports that have an action row of the filtered type, and a
        ' report with several such rows comes back once per row. The left join lets a report
        ' without a contact still load, and its contact columns then read as empty strings.
        sSQL &= " FROM uc_vykaz_pkz h JOIN uc_vykaz_pkz_akce a ON (h.id_vykaz = a.id_vykaz)"
        sSQL &= " LEFT JOIN uc_vykaz_pkz_kontakt k ON (h.id_vykaz = k.id_vykaz)"

        Dim Parametry As New List(Of OleDbParameter)

        sSQL &= " WHERE typ_akce = " & AkceVykazu.EAkceVykazu.ZmenaPriznaku
        If Len(SeznamTypuVykazu) > 0 Then
            ' Textual replacement turns the report-type markers in the comma list into the 0/1
            ' codes stored in typ_pkz, the same mapping the read loop reverses.
            SeznamTypuVykazu = Replace(SeznamTypuVykazu, TypVykazu.EOznaceniTypu.PKZ_Z, "0")
            SeznamTypuVykazu = Replace(SeznamTypuVykazu, TypVykazu.EOznaceniTypu.PKZ_V, "1")

            sSQL &= " AND h.typ_pkz IN (" & DejZastupceIn(SeznamTypuVykazu, "typ_pkz", Parametry) & ")"
        End If
        If Len(SeznamIco) > 0 Then
            sSQL &= " AND h.ico IN (" & DejZastupceIn(SeznamIco, "ico", Parametry) & ")"
        End If
        ' Only reports not yet tied to an XML message, marked by 0, are ready for conversion.
        sSQL &= " AND id_xml_zprava = 0"
        sSQL &= " ORDER BY okamzik_vytvoreni"

        Dim li As UcetniVykazPKZ = Nothing
        Dim x As TypVykazu.EOznaceniTypu
        Dim dObd, dVyk, dTer, dAkce As Nullable(Of Date)

        Using Conn As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            Conn.Open()
            Using Cmd As New OleDbCommand(sSQL, Conn)
                For Each p As OleDbParameter In Parametry
                    Cmd.Parameters.Add(p)
                Next
                Using dr As OleDbDataReader = Cmd.ExecuteReader()

                    With dr
                        While .Read()

                            ' Any typ_pkz code other than 0 or 1 falls back to PKZ_Z.
                            x = TypVykazu.EOznaceniTypu.PKZ_Z
                            Select Case CInt(.Item(2))
                                Case 0
                                    x = TypVykazu.EOznaceniTypu.PKZ_Z
                                Case 1
                                    x = TypVykazu.EOznaceniTypu.PKZ_V
                            End Select
                            ' Cleared on each row so that a null date column does not inherit the
                            ' previous row's value.
                            dObd = Nothing
                            dVyk = Nothing
                            dTer = Nothing
                            dAkce = Nothing
                            If .Item(4) IsNot DBNull.Value Then dObd = CDate(.Item(4))
                            If .Item(5) IsNot DBNull.Value Then dVyk = CDate(.Item(5))
                            If .Item(6) IsNot DBNull.Value Then dTer = CDate(.Item(6))
                            If .Item(7) IsNot DBNull.Value Then dAkce = CDate(.Item(7))

                            ' Columns are read by position in the SELECT order, so the column list
                            ' and these indexes must change together; id_xml_zprava needs no null
                            ' check because the WHERE limits it to 0.
                            li = New UcetniVykazPKZ(CInt(.Item(0)), CStr(.Item(1)), x,
                                    CStr(.Item(3)), dObd, dVyk, dTer, dAkce, IIf(.Item(8) Is DBNull.Value, "", .Item(8)).ToString(), CInt(.Item(9)),
                                    IIf(.Item(10) Is DBNull.Value, "", .Item(10)).ToString(), IIf(.Item(11) Is DBNull.Value, "", .Item(11)).ToString(), IIf(.Item(12) Is DBNull.Value, "", .Item(12)).ToString())

                            ls.Add(li)
                        End While
                        .Close()
                    End With

                End Using
            End Using
            Conn.Close()
        End Using

        Return ls
    End Function

    ''' <summary>
    ''' Splits the comma list, drops empty entries, strips spaces and single quotes around each item
    ''' and parses it as an invariant-culture Decimal, so a non-numeric item throws. Parameter names
    ''' take the running count of the shared list, which keeps them unique across both filters:
    ''' "0,1" for typ_pkz then "'123'" for ico gives typ_pkz0, typ_pkz1, ico2 and the strings "?, ?"
    ''' and "?".
    ''' </summary>
    Private Shared Function DejZastupceIn(ByVal Seznam As String, ByVal Nazev As String, ByVal Parametry As List(Of OleDbParameter)) As String
        Dim Zastupci As New List(Of String)
        For Each Polozka As String In Seznam.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
            Dim p As New OleDbParameter(Nazev & Parametry.Count, OleDbType.Decimal)
            p.Value = Decimal.Parse(Polozka.Trim().Trim("'"c).Trim(), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture)
            Parametry.Add(p)
            Zastupci.Add("?")
        Next
        Return String.Join(", ", Zastupci)
    End Function

End Class
