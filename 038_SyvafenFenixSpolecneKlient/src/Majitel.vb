' Loads one organization record for a chosen year from the database and keeps it as a shared
' current instance. The private constructor joins majitel and uc_majitel on ico, copies the
' matching row into read-only fields, and wraps any failure in an exception. Callers use
' VratMajitele, which returns the cached instance or, on first use, runs VyberMajitele. That
' function shows frmVyberMajitele and builds a new instance from the selected ICO and year, or
' falls back to the supplied previous owner when the dialog is not confirmed.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.EnumsCore
Imports Syvafen.Fenix.SpolecneKlient.Modul
Public Class Majitel

    ''' <summary>
    ''' Set only by VyberMajitele and read by VratMajitele; it may hold Nothing after a cancelled
    ''' selection, and the next VratMajitele call then shows the dialog again.
    ''' </summary>
    Private Shared _Majitel As Majitel


#Region "Deklarace"
    Private _Ico As String
    Private _NazevOrg As String
    Private _DicFU As String
    Private _DicEU As String
    Private _DicIco As String
    Private _PlatceDPH As Boolean
    Private _AdresaId As Int64
    Private _NazevOrg1r As String
    Private _NazevOrg2r As String
    Private _TypOrg As String
    Private _Okec As Int64
    Private _Kop As String
    Private _Rizeni As String
    Private _IcoNadrizeneOrg As Double
    Private _Poriz As String
    Private _TypPredpisu As Int32
    Private _Odvetvi As Int32
    Private _Komp As Int32
    Private _HodnotyKomp As String
    Private _Zavazky As Boolean
    Private _PorizeniRozpoctu As String
    Private _ZrusenaOrg As Boolean
    Private _ZOD As Int32
    Private _KSR As Int32
    Private _SledovaniRozpTolerance As Int32
    Private _SledovaniRozp As Boolean
    Private _ZrizovatelPMTyp As String
    Private _ZrizovatelPMNazev As String
    Private _PredmetCinnosti As String
    Private _PravniForma As String
    Private _PlatceDphZdanObdobi As String
    Private _Dic As Int32
    Private _TypOsoby As String
    Private _RokPlatnosti As Int32
