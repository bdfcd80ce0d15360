' Represents one row of the usp_davka_banka_ucet_vlastnik table. An instance is built either from
' values the caller passes in or by loading a row by id_davka or id_davka_ext over OLE DB. The
' public setters write one column for the row matched by IdDavka and then copy the value into the
' field, so the object matches the database only after each write returns. The envelope and result
' are kept as XML text: DejObalku and DejDavkaBankaUcetVlastnikVysledek deserialize them into
' WsRisre028 types, and NastavAUlozVysledek serializes a result through Serializuj before saving
' it.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

Public Class RisreObalkaBankaUcetVlastnik
#Region "Properties"
    Private _IdDavka As Integer
    Public ReadOnly Property IdDavka() As Integer
        Get
            Return _IdDavka
        End Get
    End Property
    Private _IdDavkaExt As String
    Public ReadOnly Property IdDavkaExt() As String
        Get
            Return _IdDavkaExt
        End Get
    End Property
    Private _Ico As String
    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property
    Private _FinMistoRis As String
    Public ReadOnly Property FinMistoRis() As String
        Get
            Return _FinMistoRis
        End Get
    End Property
    Private _TranTd As String
    Public ReadOnly Property TranTd() As String
        Get
            Return _TranTd
        End Get
    End Property
    Private _XmlObalka As String
    Public ReadOnly Property XmlObalka() As String
        Get
            ' Only Nothing triggers the query. An empty string counts as already loaded and is
            ' returned as is. A constructor caller can therefore defer loading the envelope by
            ' passing Nothing.
            If _XmlObalka Is Nothing Then
                naplnXmlProperty()
            End If
            Return _XmlObalka
        End Get
    End Property
    Private _IdZodpovednaOsoba As Integer
    Public ReadOnly Property IdZodpovednaOsoba() As Integer
        Get
            Return _IdZodpovednaOsoba
        End Get
    End Property
    Private _ObalkaVytvoreno As Date
    Public ReadOnly Property ObalkaVytvoreno() As Date
        Get
            Return _ObalkaVytvoreno
        End Get
    End Property
    Private _IdDavkyRisre As String
    Public ReadOnly Property IdDavkyRisre() As String
        Get
            Return Me._IdDavkyRisre
        End Get
    End Property
    Private _StavZpracovani As RisreHlavickaStav.EStavZpracovani
    Public ReadOnly Property StavZpracovani() As RisreHlavickaStav.EStavZpracovani
        Get
            Return _StavZpracovani
        End Get
    End Property
    ''' <summary>
    ''' Uses the enum member name with underscores turned into spaces, so a member named A_B gives
    ''' "A B". A stored number that has no named member comes back as its digits.
    ''' </summary>
    Public ReadOnly Property StavZpracovaniText() As String
        Get
            Return Replace(_StavZpracovani.ToString(), "_", " ")
        End Get
    End Property
    Private _DatumStavu As DateTime
    Public ReadOnly Property DatumStavu() As DateTime
        Get
            Return _DatumStavu
        End Get
    End Property
    ''' <summary>
    ''' Stays without a value when okamzik_ocek_zpracovani is DBNull in the loading constructors.
    ''' </summary>
    Private _OkamzikOcekZpracovani As DateTime?
    Public ReadOnly Property OkamzikOcekZpracovani() As DateTime?
        Get
            Return _OkamzikOcekZpracovani
        End Get
    End Property
    Private _XmlVysledek As String
    Public ReadOnly Property XmlVysledek() As String
        Get
            ' The full constructor defaults this field to an empty string. That value is not
            ' reloaded here, so the stored result is fetched only when the caller passed Nothing
            ' explicitly.
            If _XmlVysledek Is Nothing Then
                naplnXmlVysledek()
            End If
            Return _XmlVysledek
        End Get
    End Property
    Private _ZodpovednaOsoba As ZodpovednaOsoba = Nothing
    Public ReadOnly Property ZodpovednaOsoba() As ZodpovednaOsoba
        Get
            Return _ZodpovednaOsoba
        End Get
    End Property
    Public ReadOnly Property ZodpovednaOsobaLogin() As String
        Get
            ' The constructors never set _ZodpovednaOsoba. The login stays empty until
            ' DejZodpovednouOsobu or NastavZodpovednouOsobu has been called and produced a
            ' non-Nothing instance.
            If _ZodpovednaOsoba Is Nothing Then
                Return String.Empty
            Else
                Return _ZodpovednaOsoba.UzivatelFx.Login
            End If
        End Get
    End Property

#End Region
#Region "Constructors"
    Sub New(ByVal IdDavka As Integer, ByVal IdDavkaExt As String, ByVal Ico As String, ByVal FinMistoRis As String, _
            ByVal TranTd As String, ByVal XmlObalka As String, ByVal IdZodpovednaOsoba As Integer, _
            ByVal ObalkaVytvoreno As DateTime, ByVal IdDavkyRisre As String, _
            ByVal StavZpracovani As RisreHlavickaStav.EStavZpracovani, ByVal DatumStavu As DateTime, _
            ByVal OkamzikOcekZpracovani As DateTime?, Optional ByVal XmlVysledek As String = "")
        ' Stores the values without any database access. The instance is only as consistent with
        ' the table as the values the caller supplies.
        _IdDavka = IdDavka
        _IdDavkaExt = IdDavkaExt
        _Ico = Ico
        _FinMistoRis = FinMistoRis
        _TranTd = TranTd
        _XmlObalka = XmlObalka
        _IdZodpovednaOsoba = IdZodpovednaOsoba
        _ObalkaVytvoreno = ObalkaVytvoreno
        _IdDavkyRisre = IdDavkyRisre
        _StavZpracovani = StavZpracovani
        _DatumStavu = DatumStavu
        _OkamzikOcekZpracovani = OkamzikOcekZpracovani
        _XmlVysledek = XmlVysledek
    End Sub
    Sub New(ByVal IdDavka As Integer)
        ' Loads by internal id. If no row matches, the loop body never runs and every field keeps
        ' its default, including IdDavka = 0, so later writes would target id_davka 0. If several
        ' rows match, the last one read wins.
        Dim Sql As String = "SELECT id_davka_ext, ico, fin_misto_ris, tran_id, xml_obalka, id_zodpovedna_osoba, obalka_vytvoreno, id_davky_risre, stav_zpracovani, "
        Sql = Sql & " datum_stavu, okamzik_ocek_zpracovani, xml_vysledek FROM usp_davka_banka_ucet_vlastnik WHERE id_davka = ?"
        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
            Con.Open()
            Using Cmd As New OleDbCommand(Sql, Con)
                Cmd.Parameters.Add(New OleDbParameter("id_davka", OleDbType.Integer)).Value = IdDavka
                Using Rdr As OleDbDataReader = Cmd.ExecuteReader
                    With Rdr
                        While .Read
                            _IdDavka = IdDavka
                            _IdDavkaExt = .Item(0).ToString
                            _Ico = .Item(1).ToString
                            _FinMistoRis = .Item(2).ToString
                            _TranTd = .Item(3).ToString
                            _XmlObalka = DbFunkce.DbNaString(.Item(4))
                            ' CInt on a DBNull value throws, so this constructor requires
                            ' id_zodpovedna_osoba to be non-null. A value of 0 means
                            ' DejZodpovednouOsobu returns Nothing.
                            _IdZodpovednaOsoba = CInt(.Item(5))
                            _ObalkaVytvoreno = DbFunkce.DbNaDatum(.Item(6))
                            _IdDavkyRisre = .Item(7).ToString
                            ' The integer is assigned to the enum as is. A number with no named
                            ' member is kept and later shows up as digits in StavZpracovaniText.
                            _StavZpracovani = CInt(.Item(8))
                            _DatumStavu = DbFunkce.DbNaDatum(.Item(9))
                            _OkamzikOcekZpracovani = IIf(.Item(10) Is DBNull.Value, Nothing, DbFunkce.DbNaDatum(.Item(10)))
                            ' A DBNull result becomes an empty string rather than Nothing, so the
                            ' XmlVysledek getter will not query again for this row.
                            _XmlVysledek = IIf(.Item(11) Is DBNull.Value, String.Empty, DbFunkce.DbNaString(.Item(11))).ToString
                        End While
                    End With
                End Using
            End Using
            Con.Close()
        End Using
    End Sub
    Sub New(ByVal IdDavkaExt As String)
        ' Same load as the integer constructor, but keyed by id_davka_ext, which is sent as a Char
        ' parameter. With no match, IdDavkaExt stays Nothing and IdDavka stays 0, because both are
        ' set only inside the loop.
        Dim Sql As String = "SELECT id_davka, ico, fin_misto_ris, tran_id, xml_obalka, id_zodpovedna_osoba, obalka_vytvoreno, id_davky_risre, stav_zpracovani, "
        Sql = Sql & " datum_stavu, okamzik_ocek_zpracovani, xml_vysledek FROM usp_davka_banka_ucet_vlastnik WHERE id_davka_ext = ?"
        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
            Con.Open()
            Using Cmd As New OleDbCommand(Sql, Con)
                Cmd.Parameters.Add(New OleDbParameter("id_davka_ext", OleDbType.Char)).Value = IdDavkaExt
                Using Rdr As OleDbDataReader = Cmd.ExecuteReader
                    With Rdr
                        While .Read
                            ' IdDavka comes from the row here, and the update methods depend on it
                            ' to address the row.
                            _IdDavka = CInt(.Item(0))
                            _IdDavkaExt = IdDavkaExt
                            _Ico = .Item(1).ToString
                            _FinMistoRis = .Item(2).ToString
                            _TranTd = .Item(3).ToString
                            _XmlObalka = DbFunkce.DbNaString(.Item(4))
                            _IdZodpovednaOsoba = CInt(.Item(5))
                            _ObalkaVytvoreno = DbFunkce.DbNaDatum(.Item(6))
                            _IdDavkyRisre = .Item(7).ToString
                            _StavZpracovani = CInt(.Item(8))
                            _DatumStavu = DbFunkce.DbNaDatum(.Item(9))
                            _OkamzikOcekZpracovani = IIf(.Item(10) Is DBNull.Value, Nothing, DbFunkce.DbNaDatum(.Item(10)))
                            _XmlVysledek = IIf(.Item(11) Is DBNull.Value, String.Empty, DbFunkce.DbNaString(.Item(11))).ToString
                        End While
                    End With
                End Using
            End Using
            Con.Close()
        End Using
    End Sub
#End Region

    Public Sub SetStavZpracovani(Stav As RisreHlavickaStav.EStavZpracovani)
        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
            Con.Open()
            ' The field is updated only after ExecuteNonQuery returns, so an exception leaves the
            ' old state in memory. If no row matches, the field still changes.
            Dim Sql As String = "UPDATE usp_davka_banka_ucet_vlastnik SET stav_zpracovani = ? WHERE id_davka = ?"
            Using Cmd As OleDbCommand = New OleDbCommand(Sql, Con)
                Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("stav_zpracovani", System.Data.OleDb.OleDbType.SmallInt)).Value = Stav
                Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("id_davka", System.Data.OleDb.OleDbType.Integer)).Value = IdDavka
                Cmd.ExecuteNonQuery()
            End Using
            Con.Close()
        End Using
        _StavZpracovani = Stav
    End Sub

    Public Sub NastavDatumNacteni(DatumStav As DateTime)
        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
            Con.Open()
            ' Works like SetStavZpracovani. The database is written first and DatumStavu follows,
            ' even if the update matched no row.
            Dim Sql As String = "UPDATE usp_davka_banka_ucet_vlastnik SET datum_stavu = ? WHERE id_davka = ?"
            Using Cmd As OleDbCommand = New OleDbCommand(Sql, Con)
                Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("datum_stavu", System.Data.OleDb.OleDbType.Date)).Value = DatumStav
                Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("id_davka", System.Data.OleDb.OleDbType.Integer)).Value = IdDavka
                Cmd.ExecuteNonQuery()
            End Using
            Con.Close()
        End Using
        _DatumStavu = DatumStav
    End Sub

    Shared Function DejIdDavkyRisreDleIdDavka(IdDavka As Integer) As String
        Dim Sql As String = "SELECT id_davky_risre FROM usp_davka_banka_ucet_vlastnik WHERE id_davka = ?"
        Dim IdDavkyRisre As String = String.Empty
        Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
            Con.Open()
            Using Cmd As New OleDbCommand(Sql, Con)
                Cmd.Parameters.Add(New OleDbParameter("id_davka", OleDbType.Integer)).Value = IdDavka
                ' ExecuteScalar gives Nothing when no row matches, leaving the empty string. A
                ' DBNull column also ends up empty, because DBNull.ToString returns an empty
                ' string. Callers cannot tell the two cases apart.
                Dim RisreId As Object = Cmd.ExecuteScalar()
                If RisreId IsNot Nothing Then IdDavkyRisre = RisreId.ToString
            End Using
            Con.Close()
        End Using
        Return IdDavkyRisre
    End Function

    Public Sub NastavAUlozVysledek(vysledek As WsRisre028.DavkaBankaUcetVlastnikVysledekType)
        ' A Nothing result is ignored, and nothing in memory or in the database changes.
        If vysledek Is Nothing Then
            Exit Sub
        End If
        Dim VysledekXML As String = Serializuj(GetType(WsRisre028.DavkaBankaUcetVlastnikVysledekType), vysledek)
        ' Serializuj returns an empty string on any serialization error, so a failed serialization
        ' skips both the field and the update. The field is set before the database write, so a
        ' failing update leaves memory ahead of the table.
        If Not VysledekXML = String.Empty Then
            _XmlVysledek = VysledekXML
            Using Con As New OleDbConnection(ConnectionKeeper.ConnString)
                Con.Open()
                Dim Sql As String = "UPDATE usp_davka_banka_ucet_vlastnik SET xml_vysledek = ? WHERE id_davka = ?"
                Using Cmd As OleDbCommand = New OleDbCommand(Sql, Con)
                    Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("xml_vysledek", System.Data.OleDb.OleDbType.LongVarChar)).Value = VysledekXML
                    Cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("id_davka", System.Data.OleDb.OleDbType.Integer)).Value = IdDavka
                    Cmd.ExecuteNonQuery()
                End Using
                Con.Close()
            End Using
        End If
    End Sub
    Public Function DejZodpovednouOsobu() As ZodpovednaOsoba
        ' Builds a new ZodpovednaOsoba on every call and does not reuse the cached one. It
        ' therefore overwrites anything stored by NastavZodpovednouOsobu. An id of 0 means none,
        ' and the result is Nothing.
        If _IdZodpovednaOsoba = 0 Then
            _ZodpovednaOsoba = Nothing
        Else
            _ZodpovednaOsoba = New ZodpovednaOsoba(_IdZodpovednaOsoba)
        End If
        Return _ZodpovednaOsoba
    End Function
    ''' <summary>Určeno pro stažení včemné struktuře cache</summary>
    Friend Sub NastavZodpovednouOsobu(osoba As ZodpovednaOsoba)
        ' Stores the given instance without comparing it to _IdZodpovednaOsoba. It is later
        ' replaced if DejZodpovednouOsobu is called.
        _ZodpovednaOsoba = osoba
    End Sub


    Public Function DejDavkaBankaUcetVlastnikVysledek() As WsRisre028.DavkaBankaUcetVlastnikVysledekType
        ' Reads the field directly, not the XmlVysledek property. A deferred (Nothing) result is
        ' not loaded here, so call the property first if the stored text is needed.
        If _XmlVysledek Is Nothing Then
            Return Nothing
        ElseIf _XmlVysledek = String.Empty Then
            Return Nothing
        End If

        Dim sr As IO.StringReader = Nothing
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(WsRisre028.DavkaBankaUcetVlastnikVysledekType))
        Try
            sr = New IO.StringReader(_XmlVysledek)
            ' Any parsing or type error is swallowed and returns Nothing, the same outcome as an
            ' empty result.
            Return serializer.Deserialize(System.Xml.XmlReader.Create(sr))
        Catch
            Return Nothing
        Finally
            If sr IsNot Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function
    Public Function DejObalku() As WsRisre028.EnvelopeType
        ' Like the result method, this reads _XmlObalka directly, so a deferred envelope is not
        ' loaded from the database here.
        If _XmlObalka Is Nothing Then
            Return Nothing
        ElseIf _XmlObalka = String.Empty Then
            Return Nothing
        End If

        Dim serializer As System.Xml.Serialization.XmlSerializer
        Dim sr As IO.StringReader = Nothing
        Dim xml As String = _XmlObalka

        'Pokud volame Risre na testu, pak mame ulozeno Envelope, pokud ANO tak v Namespace fcmm.
        xml = Replace(xml, "<msg:Envelope ", "<msg:EnvelopeType ")
        ' Both tags are renamed together so the document stays well formed. Only the exact msg
        ' prefix is matched, and a root with any other prefix or name fails deserialization and
        ' returns Nothing.
        xml = Replace(xml, "</msg:Envelope>", "</msg:EnvelopeType>")

        ' The second argument is the default namespace the serializer expects for the root
        ' element, so the stored root must be in that namespace.
        serializer = New System.Xml.Serialization.XmlSerializer(GetType(WsRisre028.EnvelopeType), "urn:cz:mfcr:iissp:schemas:Messaging:v1")
        Try
            sr = New IO.StringReader(xml)
            Return serializer.Deserialize(System.Xml.XmlReader.Create(sr))
        Catch
            Return Nothing
        Finally
            If sr IsNot Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function

