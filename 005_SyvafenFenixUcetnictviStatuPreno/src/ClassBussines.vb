' Turns parsed monitoring responses into flat objects that a Windows Forms DataGridView can bind
' to, and holds the XML classes for the ResortVN report. VMonStavKRKOdpovedValues and
' VMonStavZpracovaniValues each take one response record and fill a BindingList of row objects
' (VMonVazbaKontrolniValues and VMonDetailZpracovaniValues). Each row type supplies a positional
' array of column settings. DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams then
' applies that array to a grid whose columns were created from the bound rows, so both must use
' the same column order. The Schemas namespace maps the ResortVN XML shape for XmlSerializer, and
' VykazTextyPrilohy is a separate settable holder for report texts.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.DataGridViewContentAlignment
Imports System.Xml.Serialization
Imports System.Xml


#Region " Stav kontroly "
''' <summary>
''' Read-only snapshot of one check response: when it was made, its description, and the list of
''' check rows built from the nested VazbaKontrolni array.
''' </summary>
Public Class VMonStavKRKOdpovedValues

  ''' <summary>
  ''' Datum vytvoření odpovědi
  ''' </summary>
  Private _KontrolaDatum As Nullable(Of Date)
  ''' <summary>
  ''' Stays Nothing when the source record has no KontrolaDatum, so consumers must handle HasValue
  ''' being False.
  ''' </summary>
  Public ReadOnly Property KontrolaDatum() As Nullable(Of Date)
    Get
      Return _KontrolaDatum
    End Get
  End Property 'KontrolaDatum


  Private _Popis As String
  Public ReadOnly Property Popis() As String
    Get
      Return _Popis
    End Get
  End Property 'Popis

  Private _VazbaKontrolni As VMonVazbaKontrolniValuesList
  Public ReadOnly Property VazbaKontrolni() As VMonVazbaKontrolniValuesList
    Get
      Return _VazbaKontrolni
    End Get
  End Property 'VazbaKontrolni

  ''' <summary>
  ''' Copies only the parts of the record that are present. If zaznam itself is Nothing, every field
  ''' stays unset, including VazbaKontrolni, which is then Nothing rather than an empty list.
  ''' </summary>
  Public Sub New(ByVal zaznam As vMon.StavKRKOdpovedType)
    If zaznam IsNot Nothing Then
      ' The element is cast to the date type to reach its Value. A missing element leaves the
      ' Nullable empty instead of producing a default date.
      If zaznam.KontrolaDatum IsNot Nothing Then _KontrolaDatum = CType(zaznam.KontrolaDatum, vMon.DatumType).Value
      If zaznam.Popis IsNot Nothing Then _Popis = zaznam.Popis.Value
      ' The list is created before the null check on the array, so a record without check rows
      ' gives an empty list that can still be bound.
      _VazbaKontrolni = New VMonVazbaKontrolniValuesList
      ' Each source element becomes one row object in the same order. The row constructor
      ' tolerates a Nothing element and yields a row with every field at its default.
      If zaznam.VazbaKontrolni IsNot Nothing Then
        Dim vv As VMonVazbaKontrolniValues = Nothing
        For i As Integer = 0 To zaznam.VazbaKontrolni.Length - 1
          vv = New VMonVazbaKontrolniValues(zaznam.VazbaKontrolni(i))
          _VazbaKontrolni.Add(vv)
        Next
      End If
    End If
  End Sub 'New
End Class 'VMonStavKRKOdpovedValues

''' <summary>
''' One check row, comparing a left side and a right side of a check. Each side has an identifier,
''' name, description and amount, plus the difference between the amounts. All properties are
''' read-only, so a row can only be filled through one of the two constructors.
''' </summary>
Public Class VMonVazbaKontrolniValues

  Private _KRKId As String
  Public ReadOnly Property KRKId() As String
    Get
      Return _KRKId
    End Get
  End Property

  Private _KontrolaPopis As String
  Public ReadOnly Property KontrolaPopis() As String
    Get
      Return _KontrolaPopis
    End Get
  End Property

  Private _KontrolaStav As String
  Public ReadOnly Property KontrolaStav() As String
    Get
      Return _KontrolaStav
    End Get
  End Property

  Private _LevaStranaIC As String
  Public ReadOnly Property LevaStranaIC() As String
    Get
      ' The stored text goes through Val and is formatted with ICO_FORMAT, which left-pads it to
      ' eight digits. For example "12345" becomes 12345 and then "00012345". Text with no leading
      ' digits gives 0, shown as "00000000".
      Return Microsoft.VisualBasic.Strings.Format(Val(_LevaStranaIC), DataGridViewParamSettings.ICO_FORMAT)
    End Get
  End Property

  Private _LevaStranaNazev As String
  Public ReadOnly Property LevaStranaNazev() As String
    Get
      Return _LevaStranaNazev
    End Get
  End Property

  Private _LevaStranaPopis As String
  Public ReadOnly Property LevaStranaPopis() As String
    Get
      Return _LevaStranaPopis
    End Get
  End Property

  ''' <summary>
  ''' Amounts are Decimal rather than Nullable, so a missing amount in the source reads as 0 and
  ''' cannot be told apart from a real zero.
  ''' </summary>
  Private _LevaStranaCastka As Decimal
  Public ReadOnly Property LevaStranaCastka() As Decimal
    Get
      Return _LevaStranaCastka
    End Get
  End Property

  Private _PravaStranaIC As String
  Public ReadOnly Property PravaStranaIC() As String
    Get
      ' Same eight-digit padding as LevaStranaIC, applied to the right side's stored identifier.
      Return Microsoft.VisualBasic.Strings.Format(Val(_PravaStranaIC), DataGridViewParamSettings.ICO_FORMAT)
    End Get
  End Property

  Private _PravaStranaPopis As String
  Public ReadOnly Property PravaStranaPopis() As String
    Get
      Return _PravaStranaPopis
    End Get
  End Property

  Private _PravaStranaNazev As String
  Public ReadOnly Property PravaStranaNazev() As String
    Get
      Return _PravaStranaNazev
    End Get
  End Property

  Private _PravaStranaCastka As Decimal
  Public ReadOnly Property PravaStranaCastka() As Decimal
    Get
      Return _PravaStranaCastka
    End Get
  End Property

  Private _CastkaRozdil As Decimal
  Public ReadOnly Property CastkaRozdil() As Decimal
    Get
      Return _CastkaRozdil
    End Get
  End Property

  ''' <summary>
  ''' Builds a row from plain values, with no conversion. The identifiers are kept as given and are
  ''' padded only when read through the IC properties.
  ''' </summary>
  Public Sub New(ByVal KRKId As String, ByVal KontrolaPopis As String, ByVal LevaStranaPopis As String,
                 ByVal PravaStranaPopis As String, ByVal KontrolaStav As String, ByVal LevaStranaIC As String,
                 ByVal LevaStranaNazev As String, ByVal LevaStranaCastka As Decimal, ByVal PravaStranaIC As String,
                 ByVal PravaStranaNazev As String, ByVal PravaStranaCastka As Decimal, ByVal CastkaRozdil As Decimal)
    _KRKId = KRKId
    _KontrolaPopis = KontrolaPopis
    _LevaStranaPopis = LevaStranaPopis
    _PravaStranaPopis = PravaStranaPopis
    _KontrolaStav = KontrolaStav
    _LevaStranaIC = LevaStranaIC
    _LevaStranaNazev = LevaStranaNazev
    _LevaStranaCastka = LevaStranaCastka
    _PravaStranaIC = PravaStranaIC
    _PravaStranaNazev = PravaStranaNazev
    _PravaStranaCastka = PravaStranaCastka
    _CastkaRozdil = CastkaRozdil
  End Sub 'New

  ''' <summary>
  ''' Fills the row from one parsed element and skips each missing child. Skipped strings stay
  ''' Nothing and skipped amounts stay 0. KontrolaStav, the identifiers and the amounts are cast to
  ''' the matching vMon types to reach their Value.
  ''' </summary>
  Public Sub New(ByVal radek As vMon.VazbaKontrolniType)
    If radek IsNot Nothing Then
      If radek.KRKId IsNot Nothing Then _KRKId = radek.KRKId.Value
      If radek.KontrolaPopis IsNot Nothing Then _KontrolaPopis = radek.KontrolaPopis.Value
      If radek.LevaStranaPopis IsNot Nothing Then _LevaStranaPopis = radek.LevaStranaPopis.Value
      If radek.PravaStranaPopis IsNot Nothing Then _PravaStranaPopis = radek.PravaStranaPopis.Value
      If radek.KontrolaStav IsNot Nothing Then _KontrolaStav = CType(radek.KontrolaStav, vMon.IdentifikatorType).Value
      If radek.LevaStranaIC IsNot Nothing Then _LevaStranaIC = CType(radek.LevaStranaIC, vMon.IdentifikatorType).Value
      If radek.LevaStranaNazev IsNot Nothing Then _LevaStranaNazev = radek.LevaStranaNazev.Value
      If radek.LevaStranaCastka IsNot Nothing Then _LevaStranaCastka = CType(radek.LevaStranaCastka, vMon.CenaType).Value
      If radek.PravaStranaIC IsNot Nothing Then _PravaStranaIC = CType(radek.PravaStranaIC, vMon.IdentifikatorType).Value
      If radek.PravaStranaNazev IsNot Nothing Then _PravaStranaNazev = radek.PravaStranaNazev.Value
      If radek.PravaStranaCastka IsNot Nothing Then _PravaStranaCastka = CType(radek.PravaStranaCastka, vMon.CenaType).Value
      If radek.CastkaRozdil IsNot Nothing Then _CastkaRozdil = CType(radek.CastkaRozdil, vMon.CenaType).Value
    End If
  End Sub 'New

  ''' <summary>
  ''' Returns twelve column settings, one per public property, in the order the properties are
  ''' declared. Entry n is applied to grid column n, so adding, removing or reordering a property
  ''' means changing this array to match.
  ''' </summary>
  Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
    ' In VB, ParamsArray(11) declares indexes 0 to 11, which gives twelve slots. positionParams
    ' steps through them one by one and ends at 11.
    Dim ParamsArray(11) As DataGridWiewColumnHeaderParams
    Dim positionParams As Integer = 0
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 72
      .Alignment = MiddleCenter
      .HeaderText = "ID KRK"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 200
      .Alignment = MiddleLeft
      .HeaderText = "Popis kontroly"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleLeft
      .HeaderText = "Stav kontroly"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 72
      .Alignment = MiddleCenter
      .HeaderText = "IČO - levá strana"
      ' Width and centring here suit a fixed eight-digit identifier, the same width the IC
      ' properties produce.
      .DefaultCellStyleFormat = DataGridViewParamSettings.ICO_FORMAT
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 200
      .Alignment = MiddleLeft
      .HeaderText = "Název - levá strana"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 200
      .Alignment = MiddleLeft
      .HeaderText = "Popis - levá strana"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleRight
      .HeaderText = "Částka - levá strana"
      ' Amounts are right-aligned and shown with two decimal places and spaces between digit
      ' groups. The same format is used for both sides and for the difference.
      .DefaultCellStyleFormat = "# ### ### ##0.00"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 72
      .Alignment = MiddleCenter
      .HeaderText = "IČO - pravá strana"
      .DefaultCellStyleFormat = DataGridViewParamSettings.ICO_FORMAT
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 200
      .Alignment = MiddleLeft
      .HeaderText = "Popis - pravá strana"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 200
      .Alignment = MiddleLeft
      .HeaderText = "Název - pravá strana"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleRight
      .HeaderText = "Částka - pravá strana"
      .DefaultCellStyleFormat = "# ### ### ##0.00"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleRight
      .HeaderText = "Částky - rozdíl"
      .DefaultCellStyleFormat = "# ### ### ##0.00"
      .Visible = True
    End With

    Return ParamsArray
  End Function