#End Region

    ''' <summary>
    ''' Both constructors are private, so instances come only from VyberMajitele.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' ICO goes into the SQL text unquoted, so it has to be numeric text. The connection comes from
    ''' SpojeniDb.GetConnString, not from the connString given to VyberMajitele.
    ''' </summary>
    Private Sub New(ICO As String, Rok As Int16)
        _Ico = ICO
        Dim sql As String = "SELECT m.ico,naz_org,dic,dic_eu,dic_ico,pldph,adresa,naz_org1r,naz_org2r,"
        sql &= "typ_org,okec,kop,rizeni,icl,poriz,typ_pred,odvetvi,komp,h_komp,predp_dalsi,zavazky,"
        sql &= "jednotky_rozpoctu,zrus_org,zpusob_odmenovani,ksr,tolerance_limitu,sled_rozp,typ_no,"
        sql &= "nazev_no,predm_cinn,pravni_forma,vyk_dph,typ_os,rok"
        sql &= " FROM majitel m, uc_majitel um WHERE m.ico = um.ico AND m.ico = " & ICO
        ' Every year up to 2000 reads the 2000 row: Rok 1999 gives "um.rok = 2000", and Rok 2015
        ' gives "um.rok = 2015".
        If Rok <= 2000 Then
            sql &= " AND um.rok = 2000"
        Else
            sql &= " AND um.rok = " & Rok.ToString
        End If

        Try
            Using conDb As New OleDbConnection(SpojeniDb.GetConnString)
                conDb.Open()
                Using comDb As New OleDbCommand(sql, conDb)
                    Using reader As OleDbDataReader = comDb.ExecuteReader()
                        With reader
                            ' Each row overwrites the fields, so with several matches the last row
                            ' read wins. With no match the fields keep Nothing, 0 or False, while
                            ' _Ico is already set.
                            Do While .Read
                                ' Trim is applied only to the three name columns; other strings
                                ' keep any padding.
                                _NazevOrg = Trim(.Item("naz_org"))
                                ' The fields are filled by implicit conversion; a DBNull in a
                                ' column converted to String or a number throws
                                ' InvalidCastException, which the Catch below wraps.
                                _Dic = .Item("dic")
                                _DicEU = .Item("dic_eu")
                                _DicIco = .Item("dic_ico")
                                _HodnotyKomp = .Item("h_komp")
                                _IcoNadrizeneOrg = .Item("icl")
                                _Komp = .Item("komp")
                                _Kop = .Item("kop")
                                _KSR = .Item("ksr")
                                _NazevOrg1r = Trim(.Item("naz_org1r"))
                                _NazevOrg2r = Trim(.Item(("naz_org2r")))
                                _Odvetvi = .Item("odvetvi")
                                _Okec = .Item("okec")
                                ' The flag columns pldph, sled_rozp and zavazky count as True for
                                ' any value except "N"; e.g. "A" or a blank gives True.
                                _PlatceDPH = IIf(.Item("pldph") = "N", False, True)
                                _PlatceDphZdanObdobi = .Item("vyk_dph")
                                _Poriz = .Item("poriz")
                                _PorizeniRozpoctu = .Item("jednotky_rozpoctu")
                                _PravniForma = .Item("pravni_forma")
                                _PredmetCinnosti = .Item("predm_cinn")
                                _Rizeni = .Item("rizeni")
                                _RokPlatnosti = .Item("rok")
                                _SledovaniRozp = IIf(.Item("sled_rozp") = "N", False, True)
                                _SledovaniRozpTolerance = .Item("tolerance_limitu")
                                _TypOrg = .Item("typ_org")
                                _TypOsoby = .Item("typ_os")
                                _TypPredpisu = .Item("typ_pred")
                                _Zavazky = IIf(.Item("zavazky") = "N", False, True)
                                _ZOD = .Item("zpusob_odmenovani")
                                _ZrizovatelPMNazev = .Item("nazev_no")
                                _ZrizovatelPMTyp = .Item("typ_no")
                                ' zrus_org is compared as a number: 0 gives False and any other
                                ' value True.
                                _ZrusenaOrg = IIf(.Item("zrus_org") = 0, False, True)
                            Loop
                        End With
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' The caught exception is kept as InnerException under a fixed message, so callers see
            ' a single exception type.
            Throw New Exception("Chyba při plnění majitele", ex)
        End Try
    End Sub

    Private Sub New(ICO As String)
        ' Now.Year is narrowed to Int16, so the current year's row is read.
        Me.New(ICO, Now.Year)
    End Sub

