' Defines the data types for reservation batches: an XML message class for a reservation change, a
' batch record read from the database, a bindable and sortable list of batches, and a parameter
' lookup by ico and year. RezervaceZmenaType keeps its elements in a fixed order and converts to
' and from XML strings and files through one shared XmlSerializer. DavkaRezervaciFx is built
' either from an id, which runs its own query, or from a row already read by
' DavkaRezervaciFxList.DejSeznamDavek. DejSeznamRezervaci then reads that batch's items. Each
' database method opens its own OleDb connection from the shared connection string and closes it
' before returning.
Imports System.Xml.Serialization
Imports System.Xml
Imports System.Data.OleDb
Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient


''' <summary>
''' The attributes tie this class to an XML type in the Risre namespace, so XmlSerializer can read
''' and write it. Every element it holds is a WsRisre type.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
Public Class RezervaceZmenaType

    ''' <summary>
    ''' These are the backing fields for the fourteen properties below. Each property carries an
    ''' XmlElement Order from 0 to 13. Once any member of a type sets Order, XmlSerializer requires
    ''' it on all of them, so a new property must also get the next Order number.
    ''' </summary>
    Private rezervaceCisloField As WsRisre.RezervaceCislo1Type
    Private rezervaceUzavreniPriznakField As WsRisre.PriznakType
    Private dokladPuvodniCisloField As WsRisre.DokladPuvodniCisloType
    Private poznamkaField As WsRisre.PoznamkaType
    Private popisField As WsRisre._PopisType
    Private zakazkaVerejnaCisloEvidencniField As WsRisre.ZakazkaVerejnaCisloEvidencniType
    Private kontrolaRidiciPriznakField As WsRisre.PriznakType
    Private rezervaceInkasniPriznakField As WsRisre.PriznakType
    Private ucetBankovniInkasovanyCisloField As WsRisre.UcetBankovniInkasovanyCisloType
    Private organizaceInkasujiciUcetBankovniCisloField As WsRisre.OrganizaceInkasujiciUcetBankovniCisloType
    Private organizaceInkasujiciUcetBankaKodField As WsRisre.OrganizaceInkasujiciUcetBankaKodType
    Private symbolVariabilniField As WsRisre.SymbolVariabilniType
    Private symbolSpecifickyField As WsRisre.SymbolSpecifickyType
    ''' <summary>
    ''' Each item in this list is written as its own Polozka element.
    ''' </summary>
    Private polozkaField As System.Collections.Generic.List(Of WsRisre.RezervaceZmenaPolozkaType)

    ''' <summary>
    ''' The constructor creates an empty instance for every field, so no property is Nothing right
    ''' after construction. XmlSerializer writes an element for each non-null property. A fresh
    ''' object therefore serializes all thirteen single elements, even when empty, and writes no
    ''' Polozka element until items are added.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.polozkaField = New System.Collections.Generic.List(Of WsRisre.RezervaceZmenaPolozkaType)()
        Me.symbolSpecifickyField = New WsRisre.SymbolSpecifickyType()
        Me.symbolVariabilniField = New WsRisre.SymbolVariabilniType()
        Me.organizaceInkasujiciUcetBankaKodField = New WsRisre.OrganizaceInkasujiciUcetBankaKodType()
        Me.organizaceInkasujiciUcetBankovniCisloField = New WsRisre.OrganizaceInkasujiciUcetBankovniCisloType()
        Me.ucetBankovniInkasovanyCisloField = New WsRisre.UcetBankovniInkasovanyCisloType()
        Me.rezervaceInkasniPriznakField = New WsRisre.PriznakType()
        Me.kontrolaRidiciPriznakField = New WsRisre.PriznakType()
        Me.zakazkaVerejnaCisloEvidencniField = New WsRisre.ZakazkaVerejnaCisloEvidencniType()
        Me.popisField = New WsRisre._PopisType()
        Me.poznamkaField = New WsRisre.PoznamkaType()
        Me.dokladPuvodniCisloField = New WsRisre.DokladPuvodniCisloType()
        Me.rezervaceUzavreniPriznakField = New WsRisre.PriznakType()
        Me.rezervaceCisloField = New WsRisre.RezervaceCislo1Type()
    End Sub

    ''' <remarks/>
    <XmlElementAttribute(Order:=0)> _
    Public Property RezervaceCislo() As WsRisre.RezervaceCislo1Type
        Get
            Return Me.rezervaceCisloField
        End Get
        Set(ByVal value As WsRisre.RezervaceCislo1Type)
            Me.rezervaceCisloField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=1)> _
    Public Property RezervaceUzavreniPriznak() As WsRisre.PriznakType
        Get
            Return Me.rezervaceUzavreniPriznakField
        End Get
        Set(ByVal value As WsRisre.PriznakType)
            Me.rezervaceUzavreniPriznakField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=2)> _
    Public Property DokladPuvodniCislo() As WsRisre.DokladPuvodniCisloType
        Get
            Return Me.dokladPuvodniCisloField
        End Get
        Set(ByVal value As WsRisre.DokladPuvodniCisloType)
            Me.dokladPuvodniCisloField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=3)> _
    Public Property Poznamka() As WsRisre.PoznamkaType
        Get
            Return Me.poznamkaField
        End Get
        Set(ByVal value As WsRisre.PoznamkaType)
            Me.poznamkaField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=4)> _
    Public Property Popis() As WsRisre._PopisType
        Get
            Return Me.popisField
        End Get
        Set(ByVal value As WsRisre._PopisType)
            Me.popisField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=5)> _
    Public Property ZakazkaVerejnaCisloEvidencni() As WsRisre.ZakazkaVerejnaCisloEvidencniType
        Get
            Return Me.zakazkaVerejnaCisloEvidencniField
        End Get
        Set(ByVal value As WsRisre.ZakazkaVerejnaCisloEvidencniType)
            Me.zakazkaVerejnaCisloEvidencniField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=6)> _
    Public Property KontrolaRidiciPriznak() As WsRisre.PriznakType
        Get
            Return Me.kontrolaRidiciPriznakField
        End Get
        Set(ByVal value As WsRisre.PriznakType)
            Me.kontrolaRidiciPriznakField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=7)> _
    Public Property RezervaceInkasniPriznak() As WsRisre.PriznakType
        Get
            Return Me.rezervaceInkasniPriznakField
        End Get
        Set(ByVal value As WsRisre.PriznakType)
            Me.rezervaceInkasniPriznakField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=8)> _
    Public Property UcetBankovniInkasovanyCislo() As WsRisre.UcetBankovniInkasovanyCisloType
        Get
            Return Me.ucetBankovniInkasovanyCisloField
        End Get
        Set(ByVal value As WsRisre.UcetBankovniInkasovanyCisloType)
            Me.ucetBankovniInkasovanyCisloField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=9)> _
    Public Property OrganizaceInkasujiciUcetBankovniCislo() As WsRisre.OrganizaceInkasujiciUcetBankovniCisloType
        Get
            Return Me.organizaceInkasujiciUcetBankovniCisloField
        End Get
        Set(ByVal value As WsRisre.OrganizaceInkasujiciUcetBankovniCisloType)
            Me.organizaceInkasujiciUcetBankovniCisloField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=10)> _
    Public Property OrganizaceInkasujiciUcetBankaKod() As WsRisre.OrganizaceInkasujiciUcetBankaKodType
        Get
            Return Me.organizaceInkasujiciUcetBankaKodField
        End Get
        Set(ByVal value As WsRisre.OrganizaceInkasujiciUcetBankaKodType)
            Me.organizaceInkasujiciUcetBankaKodField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=11)> _
    Public Property SymbolVariabilni() As WsRisre.SymbolVariabilniType
        Get
            Return Me.symbolVariabilniField
        End Get
        Set(ByVal value As WsRisre.SymbolVariabilniType)
            Me.symbolVariabilniField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute(Order:=12)> _
    Public Property SymbolSpecificky() As WsRisre.SymbolSpecifickyType
        Get
            Return Me.symbolSpecifickyField
        End Get
        Set(ByVal value As WsRisre.SymbolSpecifickyType)
            Me.symbolSpecifickyField = value
        End Set
    End Property

    ''' <remarks/>
    <XmlElementAttribute("Polozka", Order:=13)> _
    Public Property Polozka() As System.Collections.Generic.List(Of WsRisre.RezervaceZmenaPolozkaType)
        Get
            ' Because this is XmlElement on a list rather than XmlArray, each item appears as a
            ' Polozka sibling directly under the parent, with no wrapper element.
            Return Me.polozkaField
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of WsRisre.RezervaceZmenaPolozkaType))
            ' Assigning Nothing means no Polozka element is written, and callers that Add through
            ' the getter would then throw.
            Me.polozkaField = value
        End Set
    End Property

