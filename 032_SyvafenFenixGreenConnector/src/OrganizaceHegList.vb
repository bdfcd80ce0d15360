' Loads organisations from the lcs.organizace table through a ServiceGate query into a bindable
' list that bound controls can sort by any column. The main loader builds a filtered SQL select
' inside a logon scope, turns each returned row into an OrganizaceHeg and adds it to a new list.
' The short overload and the single-record lookup rely on that loader or on OrganizaceHeg itself.
' Sorting state lives in three fields that ApplySortCore sets and the BindingList sort properties
' read back.
Imports Noris.Clients.ServiceGate
Imports Noris.WS.ServiceGate
Imports System.ComponentModel

Public Class OrganizaceHegList
    Inherits BindingList(Of OrganizaceHeg)

    ''' <summary>
    ''' Sort state read back through IsSortedCore, SortDirectionCore and SortPropertyCore; only
    ''' ApplySortCore sets the direction and the property.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As ListSortDirection
    Private _SortProperty As PropertyDescriptor

    Public Sub New()

    End Sub

    Protected Overrides Sub ApplySortCore(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection)

        ' Items is the inner list; when the default constructor made it a List(Of T), it can be
        ' sorted in place with a comparer.
        Dim listRef As List(Of OrganizaceHeg) = TryCast(Me.Items, List(Of OrganizaceHeg))

        If listRef IsNot Nothing Then
            Me._SortDirection = direction
            Me._SortProperty = prop

            Dim value As New PropertyComparer(Of OrganizaceHeg)(prop, direction)
            listRef.Sort(value)

            Me._Sorted = True
        Else
            Me._Sorted = False
        End If

        ' Raised even when nothing was sorted; Reset with index -1 tells bound controls to reload
        ' every row.
        Me.OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))

    End Sub

    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return Me._Sorted
        End Get
    End Property

    Protected Overrides Sub RemoveSortCore()
        ' Only clears the flag; the items keep the order the last sort gave them.
        Me._Sorted = False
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

    Friend Shared Function DejSeznamOrganizaciHeg(ByVal sgc As ServiceGateConnector, ByVal li As Noris.Clients.ServiceGate.LogOnInfo, _
    ByVal Typ As OrganizaceHeg.ETypOrganizace, ByVal CisloSubjektu As Integer, _
    ByVal Reference As String, ByVal Nazev As String) As OrganizaceHegList

        Dim seznam As New OrganizaceHegList
        'Otevření spojení se Serverem
        Using New LogOnScope(sgc, li)
            Try
                Dim request As QuerySelectRequest = New QuerySelectRequest()
                ' WHERE 1=1 lets every later filter be appended the same way, with a leading AND.
                request.SelectCommand = "SELECT cislo_subjektu, cislo_poradace, reference_subjektu, nazev_subjektu, ico, ulice, misto FROM lcs.organizace WHERE 1=1 "
                Select Case Typ
                    Case OrganizaceHeg.ETypOrganizace.Organizace
                        request.SelectCommand &= "AND cislo_poradace=" & Connector.FOL_ORG
                    Case OrganizaceHeg.ETypOrganizace.Občan
                        request.SelectCommand &= "AND cislo_poradace=" & Connector.FOL_OBC
                    Case Else
                        request.SelectCommand &= "AND (cislo_poradace=" & Connector.FOL_OBC & " OR cislo_poradace=" & Connector.FOL_ORG & ")"
                End Select
                ' Zero for CisloSubjektu means no filter on that column, and so does an empty
                ' Reference or Nazev.
                If CisloSubjektu <> 0 Then
                    request.SelectCommand &= " AND cislo_subjektu=" & CisloSubjektu.ToString
                End If
                If Reference <> "" Then
                    ' Prefix match; single quotes are doubled so the text stays inside the
                    ' literal, so Reference "AB'C" yields reference_subjektu LIKE 'AB''C%'.
                    request.SelectCommand &= " AND reference_subjektu LIKE '" & Reference.ToString.Replace("'", "''") & "%'"
                End If
                If Nazev <> "" Then
                    request.SelectCommand &= " AND nazev_subjektu LIKE '" & Nazev.ToString.Replace("'", "''") & "%'"
                End If
                request.ResultType = QuerySelectResultType.DataTable

                Dim dt As DataTable = request.Process(sgc).Table
                'Prvky z tabulky se načtou do collection.
                For Each dr As DataRow In dt.Rows
                    seznam.Add(New OrganizaceHeg(DbVal.ToInt(dr.Item("cislo_subjektu")), DbVal.ToInt(dr.Item("cislo_poradace")), DbVal.ToStr(dr.Item("reference_subjektu")), DbVal.ToStr(dr.Item("nazev_subjektu")), DbVal.ToStr(dr.Item("ico")), DbVal.ToStr(dr.Item("ulice")), DbVal.ToStr(dr.Item("misto"))))
                Next
            Catch ex As Exception
                ' On any failure the user sees the error, and the list is returned with whatever
                ' rows were added before it, possibly none.
                MsgBox("Nastala chyba při pokusu o čtení Organizací:" & vbCrLf & ex.ToString, MsgBoxStyle.Critical, "Pozor")
            End Try
        End Using
        Return seznam
    End Function

    Friend Shared Function DejSeznamOrganizaciHeg(ByVal sgc As ServiceGateConnector, ByVal li As Noris.Clients.ServiceGate.LogOnInfo, _
    ByVal Typ As OrganizaceHeg.ETypOrganizace) As OrganizaceHegList

        ' Zero and empty strings switch off the number, reference and name filters, leaving only
        ' the type filter.
        Return OrganizaceHegList.DejSeznamOrganizaciHeg(sgc, li, Typ, 0, "", "")

    End Function

    Friend Shared Function DejOrganizaci(ByVal vCisloSubjektu As Integer, _
    ByVal sgc As ServiceGateConnector, ByVal li As Noris.Clients.ServiceGate.LogOnInfo) As OrganizaceHeg

        Dim oh As New OrganizaceHeg(vCisloSubjektu, sgc, li)
        ' A Nothing name is taken to mean no record was found, so the caller gets Nothing instead
        ' of an empty object.
        If oh.Nazev Is Nothing Then
            oh = Nothing
        End If
        Return oh

    End Function

End Class
