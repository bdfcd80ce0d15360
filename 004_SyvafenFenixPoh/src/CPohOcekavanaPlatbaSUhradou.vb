#Region "Importy"


#End Region

''' <summary>
''' Objekt neohraniceneho obecneho priklady, ktery uchovava informace o ocekavanych platbach k pohledavce a k nim uhrazene castce
''' </summary>
''' <remarks></remarks>
Public Class CPohOcekavanaPlatbaSUhradou

#Region " Promenne "


    Private fOcekavanaPlatba As CPredpis
    Private fUhrazeno As Decimal

#End Region


#Region " Vlastnosti "


    ''' <summary>
    ''' Uhrazena castka. Kladna hodnota, pokud je to kladna ocekavana platba.
    ''' Zaporna hodnota pokud je to zaporna ocekavana platba.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Uhrazena castka</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Uhrazeno() As Decimal
        Get
            ' The sign follows the expected payment. For a negative expected payment, the paid
            ' amount is negative too.
            Uhrazeno = fUhrazeno
        End Get
    End Property

    ''' <summary>
    ''' Vrati objekt ocekavane platby jiz uhrazene (za uzij soucasne uhrazene castky)
    ''' </summary>
    ''' <value></value>
    ''' <returns>Objekt ocekavane platby jiz uhrazene (za uzij soucasne uhrazene castky)</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property OcekavanaPlatba() As CPredpis
        Get
            OcekavanaPlatba = fOcekavanaPlatba
        End Get
    End Property

#End Region


#Region "Inicializace"

    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so after this both fields read as empty or zero.
    ''' </summary>
    Private Sub Inicializace()
        fOcekavanaPlatba = Nothing
        fUhrazeno = Nothing
    End Sub

#End Region


    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="pOcekavanaPlatba">Objekt ocekavane platby k uhrazeni (zde castecne)</param>
    ''' <param name="pUhrazeno">Castka, ktera byla (nebo hodlala byt) uhrazena za tuto ocekavanou platbu</param>
    ''' <remarks></remarks>
    Public Sub Konstruktor(ByVal pOcekavanaPlatba As CPredpis, ByVal pUhrazeno As Decimal)

        ' Konstruktor is an ordinary method that New does not call, so it must be called after
        ' New. The reset runs before the null check, so a failed call also clears any values set
        ' earlier.
        Inicializace()

        ' Only the expected payment is checked. Any amount, including 0, is accepted.
        If pOcekavanaPlatba Is Nothing Then
            Throw New System.ArgumentNullException("CPohOcekavanaPlatbaSUhradou.Konstruktor: Parametr 'pOcekavanaPlatba' je nothing.")
        End If

        fOcekavanaPlatba = pOcekavanaPlatba
        fUhrazeno = pUhrazeno


    End Sub

End Class