End Class 'VMonVazbaKontrolniValues

''' <summary>
''' Kolekce 
''' </summary>
Public Class VMonVazbaKontrolniValuesList
  Inherits BindingList(Of VMonVazbaKontrolniValues)

  'implement custom sorting behavior within the list
  Private _Sorted As Boolean = False
  ''' <summary>
  ''' Hold the last requested sort so the SortDirectionCore and SortPropertyCore overrides can
  ''' report it. Before any sort, the direction is the enum default and the property is Nothing.
  ''' </summary>
  Private _SortDirection As ListSortDirection
  Private _SortProperty As System.ComponentModel.PropertyDescriptor

  'implement custom sort for the collection
  Protected Overrides Sub ApplySortCore( _
    ByVal prop As System.ComponentModel.PropertyDescriptor, ByVal direction As System.ComponentModel.ListSortDirection)

    'set internal sort trackers
    Dim AL As List(Of VMonVazbaKontrolniValues) = TryCast(Me.Items, List(Of VMonVazbaKontrolniValues))
    ' Items is reached as a List so its own Sort can reorder the elements in place. If the cast
    ' fails, the list is marked unsorted and left as it is. In both cases a Reset event with index
    ' -1 follows, so a bound grid redraws every row.
    If AL IsNot Nothing Then

      ' Set the sort direction/property so we can remember the
      ' last used sort options
      _SortDirection = direction
      _SortProperty = prop

      ' Instantiate a PropertyComparer and use the generic sort
      ' method of the List to sort us. For "Property" simply
      ' pass the PropertyDescriptor object we retrieved previously
      Dim PC As New PropertyComparer(Of VMonVazbaKontrolniValues)(prop, direction)
      ' Comparison is delegated to PropertyComparer, which gets the property descriptor and
      ' direction chosen in the grid, for example from a column header click.
      AL.Sort(PC)

      ' Set sorted flag
      _Sorted = True

    Else
      _Sorted = False
    End If

    ' Fire the list changed event to update the DataGrid
    OnListChanged(New ListChangedEventArgs(ListChangedType.Reset, -1))

  End Sub 'ApplySortCore

  ''' <summary>
  ''' Returning True lets a bound DataGridView offer column-header sorting, which it then routes to
  ''' ApplySortCore.
  ''' </summary>
  Protected Overrides ReadOnly Property SupportsSortingCore() As Boolean
    Get
      Return True
    End Get
  End Property 'SupportsSortingCore

  Protected Overrides ReadOnly Property IsSortedCore() As Boolean
    Get
      Return _Sorted
    End Get
  End Property 'IsSortedCore    

  ''' <summary>
  ''' Only clears the flag. The items keep their current order and no list-changed event is raised.
  ''' </summary>
  Protected Overrides Sub RemoveSortCore()
    _Sorted = False
  End Sub 'RemoveSortCore

  Protected Overrides ReadOnly Property SortDirectionCore() As System.ComponentModel.ListSortDirection
    Get
      Return _SortDirection
    End Get
  End Property 'SortDirectionCore

  Protected Overrides ReadOnly Property SortPropertyCore() As System.ComponentModel.PropertyDescriptor
    Get
      Return _SortProperty
    End Get
  End Property 'SortPropertyCore

