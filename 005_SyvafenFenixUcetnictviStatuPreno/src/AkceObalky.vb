' Holds one recorded action on an envelope (obalka): its id, owning envelope, action type,
' responsible person, timestamp and optional description, all read-only after construction. An
' instance is either built from values the caller already has or loaded by its id from
' usp_akce_obalky through its own OleDb connection.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class AkceObalky
    Private _Id As Integer
    Private _IdObalka As Integer
    Private _DatumCas As Date
    Private _TypAkce As ETypAkce
    Private _ZO As ZodpovednaOsoba
    Private _Popis As String

    ''' <summary>
    ''' Several names below are aliases that share one value, so Enum.ToString may show either name
    ''' for such a value; compare actions by value, not by name.
    ''' </summary>
    Public Enum ETypAkce
        bez_vyberu = 0 'no filter on the action type (Obalka.DejSeznamAkciObalky)
        Vytvoreni = 1
        UlozeniSouboru = 2
        Zasifrovani = 3
        UloženíZašifrovanéhoSouboru = 4
        OdesláníDoCsuis = 5
        NeuspesneOdeslani = 6
        InboxZpracovavaSe = 10
        InboxOK = 11
        InboxChyba = 12
        ' The same actions under the names the main program (058) shows them by.
        Vytvoren = Vytvoreni
        UlozenaDoSouboru = UlozeniSouboru
        Zasifrovan = Zasifrovani
        SifrovanaDoSouboru = UloženíZašifrovanéhoSouboru
        Odeslan = OdesláníDoCsuis
        OdeslaniChyba = NeuspesneOdeslani
        ' The same values under the names the main program (058) uses.
        UlozitObalku_Zai = UloženíZašifrovanéhoSouboru
    End Enum

    Public Sub New(Id As Integer, IdObalka As Integer, TypAkce As ETypAkce, ZO As ZodpovednaOsoba, DatumCas As Date, Popis As String)

        Me._Id = Id
        Me._IdObalka = IdObalka
        Me._TypAkce = TypAkce
        Me._ZO = ZO
        Me._DatumCas = DatumCas
        Me._Popis = Popis

    End Sub
    ''' <summary>
    ''' Loads the action by id. If no row matches, every field keeps its default (Id stays 0, ZO and
    ''' Popis Nothing). If several rows matched, the last row read would win.
    ''' </summary>
    Public Sub New(IdAkceObalky As Integer)

        Dim sql As String = "SELECT id_obalka, typ_akce, id_zodpovedna_osoba, vytvoreno, popis"
        sql &= " FROM usp_akce_obalky WHERE id_akce_obalky=?"
        Using Spojeni As New OleDbConnection(ConnectionKeeper.ConnString)

            Spojeni.Open()

            Using Prikaz As New OleDbCommand(sql, Spojeni)
                ' OleDb binds ? placeholders by position, not by parameter name, so this one
                ' parameter fills the single ? in the WHERE clause.
                Prikaz.Parameters.Add(New OleDbParameter("id_akce_obalky", OleDbType.Integer)).Value = IdAkceObalky
                Using rdr As OleDbDataReader = Prikaz.ExecuteReader()
                    With rdr
                        While .Read
                            Me._Id = IdAkceObalky
                            Me._IdObalka = .Item(0)
                            ' typ_akce is converted straight to ETypAkce, so a stored number
                            ' outside the enum still loads, as a value with no name.
                            Me._TypAkce = .Item(1)
                            Me._ZO = New ZodpovednaOsoba(CInt(.Item(2)))
                            Me._DatumCas = .Item(3)
                            ' Only popis is tested for NULL; the other columns are converted
                            ' directly, and a NULL in them would make the conversion fail.
                            Me._Popis = If(.IsDBNull(4), Nothing, CStr(.Item(4)))
                        End While
                    End With
                End Using
            End Using

            Spojeni.Close()

        End Using
    End Sub

    Public ReadOnly Property Id As Integer
        Get
            Return Me._Id
        End Get
    End Property

    Public ReadOnly Property IdObalka As Integer
        Get
            Return Me._IdObalka
        End Get
    End Property

    Public ReadOnly Property DatumCas As Date
        Get
            Return Me._DatumCas
        End Get
    End Property

    Public ReadOnly Property TypAkce As ETypAkce
        Get
            Return Me._TypAkce
        End Get
    End Property

    Public ReadOnly Property ZO As ZodpovednaOsoba
        Get
            Return Me._ZO
        End Get
    End Property

    Public ReadOnly Property Popis As String
        Get
            Return _Popis
        End Get
    End Property
End Class