#Region "Private methods"
    Private Sub naplnXmlProperty()
        ' Used only by the XmlObalka getter. If the helper returns Nothing, the field stays
        ' Nothing and the next read of the property queries again.
        Dim sqlXmlObalka As Object = DbVal.dejVysledekDotazu("SELECT xml_obalka FROM usp_davka_banka_ucet_vlastnik WHERE id_davka = " + Me.IdDavka.ToString)
        If sqlXmlObalka IsNot Nothing Then
            _XmlObalka = sqlXmlObalka.ToString
        End If
    End Sub
    Private Sub naplnXmlVysledek()
        ' Counterpart of naplnXmlProperty for xml_vysledek. It is called only by the XmlVysledek
        ' getter, and when the helper returns Nothing the query is retried on the next read.
        Dim sqlXmlVysledek = DbVal.dejVysledekDotazu("SELECT xml_vysledek FROM usp_davka_banka_ucet_vlastnik WHERE id_davka = " + Me.IdDavka.ToString)
        If sqlXmlVysledek IsNot Nothing Then
            _XmlVysledek = sqlXmlVysledek.ToString
        End If
    End Sub

    Private Function Serializuj(t As Type, o As Object) As String
        Dim xmldoc As String
        Try
            ' The xs and risre prefixes are registered so that elements in those namespaces are
            ' written with those prefixes instead of generated ones.
            Dim xsn As New System.Xml.Serialization.XmlSerializerNamespaces
            xsn.Add("xs", "http://www.w3.org/2001/XMLSchema")
            xsn.Add("risre", "urn:cz:mfcr:iissp:schemas:Risre:v1")
            Dim xmlser As New System.Xml.Serialization.XmlSerializer(t)
            Dim ms As New IO.MemoryStream()
            xmlser.Serialize(ms, o, xsn)
            ' Serialize leaves the stream at its end. Without rewinding, ReadToEnd would return an
            ' empty string, which NastavAUlozVysledek would treat as failure.
            ms.Seek(0, IO.SeekOrigin.Begin)
            ' The declaration is rewritten only when it matches the searched text exactly.
            ' Otherwise the serializer's own declaration is kept unchanged.
            xmldoc = Replace(New IO.StreamReader(ms).ReadToEnd(), "<?xml version=""1.0""?>", "<?xml version=""1.0"" encoding=""UTF-8"" ?>")
        Catch ex As Exception
            ' Every exception collapses to an empty string, which callers use as the signal not to
            ' store anything.
            xmldoc = String.Empty
        End Try
        Return xmldoc
    End Function

#End Region
End Class
