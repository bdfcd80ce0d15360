Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Xml
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.TypVykazu

''' <summary>
''' objekt reprezentující XML zprávu hlášení vůči Ministerstvu financí.
''' </summary>
Public Class Zprava
    ''' <summary>
    ''' typ znázorňuje, zda výkaz sjednoceného systému je reportován v tis. nebo v korunách.
    ''' </summary>
    Public Enum ETypCastkyVykazu As Integer
        ''' <summary>
        ''' výkaz je sestaven v tisících Kč.
        ''' </summary>
        VTisících
        ''' <summary>
        ''' výkaz je sestaven v Kč.
        ''' </summary>
        VKorunách
        ''' <summary>
        ''' z existujícího contextu nelze zjistit.
        ''' </summary>
        Nezjištěno
    End Enum
    Private _Id As Integer
    Private _Rok As Short
    Private _Obdobi As Short
    Private _Ico As String
    Private _TypVykazu As EOznaceniTypu
    Private _Xml As String
    Private _Vytvoreno As Date
    Private _Vytvoril As String
    Private _VlozenoDoObalky As Date?
    Private _TypCastkyVykazu As ETypCastkyVykazu

    ''' <summary>
    ''' Only this constructor sets TypCastkyVykazu. The others leave it at VTisících, the enum's
    ''' first value.
    ''' </summary>
    Public Sub New(Id As Integer, Rok As Short, Obdobi As Short, Ico As String, TypVykazu As EOznaceniTypu,
                   Xml As String, DatumCas As Date, Vytvoril As String, VlozenoDoObalky As Date?, TypCastkyVykazu As ETypCastkyVykazu)
        _Id = Id
        _Rok = Rok
        _Obdobi = Obdobi
        _Ico = Ico
        _TypVykazu = TypVykazu
        _Xml = Xml
        _Vytvoreno = DatumCas
        _Vytvoril = Vytvoril
        _VlozenoDoObalky = VlozenoDoObalky
        _TypCastkyVykazu = TypCastkyVykazu
    End Sub
    ''' <summary>
    ''' Konstruktor naplni hodnoty objektu podle identifikatoru zpravy.
    ''' </summary>
    Public Sub New(IdZpravy As Integer)
        NaplnDleID(IdZpravy)
    End Sub
    ''' <summary>
    ''' Konstruktor vyhleda příslušnou zprávu podle roku, období, ičo subjektu a typu výkazu.
    ''' </summary>
    Public Sub New(Rok As Short, Obdobi As Short, Ico As String, TypVykazu As EOznaceniTypu)
        Dim sel As String
        ' Several messages can exist for the same year, period, company and type. MAX picks
        ' the one with the highest id.
        sel = "SELECT MAX(id_zprava) FROM usp_zprava"
        sel = sel & "  WHERE rok = ? AND obdobi= ? AND ico = ? AND typ_vykazu = ?"

        Dim id_zp As Integer

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString())
            conn.Open()
            Using comm As New OleDbCommand(sel, conn)
                ' OleDb binds ? placeholders by position, not by name, so parameters must be
                ' added in the same order as in the WHERE clause.
                comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Rok
                comm.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Obdobi
                comm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Ico
                comm.Parameters.Add(New OleDbParameter("typ_vykazu", OleDbType.SmallInt)).Value = TypVykazu
                Dim vysledek As Object = comm.ExecuteScalar()
                ' MAX returns NULL when no row matches, and id_zp then stays 0.
                If vysledek IsNot Nothing AndAlso vysledek IsNot DBNull.Value Then
                    id_zp = CInt(vysledek)
                End If
            End Using
            conn.Close()
        End Using
        ' With no match nothing is loaded, and the object keeps its defaults (Id 0, Ico
        ' Nothing).
        If (id_zp <> 0) Then
            NaplnDleID(id_zp)
        End If
    End Sub

    Private Sub NaplnDleID(IdZpravy As Integer)
        Dim sel As String
        sel = "SELECT rok, obdobi, ico, typ_vykazu, "
        sel = sel & " vytvoreno, vytvoril, vlozeno_do_obalky FROM usp_zprava " &
            " WHERE id_zprava = ?"

        Using conn As New OleDbConnection(ConnectionKeeper.ConnString())
            conn.Open()
            Using comm As New OleDbCommand(sel, conn)
                comm.Parameters.Add(New OleDbParameter("id_zprava", OleDbType.Integer)).Value = IdZpravy
                Using rs As OleDbDataReader = comm.ExecuteReader()
                    With rs
                        ' If several rows matched, the values of the last row read would
                        ' remain.
                        Do While .Read()
                            _Id = IdZpravy
                            _Rok = CType(rs(0), Short)
                            _Obdobi = CType(rs(1), Short)
                            _Ico = CType(rs(2), String)
                            _TypVykazu = CType(rs(3), EOznaceniTypu)
                            ' XML is not read here. The Xml property loads it on first access.
                            _Xml = Nothing
                            _Vytvoreno = rs(4)
                            _Vytvoril = CType(rs(5), String)
                            ' A NULL column maps to Nothing, so VlozenoDoObalky has no value
                            ' until the message is placed in an envelope.
                            _VlozenoDoObalky = IIf(rs(6) Is System.DBNull.Value, Nothing, rs(6))
                        Loop
                    End With
                End Using
            End Using
            conn.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Interni identifikator zpravy
    ''' </summary>
    Public ReadOnly Property Id() As Integer
        Get
            Return _Id
        End Get
    End Property
    ''' <summary>
    ''' Rok zpravy
    ''' </summary>
    Public ReadOnly Property Rok() As Short
        Get
            Return _Rok
        End Get
    End Property
    ''' <summary>
    ''' Obdobi, kteremu zprava odpovida
    ''' </summary>
    Public ReadOnly Property Obdobi() As Short
        Get
            Return _Obdobi
        End Get
    End Property
    ''' <summary>
    ''' Ic subjektu, za ktery je zprava reportovana
    ''' </summary>
    Public ReadOnly Property Ico() As String
        Get
            ' The ID is padded with leading zeros to eight digits, e.g. "123456" becomes
            ' "00123456".
            Return Format(Val(_Ico), "00000000")
        End Get
    End Property
    ''' <summary>
    ''' typ vykazu
    ''' </summary>
    Public ReadOnly Property TypVykazu() As EOznaceniTypu
        Get
            Return _TypVykazu
        End Get
    End Property
    ''' <summary>
    ''' XML data zpravy
    ''' </summary>
    Public ReadOnly Property Xml() As String
        Get
            ' If the query returns no content, _Xml stays Nothing and every later access
            ' queries again.
            If (_Xml Is Nothing) Then
                naplnXmlProperty()
            End If
            Return _Xml
        End Get
    End Property

    ''' <summary>
    ''' Datum a cas, kdy byla zprava vytvorena
    ''' </summary>
    Public ReadOnly Property Vytvoreno() As Date
        Get
            Return _Vytvoreno
        End Get
    End Property
    ''' <summary>
    ''' Jmeno uzivatele, ktery zpravu vygeneroval
    ''' </summary>
    Public ReadOnly Property Vytvoril() As String
        Get
            Return _Vytvoril
        End Get
    End Property
    ''' <summary>
    ''' datum a cas vlozeni do obalky
    ''' </summary>
    Public ReadOnly Property VlozenoDoObalky() As DateTime?
        Get
            Return _VlozenoDoObalky
        End Get
    End Property

    ''' <summary>
    ''' Typ castky vykazu, muze byt v tis. nebo v Kc.
    ''' </summary>
    Public ReadOnly Property TypCastkyVykazu() As ETypCastkyVykazu
        Get
            Return _TypCastkyVykazu
        End Get
    End Property
    ''' <summary>
    ''' metoda vrati ucetni vykaz, ktery je obsazen ve zprave
    ''' </summary>
    Public Function DejVykazZpravy() As UcetniVykaz
        Dim sel As String
        sel = "SELECT id_vykaz FROM uc_vykaz_hlavicka"
        sel = sel & " WHERE rok = ? AND obdobi = ? AND ico = ? AND interni_cislo_typu_vyk=?"

        Dim vykaz As UcetniVykaz
        Using conn As New OleDbConnection(ConnectionKeeper.ConnString())
            conn.Open()
            Using comm As New OleDbCommand(sel, conn)
                comm.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = Me.Rok
                comm.Parameters.Add(New OleDbParameter("obdobi", OleDbType.SmallInt)).Value = Me.Obdobi
                ' The padded eight-digit form from the Ico property is sent, not the stored
                ' value.
                comm.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = Me.Ico
                ' The tens digit test folds every type code from 660 to 669 into header type
                ' 66, e.g. 663 \ 10 = 66, so 66 is sent. Any other code is passed unchanged.
                comm.Parameters.Add(New OleDbParameter("interni_cislo_typu_vyk", OleDbType.SmallInt)).Value = CShort(IIf(CInt(Me.TypVykazu) \ 10 = 66, 66, Me.TypVykazu))
                ' ExecuteScalar returns Nothing when no header row matches. CInt turns that
                ' into 0, which is passed to UcetniVykaz.
                vykaz = New UcetniVykaz(CInt(comm.ExecuteScalar()))
            End Using
            conn.Close()
        End Using
        Return vykaz
    End Function
    ''' <summary>
    ''' Z vnejsi zpravy (obalka) se ziska vnitrni zprava (vykaz)
    ''' </summary>
    Public Function DejVnitrniXMLVykazu() As XmlElement
        Dim xml_zprava As New XmlDocument

        ' Reading Me.Xml may trigger the lazy database load.
        If (Me.Xml Is Nothing) Then
            Return Nothing

        End If

        xml_zprava.LoadXml(Me.Xml)

        ' Comments are removed first, so a comment placed before the report cannot become
        ' FirstChild and fail the cast to XmlElement.
        TvurceXML.OdstranitXmlKomentare(xml_zprava)

        ' The tag is matched by its qualified name, so the envelope must use exactly the
        ' prefix cus. The inner report is the first child of MessageBody.
        Dim vnitrni_zprava As XmlElement = CType(xml_zprava.GetElementsByTagName("cus:MessageBody").Item(0).FirstChild(), XmlElement)
        xml_zprava = Nothing

        If (vnitrni_zprava Is Nothing) Then
            Return Nothing
        End If

        Return vnitrni_zprava
    End Function

    Private Sub naplnXmlProperty()
        Dim obsah_xml As Object
        ' The id is an Integer formatted into the SQL text rather than bound as a parameter.
        obsah_xml = DbVal.dejVysledekDotazu("SELECT xml_zprava FROM usp_zprava WHERE id_zprava = " & Me.Id.ToString())
        If obsah_xml IsNot Nothing Then
            Me._Xml = obsah_xml.ToString()
        End If

    End Sub
    ''' <summary>
    ''' vrati retezec, ktera reprezentuje puvod / oznaceni zpravy
    ''' </summary>
    Public Overrides Function ToString() As String
        ' The result is the name of the report type enum value, not its number.
        Return Trim(TypVykazu.ToString)

    End Function

End Class