End Class 'VMonVazbaKontrolniValuesList

#End Region ' Stav kontroly 

#Region " Stav zpracování "
''' <summary>
''' Read-only snapshot of one processing-state response: transfer reference, state identifiers,
''' name, description and a list of processing detail rows.
''' </summary>
Public Class VMonStavZpracovaniValues

  Private _RefIdPrenosu As String
  Public ReadOnly Property RefIdPrenosu() As String
    Get
      Return _RefIdPrenosu
    End Get
  End Property

  Private _StavId As String
  Public ReadOnly Property StavId() As String
    Get
      Return _StavId
    End Get
  End Property

  Private _StavTyp As String
  Public ReadOnly Property StavTyp() As String
    Get
      Return _StavTyp
    End Get
  End Property

  Private _StavNazev As String
  Public ReadOnly Property StavNazev() As String
    Get
      Return _StavNazev
    End Get
  End Property

  Private _StavPopis As String
  Public ReadOnly Property StavPopis() As String
    Get
      Return _StavPopis
    End Get
  End Property

  Private _DetailyZpracovani As VMonDetailZpracovaniValuesList
  Public ReadOnly Property DetailyZpracovani() As VMonDetailZpracovaniValuesList
    Get
      Return _DetailyZpracovani
    End Get
  End Property

  ''' <summary>
  ''' Works like the check-response constructor. Present children are copied through their vMon
  ''' types, and a Nothing record leaves DetailyZpracovani as Nothing.
  ''' </summary>
  Public Sub New(ByVal zaznam As vMon.StavZpracovaniType)
    If zaznam IsNot Nothing Then
      If zaznam.RefIdPrenosu IsNot Nothing Then _RefIdPrenosu = CType(zaznam.RefIdPrenosu, vMon.IdentifikatorType).Value
      If zaznam.StavId IsNot Nothing Then _StavId = CType(zaznam.StavId, vMon.IdentifikatorType).Value
      If zaznam.StavTyp IsNot Nothing Then _StavTyp = CType(zaznam.StavTyp, vMon.IdentifikatorType).Value
      If zaznam.StavNazev IsNot Nothing Then _StavNazev = CType(zaznam.StavNazev, vMon.TextType).Value
      If zaznam.StavPopis IsNot Nothing Then _StavPopis = zaznam.StavPopis.Value
      ' Created before the array check, so a record without details gives an empty, bindable list.
      _DetailyZpracovani = New VMonDetailZpracovaniValuesList
      If zaznam.DetailyZpracovani IsNot Nothing Then
        Dim dz As VMonDetailZpracovaniValues = Nothing
        For i As Integer = 0 To zaznam.DetailyZpracovani.Length - 1
          dz = New VMonDetailZpracovaniValues(zaznam.DetailyZpracovani(i))
          _DetailyZpracovani.Add(dz)
        Next
      End If
    End If
  End Sub 'New