#Region "Serialization"
    ''' <summary>
    ''' Serializes current RezervaceZmenaType object into an XML document
    ''' </summary>
    ''' <returns>string XML value</returns>
    Public Overridable Function Serialize() As String

        ' These are declared outside Try so that Finally can dispose whichever of them was created
        ' before a failure.
        Dim reader As StreamReader = Nothing
        Dim stream As MemoryStream = Nothing

        Try
            stream = New MemoryStream
            ' The serializer leaves the stream position at the end of what it wrote.
            Serializer.Serialize(stream, Me)
            ' Without rewinding, ReadToEnd would start at the end and return an empty string.
            stream.Seek(0, SeekOrigin.Begin)
            reader = New StreamReader(stream)

            Serialize = reader.ReadToEnd()

        Finally
            ' Disposing the reader also closes the underlying stream. The later Dispose on the
            ' MemoryStream then does nothing further.
            If Not reader Is Nothing Then reader.Dispose()
            If Not stream Is Nothing Then stream.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Deserializes workflow markup into an RezervaceZmenaType object
    ''' </summary>
    ''' <param name="xml">string workflow markup to deserialize</param>
    ''' <param name="obj">Output RezervaceZmenaType object</param>
    ''' <param name="exception">output Exception value if deserialize failed</param>
    ''' <returns>true if this XmlSerializer can deserialize the object; otherwise, false</returns>
    Public Shared Function Deserialize( _
       ByVal xml As String, _
       ByRef obj As RezervaceZmenaType, _
       ByRef exception As Exception _
    ) As Boolean

        ' Both outputs are reset first, so a failure leaves obj as Nothing and a success leaves
        ' exception as Nothing.
        exception = Nothing
        obj = Nothing

        Try
            obj = Deserialize(xml)
            Return True

        Catch ex As Exception
            exception = ex
            Return False
        End Try

    End Function

    ''' <summary>
    ''' This overload is for callers that need only the success flag. The exception is thrown away.
    ''' </summary>
    Public Shared Function Deserialize( _
       ByVal xml As String, _
       ByRef obj As RezervaceZmenaType _
    ) As Boolean

        Dim exception As Exception = Nothing
        Return Deserialize(xml, obj, exception)

    End Function

    ''' <summary>
    ''' This is the throwing variant, and the Boolean overloads route through it. If the root
    ''' element does not match this type, the serializer throws instead of returning Nothing.
    ''' </summary>
    Public Shared Function Deserialize(ByVal xml As String) As RezervaceZmenaType

        Dim stringReader As StringReader = Nothing

        Try
            stringReader = New StringReader(xml)
            Deserialize = CType(Serializer.Deserialize(XmlReader.Create(stringReader)), RezervaceZmenaType)

        Finally
            If Not stringReader Is Nothing Then stringReader.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Serializes current RezervaceZmenaType object into file
    ''' </summary>
    ''' <param name="fileName">full path of outupt xml file</param>
    ''' <param name="exception">output Exception value if failed</param>
    ''' <returns>true if can serialize and save into file; otherwise, false</returns>
    Public Overridable Function SaveToFile( _
       ByVal fileName As String, _
       ByRef exception As Exception _
    ) As Boolean

        ' The exception output is cleared so that a True result always comes with Nothing here.
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True

        Catch ex As Exception
            exception = ex
            Return False
        End Try

    End Function

    ''' <summary>
    ''' This is the throwing variant. Serialization runs before the file is opened, so a
    ''' serialization error never creates or empties the target file.
    ''' </summary>
    Public Overridable Sub SaveToFile(ByVal fileName As String)

        Dim streamWriter As StreamWriter = Nothing

        Try
            Dim xmlString As String = Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            ' CreateText creates the file, or overwrites an existing one, and writes UTF-8 text.
            streamWriter = xmlFile.CreateText()
            ' WriteLine adds a line break after the XML. Reading the file back still parses,
            ' because trailing whitespace after the root is allowed.
            streamWriter.WriteLine(xmlString)
            ' Close flushes the text to disk. The Dispose in Finally is then harmless, and it
            ' covers the case where WriteLine threw before Close.
            streamWriter.Close()

        Finally
            If Not streamWriter Is Nothing Then streamWriter.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deserializes xml markup from file into an RezervaceZmenaType object
    ''' </summary>
    ''' <param name="fileName">string xml file to load and deserialize</param>
    ''' <param name="obj">Output RezervaceZmenaType object</param>
    ''' <param name="exception">output Exception value if deserialize failed</param>
    ''' <returns>true if this XmlSerializer can deserialize the object; otherwise, false</returns>
    Public Shared Function LoadFromFile( _
       ByVal fileName As String, _
       ByRef obj As RezervaceZmenaType, _
       ByRef exception As Exception _
    ) As Boolean

        ' Both outputs are reset so their state always matches the returned flag.
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True

        Catch ex As Exception
            exception = ex
            Return False
        End Try

    End Function

    ''' <summary>
    ''' This overload reports only success or failure.
    ''' </summary>
    Public Shared Function LoadFromFile( _
       ByVal fileName As String, _
       ByRef obj As RezervaceZmenaType _
    ) As Boolean

        Dim exception As Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)

    End Function

    ''' <summary>
    ''' The whole file is read into a string and both streams are closed before parsing. The file is
    ''' therefore not held open during deserialization. FileMode.Open throws if the file does not
    ''' exist.
    ''' </summary>
    Public Shared Function LoadFromFile(ByVal fileName As String) As RezervaceZmenaType

        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()

            file.Close()
            Return Deserialize(xmlString)

        Finally
            If Not file Is Nothing Then file.Dispose()
            If Not sr Is Nothing Then sr.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' This holds the single cached serializer. It is filled on first use by the property below.
    ''' </summary>
    Private Shared sSerializer As XmlSerializer

    ''' <summary>
    ''' Building an XmlSerializer generates serialization code and is costly, so one instance is
    ''' created lazily and shared by every serialize and load call in this class.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If sSerializer Is Nothing Then
                sSerializer = New XmlSerializer(GetType(RezervaceZmenaType))
            End If
            Return sSerializer
        End Get
    End Property
#End Region


End Class


''' <summary>
''' DavkaRezervaciFx is a read-only record of one batch. Its values are set only by the two
''' constructors.
''' </summary>
Public Class DavkaRezervaciFx
#Region "Konstruktory"

    ''' <summary>
    ''' This constructor loads one batch by id. If no row matches, every field keeps its default
    ''' value: 0, Nothing, or the minimum Date. If several rows matched, the last one read would
    ''' win.
    ''' </summary>
    Public Sub New(ByVal vIdDavkaRezervaciFx As Integer)
        Dim strSQL As String = "SELECT id_risre_davka, typ_davky, vytvoreno, vytvoril, xml_zprava FROM usp_risre_davka "
        strSQL = strSQL + " WHERE id_risre_davka = ? "
        Using connection As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            connection.Open()
            Using command As OleDbCommand = New OleDbCommand(strSQL, connection)
                ' OleDb binds ? placeholders by position, not by name. The parameter name is only
                ' a label.
                command.Parameters.Add(New OleDbParameter("id_risre_davka", OleDbType.Integer)).Value = vIdDavkaRezervaciFx
                Using reader As OleDbDataReader = command.ExecuteReader()
                    With reader
                        Do While .Read
                            _IdDavkaRezervaciFx = DbFunkce.DbNaInt(.Item("id_risre_davka"))
                            _TypDavky = DbFunkce.DbNaShort(.Item("typ_davky"))
                            _Vytvoreno = DbFunkce.DbNaDatum(.Item("vytvoreno"))
                            _Vytvoril = DbFunkce.DbNaString(.Item("vytvoril"))
                            _XmlZprava = DbFunkce.DbNaString(.Item("xml_zprava"))
                        Loop
                    End With
                End Using
            End Using
            connection.Close()
        End Using
    End Sub


    ''' <summary>
    ''' This constructor takes values already read elsewhere. DejSeznamDavek uses it so that listing
    ''' batches needs one query, not one per row.
    ''' </summary>
    Public Sub New(ByVal IdDavkaRezervaciFx As Integer, ByVal TypDavky As Short, ByVal Vytvoreno As Date, ByVal Vytvoril As String, ByVal XmlZprava As String)
        _IdDavkaRezervaciFx = IdDavkaRezervaciFx
        _TypDavky = TypDavky
        _Vytvoreno = Vytvoreno
        _Vytvoril = Vytvoril
        _XmlZprava = XmlZprava
    End Sub

