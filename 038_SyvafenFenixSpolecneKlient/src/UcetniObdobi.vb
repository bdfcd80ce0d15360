Imports System.Data.OleDb

''' <summary>
''' Holds the current accounting year and period read from uc_obdobi, with a single cached instance
''' tied to the last connection string used.
''' </summary>
Public Class UcetniObdobi

#Region " Area proměných "

    Private Shared _UcetniObdobi As UcetniObdobi
    Private Shared _ConnString As String
    Private _Rok As Short
    Private _Obdobi As Short

#End Region

#Region " Area konstruktorů "

    Private Sub New()
        Me.New(SpojeniDb.GetConnString)
    End Sub

    ''' <summary>
    ''' Reads every row and keeps the last one read, so an empty table leaves both values at 0. Any
    ''' failure is rethrown wrapped, with the original as the inner exception.
    ''' </summary>
    Private Sub New(ByVal connString As String)
        Dim sqlText As String = "SELECT obd_uc, rok_uc FROM uc_obdobi"

        Try
            Using conn As New OleDbConnection(connString)
                conn.Open()

                Using cmd As New OleDbCommand(sqlText, conn)
                    Using dr As OleDbDataReader = cmd.ExecuteReader
                        With dr
                            Do While .Read
                                _Obdobi = CType(.Item(0), Short)
                                _Rok = CType(.Item(1), Short)
                            Loop
                        End With
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New Exception("Chyba při plnění období", ex)
        End Try
    End Sub

#End Region

#Region " Area property "

    Public ReadOnly Property Rok() As Short
        Get
            Return _Rok
        End Get
    End Property

    Public ReadOnly Property Obdobi() As Short
        Get
            Return _Obdobi
        End Get
    End Property

#End Region

#Region " Area veřejných metod "

    'Pouze jako ukázka sinlgletonu
    Public Shared Function VratUcetniObdobi(ByVal connString As String) As UcetniObdobi
        ' Reads a new instance only when none exists or the connection string has changed. The
        ' same string returns the cached values even if the table has changed since. If the
        ' constructor throws, the old instance and string stay in place.
        If _UcetniObdobi Is Nothing OrElse _ConnString <> connString Then
            _UcetniObdobi = New UcetniObdobi(connString)
            _ConnString = connString
        End If

        Return _UcetniObdobi
    End Function

#End Region

#Region " Area Override metod "

    ''' <summary>
    ''' Vrací obdobi ve formátu M/YYYY
    ''' </summary>
    ''' <returns>Obdobi jako řetezec</returns>
    Public Overrides Function ToString() As String
        ' Neither part is padded, e.g. period 3 gives "3/" followed by the year as stored.
        Return Obdobi & "/" & Rok
    End Function

#End Region

End Class