#Region "Properties"

    Public ReadOnly Property ICO As String
        Get
            Return _Ico
        End Get
    End Property

    Public ReadOnly Property NazevOrg As String
        Get
            Return _NazevOrg
        End Get
    End Property

    Public ReadOnly Property DicEU As String
        Get
            Return _DicEU
        End Get
    End Property

    Public ReadOnly Property DicIco As String
        Get
            Return _DicIco
        End Get
    End Property

    Public ReadOnly Property PlatceDPH As Boolean
        Get
            Return _PlatceDPH
        End Get
    End Property

    Public ReadOnly Property NazevOrg1r As String
        Get
            Return _NazevOrg1r
        End Get
    End Property

    Public ReadOnly Property NazevOrg2r As String
        Get
            Return _NazevOrg2r
        End Get
    End Property

    Public ReadOnly Property TypOrg As String
        Get
            Return _TypOrg
        End Get
    End Property

    Public ReadOnly Property Okec As Long
        Get
            Return _Okec
        End Get
    End Property

    Public ReadOnly Property Kop As String
        Get
            Return _Kop
        End Get
    End Property

    Public ReadOnly Property Rizeni As String
        Get
            Return _Rizeni
        End Get
    End Property

    Public ReadOnly Property IcoNadrizeneOrg As Double
        Get
            Return _IcoNadrizeneOrg
        End Get
    End Property

    Public ReadOnly Property Poriz As String
        Get
            Return _Poriz
        End Get
    End Property

    Public ReadOnly Property TypPredpisu As Integer
        Get
            Return _TypPredpisu
        End Get
    End Property

    Public ReadOnly Property Odvetvi As Integer
        Get
            Return _Odvetvi
        End Get
    End Property

    Public ReadOnly Property Komp As Integer
        Get
            Return _Komp
        End Get
    End Property

    Public ReadOnly Property HodnotyKomp As String
        Get
            Return _HodnotyKomp
        End Get
    End Property

    Public ReadOnly Property Zavazky As Boolean
        Get
            Return _Zavazky
        End Get
    End Property

    Public ReadOnly Property PorizeniRozpoctu As String
        Get
            Return _PorizeniRozpoctu
        End Get
    End Property

    Public ReadOnly Property ZrusenaOrg As Boolean
        Get
            Return _ZrusenaOrg
        End Get
    End Property

    Public ReadOnly Property ZOD As Integer
        Get
            Return _ZOD
        End Get
    End Property

    Public ReadOnly Property KSR As Integer
        Get
            Return _KSR
        End Get
    End Property

    Public ReadOnly Property SledovaniRozpTolerance As Integer
        Get
            Return _SledovaniRozpTolerance
        End Get
    End Property

    Public ReadOnly Property SledovaniRozp As Boolean
        Get
            Return _SledovaniRozp
        End Get
    End Property

    Public ReadOnly Property ZrizovatelPMTyp As String
        Get
            Return _ZrizovatelPMTyp
        End Get
    End Property

    Public ReadOnly Property ZrizovatelPMNazev As String
        Get
            Return _ZrizovatelPMNazev
        End Get
    End Property

    Public ReadOnly Property PredmetCinnosti As String
        Get
            Return _PredmetCinnosti
        End Get
    End Property

    Public ReadOnly Property PravniForma As String
        Get
            Return _PravniForma
        End Get
    End Property

    Public ReadOnly Property PlatceDphZdanObdobi As String
        Get
            Return _PlatceDphZdanObdobi
        End Get
    End Property

    ''' <summary>
    ''' Numeric value of the dic column; DicEU and DicIco return the separate string columns dic_eu
    ''' and dic_ico.
    ''' </summary>
    Public ReadOnly Property Dic As Integer
        Get
            Return _Dic
        End Get
    End Property

    Public ReadOnly Property TypOsoby As String
        Get
            Return _TypOsoby
        End Get
    End Property

    ''' <summary>
    ''' The rok of the row actually read, which is 2000 for any requested year up to 2000, so it can
    ''' differ from the requested year.
    ''' </summary>
    Public ReadOnly Property RokPlatnosti As Integer
        Get
            Return _RokPlatnosti
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Vrátí naplněný instance majitele pro Modul
    ''' </summary>
    ''' <param name="connString">úplný connection string</param>
    ''' <returns>Majitel</returns>
    Public Shared Function VratMajitele(connString As String) As Majitel
        ' connString matters only while no owner is cached, because otherwise no dialog is shown.
        If _Majitel Is Nothing Then
            _Majitel = VyberMajitele(connString)
        End If
        Return _Majitel
    End Function

    ''' <summary>
    ''' Výběr majitele
    ''' </summary>
    ''' <param name="connString">úplný connection string</param>
    ''' <param name="MajitelPredchozi">pokud je předán prázdná instance majitele, tak v případě storno
    ''' se jako majitel nastaví MajitelPredchozi, jinak může vrátit Nothing</param>
    ''' <returns>vrací nastaveného majitele</returns>
    Public Shared Function VyberMajitele(connString As String, Optional MajitelPredchozi As Majitel = Nothing) As Majitel
        Dim f As New frmVyberMajitele
        ' Only the dialog uses this string; the constructor opens its own connection.
        f.ConnString = connString
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            ' Val parses the leading number of the selected item, so "00123 Firma" becomes 123 and
            ' leading zeros are lost. cboRok.Text is converted to Int16, and non-numeric text
            ' throws before the constructor runs.
            _Majitel = New Majitel(Val(f.cboMajitel.SelectedItem), f.cboRok.Text)
        Else
            ' On cancel the shared instance becomes MajitelPredchozi, which is Nothing when not
            ' given, replacing any owner cached earlier.
            _Majitel = MajitelPredchozi
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its selections are read.
        f.Dispose()

        Return _Majitel
    End Function


End Class