#End Region

    ''' <summary>
    ''' These are the batch kinds stored in typ_davky. TypDavky is a Short, so comparisons with
    ''' these members need a conversion. Because the aliases share values, Enum.ToString for 1 or 3
    ''' may return either name.
    ''' </summary>
    Public Enum ETypDavkyRisre As Integer
        ZalozeniRezervace = 1
        AktualizaceRezervace = 2
        UzavreniRezervace = 3
        ' The same values under the names the main program (058) uses.
        Zalozeni = ZalozeniRezervace
        Uzavreni = UzavreniRezervace
    End Enum

#Region "Vlastnosti"
    Public ReadOnly Property IdDavkaRezervaciFx() As Integer
        Get
            IdDavkaRezervaciFx = _IdDavkaRezervaciFx
        End Get
    End Property
    Private _IdDavkaRezervaciFx As Integer


    Public ReadOnly Property TypDavky() As Short
        Get
            TypDavky = _TypDavky
        End Get
    End Property
    Private _TypDavky As Short


    Public ReadOnly Property Vytvoreno() As Date
        Get
            Vytvoreno = _Vytvoreno
        End Get
    End Property
    Private _Vytvoreno As Date


    Public ReadOnly Property Vytvoril() As String
        Get
            Vytvoril = _Vytvoril
        End Get
    End Property
    Private _Vytvoril As String


    Public ReadOnly Property XmlZprava() As String
        Get
            XmlZprava = _XmlZprava
        End Get
    End Property
    Private _XmlZprava As String


#End Region


    ''' <summary>
    ''' This returns the reservations of this batch in polozka order, building one RezervaceFx from
    ''' each id. It returns an empty list if the batch has no items. The query uses
    ''' IdDavkaRezervaciFx, so a batch loaded from a missing id searches for id 0.
    ''' </summary>
    Public Function DejSeznamRezervaci() As List(Of RezervaceFx)
        Dim res As New List(Of RezervaceFx)
        Dim strSQL As String = "SELECT id_rezervace FROM usp_risre_davka_polozka WHERE id_risre_davka = ? "
        strSQL = strSQL + " ORDER BY polozka"
        Using connection As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            connection.Open()
            Using command As OleDbCommand = New OleDbCommand(strSQL, connection)
                command.Parameters.Add(New OleDbParameter("id_risre_davka", OleDbType.Integer)).Value = Me.IdDavkaRezervaciFx
                Using reader As OleDbDataReader = command.ExecuteReader()
                    With reader
                        Do While .Read
                            res.Add(New RezervaceFx(DbFunkce.DbNaInt(.Item("id_rezervace"))))
                        Loop
                    End With
                End Using
            End Using
            connection.Close()
        End Using
        Return res
    End Function