End Class 'VMonStavZpracovaniValues

''' <summary>
''' One processing detail row: timestamp, component, record type and text. The read-only properties
''' are set only by the constructors.
''' </summary>
Public Class VMonDetailZpracovaniValues

  Private _Timestamp As Nullable(Of DateTime)
  Public ReadOnly Property Timestamp() As Nullable(Of DateTime)
    Get
      Return _Timestamp
    End Get
  End Property 'Timestamp

  Private _Komponenta As String
  Public ReadOnly Property Komponenta() As String
    Get
      Return _Komponenta
    End Get
  End Property 'Komponenta

  Private _ZaznamTyp As String
  Public ReadOnly Property ZaznamTyp() As String
    Get
      Return _ZaznamTyp
    End Get
  End Property 'ZaznamTyp

  Private _ZaznamText As String
  Public ReadOnly Property ZaznamText() As String
    Get
      Return _ZaznamText
    End Get
  End Property 'ZaznamText

  ''' <summary>
  ''' Builds a row directly from values. A Nothing Timestamp is allowed and is shown as an empty
  ''' cell.
  ''' </summary>
  Public Sub New(ByVal Timestamp As Nullable(Of Date), ByVal Komponenta As String, ByVal ZaznamTyp As String, ByVal ZaznamText As String)
    _Timestamp = Timestamp
    _Komponenta = Komponenta
    _ZaznamTyp = ZaznamTyp
    _ZaznamText = ZaznamText
  End Sub 'New

  ''' <summary>
  ''' Copies each child that is present. Missing children leave the Timestamp empty and the strings
  ''' as Nothing.
  ''' </summary>
  Public Sub New(ByVal radek As vMon.DetailZpracovaniType)
    If radek IsNot Nothing Then
      ' Assigning Value to a Nullable field keeps the distinction between a missing timestamp and
      ' a real one.
      If radek.Timestamp IsNot Nothing Then _Timestamp = radek.Timestamp.Value
      If radek.Komponenta IsNot Nothing Then _Komponenta = radek.Komponenta.Value
      If radek.ZaznamTyp IsNot Nothing Then _ZaznamTyp = CType(radek.ZaznamTyp, vMon.IdentifikatorType).Value
      If radek.ZaznamText IsNot Nothing Then _ZaznamText = radek.ZaznamText.Value
    End If
  End Sub 'New

  ''' <summary>
  ''' Four column settings in property order: Timestamp, Komponenta, ZaznamTyp, ZaznamText.
  ''' ParamsArray(3) gives indexes 0 to 3.
  ''' </summary>
  Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
    Dim ParamsArray(3) As DataGridWiewColumnHeaderParams
    Dim positionParams As Integer = 0

    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleCenter
      .HeaderText = "Vytvořeno"
      ' Shows day, month and year with a 24-hour time down to seconds.
      .DefaultCellStyleFormat = DataGridViewParamSettings.DATUM_CAS_FORMAT_CZECH
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleLeft
      .HeaderText = "Komponenta"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 100
      .Alignment = MiddleCenter
      .HeaderText = "Typ záznamu"
      .Visible = True
    End With
    positionParams += 1
    ParamsArray(positionParams) = New DataGridWiewColumnHeaderParams
    With ParamsArray(positionParams)
      .Width = 200
      .Alignment = MiddleLeft
      .HeaderText = "Text záznamu"
      .Visible = True
    End With

    Return ParamsArray
  End Function

