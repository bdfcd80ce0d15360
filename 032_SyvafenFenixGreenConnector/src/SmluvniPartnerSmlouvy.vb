''' <summary>
''' Holds one contract partner row for display. Values are kept exactly as the constructor received
''' them, and the date is already a string, so nothing is parsed here. The one exception is Aktivni,
''' whose stored code is translated into a label when it is read.
''' </summary>
Friend Class SmluvniPartnerSmlouvy
    Private _Aktivni As String
    Private _Partner As String
    Private _ICO As String
    Private _DatumPodpisu As String
    Private _TypoveFinancniPlneni As String
    Private _FinancniPlneni As String

    ''' <summary>
    ''' Copies each argument without checks. Null values are stored as Nothing.
    ''' </summary>
    Friend Sub New(ByVal Aktivni As String, ByVal Partner As String, ByVal ICO As String, ByVal DatumPodpisu As String, ByVal TypoveFinancniPlneni As String, ByVal FinancniPlneni As String)
        _Aktivni = Aktivni
        _Partner = Partner
        _ICO = ICO
        _DatumPodpisu = DatumPodpisu
        _TypoveFinancniPlneni = TypoveFinancniPlneni
        _FinancniPlneni = FinancniPlneni
    End Sub

    Public ReadOnly Property Aktivni As String
        Get
            ' "1" gives "Aktivní" and "2" gives "Dříve aktivní". Any other code, Nothing or an
            ' empty string, gives "<N/A>".
            Select Case _Aktivni
                Case "1"
                    Return "Aktivní"
                Case "2"
                    Return "Dříve aktivní"
                Case Else
                    Return "<N/A>"
            End Select
        End Get
    End Property

    Public ReadOnly Property Partner As String
        Get
            Return _Partner
        End Get
    End Property

    Public ReadOnly Property ICO As String
        Get
            Return _ICO
        End Get
    End Property

    Public ReadOnly Property DatumPodpisu As String
        Get
            Return _DatumPodpisu
        End Get
    End Property

    Public ReadOnly Property TypoveFinancniPlneni As String
        Get
            Return _TypoveFinancniPlneni
        End Get
    End Property

    Public ReadOnly Property FinancniPlneni As String
        Get
            Return _FinancniPlneni
        End Get
    End Property
End Class