End Class


''' <summary>
''' This BindingList adds sorting, so bound grids can sort batches by any property through the
''' standard IBindingList calls.
''' </summary>
Public Class DavkaRezervaciFxList
    Inherits System.ComponentModel.BindingList(Of DavkaRezervaciFx)

    ''' <summary>
    ''' This sort state is reported back through the Core properties below.
    ''' </summary>
    Private _Sorted As Boolean = False
    Private _SortDirection As System.ComponentModel.ListSortDirection
    Private _SortProperty As System.ComponentModel.PropertyDescriptor

    ''' <summary>
    ''' With the default constructor, Items is a List, so it is sorted in place with a comparer
    ''' built from the chosen property and direction. If Items were another IList, nothing is sorted
    ''' and the list reports itself unsorted. The Reset notification fires in both cases.
    ''' </summary>
    Protected Overrides Sub ApplySortCore(ByVal [Property] As System.ComponentModel.PropertyDescriptor, ByVal Direction As System.ComponentModel.ListSortDirection)
        Dim items As List(Of DavkaRezervaciFx) = TryCast(Me.Items, List(Of DavkaRezervaciFx))

        If items IsNot Nothing Then
            Me._SortDirection = Direction
            Me._SortProperty = [Property]
            Dim pc As New UcetnictviStatuPrenosy.Bussines.PropertyComparer(Of DavkaRezervaciFx)([Property], Direction)
            items.Sort(pc)
            _Sorted = True
        Else
            _Sorted = False
        End If

        ' Reset tells bound controls to reread every row. Sorting in place raises no per-item
        ' events.
        MyBase.OnListChanged(New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.Reset, -1))
    End Sub

    ''' <summary>
    ''' Returning True lets bound controls offer sorting and call ApplySort.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
        Get
            Return True
        End Get
    End Property

    Protected Overrides ReadOnly Property IsSortedCore() As Boolean
        Get
            Return _Sorted
        End Get
    End Property

    ''' <summary>
    ''' This only clears the flag. The items stay in their sorted order, and the last property and
    ''' direction remain stored.
    ''' </summary>
    Protected Overrides Sub RemoveSortCore()
        _Sorted = False
    End Sub

    Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
        Get
            Return _SortDirection
        End Get
    End Property

    Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
        Get
            Return _SortProperty
        End Get
    End Property


    ''' <summary>
    ''' This returns every batch created in the given year, newest first. Each row becomes a
    ''' DavkaRezervaciFx through the value constructor, with no extra query per row.
    ''' </summary>
    Public Shared Function DejSeznamDavek(ByVal vRok As Int16) As DavkaRezervaciFxList
        Dim res As New DavkaRezervaciFxList
        Dim strSQL As String = "SELECT id_risre_davka, typ_davky, vytvoreno, vytvoril, xml_zprava FROM usp_risre_davka "
        strSQL = strSQL + " WHERE DATEPART (""yyyy"", vytvoreno) = ? "
        strSQL = strSQL + " ORDER BY vytvoreno DESC"
        Using connection As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            connection.Open()
            Using command As OleDbCommand = New OleDbCommand(strSQL, connection)
                command.Parameters.Add(New OleDbParameter("rok", OleDbType.SmallInt)).Value = vRok
                Using reader As OleDbDataReader = command.ExecuteReader()
                    With reader
                        Do While .Read
                            res.Add(New DavkaRezervaciFx(DbFunkce.DbNaInt(.Item("id_risre_davka")), DbFunkce.DbNaShort(.Item("typ_davky")), DbFunkce.DbNaDatum(.Item("vytvoreno")), DbFunkce.DbNaString(.Item("vytvoril")), DbFunkce.DbNaString(.Item("xml_zprava"))))
                        Loop
                    End With
                End Using
            End Using
            connection.Close()
        End Using
        Return res
    End Function


    ''' <summary>
    ''' This returns the distinct years that have batches, in descending order. The current year is
    ''' added if it is absent, so it can always be chosen even before any batch exists for it.
    ''' </summary>
    Public Shared Function DejRokyDavek() As List(Of Short)
        Dim res As New List(Of Short)
        Dim strSQL As String = "SELECT DISTINCT DATEPART (""yyyy"", vytvoreno) AS rok FROM usp_risre_davka "
        strSQL = strSQL + " ORDER BY DATEPART (""yyyy"", vytvoreno) DESC"
        Using connection As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            connection.Open()
            Using command As OleDbCommand = New OleDbCommand(strSQL, connection)
                Using reader As OleDbDataReader = command.ExecuteReader()
                    With reader
                        Do While .Read
                            res.Add(DbFunkce.DbNaShort(.Item("rok")))
                        Loop
                    End With
                End Using
            End Using
            connection.Close()
        End Using
        ' The current year comes from the local clock. When it is added, it goes at the end of the
        ' list rather than being sorted in.
        If Not res.Contains(CShort(Now.Year)) Then res.Add(CShort(Now.Year))
        Return res
    End Function


