' Holds search criteria that a COM client sets through five read-write properties, then turns them
' into the srKzr service's AiseoNetOsobaFiltr through DejOsobaFiltr. Every text property starts as
' an empty string and DatumNarozeni starts at Connector.MIN_DATE, so an untouched instance hands
' those values to the Funkce conversions.
Imports Syvafen.KzrCom.srKzr

''' <summary>
''' The three GUID constants below fix the COM class, interface and events identities, so changing
''' any of them breaks clients registered against the old ones.
''' </summary>
<ComClass(AiseoOsobaFiltr.ClassId, AiseoOsobaFiltr.InterfaceId, AiseoOsobaFiltr.EventsId)> _
Public Class AiseoOsobaFiltr

    Public Const ClassId As String = "4562FF9D-F4FE-4758-8370-EB55C7590169"
    Public Const InterfaceId As String = "E0BABA14-2920-42F9-8398-BFBD383B81BB"
    Public Const EventsId As String = "72643C6A-EB3E-4A90-9DB1-B033C0895415"

    Private _Jmeno As String = ""
    Private _Prijmeni As String = ""
    Private _RodnePrijmeni As String = ""
    Private _RodneCislo As String = ""
    ''' <summary>
    ''' Starts at Connector.MIN_DATE rather than the default of Date, and DejOsobaFiltr passes that
    ''' value to Funkce.NaNullableDate when the caller never sets it.
    ''' </summary>
    Private _DatumNarozeni As Date = Connector.MIN_DATE

    Public Property Jmeno As String
        Get
            Return _Jmeno
        End Get
        Set(value As String)
            _Jmeno = value
        End Set
    End Property

    Public Property Prijmeni As String
        Get
            Return _Prijmeni
        End Get
        Set(value As String)
            _Prijmeni = value
        End Set
    End Property

    Public Property RodnePrijmeni As String
        Get
            Return _RodnePrijmeni
        End Get
        Set(value As String)
            _RodnePrijmeni = value
        End Set
    End Property

    Public Property RodneCislo As String
        Get
            Return _RodneCislo
        End Get
        Set(value As String)
            _RodneCislo = value
        End Set
    End Property

    Public Property DatumNarozeni As Date
        Get
            Return _DatumNarozeni
        End Get
        Set(value As Date)
            _DatumNarozeni = value
        End Set
    End Property


    ''' <summary>
    ''' Only code in this assembly can call this. Each call creates a new AiseoNetOsobaFiltr with
    ''' every property sent through a Funkce.NaNullable* conversion, so setting properties
    ''' afterwards does not change a filter that was already returned.
    ''' </summary>
    Friend Function DejOsobaFiltr() As AiseoNetOsobaFiltr

        Return New AiseoNetOsobaFiltr With {
            .DatumNarozeni = Funkce.NaNullableDate(DatumNarozeni), .Jmeno = Funkce.NaNullableString(Jmeno), .Prijmeni = Funkce.NaNullableString(Prijmeni),
            .RodnePrijmeni = Funkce.NaNullableString(RodnePrijmeni), .RodneCislo = Funkce.NaNullableString(RodneCislo)}

    End Function
End Class
