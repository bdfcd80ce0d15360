' Holds one budget-state row for a batch: RIS classification codes as text and three budget
' amounts as Decimal. All values are set in the constructor and exposed through read-only
' properties. UlozJakoNovy writes the row into uc_risre_stav_rozpoctu and ties it to the batch id
' it is given. The list class in RisreRozpocetStavList builds these objects when reading rows
' back.
Imports System.Data.OleDb
Imports System.ComponentModel

''' <summary>
''' Označuje třídu do vrstvy Data, která slouží k propojení s databází
''' </summary>
''' <remarks></remarks>
Public Class RisreRozpocetStav

    ''' <summary>
    ''' There are no setters, so an instance cannot change after construction; a corrected row needs
    ''' a new object.
    ''' </summary>
    Private _IdDavky As Integer
    Private _FinMistoRis As String
    Private _Zdroj As String
    Private _Paragraf As String
    Private _Polozka As String
    Private _Pvs As String
    Private _Eds As String
    Private _Ucel As String
    ''' <summary>
    ''' Schvaleny, PoZmenach and Konecny are written to rozpocet_schvaleny, rozpocet_po_zmenach and
    ''' rozpocet_konecny, and are read back in that order.
    ''' </summary>
    Private _Schvaleny As Decimal
    Private _PoZmenach As Decimal
    Private _Konecny As Decimal

    Public Sub New(IdDavky As Integer, FinMistoRis As String, Zdroj As String, Paragraf As String, Polozka As String, Pvs As String, Eds As String, Ucel As String, Schvaleny As Decimal, PoZmenach As Decimal, Konecny As Decimal)
        _IdDavky = IdDavky
        _FinMistoRis = FinMistoRis
        _Zdroj = Zdroj
        _Paragraf = Paragraf
        _Polozka = Polozka
        _Pvs = Pvs
        _Eds = Eds
        _Ucel = Ucel
        _Schvaleny = Schvaleny
        _PoZmenach = PoZmenach
        _Konecny = Konecny
    End Sub
    Public ReadOnly Property IdDavky As Integer
        Get
            Return _IdDavky
        End Get
    End Property
    Public ReadOnly Property FinMistoRis As String
        Get
            Return _FinMistoRis
        End Get
    End Property
    Public ReadOnly Property Zdroj As String
        Get
            Return _Zdroj
        End Get
    End Property
    Public ReadOnly Property Paragraf As String
        Get
            Return _Paragraf
        End Get
    End Property
    Public ReadOnly Property Polozka As String
        Get
            Return _Polozka
        End Get
    End Property
    Public ReadOnly Property Pvs As String
        Get
            Return _Pvs
        End Get
    End Property
    Public ReadOnly Property Eds As String
        Get
            Return _Eds
        End Get
    End Property
    Public ReadOnly Property Ucel As String
        Get
            Return _Ucel
        End Get
    End Property
    Public ReadOnly Property Schvaleny As Decimal
        Get
            Return _Schvaleny
        End Get
    End Property
    Public ReadOnly Property PoZmenach As Decimal
        Get
            Return _PoZmenach
        End Get
    End Property
    Public ReadOnly Property Konecny As Decimal
        Get
            Return _Konecny
        End Get
    End Property

    ''' <summary>
    ''' Inside this method, IdDavky means the parameter and not the property, so the stored id_davky
    ''' comes from the caller's argument. The result is True whenever the method returns, because
    ''' every failure is rethrown; callers never receive False.
    ''' </summary>
    Friend Function UlozJakoNovy(IdDavky As Integer) As Boolean
        UlozJakoNovy = True
        ' OleDb binds ? placeholders by position, not by name. The eleven parameters below must be
        ' added in exactly this column order, or values will land in the wrong columns.
        Const SqlText As String = _
    "INSERT INTO uc_risre_stav_rozpoctu " _
& "(id_davky, fin_misto_ris, zdroj_ris, paragraf_ris, polozka_ris, " _
& "pvs_ris, eds_ris, ucel_ris, rozpocet_schvaleny, rozpocet_po_zmenach, rozpocet_konecny)" _
& " VALUES(?,?,?,?,?,  ?,?,?,?,?,?)"

        Try
            ' Each call opens and closes its own connection and uses no transaction. Saving many
            ' rows therefore commits them one by one, and a failure part way leaves the earlier
            ' rows stored.
            Using dbc As New OleDbConnection(Fenix.SpolecneKlient.ConnectionKeeper.ConnString)
                dbc.Open()
                Using dbcmd As New OleDbCommand(SqlText, dbc)
                    dbcmd.Parameters.Add(New OleDbParameter("id_davky", OleDbType.Integer)).Value = IdDavky
                    dbcmd.Parameters.Add(New OleDbParameter("fin_misto_ris", OleDbType.VarChar)).Value = FinMistoRis
                    dbcmd.Parameters.Add(New OleDbParameter("zdroj_ris", OleDbType.VarChar)).Value = Zdroj
                    dbcmd.Parameters.Add(New OleDbParameter("paragraf_ris", OleDbType.VarChar)).Value = Paragraf
                    dbcmd.Parameters.Add(New OleDbParameter("polozka_ris", OleDbType.VarChar)).Value = Polozka
                    dbcmd.Parameters.Add(New OleDbParameter("pvs_ris", OleDbType.VarChar)).Value = Pvs
                    dbcmd.Parameters.Add(New OleDbParameter("eds_ris", OleDbType.VarChar)).Value = Eds
                    dbcmd.Parameters.Add(New OleDbParameter("ucel_ris", OleDbType.VarChar)).Value = Ucel
                    dbcmd.Parameters.Add(New OleDbParameter("rozpocet_schvaleny", OleDbType.Decimal)).Value = Schvaleny
                    dbcmd.Parameters.Add(New OleDbParameter("rozpocet_po_zmenach", OleDbType.Decimal)).Value = PoZmenach
                    dbcmd.Parameters.Add(New OleDbParameter("rozpocet_konecny", OleDbType.Decimal)).Value = Konecny
                    dbcmd.ExecuteNonQuery()
                End Using

                dbc.Close()
            End Using
        Catch ex As Exception
            ' The original exception stays available as InnerException, and its message is
            ' appended to the Czech prefix.
            Throw New Exception("Při ukládání stavu rozpočtu nastala chyba: " + ex.Message, ex)
        End Try
    End Function

End Class
