' An organisation group from uc_sor is held as a number and a name. It is either built from given
' values or loaded by number, and DejSeznamIc lists the IČO values assigned to the group in
' uc_skupina. Each query opens its own connection from ConnectionKeeper.ConnString and closes it
' before returning.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class SkupinaOrganizaci
    Private _Cislo As Short
    Private _Nazev As String

    Public Sub New(ByVal Cislo As Short, ByVal Nazev As String)
        _Cislo = Cislo
        _Nazev = Nazev
    End Sub

    ''' <summary>
    ''' If no row matches, the fields keep their defaults (number 0, name Nothing). If several rows
    ''' match, the values from the last row read are kept.
    ''' </summary>
    Public Sub New(ByVal Cislo As Short)
        Dim Sql As String = "SELECT skup_org1,txt_org1 FROM uc_sor WHERE skup_org1 = ?"
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()

            Using prikaz As New OleDb.OleDbCommand(Sql, Spojeni)
                ' OleDb binds parameters by their position against the ? placeholder, not by name,
                ' so the parameter name only aids reading.
                prikaz.Parameters.Add(New OleDb.OleDbParameter("skup_org1", OleDb.OleDbType.SmallInt)).Value = Cislo
                Using dr = prikaz.ExecuteReader
                    While dr.Read
                        _Cislo = CType(dr.Item(0), Short)
                        _Nazev = CType(dr.Item(1), String)
                    End While
                End Using
            End Using

            Spojeni.Close()
        End Using
    End Sub

    Public ReadOnly Property Cislo() As Short
        Get
            Return _Cislo
        End Get
    End Property

    Public ReadOnly Property Nazev() As String
        Get
            Return _Nazev
        End Get
    End Property

    ''' <summary>
    ''' Returning the name makes list and combo controls bound to these objects display the group
    ''' name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _Nazev
    End Function

    Public Function DejSeznamIc() As List(Of Decimal)
        Dim IcLst As New List(Of Decimal)
        Dim Sql As String = "SELECT ico FROM uc_skupina WHERE skup_org1 = ?"
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)
            Spojeni.Open()

            Using prikaz As New OleDb.OleDbCommand(Sql, Spojeni)
                ' Filters by the Cislo property. After a lookup that found no row, that value is
                ' 0, so the query asks for group 0.
                prikaz.Parameters.Add(New OleDb.OleDbParameter("skup_org1", OleDb.OleDbType.SmallInt)).Value = Cislo
                Using dr = prikaz.ExecuteReader
                    While dr.Read
                        IcLst.Add(CType(dr.Item(0), Decimal))
                    End While
                End Using
            End Using

            Spojeni.Close()
        End Using
        Return IcLst
    End Function

End Class
