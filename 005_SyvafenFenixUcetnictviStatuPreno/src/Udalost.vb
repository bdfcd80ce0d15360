' Read-only record of one logged event, filled through the Friend constructor when UdalostList
' reads usp_udalost. ETypUdalosti gives the numeric type codes stored in its typ column.
Imports System.Data.oledb

Public Class Udalost

#Region "Datove atributy"
    Private _Id As Integer
    Private _ICO As String
    Private _Typ As Udalost.ETypUdalosti
    Private _Uzivatel As String
    Private _Pocitac As String
    Private _DatumCas As Date
    Private _Popis As String
#End Region

#Region "Definice enumu, record"
    ''' <summary>
    ''' Several names are aliases sharing one number, so a stored value cannot tell them apart, and
    ''' ToString of a shared value returns just one of its names.
    ''' </summary>
    Public Enum ETypUdalosti
        'POZOR - nemenit id
        Prihlaseni = 1
        SestaveniXML = 2
        OdeslaniXML = 3
        UlozeniXML = 4
        NastaveniZO = 5
        NacteniXML = 6
        NacteniInboxu = 7
        VystupJasu = 8
        Risre = 9
        ' Names under which the RISRE part (049) writes its events.
        éRISRE = Risre
        Změna_stavu_objektu = Risre
        Ostatní = Risre
        ' The same values under the names the main program (058) uses. Informace and Varovani: general notices and warnings.
        UloženXML = UlozeniXML
        Podrobna = UlozeniXML
        VytvoreniXml = SestaveniXML
        SestavitPkz = SestaveniXML
        Importovaná_obalka_Inbox = NacteniInboxu
        UkladaniDavekXmlRezervace = Risre
        ''' <summary>
        ''' Informace and Varovani are the only names after Risre with numbers of their own.
        ''' </summary>
        Informace = 10
        Varovani = 11
    End Enum
#End Region 'Definice enumu, record

#Region "Konstruktor"
    Friend Sub New(ByVal Id As Integer, ByVal ICO As String, ByVal Typ As Udalost.ETypUdalosti, ByVal Uzivatel As String, ByVal Pocitac As String, ByVal DatumCas As Date, ByVal Popis As String)
        _Id = Id
        _ICO = ICO
        _Typ = Typ
        _Uzivatel = Uzivatel
        _Pocitac = Pocitac
        _DatumCas = DatumCas
        _Popis = Popis
    End Sub
#End Region 'Konstruktor

#Region "Property"
    Public ReadOnly Property Id() As Integer
        Get
            Return _Id
        End Get
    End Property

    Public ReadOnly Property ICO() As String
        Get
            ' Empty stays empty, and this also covers Nothing because VB compares Nothing equal to
            ' "". Otherwise Val takes the leading number and pads it to eight digits, so "12345"
            ' shows as "00012345".
            Return IIf(_ICO = "", "", Format(Val(_ICO), "00000000"))
        End Get
    End Property

    Public ReadOnly Property Typ() As Udalost.ETypUdalosti
        Get
            Return _Typ
        End Get
    End Property

    Public ReadOnly Property Uzivatel() As String
        Get
            Return _Uzivatel
        End Get
    End Property

    Public ReadOnly Property Pocitac() As String
        Get
            Return _Pocitac
        End Get
    End Property

    Public ReadOnly Property DatumCas() As Date
        Get
            Return _DatumCas
        End Get
    End Property

    Public ReadOnly Property Popis() As String
        Get
            Return _Popis
        End Get
    End Property
#End Region 'Property

End Class