End Class 'VMonDetailZpracovaniValues

#End Region ' Stav zpracování

''' <summary>
''' Shared display constants and the routine that applies a row type's column settings to an already
''' populated grid.
''' </summary>
Public Class DataGridViewParamSettings

  ''' <summary>
  ''' A custom numeric format of eight zero placeholders, so any whole number shorter than eight
  ''' digits is left-padded with zeros.
  ''' </summary>
  Public Const ICO_FORMAT As String = "00000000"
  Public Const DATUM_FORMAT_CZECH As String = "dd.MM.yyyy"
  ''' <summary>
  ''' Day-first date pattern with a 24-hour clock, used for timestamp columns. DATUM_FORMAT_CZECH is
  ''' the date-only form.
  ''' </summary>
  Public Const DATUM_CAS_FORMAT_CZECH As String = "dd.MM.yyyy HH:mm:ss"

  ''' <summary>
  ''' Precondition: the grid already has at least as many columns as the array has entries, for
  ''' example after binding it to a list of the matching row type. Columns.Item throws for a
  ''' position past the last column. Extra grid columns beyond the array are left unchanged.
  ''' </summary>
  Public Shared Sub SetDataGridWiewColumnHeaderParams(
    ByVal dataGridWiew As DataGridView, ByVal dataGridWiewColumnHeaderParams As DataGridWiewColumnHeaderParams())
    With dataGridWiew

      Dim position As Integer = 0
      With .Columns
        ' Walks the array by index. Entry 0 configures column 0, entry 1 configures column 1, and
        ' so on.
        While position <= dataGridWiewColumnHeaderParams.Length - 1
          With .Item(position)
            .Width = dataGridWiewColumnHeaderParams(position).Width
            ' The same alignment is set on the header cell and on the column's default cell style,
            ' so the header lines up with its values.
            .HeaderCell.Style.Alignment = dataGridWiewColumnHeaderParams(position).Alignment
            .DefaultCellStyle.Alignment = dataGridWiewColumnHeaderParams(position).Alignment
            .HeaderText = dataGridWiewColumnHeaderParams(position).HeaderText
            .Visible = dataGridWiewColumnHeaderParams(position).Visible
            ' The format is set only when one is given. A Nothing or empty format leaves the
            ' column's existing format untouched instead of clearing it.
            If dataGridWiewColumnHeaderParams(position).DefaultCellStyleFormat IsNot Nothing _
            AndAlso dataGridWiewColumnHeaderParams(position).DefaultCellStyleFormat <> "" Then
              .DefaultCellStyle.Format = dataGridWiewColumnHeaderParams(position).DefaultCellStyleFormat
            End If
          End With
          position += 1
        End While
      End With

    End With

  End Sub 'SetDataGridWiewColumnHeaderParams

End Class 'DataGridViewParamSettings

Namespace Schemas
''' <summary>
''' Root element of the ResortVN report for XmlSerializer: one header plus two arrays of report
''' rows, all in the urn:cz:evykaznictvi:schemas:ResortVN:v1 namespace.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1"), _
System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1", IsNullable:=False)> _
Public Class ResortVN

  Private vykazHlavickaField As ResortVNVykazHlavicka

  ''' <summary>
  ''' Naklady and Vynosy use different row classes because their rows carry different extra fields,
  ''' even though both are written as VykazRadek elements.
  ''' </summary>
  Private nakladyField() As ResortVNVykazRadek

  Private vynosyField() As ResortVNVykazRadek1

  Public Property VykazHlavicka() As ResortVNVykazHlavicka
    Get
      Return Me.vykazHlavickaField
    End Get
    Set(ByVal value As ResortVNVykazHlavicka)
      Me.vykazHlavickaField = value
    End Set
  End Property

  ''' <summary>
  ''' Serialised as a Naklady element that wraps one VykazRadek child per array item. IsNullable
  ''' False means a Nothing item is not written.
  ''' </summary>
  <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)> _
  Public Property Naklady() As ResortVNVykazRadek()
    Get
      Return Me.nakladyField
    End Get
    Set(ByVal value As ResortVNVykazRadek())
      Me.nakladyField = value
    End Set
  End Property

  ''' <summary>
  ''' Same wrapping as Naklady, with ResortVNVykazRadek1 items under Vynosy.
  ''' </summary>
  <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)> _
  Public Property Vynosy() As ResortVNVykazRadek1()
    Get
      Return Me.vynosyField
    End Get
    Set(ByVal value As ResortVNVykazRadek1())
      Me.vynosyField = value
    End Set
  End Property
End Class

''' <summary>
''' Header of the report: subject identifier, subject name, two dates and an integer amount setting.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class ResortVNVykazHlavicka

  ''' <summary>
  ''' Holds a SubjektICOTypeR67, whose identifier is the element's text through the Value property
  ''' of its base class.
  ''' </summary>
  Private subjektICOField As SubjektICOTypeR67

  Private subjectNameField As String

  Private datumSestaveniField As Date

  Private datumVykazField As Date

  Private financniCastkaRadField As Integer

  Public Property SubjektICO() As SubjektICOTypeR67
    Get
      Return Me.subjektICOField
    End Get
    Set(ByVal value As SubjektICOTypeR67)
      Me.subjektICOField = value
    End Set
  End Property

  Public Property SubjectName() As String
    Get
      Return Me.subjectNameField
    End Get
    Set(ByVal value As String)
      Me.subjectNameField = value
    End Set
  End Property

  ''' <summary>
  ''' DataType "date" writes and reads only the date part, so any time of day set on the value is
  ''' not written out.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
  Public Property DatumSestaveni() As Date
    Get
      Return Me.datumSestaveniField
    End Get
    Set(ByVal value As Date)
      Me.datumSestaveniField = value
    End Set
  End Property

  ''' <summary>
  ''' DatumVykaz is a non-nullable Date, so it is always written. Left unset, it carries Date's
  ''' minimum value.
  ''' </summary>
  <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
  Public Property DatumVykaz() As Date
    Get
      Return Me.datumVykazField
    End Get
    Set(ByVal value As Date)
      Me.datumVykazField = value
    End Set
  End Property

  ''' <summary>
  ''' Plain integer element. Like the other value-type fields, it is always serialised and reads as
  ''' 0 when absent.
  ''' </summary>
  Public Property FinancniCastkaRad() As Integer
    Get
      Return Me.financniCastkaRadField
    End Get
    Set(ByVal value As Integer)
      Me.financniCastkaRadField = value
    End Set
  End Property
