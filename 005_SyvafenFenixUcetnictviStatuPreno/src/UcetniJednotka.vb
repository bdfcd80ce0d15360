' Represents an accounting unit identified by its ICO and name, and answers per-year questions
' about it from the majitel, uc_majitel and uc_c_partneri_kon tables. Each query opens its own
' OleDb connection from ConnectionKeeper.ConnString and closes it before returning, so no
' connection is held between calls. DejTypOrganizace turns a year's typ_org and rizeni codes into
' an ETypOrg value. OrganizaceSestavujePKP2 and OrganizaceSestavujeTypVykazuACast build their
' answers on it, while OrganizaceSestavujePKP6 reads the partner table directly. The only instance
' state is the ICO text and the name, set by a constructor.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class UcetniJednotka
    Implements IUcetniJednotka

    ''' <summary>
    ''' The first six members take the implicit values 0 to 5, so UzemniSamospravnyCelek equals 0;
    ''' code that tests a type against 0 is testing for this member.
    ''' </summary>
    Public Enum ETypOrg
        UzemniSamospravnyCelek
        OrganizacniSlozkaStatu
        PrispevkoveMistni
        PrispevkoveCentralni
        HospodarskaOrganizace
        NeziskovaOrganizace
        ' Filter values and organisation kinds the main program (058) selects by; Vse means any kind.
        Vse = -1
        RIS = 6
        CastObce = 7
        WSP = 8
        Obec = 9
        SOUPCE = 10
    End Enum

    ''' <summary>
    ''' Holds the ICO text as given, possibly without leading zeros; the ICO property pads it,
    ''' ToString does not.
    ''' </summary>
    Private _ICO As String
    Private _Nazev As String

    Public Sub New()
        'Prazdny konstruktor
    End Sub

    Public Sub New(ByVal Ico As String, ByVal Nazev As String)
        _ICO = Ico
        _Nazev = Nazev
    End Sub

    ''' <summary>
    ''' Looks up the name in majitel by ICO; _ICO receives the decimal converted to text, so 12345
    ''' is kept as '12345' and only the ICO property adds the leading zeros.
    ''' </summary>
    Public Sub New(ByVal Ico As Decimal)
        Dim vSQL As String = "SELECT naz_org FROM majitel WHERE ico = ?"
        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                _ICO = Ico
                _Nazev = Cmd.ExecuteScalar
            End Using
            Conn.Close()
        End Using
    End Sub

    Public ReadOnly Property ICO() As String
        Get
            ' Val reads the leading number and the format pads it to eight digits, so '12345'
            ' becomes '00012345' and non-numeric text gives '00000000'.
            Return Format(Val(_ICO), "00000000")
        End Get
    End Property

    Public ReadOnly Property Nazev() As String Implements IUcetniJednotka.Nazev
        Get
            ' Trim strips padding around the stored name, both for display and for the comparison
            ' in Equals.
            Return Trim(_Nazev)
        End Get
    End Property

    ''' <summary>
    ''' Vrátí druh organizace z tabulky uc_majitel
    ''' </summary>
    ''' <param name="Rok"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DejTypOrganizace(ByVal Rok As Short) As ETypOrg
        ' The starting value and the Else branch both give UzemniSamospravnyCelek, so a year with
        ' no uc_majitel row, or with codes not listed below, is reported as a territorial
        ' self-governing unit.
        Dim vTypOrg As ETypOrg = ETypOrg.UzemniSamospravnyCelek
        Dim vTyp_org As String = ""
        Dim vRizeni As String = ""

        Dim vSQL As String = "SELECT typ_org, rizeni FROM uc_majitel WHERE ico = ? AND rok = ?"
        Using vConn As New OleDbConnection(ConnectionKeeper.ConnString)
            vConn.Open()
            Using vCmd As New OleDbCommand(vSQL, vConn)
                vCmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = ICO
                vCmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                Dim reader As OleDbDataReader = vCmd.ExecuteReader
                ' If several rows match, the loop keeps the codes of the last row read.
                While reader.Read
                    vTyp_org = reader.Item(0)
                    vRizeni = reader.Item(1)
                End While
            End Using
            vConn.Close()
            ' R with M maps to the self-governing unit and R with C to an organisational unit of
            ' the state; P maps to contributory, central for C and local for M; H and N are
            ' matched on typ_org alone, whatever rizeni holds.
            If vTyp_org = "R" And vRizeni = "M" Then
                vTypOrg = ETypOrg.UzemniSamospravnyCelek
            ElseIf vTyp_org = "R" And vRizeni = "C" Then
                vTypOrg = ETypOrg.OrganizacniSlozkaStatu
            ElseIf vTyp_org = "P" And vRizeni = "C" Then
                vTypOrg = ETypOrg.PrispevkoveCentralni
            ElseIf vTyp_org = "P" And vRizeni = "M" Then
                vTypOrg = ETypOrg.PrispevkoveMistni
            ElseIf vTyp_org = "H" Then
                vTypOrg = ETypOrg.HospodarskaOrganizace
            ElseIf vTyp_org = "N" Then
                vTypOrg = ETypOrg.NeziskovaOrganizace
            Else
                vTypOrg = ETypOrg.UzemniSamospravnyCelek
            End If
        End Using
        Return vTypOrg
    End Function

    Public Overrides Function ToString() As String
        ' Uses the raw _ICO and the untrimmed _Nazev, so ICO 12345 shows as '12345 - ' plus the
        ' stored name; DejVsechnyUJJakoString lists units in this form.
        Return _ICO & " - " & _Nazev
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Only instances of exactly the same runtime type are compared; the padded ICO and the
        ' trimmed name must then both match, so '12345' and '00012345' with the same name are
        ' equal.
        If obj Is Nothing OrElse Not Me.GetType Is obj.GetType Then
            Return False
        End If
        With obj
            Return ICO = .ico And Nazev = .Nazev
        End With
    End Function

    ''' <summary>
    ''' Returns the ksr value from the first uc_majitel row for the given ICO and year.
    ''' </summary>
    Public Shared Function DejKapitoluStRozpoctu(ByVal Ico As Decimal, ByVal Rok As Short) As String
        Dim vKSR As String = ""

        Dim vSQL As String = _
            "SELECT ksr FROM uc_majitel"
        vSQL += " WHERE ico=? AND rok=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()

            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                Cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                vKSR = Cmd.ExecuteScalar()
            End Using
            Conn.Close()
        End Using

        Return vKSR

    End Function

    ''' <summary>
    ''' Reads the odvetvi code for that ICO and year; OrganizaceSestavujePKP2 compares it with 11.
    ''' </summary>
    Public Shared Function DejKodOdvetvi(ByVal Ico As Decimal, ByVal Rok As Short) As Integer
        Dim vKodOdvetvi As Integer = 0

        Dim vSQL As String = _
            "SELECT odvetvi FROM uc_majitel"
        vSQL += " WHERE ico=? AND rok=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()

            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                Cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                vKodOdvetvi = Cmd.ExecuteScalar()
            End Using
            Conn.Close()
        End Using

        Return vKodOdvetvi

    End Function

    ''' <summary>
    ''' Works only from its arguments, not from the instance's ICO, and returns zpusob_odmenovani
    ''' from the first row for that ICO and year.
    ''' </summary>
    Public Function DejZOD(ByVal Ico As Decimal, ByVal Rok As Short) As Short
        Dim vZOD As Short = 0

        Dim vSQL As String = "SELECT zpusob_odmenovani FROM uc_majitel"
        vSQL += " WHERE ico=? AND rok=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()

            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                Cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                vZOD = Cmd.ExecuteScalar()
            End Using
            Conn.Close()

        End Using

        Return vZOD

    End Function

    ''' Dejte jí hodnotu enu ETypOrg, ona vám vrátí název tohoto typu. Náhodou je to název kterýžto se zobrazuje v aplikacích PO.
    Public Shared Function DejNazevTypuOrganizace(ByVal TypOrg As ETypOrg) As String
        ' Gives a display name for the six basic kinds; Vse and the values from RIS upward fall to
        ' Case Else and return a single space.
        Select Case TypOrg
            Case UcetniJednotka.ETypOrg.UzemniSamospravnyCelek
                Return "Územní samosprávný celek"
            Case UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu
                Return "Organizační složka státu"
            Case UcetniJednotka.ETypOrg.PrispevkoveCentralni
                Return "Příspěvková centrální"
            Case UcetniJednotka.ETypOrg.PrispevkoveMistni
                Return "Příspěvková místní"
            Case UcetniJednotka.ETypOrg.HospodarskaOrganizace
                Return "Hospodářská organizace"
            Case UcetniJednotka.ETypOrg.NeziskovaOrganizace
                Return "Nezisková organizace"
            Case Else
                Return " "
        End Select
    End Function

    ''' <summary>
    ''' Vrátí, jestli je organizace v daném roce pravidelným sestavovatelem PKP ve verzi 6.
    ''' Údaj je uložen v tabulce uc_c_partneri_kon.
    ''' </summary>
    ''' <param name="Rok"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OrganizaceSestavujePKP6(ByVal Rok As Integer) As Boolean
        ' Counts uc_c_partneri_kon rows marked 'X' for part 'VI.' whose validity covers the whole
        ' year: platnost_od must fall on or before 1 January and platnost_do on or after 31
        ' December, so a record valid from 1 March of that year is not counted.
        OrganizaceSestavujePKP6 = False
        Dim vPKP_IN_6 As String = "X"
        Dim vPKP_casti As String = "VI."
        Dim vSQL As String = ""
        vSQL = "SELECT COUNT(*) FROM uc_c_partneri_kon WHERE pkp_sestavuje=? AND RTRIM(LTRIM(pkp_casti))=? AND id_partnera=? AND platnost_od<=? AND platnost_do>=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()

            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("pkp_sestavuje", OleDbType.VarChar)).Value = vPKP_IN_6
                Cmd.Parameters.Add(New OleDbParameter("pkp_casti", OleDbType.VarChar)).Value = vPKP_casti
                ' The partner id is the ICO without leading zeros, so '00012345' is sent as
                ' '12345'.
                Cmd.Parameters.Add(New OleDbParameter("id_partnera", OleDbType.VarChar)).Value = CStr(Val(ICO))
                Dim vDatumOd As Date = DateSerial(Rok, 1, 1)
                Dim vDatumDo As Date = DateSerial(Rok, 12, 31)
                Cmd.Parameters.Add(New OleDbParameter("platnost_od", OleDbType.Date)).Value = vDatumOd
                Cmd.Parameters.Add(New OleDbParameter("platnost_do", OleDbType.Date)).Value = vDatumDo
                OrganizaceSestavujePKP6 = Cmd.ExecuteScalar > 0
            End Using
            Conn.Close()
        End Using
    End Function

    ''' <summary>
    ''' Vrátí, jestli je organizace v daném roce pravidelným sestavovatelem PKP ve verzi 2.
    ''' Údaj je získaný z tabulky uc_majitel, jestli má zaškrtnuto sestavování ZUJ.
    ''' </summary>
    ''' <param name="Rok"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OrganizaceSestavujePKP2(ByVal Rok As Integer) As Boolean
        Dim vOrgSestavujePKP2 As Boolean = False
        ' Only units typed as territorial self-governing with branch code 11 build PKP version 2;
        ' that type also covers years with missing or unlisted codes.
        If DejTypOrganizace(Rok) = ETypOrg.UzemniSamospravnyCelek Then
            Dim vKodOdvetvi As Integer = DejKodOdvetvi(ICO, Rok)
            If vKodOdvetvi = 11 Then
                vOrgSestavujePKP2 = True
            End If
        End If
        Return vOrgSestavujePKP2

    End Function

    ''' <summary>
    ''' Vrací, zda jde o organizaci definovaou Konkrétní Instancí UJ, to znamená, jestli existuje Data - Účetní jednotka a jestli Má definován typ a stav(měl by to být pravidlo, ale..).
    ''' Nic jiného do metody dodělávat nepovažuji za vhodné.
    ''' Někdo cosi tu dodělal... že se má ptát jenom na v datech definované organizace a ne na všechny. Dodělal to!
    ''' </summary>
    ''' <param name="Rok"></param>
    ''' <param name="oznaceniTypuVykazu"></param>
    ''' <param name="castVykazu"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function OrganizaceSestavujeTypVykazuACast(ByVal Rok As Integer, ByVal oznaceniTypuVykazu As TypVykazu.EOznaceniTypu, Optional ByVal castVykazu As Integer = 0 _
                                                      ) As Boolean
        ' Tento typ PC nemá sestavovat PAP Rr-14. Dále nebylo nutné testovat verzi PKP ve verzi 2, ta je dnes již historií.

        If oznaceniTypuVykazu = TypVykazu.EOznaceniTypu.PKP6 Or oznaceniTypuVykazu = (TypVykazu.EOznaceniTypu.PKP6 And (castVykazu = VykazZastupitelum.ECastVykazu.PKP6)) Then
            ' A PKP6 request is answered from the partner table.
            Return OrganizaceSestavujePKP6(Rok)

        ElseIf oznaceniTypuVykazu = TypVykazu.EOznaceniTypu.PAPr14 Or oznaceniTypuVykazu = TypVykazu.EOznaceniTypu.PAPR And castVykazu = PAP_Rr.ECastVykazu.PriloheRr14 Then
            ' Because And binds tighter than Or, this branch runs for PAPr14, or for PAPR with
            ' part PriloheRr14. A unit whose _ICO reads as 0 by Val, such as empty text, is always
            ' treated as building it.
            If Val(Me._ICO) = 0 Then
                Return True
            End If
            ' Pokud jde o Příspěvkovou Organizaci
            Select Case DejTypOrganizace(Rok)
                ' Contributory organisations, central or local, do not build this attachment;
                ' every other type does, and any other report type also returns True.
                Case ETypOrg.PrispevkoveCentralni, ETypOrg.PrispevkoveMistni
                    Return False
            End Select
            Return True
        Else
            Return True
        End If
    End Function

End Class
