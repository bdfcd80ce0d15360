' Holds search criteria for a person as writable COM-visible properties, and DejOsobaFiltr turns
' them into an srKzr.RobNETOsobaFiltr request object. A COM client sets any subset of the
' properties. The rest keep their initial values: empty strings, zero, Connector.MIN_DATE and
' Občanský_průkaz. The conversion passes each value through the NaNullable helpers and maps the
' document kind through DejDruhDokladu, so the request carries srKzr.enDruhDokladu rather than the
' local EDruhDokladu.
Imports Syvafen.KzrCom.Enums

<ComClass(RobOsobaFiltr.ClassId, RobOsobaFiltr.InterfaceId, RobOsobaFiltr.EventsId)> _
Public Class RobOsobaFiltr

    ' Identifikační GUID pro třídu
    Public Const ClassId As String = "24c3cf09-d1fd-4a71-9a02-ec67e3156f07"
    'Identifikační GUID pro interface 
    Public Const InterfaceId As String = "136b65f2-ad09-4ce8-9681-bafb446f652c"
    'Identifikační GUID pro intefacu události
    Public Const EventsId As String = "4aed6e13-d5eb-4042-af49-beb1b63d0044"

    Private _Jmeno As String = ""
    Property Jmeno As String
        Get
            Return _Jmeno
        End Get
        Set(value As String)
            _Jmeno = value
        End Set
    End Property

    Private _Prijmeni As String = ""
    Property Prijmeni As String
        Get
            Return _Prijmeni
        End Get
        Set(value As String)
            _Prijmeni = value
        End Set
    End Property

    Private _IdDS As String = ""
    Property IdDS As String
        Get
            Return _IdDS
        End Get
        Set(value As String)
            _IdDS = value
        End Set
    End Property

    ''' <summary>
    ''' DateTime is a value type and cannot start as Nothing, so it starts at Connector.MIN_DATE.
    ''' That is the value NaNullableDate receives when the caller never sets a birth date.
    ''' </summary>
    Private _DatumNarozeni As DateTime = Connector.MIN_DATE
    Property DatumNarozeni As DateTime
        Get
            Return _DatumNarozeni
        End Get
        Set(value As DateTime)
            _DatumNarozeni = value
        End Set
    End Property

    ''' <summary>
    ''' The document kind starts at Občanský_průkaz, and DejDruhDokladu always returns a value. So
    ''' every filter built carries a document kind, which is ID unless the caller changes it.
    ''' </summary>
    Private _DruhDokladu As EDruhDokladu = EDruhDokladu.Občanský_průkaz
    Property DruhDokladu As EDruhDokladu
        Get
            Return _DruhDokladu
        End Get
        Set(value As EDruhDokladu)
            _DruhDokladu = value
        End Set
    End Property

    Private _CisloDokladu As String = ""
    Property CisloDokladu As String
        Get
            Return _CisloDokladu
        End Get
        Set(value As String)
            _CisloDokladu = value
        End Set
    End Property

    Private _RodnePrijmeni As String = ""
    Property RodnePrijmeni As String
        Get
            Return _RodnePrijmeni
        End Get
        Set(value As String)
            _RodnePrijmeni = value
        End Set
    End Property

    ''' <summary>
    ''' Zero is the unset value for the certificate number, and it goes to NaNullableLng like any
    ''' other number.
    ''' </summary>
    Private _CertifikatCislo As Long = 0
    Property CertifikatCislo As Long
        Get
            Return _CertifikatCislo
        End Get
        Set(value As Long)
            _CertifikatCislo = value
        End Set
    End Property

    Private _CertifikatVydavatel As String = ""
    Property CertifikatVydavatel As String
        Get
            Return _CertifikatVydavatel
        End Get
        Set(value As String)
            _CertifikatVydavatel = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the request object only from the current property values and keeps no state, so it
    ''' can be called repeatedly and each call returns a fresh object.
    ''' </summary>
    Friend Function DejOsobaFiltr() As srKzr.RobNETOsobaFiltr
        Return New srKzr.RobNETOsobaFiltr With {
                .DatumNarozeni = NaNullableDate(DatumNarozeni),
                .Idds = NaNullableString(IdDS),
                .Jmeno = NaNullableString(Jmeno),
                .Prijmeni = NaNullableString(Prijmeni),
                .DruhDokladu = DejDruhDokladu(DruhDokladu),
                .CisloDokladu = NaNullableString(CisloDokladu),
                .RodnePrijmeni = NaNullableString(RodnePrijmeni),
                .CertifikatCislo = NaNullableLng(CertifikatCislo),
                .CertifikatVydavatel = NaNullableString(CertifikatVydavatel)
            }
    End Function

    ''' <summary>
    ''' Translates the local document kind into the srKzr enum case by case. Example: the default
    ''' Občanský_průkaz yields ID, and Cestovní_pas yields P. Both Občanský_průkaz_bez_stroj_údaj
    ''' and any unlisted value, such as an integer a COM client casts to EDruhDokladu, end up as OP.
    ''' </summary>
    Private Function DejDruhDokladu(druhDokladu As EDruhDokladu) As srKzr.enDruhDokladu
        Select Case druhDokladu
            Case EDruhDokladu.Občanský_průkaz
                Return srKzr.enDruhDokladu.ID
            Case EDruhDokladu.Cestovní_pas
                Return srKzr.enDruhDokladu.P
            Case EDruhDokladu.Povolení_pobytu
                Return srKzr.enDruhDokladu.IR
            Case EDruhDokladu.Vízový_štítek
                Return srKzr.enDruhDokladu.VS
            Case EDruhDokladu.Pobytový_štítek
                Return srKzr.enDruhDokladu.PS
            Case EDruhDokladu.Občanský_průkaz_bez_stroj_údaj
                Return srKzr.enDruhDokladu.OP
            Case EDruhDokladu.Cestovní_průkaz
                Return srKzr.enDruhDokladu.CA
            Case EDruhDokladu.Povolení_pobytu_knížka
                Return srKzr.enDruhDokladu.IX
            Case EDruhDokladu.Potvrzení_o_přechodném_pobytu
                Return srKzr.enDruhDokladu.IE
            ' Catches values outside the nine named cases, so an undefined enum value gives OP
            ' instead of an error.
            Case Else
                Return srKzr.enDruhDokladu.OP
        End Select
    End Function

End Class
