' Builds lists of accounting units from the majitel and uc_majitel tables and provides checks on
' ICO values. A shared array of licensed ICOs, set through SeznamLicencovanychIcoZaUCV, narrows
' both list queries to those ICOs whenever it is not Nothing, and it stays in force for every
' later caller. DejUJPrihlaseneOsoby assembles its SQL piece by piece, then adds OleDb parameters
' in the order the ? marks appear, because OleDb binds them by position. The other functions each
' run one standalone query, except JePripustnaHodnotaICO, which computes the ICO check digit
' without the database.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class UcetniJednotkaList

    ''' <summary>
    ''' Nothing means no licence filter. When set, each entry is read with Val, and the array must
    ''' hold at least one element because the placeholder text is shortened by two characters.
    ''' </summary>
    Private Shared _ListLicIcoZaUCV() As String

    ''' <summary>
    ''' Returns every unit in majitel, regardless of year or user, narrowed only by the licence list
    ''' and sorted by name.
    ''' </summary>
    Public Shared Function DejVsechnyUJ() As List(Of UcetniJednotka)

        Dim vCollUJ As New List(Of UcetniJednotka)

        Dim vSQL As String = "SELECT ico, naz_org FROM majitel"
        If _ListLicIcoZaUCV IsNot Nothing Then
            ' One '?' per licensed ICO: three entries give '###', then '?, ?, ?, ', and dropping
            ' the last two characters leaves '?, ?, ?'.
            Dim vPlaceHolder As New String("#"c, _ListLicIcoZaUCV.Length)
            vPlaceHolder = Replace(vPlaceHolder, "#", "?, ")
            vPlaceHolder = Left(vPlaceHolder, vPlaceHolder.Length - 2)
            vSQL &= " WHERE ico IN(" & vPlaceHolder & ")"
        End If
        vSQL &= " ORDER BY naz_org"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()

            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)

                If _ListLicIcoZaUCV IsNot Nothing Then
                    For index As Integer = 0 To _ListLicIcoZaUCV.Length - 1
                        ' Parameters are added in array order to line up with the placeholders; a
                        ' non-numeric entry becomes 0.
                        Cmd.Parameters.Add(New OleDbParameter("majitel_ico_" & index.ToString, OleDbType.Decimal)).Value = CDec(Val(_ListLicIcoZaUCV(index)))
                    Next
                End If

                'Procesing
                Using Data As OleDbDataReader = Cmd.ExecuteReader
                    With Data
                        While .Read
                            'Plnit tady list
                            vCollUJ.Add(New UcetniJednotka(.Item(0), .Item(1)))
                        End While
                    End With
                End Using
            End Using
            Conn.Close()
        End Using

        Return vCollUJ
    End Function

    ''' <summary>
    ''' Vrátí všechny účetní jednotky (z organizace Majitele a atributů Majitele
    ''' nemusí vyjsma UJ, ke kterým má uživatel přístup, (na základě přihlášeného uživatele)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DejUJPrihlaseneOsoby(ByVal Rok As Short, ByVal ProSOR As SkupinaOrganizaci, ByVal FiltrIcoNazev As String, _
                                                Optional ByVal TypOrg As UcetniJednotka.ETypOrg = UcetniJednotka.ETypOrg.UzemniSamospravnyCelek) As List(Of UcetniJednotka)
        Dim vCollUJ As New List(Of UcetniJednotka)

        ' Joins the owner, its yearly attributes and the user's access rows for the current
        ' application; the application id is written into the SQL text, while the other values go
        ' in as parameters.
        Dim vSQL As String = _
            "SELECT m.ico, naz_org " & _
            "FROM majitel m JOIN uc_majitel um ON (m.ico=um.ico)"

        vSQL &= _
            " JOIN apl_maj_uziv a ON (m.ico=a.ico)"
        vSQL &= _
            " AND a.id_apl=" & Aplikace.DejAplikaci.Id

        ' This join sits before WHERE, so its parameter has to be the first one added below.
        If ProSOR IsNot Nothing Then
            vSQL &= _
                " JOIN uc_skupina s ON (m.ico=s.ico)" & _
                " AND skup_org1 =?"
        End If
        vSQL &= _
            " WHERE id_uziv=?" & _
            " AND um.rok=?"

        ' UzemniSamospravnyCelek equals 0, so the default argument lands here and admits all four
        ' typ_org codes with rizeni M, C or O, not only R with M.
        If TypOrg = 0 Then
            vSQL &= " AND typ_org IN ('R','P','H','N') AND rizeni IN ('M','C','O') "
        Else
            ' H and N units are filtered with rizeni 'O' here, while DejTypOrganizace ignores
            ' rizeni for them; values with no case, such as Vse or RIS, add no type condition at
            ' all.
            Select Case TypOrg
                Case UcetniJednotka.ETypOrg.UzemniSamospravnyCelek
                    vSQL &= " AND typ_org ='R' AND rizeni = 'M' "
                Case UcetniJednotka.ETypOrg.OrganizacniSlozkaStatu
                    vSQL &= " AND typ_org ='R' AND rizeni = 'C' "
                Case UcetniJednotka.ETypOrg.PrispevkoveCentralni
                    vSQL &= " AND typ_org ='P' AND rizeni = 'C' "
                Case UcetniJednotka.ETypOrg.PrispevkoveMistni
                    vSQL &= " AND typ_org ='P' AND rizeni = 'M' "
                Case UcetniJednotka.ETypOrg.HospodarskaOrganizace
                    vSQL &= " AND typ_org ='H' AND rizeni = 'O' "
                Case UcetniJednotka.ETypOrg.NeziskovaOrganizace
                    vSQL &= " AND typ_org ='N' AND rizeni = 'O' "
            End Select
        End If

        If FiltrIcoNazev IsNot Nothing AndAlso FiltrIcoNazev <> "" Then
            ' Numeric text searches inside the ICO and any other text searches inside the name;
            ' the parameter wraps it in %, so '123' matches every ICO containing 123.
            If IsNumeric(FiltrIcoNazev) Then
                vSQL &= " AND m.ico LIKE ?"
            Else
                vSQL &= " AND naz_org LIKE ?"
            End If
        End If

        If _ListLicIcoZaUCV IsNot Nothing Then
            Dim vPlaceHolder As New String("#"c, _ListLicIcoZaUCV.Length)
            vPlaceHolder = Replace(vPlaceHolder, "#", "?, ")
            vPlaceHolder = Left(vPlaceHolder, vPlaceHolder.Length - 2)
            vSQL &= " AND m.ico IN(" & vPlaceHolder & ")"
        End If

        vSQL &= " ORDER BY naz_org"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()

            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                ' Parameters follow the order of ? in the SQL text: group, user, year, text
                ' filter, then the licensed ICOs.
                If ProSOR IsNot Nothing Then
                    Cmd.Parameters.Add(New OleDbParameter("skup_org1", OleDbType.SmallInt)).Value = ProSOR.Cislo
                End If
                ' Limits the result to units assigned to the signed-in user through apl_maj_uziv.
                Cmd.Parameters.Add(New OleDbParameter("id_uziv", OleDbType.Integer)).Value = PrihlasenaOsobaUSP.UzivatelFx.ID
                Cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                If FiltrIcoNazev IsNot Nothing AndAlso FiltrIcoNazev <> "" Then
                    Cmd.Parameters.Add(New OleDbParameter("filtr", OleDbType.VarChar)).Value = "%" & FiltrIcoNazev & "%"
                End If
                If _ListLicIcoZaUCV IsNot Nothing Then
                    For index As Integer = 0 To _ListLicIcoZaUCV.Length - 1
                        Cmd.Parameters.Add(New OleDbParameter("majitel_ico_" & index.ToString, OleDbType.Decimal)).Value = CDec(Val(_ListLicIcoZaUCV(index)))
                    Next
                End If

                'Procesing
                Using Data As OleDbDataReader = Cmd.ExecuteReader
                    With Data
                        While .Read
                            'Plnit tady list
                            vCollUJ.Add(New UcetniJednotka(.Item(0), .Item(1)))
                        End While
                    End With
                End Using
            End Using
            Conn.Close()
        End Using

        Return vCollUJ
    End Function

    Public Shared Function DejUJPrihlaseneOsoby(ByVal Rok As Short, ByVal ProSOR As SkupinaOrganizaci) As List(Of UcetniJednotka)
        ' Passes UzemniSamospravnyCelek, which the main overload treats as all four organisation
        ' types, with no text filter.
        Return DejUJPrihlaseneOsoby(Rok, ProSOR, Nothing, UcetniJednotka.ETypOrg.UzemniSamospravnyCelek)
    End Function

    Public Shared Function DejUJPrihlaseneOsoby(ByVal Rok As Short) As List(Of UcetniJednotka)
        Return DejUJPrihlaseneOsoby(Rok, Nothing, Nothing, UcetniJednotka.ETypOrg.UzemniSamospravnyCelek)
    End Function

    Public Shared Function DejUJPrihlaseneOsoby() As List(Of UcetniJednotka)
        ' The current calendar year is narrowed to Short for the Rok argument.
        Return DejUJPrihlaseneOsoby(DateTime.Now.Year, Nothing, Nothing, UcetniJednotka.ETypOrg.UzemniSamospravnyCelek)
    End Function

    Public Shared Function DejVsechnyUJJakoString(ByVal VcetneVsichni As Boolean) As List(Of String)
        Dim vCollUJ As New List(Of String)
        ' The optional '(všechny)' entry comes first, followed by each unit as 'ico - name' in the
        ' name order of DejVsechnyUJ.
        If VcetneVsichni Then
            vCollUJ.Add("(všechny)")
        End If
        For Each v As UcetniJednotka In DejVsechnyUJ()
            vCollUJ.Add(v.ToString)
        Next
        Return vCollUJ
    End Function

    ''' <summary>
    ''' Setting this changes the filter for all later list calls in the process, because the backing
    ''' field is shared.
    ''' </summary>
    Public Shared Property SeznamLicencovanychIcoZaUCV() As String()
        Get
            Return _ListLicIcoZaUCV
        End Get
        Set(ByVal value As String())
            _ListLicIcoZaUCV = value
        End Set
    End Property

    Public Shared Function JePlatneIcoProRok(ByVal Ico As Decimal, ByVal Rok As Short) As Boolean
        Dim vOk As Boolean = True
        Dim vSQL As String = "SELECT ico FROM uc_majitel WHERE ico=? AND rok=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                Cmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                ' ExecuteScalar gives the ico of the first matching row, and the result is whether
                ' that value is greater than zero.
                vOk = Cmd.ExecuteScalar > 0
            End Using
            Conn.Close()
        End Using

        Return vOk
    End Function

    Public Shared Function JeEvidovaneIco(ByVal Ico As Decimal) As Boolean
        Dim vOk As Boolean = True
        Dim vSQL As String = "SELECT ico FROM majitel WHERE ico=?"

        Using Conn As New OleDbConnection(ConnectionKeeper.ConnString)
            Conn.Open()
            'Prikaz
            Using Cmd As New OleDbCommand(vSQL, Conn)
                Cmd.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                ' Same test as JePlatneIcoProRok, but against majitel and without a year.
                vOk = Cmd.ExecuteScalar > 0
            End Using
            Conn.Close()
        End Using

        Return vOk
    End Function

    Public Shared Function ExistujiUjOssNeboPC() As Boolean
        Dim vExistuji As Boolean = False
        ' Counts this calendar year's units with typ_org R or P under rizeni C, the codes
        ' DejTypOrganizace maps to an organisational unit of the state and a central contributory
        ' organisation; the year comes from the clock, not from a parameter.
        Dim vSql As String = "SELECT count(*) FROM uc_majitel WHERE " & _
            "(typ_org='R' OR typ_org='P') AND rizeni='C' AND rok=?"

        Using vConn As New OleDbConnection(ConnectionKeeper.ConnString)
            vConn.Open()
            Using vCmd As New OleDbCommand(vSql, vConn)
                vCmd.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Now.Year
                vExistuji = vCmd.ExecuteScalar > 0
            End Using
            vConn.Close()
        End Using

        Return vExistuji
    End Function

    Public Shared Function JePripustnaHodnotaICO(ByVal ico As String) As Boolean
        Dim N As String
        Dim Kontrola As Integer
        Dim Souc As Integer
        'Kontrola, jestli je to číslo
        If Not Integer.TryParse(ico, Nothing) Then
            Return False
        End If
        'Kontrola toho, jestli jsem se strefil do rádu
        If Len(Trim(ico)) > 8 Or Trim(ico) = "" Then
            Return False
        End If

        ' naplnění nulami doleva
        ico = FormatICO8(ico)

        Dim I As Integer
        Souc = 0
        ' Weights 8 down to 2 apply to the first seven digits; for '12345679' the sum is
        ' 8+14+18+20+20+18+14 = 112.
        For I = 0 To 7 - 1
            ' vytahej si postupně číslice
            N = Mid(ico, I + 1, 1)
            Souc += CInt(Val(N)) * (8 - I)
        Next

        ' 112 mod 11 is 2, giving check digit 9, which matches the last digit of '12345679'.
        ' Remainder 0 maps to 1 and remainder 1 maps to 0, since 11 minus either is not one digit;
        ' remainder 10 gives 1, the same as 11 minus 10.
        Souc = Souc Mod 11
        Select Case Souc
            Case 0
                Kontrola = 1
            Case 1
                Kontrola = 0
            Case 10
                Kontrola = 1
            Case Else
                Kontrola = 11 - Souc
        End Select
        If Val(Right(ico, 1)) <> Kontrola Then
            Return False
        End If
        Return True
    End Function

    Private Shared Function FormatICO8(ByVal vstup As String) As String
        ' Text of eight or more characters is returned unchanged and untrimmed; shorter text is
        ' read with Val and padded with zeros to eight digits.
        Return IIf(Len(Trim(vstup)) < 8, Format(CInt(Val(Trim(vstup))), "00000000"), vstup).ToString()
    End Function

End Class