End Class

''' <summary>
''' Marks an identifier as a subject identifier in the XML type system. It adds no members to its
''' base.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class SubjektICOTypeR67
  Inherits IdentifikatorTypeR67
End Class

''' <summary>
''' Base for text-valued identifiers. The XmlInclude attributes let the serializer recognise the
''' four derived types wherever this base type appears.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektICOTypeR67)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(PolozkaType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(ParagrafType)), _
System.Xml.Serialization.XmlIncludeAttribute(GetType(UcetType)), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class IdentifikatorTypeR67

  Private valueField As String

  ''' <summary>
  ''' XmlText puts the string directly as the element's text content, with no child element.
  ''' </summary>
  <System.Xml.Serialization.XmlTextAttribute()> _
  Public Property Value() As String
    Get
      Return Me.valueField
    End Get
    Set(ByVal value As String)
      Me.valueField = value
    End Set
  End Property
End Class

''' <summary>
''' PolozkaType, ParagrafType and UcetType only give IdentifikatorTypeR67 distinct XML type names
''' for the row fields of the same names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class PolozkaType
  Inherits IdentifikatorTypeR67
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class ParagrafType
  Inherits IdentifikatorTypeR67
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class UcetType
  Inherits IdentifikatorTypeR67
End Class

''' <summary>
''' One Naklady row, keyed by account, paragraph and item identifiers, with an amount and two fields
''' for how it is covered by a subsidy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class ResortVNVykazRadek

  Private ucetField As UcetType

  Private paragrafField As ParagrafType

  Private polozkaField As PolozkaType

  Private hodnotaField As Decimal

  ''' <summary>
  ''' Boolean and Decimal fields have no matching Specified flag, so they are always written, with
  ''' False or 0 when never set.
  ''' </summary>
  Private hrazenoDotaceAutomatickyField As Boolean

  Private hrazenoDotaceHodnotaField As Decimal

  Public Property Ucet() As UcetType
    Get
      Return Me.ucetField
    End Get
    Set(ByVal value As UcetType)
      Me.ucetField = value
    End Set
  End Property

  Public Property Paragraf() As ParagrafType
    Get
      Return Me.paragrafField
    End Get
    Set(ByVal value As ParagrafType)
      Me.paragrafField = value
    End Set
  End Property

  Public Property Polozka() As PolozkaType
    Get
      Return Me.polozkaField
    End Get
    Set(ByVal value As PolozkaType)
      Me.polozkaField = value
    End Set
  End Property

  Public Property Hodnota() As Decimal
    Get
      Return Me.hodnotaField
    End Get
    Set(ByVal value As Decimal)
      Me.hodnotaField = value
    End Set
  End Property

  Public Property HrazenoDotaceAutomaticky() As Boolean
    Get
      Return Me.hrazenoDotaceAutomatickyField
    End Get
    Set(ByVal value As Boolean)
      Me.hrazenoDotaceAutomatickyField = value
    End Set
  End Property

  Public Property HrazenoDotaceHodnota() As Decimal
    Get
      Return Me.hrazenoDotaceHodnotaField
    End Get
    Set(ByVal value As Decimal)
      Me.hrazenoDotaceHodnotaField = value
    End Set
  End Property
End Class

''' <summary>
''' One Vynosy row with the same three identifiers and amount as a Naklady row. Instead of the two
''' coverage fields, it has SledovanaDotaceHodnota.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
System.SerializableAttribute(), _
System.Diagnostics.DebuggerStepThroughAttribute(), _
System.ComponentModel.DesignerCategoryAttribute("code"), _
System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:evykaznictvi:schemas:ResortVN:v1")> _
Public Class ResortVNVykazRadek1

  Private ucetField As UcetType

  Private paragrafField As ParagrafType

  Private polozkaField As PolozkaType

  Private hodnotaField As Decimal

  ''' <summary>
  ''' Like every Decimal here, it is written even when it is zero.
  ''' </summary>
  Private sledovanaDotaceHodnotaField As Decimal

  Public Property Ucet() As UcetType
    Get
      Return Me.ucetField
    End Get
    Set(ByVal value As UcetType)
      Me.ucetField = value
    End Set
  End Property

  Public Property Paragraf() As ParagrafType
    Get
      Return Me.paragrafField
    End Get
    Set(ByVal value As ParagrafType)
      Me.paragrafField = value
    End Set
  End Property

  Public Property Polozka() As PolozkaType
    Get
      Return Me.polozkaField
    End Get
    Set(ByVal value As PolozkaType)
      Me.polozkaField = value
    End Set
  End Property

  Public Property Hodnota() As Decimal
    Get
      Return Me.hodnotaField
    End Get
    Set(ByVal value As Decimal)
      Me.hodnotaField = value
    End Set
  End Property

  Public Property SledovanaDotaceHodnota() As Decimal
    Get
      Return Me.sledovanaDotaceHodnotaField
    End Get
    Set(ByVal value As Decimal)
      Me.sledovanaDotaceHodnotaField = value
    End Set
  End Property
End Class

End Namespace

''' <summary>
''' Mutable holder for one attachment text of a report: which part of the report it belongs to, its
''' order, two amounts and an indicator label. No value is derived from another, so HodnotaTis and
''' HodnotaKc must be set separately.
''' </summary>
Public Class VykazTextyPrilohy

  Private _CastVykazu As Integer
  Public Property CastVykazu() As Integer
    Get
      Return _CastVykazu
    End Get
    Set(ByVal value As Integer)
      _CastVykazu = value
    End Set
  End Property

  Private _PoradiTextu As Integer
  Public Property PoradiTextu() As Integer
    Get
      Return _PoradiTextu
    End Get
    Set(ByVal value As Integer)
      _PoradiTextu = value
    End Set
  End Property

  Private _HodnotaTis As Decimal
  Public Property HodnotaTis() As Decimal
    Get
      Return _HodnotaTis
    End Get
    Set(ByVal value As Decimal)
      _HodnotaTis = value
    End Set
  End Property

  Private _HodnotaKc As Decimal
  Public Property HodnotaKc() As Decimal
    Get
      Return _HodnotaKc
    End Get
    Set(ByVal value As Decimal)
      _HodnotaKc = value
    End Set
  End Property

  Private _OznaceniUkazatele As String
  Public Property OznaceniUkazatele() As String
    Get
      Return _OznaceniUkazatele
    End Get
    Set(ByVal value As String)
      _OznaceniUkazatele = value
    End Set
  End Property


  Private _TextPrilohy As String
  Public Property TextPrilohy() As String
    Get
      Return _TextPrilohy
    End Get
    Set(ByVal value As String)
      _TextPrilohy = value
    End Set
  End Property

  ''' <summary>
  ''' Parameterless constructor, which code that creates instances before setting properties needs.
  ''' All numbers start at 0 and the strings start as Nothing.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' Sets every field in one call, in the same order as the properties are declared.
  ''' </summary>
  Public Sub New(ByVal CastVykazu As Integer, ByVal PoradiTextu As Integer, ByVal HodnotaTis As Decimal, ByVal HodnotaKc As Decimal,
                 ByVal OznaceniUkazatele As String, ByVal TextPrilohy As String)
    _CastVykazu = CastVykazu
    _PoradiTextu = PoradiTextu
    _HodnotaTis = HodnotaTis
    _HodnotaKc = HodnotaKc
    _OznaceniUkazatele = OznaceniUkazatele
    _TextPrilohy = TextPrilohy
  End Sub
End Class
