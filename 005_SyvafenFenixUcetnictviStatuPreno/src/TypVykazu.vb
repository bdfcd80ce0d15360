Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class TypVykazu
    Private _Rok As Int16
    Private _InterniCislo As Int16
    Private _Zkratka As String
    Private _Nazev As String
    Private _PovinnaObdobi As String
    Private _ObdobiProVystup As String

    ''' <summary>
    ''' In DejSeznamSestavovanychTypuVykazu only Výkaz and OperativníZáznam replace the default
    ''' lists; Vše keeps them.
    ''' </summary>
    Public Enum EDruhVykazu
        Vše = 0
        Výkaz = 1
        OperativníZáznam = 2
        ' The same kinds under the names the main program (058) asks by.
        Vse = Vše
        Vsechny = Vše
        Ucetni = Výkaz
        vzUcetni = Výkaz
        OperativniZaznam = OperativníZáznam
    End Enum

    ''' <summary>
    ''' Values are the interni_cislo_typu_vyk numbers of uc_typ_vykazu, so they are passed
    ''' straight to the loading constructor and compared with InterniCislo. Parts of a report
    ''' use the parent number with a digit appended (PAP 66 gives 661–665, PAPR 67 gives
    ''' 671–674, PKP 80 gives 801–806, PKZ 81 gives 810–811). NEZNAMY shares 0 with the
    ''' "&lt;Všechny&gt;" list entry.
    ''' </summary>
    Public Enum EOznaceniTypu
        NEZNAMY = 0
        ''' <summary>1-Výkaz závaznýho ukazatele(<item>suz</item>)</summary>
        SUZ = 15
        ''' <summary>2-Výkaz sledovaných ekonomických kat.(<item>sek</item>)</summary>
        SEZK = 16
        ''' <summary>3-Návrh (<item>nar</item>)</summary>
        NAR = 20
        ''' <summary>4-Výkaz  výsl. výpočtu finančního hospodaření(<item>fin</item>)</summary>
        FIN = 40
        ''' <summary>5-Návrh(<item>OSS</item>)</summary>
        FINOSS = 45
        ''' <summary>6-Rozbor rozpočtu příjmů z transferů</summary>
        REF = 46
        ''' <summary>7-Rozbor rezervního fondu(<item>sr</item>)</summary>
        SR = 47
        ''' <summary>8-Rozborový operativní záznam o plnění příjmů(<item>rop</item>)</summary>
        ROP2010 = 48
        ''' <summary>9-Návrh rozpočtu finančního hospodaření v roce</summary>
        FINOSSX = 49
        ''' <summary>10-(<item>zam</item>)</summary>
        ZAM = 50
        ''' <summary>11-(<item>roz</item>)</summary>
        ROZ = 60
        ''' <summary>12-(<item>vys</item>)</summary>
        VYS = 61
        ''' <summary>13-(<item>pri</item>)</summary>
        PRI = 62
        ''' <summary>14-(<item>cash</item>)</summary>
        CASH = 63
        ''' <summary>15-(<item>kap</item>)</summary>
        KAP = 64
        ''' <summary>16-Přehled operací na peněžních účtech(<item>pap</item>)</summary>
        PAP = 66
        ''' <summary>17-Rozbor peněžních účtů(<item>papr</item>)</summary>
        PAPR = 67
        ''' <summary>18-Rozbor nedobytných a nezajištěných pohledávek (<item>rnv</item>)</summary>
        RNV = 69
        ''' <summary>19-(<item>nrnv</item>)</summary>
        NRNV = 70
        ''' <summary>20-Přehled o pohybu a stavu dlouhodobého krátkodobého majetku(<item>pkp</item>)</summary>
        PKP = 80
        ''' <summary>21-Přehled o pohybu a stavu dlouhodobého krátkodobého závazku(<item>pkz</item>)</summary>
        PKZ = 81
        ''' <summary>22-Přehled o poskytnutých peněžních výpomocích (<item>ppv</item>)</summary>
        PPV = 85
        ''' <summary>23-Přehled o poskytnutých zárucích, postoupených pohledávkách a odepsaných pohledávkách (<item>gar</item>)</summary>
        GAR = 86
        ''' <summary>24-Přehled o koncentraci závazků a pohledávek po lhůtě splatnosti (<item>par</item>)</summary>
        PAR = 87
        ''' <summary>25-(<item>puzv</item>)</summary>
        PUZV = 88
        ''' <summary>26-Přehled o poskytnutých půjčkách a rezervách ze SR a rozpočtu mezd(<item>ptr</item>)</summary>
        PTR = 89
        ''' <summary>27-(<item>vvs</item>)</summary>
        VVS = 90
        ''' <summary>28-Podrozvaha (<item>uct</item>)</summary>
        UCT = 91
        ''' <summary>29-Faktury přijaté(<item>pfap</item>)</summary>
        FAP = 92
        ''' <summary>30-Faktury vystavené(<item>pfav</item>)</summary>
        FAV = 93
        ''' <summary>31-Příloha k obecním závěrečným účtům (2003)(<item>r67</item>)</summary>
        R67 = 97
        ''' <summary>31-Operativní záznam o plnění příjmen a čerpání výdajů - roční(<item>poh</item>)</summary>
        POH = 117
        ''' <summary>32-Rozšířený operativní záznam pro zřízení a organizační složky(<item>zav</item>)</summary>
        ZAV = 118
        ''' <summary>33-Operativní záznam o plnění příjmen a čerpání výdajů - pololetní(<item>ppoh</item>)</summary>
        PPOH = 119
        ''' <summary>34-Pololetní rozšířený operativní záznam pro zřízení a organizační složky(<item>pzav</item>)</summary>
        PZAV = 120
        ''' <summary>45-Přehled o pohybu bankovních účtů(<item>ban</item>)</summary>
        BAN = 121
        ''' <summary>46-Přehled o pohybu a stavu majetku a závazků(<item>maj</item>)</summary>
        MAJ = 122
        ''' <summary>47-Následující záznam o plnění příjmen a čerpání výdajů - RNO(<item>rnv</item>)</summary>
        CASH_KAP = 6364
        ''' <summary>50.1-Obecná část pro PAP-S(<item>-5</item>)</summary>
        PAP_S = 661
        ''' <summary>50.2-X.část-Rozbor provozních účtů HČ(<item>-5</item>)</summary>
        PAP10 = 662
        ''' <summary>50.3-XI.část-Rozbor provozních účtů RŮ(<item>-5</item>)</summary>
        PAP11 = 663
        ''' <summary>50.4-XII.část-Rozbor provozního účtu FKSP(<item>-5</item>)</summary>
        PAP12 = 664
        ''' <summary>50.5-XIII.část-Rozbor provozního účtů AK(<item>-5</item>)</summary>
        PAP13 = 665
        ''' <summary>50.6-XIV.část-Rozbor fondu investic(<item>-5</item>)</summary>
        PAPr14 = 671
        ''' <summary>50.7-XV.část-Rozbor fondu oprav - Domov důchodců(<item>-5</item>)</summary>
        PAPr15 = 672
        ''' <summary>50.8-XVI.část-Rozbor fondu oprav - Bytový dům(<item>-5</item>)</summary>
        PAPr16 = 673
        ''' <summary>50.9-XVII.část-Rozbor fondu oprav - dům se zvláštním určením(<item>-5</item>)</summary>
        PAPr17 = 674

        ''' <summary>65.1-Kapitola 1-Dlouhodobý majetek(<item>-5</item>)</summary>
        PKP1 = 801
        ''' <summary>65.2-Kapitola 2-Nedokončený majetek(<item>-5</item>)</summary>
        PKP2 = 802
        ''' <summary>65.3-Kapitola 3-Drobný a jiný restitučí a dohodou vydaný majetek(<item>-5</item>)</summary>
        PKP3 = 803
        ''' <summary>65.1-Kapitola 4-Krátkodobý restituční a dohodou vydaný majetek(<item>-5</item>)</summary>
        PKP4 = 804
        ''' <summary>65.1-Kapitola 5-Kontrola OON pohledávek(<item>-5</item>)</summary>
        PKP5 = 805
        ''' <summary>65.1-Kapitola 6-Spřízněné vztahy(<item>-5</item>)</summary>
        PKP6 = 806
        ''' <summary>81-Výkaz pro souhrnné kontroly vazeb při přebytku(<item>PKZ-V</item>)</summary>
        PKZ_Z = 810
        ''' <summary>81-Výkaz pro souhrnné kontroly vazeb při schodku(<item>PKZ_V</item>)</summary>
        PKZ_V = 811
        ' The same types under the numbered names that the main program uses.
        V091 = UCT
        V092 = FAP
        V093 = FAV
        V097 = R67
        Vyk81 = PKZ
        ' Types of other versions that the code tests for; uc_typ_vykazu holds none of them here.
        LIKPAP = -1
        NEF_PKR7 = -2
        NEF_PKR8 = -3
        PAPRMF9 = -4
        PAPRMF9_PU = -5
        PAPRMF9_TU = -6
        PAPRMF9_JU = -7
        PAPRMF17 = -8
        FIN2_M_2026 = -9
        NKUM = -10
        CAP_PO = -11
        BV_PO = -12
        CAPaBV_PO = -13
        CFIN080 = -14
        CFIN101 = -15
        CFIN102 = -16
        CFIN103 = -17
        CFIN104 = -18
        CFIN105 = -19
        CFIN106 = -20
        IFIN401 = -21
        IFIN402 = -22
        KonsSkup1_17_18 = -23
        KonsSkup1_23 = -24
        KonsSkup1_24 = -25
        KonsSkup1_25 = -26
        KonsSkup1_30St = -27
        KonsSkup1_30SoS = -28
        KonsSkup1_30SoM = -29
        KonsSkup2_18 = -30
        Vyk24 = -31
    End Enum

    ''' <summary>
    ''' Leaves every field at its default: year 0, number 0, strings Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stores the values as given without checking them. This lets callers build entries with
    ''' no row in uc_typ_vykazu, such as the list placeholders.
    ''' </summary>
    Public Sub New(ByVal Rok As Int16, ByVal InterniCislo As Int16, ByVal Zkratka As String, ByVal Nazev As String, ByVal PovinnaObdobi As String, ByVal ObdobiProVystup As String)
        _Rok = Rok
        _InterniCislo = InterniCislo
        _Zkratka = Zkratka
        _Nazev = Nazev
        _PovinnaObdobi = PovinnaObdobi
        _ObdobiProVystup = ObdobiProVystup
    End Sub

    ''' <summary>
    ''' Loads one type by year and internal number. If no row matches, every field keeps its
    ''' default (0 and Nothing) and no error is raised. If several rows match, the last one read
    ''' wins. A DBNull in any column makes the implicit conversion throw.
    ''' </summary>
    Public Sub New(ByVal Rok As Int16, ByVal InterniCislo As Int16)
        Dim SqlSelect As String = "SELECT rok,interni_cislo_typu_vyk,zkratka_typu_vykazu,nazev_typu_vykazu,"
        SqlSelect = SqlSelect & "povinna_obdobi,obdobi_pro_vystup FROM uc_typ_vykazu WHERE rok = ? AND interni_cislo_typu_vyk=?"
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            Using Comm As New OleDbCommand(SqlSelect, Conn)
                ' OLE DB placeholders are positional, so the year must be added before the
                ' internal number.
                Comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                Comm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = InterniCislo
                Using Rdr As OleDbDataReader = Comm.ExecuteReader()
                    While Rdr.Read
                        _Rok = Rdr(0)
                        _InterniCislo = Rdr(1)
                        _Zkratka = Rdr(2)
                        _Nazev = Rdr(3)
                        _PovinnaObdobi = Rdr(4)
                        _ObdobiProVystup = Rdr(5)
                    End While
                End Using
            End Using
            Conn.Close()
        End Using
    End Sub

    Public ReadOnly Property Rok As Int16
        Get
            Return (_Rok)
        End Get
    End Property

    Public ReadOnly Property InterniCislo As Int16
        Get
            Return (_InterniCislo)
        End Get
    End Property

    Public ReadOnly Property Zkratka As String
        Get
            Return (_Zkratka)
        End Get
    End Property

    Public ReadOnly Property Nazev As String
        Get
            Return (_Nazev)
        End Get
    End Property

    Public ReadOnly Property PovinnaObdobi As String
        Get
            Return (_PovinnaObdobi)
        End Get
    End Property

    Public ReadOnly Property ObdobiProVystup As String
        Get
            Return (_ObdobiProVystup)
        End Get
    End Property

    ''' <summary>
    ''' VB string concatenation treats Nothing as empty, so an entry that found no row shows as
    ''' " - ".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _Zkratka + " - " + _Nazev
    End Function

    ''' <summary>
    ''' Maps a PAP part to its part type. Any value not listed returns NEZNAMY rather than
    ''' throwing.
    ''' </summary>
    Friend Shared Function DejOznaceniTypuPap(ByVal VykazPap As TvurceVykazu.EVykazPap) As EOznaceniTypu
        Select Case VykazPap
            Case TvurceVykazu.EVykazPap.Souhrn
                Return TypVykazu.EOznaceniTypu.PAP_S
            Case TvurceVykazu.EVykazPap.CastX
                Return TypVykazu.EOznaceniTypu.PAP10
            Case TvurceVykazu.EVykazPap.CastXI
                Return TypVykazu.EOznaceniTypu.PAP11
            Case TvurceVykazu.EVykazPap.CastXII
                Return TypVykazu.EOznaceniTypu.PAP12
            Case TvurceVykazu.EVykazPap.CastXIII
                Return TypVykazu.EOznaceniTypu.PAP13
            Case TvurceVykazu.EVykazPap.CastXIV
                Return TypVykazu.EOznaceniTypu.PAPr14
            Case TvurceVykazu.EVykazPap.CastXV
                Return TypVykazu.EOznaceniTypu.PAPr15
            Case TvurceVykazu.EVykazPap.CastXVI
                Return TypVykazu.EOznaceniTypu.PAPr16
            Case TvurceVykazu.EVykazPap.CastXVII
                Return TypVykazu.EOznaceniTypu.PAPr17
            Case Else
                Return TypVykazu.EOznaceniTypu.NEZNAMY
        End Select
    End Function

    ''' <summary>
    ''' Maps PKP parts 1–6 the same way; unlisted values give NEZNAMY.
    ''' </summary>
    Friend Shared Function DejOznaceniTypuPKP(ByVal vykazPKP As TvurceVykazu.EVykazPKP) As EOznaceniTypu
        Select Case vykazPKP
            Case TvurceVykazu.EVykazPKP.Cast1
                Return TypVykazu.EOznaceniTypu.PKP1
            Case TvurceVykazu.EVykazPKP.Cast2
                Return TypVykazu.EOznaceniTypu.PKP2
            Case TvurceVykazu.EVykazPKP.Cast3
                Return TypVykazu.EOznaceniTypu.PKP3
            Case TvurceVykazu.EVykazPKP.Cast4
                Return TypVykazu.EOznaceniTypu.PKP4
            Case TvurceVykazu.EVykazPKP.Cast5
                Return TypVykazu.EOznaceniTypu.PKP5
            Case TvurceVykazu.EVykazPKP.Cast6
                Return TypVykazu.EOznaceniTypu.PKP6
            Case Else
                Return TypVykazu.EOznaceniTypu.NEZNAMY
        End Select
    End Function

    ''' <summary>
    ''' metoda vrací libovol. typ PAP na obecnej PAP
    ''' </summary>
    ''' <param name="InterniCisloTypu">interni typ TypVykazu.EOznaceniTypu</param>
    ''' <returns>vraci obecnej typ vykazu pro PAP/PAPr - PAP/PAPr</returns>
    Friend Shared Function DejObecnyTypVykazu(ByVal InterniCisloTypu As TypVykazu.EOznaceniTypu) As TypVykazu.EOznaceniTypu
        ' Part types collapse to their parent, e.g. PAP11 (663) gives PAP (66) and PKZ_V (811)
        ' gives PKZ (81). Every other value, NEZNAMY included, comes back unchanged.
        Select Case InterniCisloTypu
            Case EOznaceniTypu.PAP_S, _
                    EOznaceniTypu.PAP10, _
                    EOznaceniTypu.PAP11, _
                    EOznaceniTypu.PAP12, _
                    EOznaceniTypu.PAP13
                Return EOznaceniTypu.PAP
            Case EOznaceniTypu.PAPr14, _
                    EOznaceniTypu.PAPr15, _
                    EOznaceniTypu.PAPr16, _
                    EOznaceniTypu.PAPr17
                Return EOznaceniTypu.PAPR
            Case EOznaceniTypu.PKP1, _
                    EOznaceniTypu.PKP2, _
                    EOznaceniTypu.PKP3, _
                    EOznaceniTypu.PKP4, _
                    EOznaceniTypu.PKP5, _
                    EOznaceniTypu.PKP6
                Return EOznaceniTypu.PKP
            Case EOznaceniTypu.PKZ_Z, _
                    EOznaceniTypu.PKZ_V
                Return EOznaceniTypu.PKZ
            Case Else
                Return InterniCisloTypu
        End Select
    End Function

    ''' <summary>
    ''' True only for exactly PUZV, PTR and VVS. Part types are not mapped to a parent here, so
    ''' PKP1 is not treated as PKP.
    ''' </summary>
    Friend Shared Function TypHlavicky_VykazUcetStatniZaverecnyHlavickaType(ByVal InterniCisloTypu As EOznaceniTypu) As Boolean
        Select Case InterniCisloTypu
            Case EOznaceniTypu.PUZV, _
                    EOznaceniTypu.PTR, _
                    EOznaceniTypu.VVS
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' True only for FIN; FINOSS and FINOSSX return False.
    ''' </summary>
    Friend Shared Function TypHlavicky_VykazFin212M2026HlavickaType(ByVal InterniCisloTypu As EOznaceniTypu) As Boolean
        Select Case InterniCisloTypu
            Case EOznaceniTypu.FIN
                Return True
            Case Else
                Return False
        End Select

    End Function
End Class
