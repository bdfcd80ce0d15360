Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' A purchase order (obj_obj) that a budget reservation draws on (obj_obj.obj =
''' obj_rezervace_hl.rez_cislo_ekis): its header as the reservation detail shows it. Its lines
''' are ObjednavkaRadekList.
''' </summary>
Public Class Objednavka

    ''' <summary>Order states (obj_obj.stav).</summary>
    Public Enum EStavObj
        Realizovaná = 2
    End Enum

    Public Property IdObjednavky As Integer
    Public Property CisloObjednavky As String
    Public Property Rok As Integer
    Public Property Stav As EStavObj
    Public Property TypObjednavky As String
    Public Property SpravceRozpoctu As String
    Public Property Dodavatel As String
    Public Property Adresa As String
    Public Property Text As String
    Public Property Poznamka As String
    Public Property Schvalil As String
    Public Property DatumVystaveni As Date?
    Public Property DatumSchvaleni As Date?
    Public Property DatumDodani As Date?

    ''' <summary>Loads the order by its number (obj); an unknown number leaves the properties empty.</summary>
    Public Sub New(ByVal IdObjednavky As Integer)
        Dim dotaz As String = "SELECT o.obj, o.cis_obj, o.rok, o.stav, o.typ_obj, s.srp, o.dodavatel, o.adresa, o.text, o.poznamka, " &
            "o.schvalil, o.dat_vyst, o.dat_schv, o.dat_dod FROM obj_obj o LEFT JOIN kdf_srp s ON (o.sr=s.sr) WHERE o.obj = ?"
        Using conn As New OleDbConnection(ConnectionKeeper.ConnString)
            conn.Open()
            Using com As New OleDbCommand(dotaz, conn)
                com.Parameters.Add(New OleDbParameter("obj", OleDbType.Integer)).Value = IdObjednavky
                Using dr As OleDbDataReader = com.ExecuteReader
                    If dr.Read Then
                        Me.IdObjednavky = DbFunkce.DbNaInt(dr("obj"))
                        CisloObjednavky = DbFunkce.DbNaString(dr("cis_obj"))
                        Rok = DbFunkce.DbNaInt(dr("rok"))
                        Stav = CType(DbFunkce.DbNaInt(dr("stav")), EStavObj)
                        TypObjednavky = DbFunkce.DbNaString(dr("typ_obj"))
                        SpravceRozpoctu = DbFunkce.DbNaString(dr("srp"))
                        Dodavatel = DbFunkce.DbNaString(dr("dodavatel"))
                        Adresa = DbFunkce.DbNaString(dr("adresa"))
                        Text = DbFunkce.DbNaString(dr("text"))
                        Poznamka = DbFunkce.DbNaString(dr("poznamka"))
                        Schvalil = DbFunkce.DbNaString(dr("schvalil"))
                        If Not IsDBNull(dr("dat_vyst")) Then DatumVystaveni = CDate(dr("dat_vyst"))
                        If Not IsDBNull(dr("dat_schv")) Then DatumSchvaleni = CDate(dr("dat_schv"))
                        If Not IsDBNull(dr("dat_dod")) Then DatumDodani = CDate(dr("dat_dod"))
                    End If
                End Using
            End Using
        End Using
    End Sub
End Class
