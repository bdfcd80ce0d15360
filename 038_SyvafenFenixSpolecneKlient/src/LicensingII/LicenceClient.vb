Namespace LicensingII

    ''' <summary>
    ''' <para>dtm   : 01.04.2005</para>
    ''' <para>popis : Třída uchovávající informaci o klientovi pro licencování (ICO, příznak primární klient,
    '''               kód obce. Tyti tři položky slouží pro ověření, zda je klient příslušnému přiřazen. Poslední
    '''               součástí záznamu je kolekce povolených modulů/funkcionalit pro daného klienta</para>
    ''' </summary>
    Public Class LicenceClient

        ''' <summary>
        ''' Pads to eight digits, e.g. 4567 becomes "00004567".
        ''' </summary>
        Private Const ICO_FORMAT As String = "00000000"
        Private _Counter As Integer
        Private _IcoCode As String
        Private _PrimaryRecord As Boolean
        Private _MunicipalCode As String
        Private _FeatureList As LicenceFeatureList
        Private _SubFeatureList As LicenceFeatureList

        Public Sub New()
            _FeatureList = New LicenceFeatureList(LicenceFeatureList.TypeOfContent.Features)
            _SubFeatureList = New LicenceFeatureList(LicenceFeatureList.TypeOfContent.SubFeatures)
        End Sub

        ''' <summary>
        ''' Assigns _IcoCode directly, skipping the padding in the IcoCode setter. An ICO passed
        ''' here is stored exactly as given.
        ''' </summary>
        Public Sub New(ByVal icoCode As String, _
                        ByVal primaryRecord As Boolean, _
                        ByVal municipalCode As String)
            'Volání konstruktoru v konstuktoru
            Me.new()
            _IcoCode = icoCode
            _PrimaryRecord = primaryRecord
            _MunicipalCode = municipalCode
        End Sub

        ''' <summary>
        ''' Vrací, nastavuje hodnotu Ico Code
        ''' </summary>
        ''' <value>nová hodnota - vstup 'string' ; výstup 'string'</value>
        Public Property IcoCode() As String
            Get
                Return _IcoCode
            End Get
            Set(ByVal value As String)
                'Nastavování vstupního IČ a kontrola velikost pole
                _IcoCode = CInt(Val(value)).ToString(ICO_FORMAT)
            End Set
        End Property

        ''' <summary>
        ''' Vrací, nastavuje hodnotu Primary Record
        ''' </summary>
        ''' <value>nová hodnota - vstup 'boolean' ; výstup 'boolean'</value>
        Public Property PrimaryRecord() As Boolean
            Get
                Return _PrimaryRecord
            End Get
            Set(ByVal value As Boolean)
                _PrimaryRecord = value
            End Set
        End Property

        ''' <summary>
        ''' Vrací, nastavuje hodnotu municipal code
        ''' </summary>
        ''' <value>nová hodnota - vstup 'string' ; výstup 'string'</value>
        Public Property MunicipalCode() As String
            Get
                Return _MunicipalCode
            End Get
            Set(ByVal value As String)
                _MunicipalCode = value
            End Set
        End Property

        ''' <summary>
        ''' Set by LicenceClientList whenever the item is inserted or replaced there.
        ''' </summary>
        Public Property Counter() As Integer
            Get
                Return _Counter
            End Get
            Friend Set(ByVal value As Integer)
                _Counter = value
            End Set
        End Property

        ''' <summary>
        ''' Vrací, nastavuje hodnotu Feature List
        ''' </summary>
        ''' <value>nová hodnota - vstup 'LicenceFeatureList' ; výstup 'LicenceFeatureList'</value>
        Public Property FeatureList() As LicenceFeatureList
            Get
                Return _FeatureList
            End Get
            Friend Set(ByVal value As LicenceFeatureList)
                _FeatureList = value
            End Set
        End Property

        ''' <summary>
        ''' Vrací, nastavuje hodnotu Sub-Feature List
        ''' </summary>
        ''' <value>nová hodnota - vstup 'LicenceFeatureList' ; výstup 'LicenceFeatureList'</value>
        Public Property SubFeatureList() As LicenceFeatureList
            Get
                Return _SubFeatureList
            End Get
            Friend Set(ByVal value As LicenceFeatureList)
                _SubFeatureList = value
            End Set
        End Property

        ''' <summary>
        ''' Vytvoří nový objekt LicenceClient a naplní hodnotami
        ''' </summary>
        ''' <returns>Vrací vyplněný nový objekt</returns>
        Public Function Clone() As LicenceClient
            ' The copy gets fresh empty feature lists from the constructor; only ICO, primary
            ' flag, municipal code and Counter are carried over.
            Dim lc As LicenceClient = New LicenceClient(_IcoCode, _PrimaryRecord, _MunicipalCode)
            lc.Counter = _Counter
            Return lc
        End Function

        ''' <summary>
        ''' Vrací povolené funkcionality pro daného klienta
        ''' </summary>
        Public Function GetLicensedFeatures() As LicenceFeatureList
            ' Only items enabled today are returned, see LicenceFeature.IsNowEnabled.
            If _FeatureList Is Nothing Then Return Nothing
            Return _FeatureList.GetNowEnabledItems
        End Function

        ''' <summary>
        ''' VOLANÁ - LicenceRecord
        ''' A interně i VOLÁ - LicenceClient
        ''' Deleguje požadavek na vrácení povolených subfunkcionalitpro daného klienta
        ''' </summary>
        Public Function GetLicensedSubFeatures() As LicenceFeatureList
            If _FeatureList Is Nothing Then Return Nothing
            Return _SubFeatureList.GetNowEnabledItems
        End Function

        ''' <summary>
        ''' NON-VOLÁNO - vrací značku(text) o délce do 8 znaků vlastního IČ, dle vstupu.
        ''' </summary>
        ''' <param name="vstup">Vstupní řetězec. Je-li kratší než 8 znaků, 
        ''' je doplněn nulami zleva, jinak je jeho hodnota vrácena přímo jako výstupní.</param>
        ''' <returns>Řetězec o délce 8 nebo vstupní.</returns>
        Private Shared Function FormatICO8(ByVal vstup As String) As String
            ' Values shorter than eight characters after trimming are padded, e.g. "123" gives
            ' "00000123". Longer values are returned untrimmed.
            Return IIf(Len(Trim(vstup)) < 8, _
                  Format(CInt(Val(Trim(vstup))), ICO_FORMAT), vstup).ToString
        End Function

        ''' <summary>
        ''' Vrací kontrolu správnosti vstupního IČ
        ''' </summary>
        ''' <param name="ico"><para>vstupní string hodnota</para></param>
        ''' <returns>boolean</returns>
        ''' <remarks>
        ''' <para>dtm   : 19.04.2005</para>
        ''' </remarks>
        Public Shared Function JePlatneICO(ByVal ico As String) As Boolean
            ' Blank values and values longer than eight characters are rejected before padding.
            If Len(Trim(ico)) > 8 Or Trim(ico) = "" Then
                Return False
            End If

            ico = FormatICO8(ico)
            'Prověřovací mechanizmus
            Dim mechanizmus As String
            Dim control As Integer = 0
            Dim index As Integer = 0
            Dim kontrolniCislice As Integer

            ' Runs for index 0 to 6: the first seven digits with weights 8 down to 2. A non-digit
            ' character counts as 0.
            Do
                mechanizmus = Mid(ico, index + 1, 1)
                control += CInt(Val(mechanizmus)) * (8 - index)
                index += 1
            Loop Until index > 6
            'Kontrola správnosti zadaného IČ
            control = control Mod 11

            ' Example "00000019": sum 1 × 2 = 2, 2 Mod 11 = 2, check digit 11 − 2 = 9, which
            ' equals the last digit, so it is valid. Remainders 0 and 10 both require 1, and
            ' remainder 1 requires 0.
            Select Case control
                Case 0
                    kontrolniCislice = 1
                Case 1
                    kontrolniCislice = 0
                Case 10
                    kontrolniCislice = 1
                Case Else
                    kontrolniCislice = 11 - (control)
            End Select

            If Val(Right(ico, 1)) = kontrolniCislice Then
                Return True
            Else
                Return False
            End If

        End Function
    End Class
End Namespace