End Class


''' <summary>
''' Factory holds shared lookups that don't belong to a single batch.
''' </summary>
Public Class Factory


    ''' <summary>
    ''' This returns hodnota_par for the parameter 'ruv_financni_misto_oss' whose rok_od to rok_do
    ''' range includes rok for the given ico. It returns an empty string if nothing matches, and the
    ''' last row read wins if several do.
    ''' </summary>
    Public Shared Function getFinancniMisto(ByVal ico As String, ByVal rok As Int16) As String
        Dim res As String = ""
        Dim strSQL As String = "SELECT hodnota_par FROM uc_param_ico WHERE nazev_par='ruv_financni_misto_oss' "
        strSQL = strSQL & " AND ico = ? AND rok_od <= ? AND rok_do >= ?"
        Using connection As New OleDbConnection(SpolecneKlient.ConnectionKeeper.ConnString)
            connection.Open()
            Using command As OleDbCommand = New OleDbCommand(strSQL, connection)
                ' CDec throws on an ico that is not numeric. The Using block then still closes the
                ' already opened connection.
                command.Parameters.Add(New OleDbParameter("ico", OleDbType.Decimal)).Value = CDec(ico)
                ' The same year is bound twice because each ? needs its own parameter. They must
                ' be added in placeholder order: ico, rok_od, rok_do.
                command.Parameters.Add(New OleDbParameter("rok_od", OleDbType.SmallInt)).Value = rok
                command.Parameters.Add(New OleDbParameter("rok_do", OleDbType.SmallInt)).Value = rok
                Using reader As OleDbDataReader = command.ExecuteReader()
                    With reader
                        Do While .Read
                            res = SpolecneKlient.DbVal.ToStr(.Item(0))
                        Loop
                    End With
                End Using
            End Using
            connection.Close()
        End Using
        Return res
    End Function

End Class
