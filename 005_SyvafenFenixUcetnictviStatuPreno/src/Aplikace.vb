' Supplies the single application record whose prefix_apl is 'USP'. Its id, prefix and name are
' read from table aplikace once, and the same instance is reused afterwards.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class Aplikace
    ''' <summary>
    ''' Cached instance: created on the first DejAplikaci call and returned unchanged afterwards, so
    ''' later changes to the table are not seen.
    ''' </summary>
    Private Shared _Aplikace As Aplikace

    Private _Id As integer
    Private _Zkratka As String
    Private _Nazev As String

#Region " Konstruktory "
    ''' <summary>
    ''' Private so that instances come only through DejAplikaci. If no row matches, the instance
    ''' keeps Id 0 and Nothing strings, yet it is still cached.
    ''' </summary>
    Private Sub New()

        Dim sSql As String = "SELECT id_apl, prefix_apl, nazev_apl FROM aplikace WHERE prefix_apl=?"
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)

            Spojeni.Open()

            Using Prikaz As New OleDbCommand(sSql, Spojeni)
                Prikaz.Parameters.Add(New OleDbParameter("prefix_apl", OleDbType.VarChar)).Value = "USP"
                Using rdr As OleDbDataReader = Prikaz.ExecuteReader
                    With rdr
                        While .Read
                            Me._id = .Item(0)
                            Me._Zkratka = Trim(.Item(1))
                            Me._Nazev = Trim(.Item(2))
                        End While
                    End With
                End Using
            End Using

        End Using

    End Sub

#End Region

#Region " Vlastnosti Readonly "

    Public ReadOnly Property Id As Integer
        Get
            Return Me._id
        End Get
    End Property

    Public ReadOnly Property Zkratka As String
        Get
            Return Me._Zkratka
        End Get
    End Property

    Public ReadOnly Property Nazev As String
        Get
            Return Me._Nazev
        End Get
    End Property

#End Region

    Public Shared Function DejAplikaci() As Aplikace
        If _Aplikace Is Nothing Then
            _Aplikace = New Aplikace
        End If

        Return Aplikace._Aplikace
    End Function
End Class
