''' <summary>
''' Úvodní třída používaná při pivotování dat. 
''' </summary>
''' <remarks></remarks>
Public Class RadekPartner

#Region "Položky"

  ''' <summary>
  ''' Every field has a default, so each constructor that skips a field leaves it at 0 or "".
  ''' </summary>
  Private _Radek As Int32 = 0
  Private _PartnerAP As String = ""
  Private _PartnerTransakce As String = ""
  Private _TypZmeny As Int16 = 0
  Private _Doplnek As Int32 = 0
  Private _Doplnek2 As String = ""
  Private _Sloupec As Int16 = 0

#End Region

#Region "Konstruktory"

  Friend Sub New(ByVal Radek As Int32, ByVal PartnerAP As String)
    _PartnerAP = PartnerAP
    _Radek = Radek
  End Sub
  ''' <summary>
  ''' This overload and the next differ only in the third argument's type: a String picks this one,
  ''' where the second argument is PartnerAP; an Int16 picks the next, where the second argument is
  ''' PartnerTransakce and PartnerAP stays "".
  ''' </summary>
  Friend Sub New(ByVal Radek As Int32, ByVal PartnerAP As String, _
              ByVal PartnerTransakce As String)
    _PartnerTransakce = PartnerTransakce
    _Radek = Radek
    _PartnerAP = PartnerAP
  End Sub
  Friend Sub New(ByVal Radek As Int32, ByVal PartnerTransakce As String, _
                ByVal TypZmeny As Int16)
    _PartnerTransakce = PartnerTransakce
    _Radek = Radek
    _TypZmeny = TypZmeny
  End Sub

  Friend Sub New(ByVal Radek As Int32, ByVal PartnerAP As String, _
            ByVal PartnerTransakce As String, ByVal TypZmeny As Int16)
    _PartnerAP = PartnerAP
    _Radek = Radek
    _TypZmeny = TypZmeny
    _PartnerTransakce = PartnerTransakce
  End Sub

  ''' <summary>
  ''' This overload and the Doplnek one differ only in the fourth argument's type: an Int16 sets
  ''' TypZmeny here, while an Int32 picks the overload that sets Doplnek instead.
  ''' </summary>
  Friend Sub New(ByVal Radek As Int32, ByVal PartnerAP As String, _
          ByVal PartnerTransakce As String, ByVal TypZmeny As Int16, ByVal Doplnek2 As String)
    _PartnerAP = PartnerAP
    _Radek = Radek
    _TypZmeny = TypZmeny
    _PartnerTransakce = PartnerTransakce
    _Doplnek2 = Doplnek2
  End Sub

  ''' <summary>
  ''' This is the only constructor that sets Sloupec; with every other overload it stays 0.
  ''' </summary>
  Friend Sub New(ByVal Radek As Int32, ByVal Sloupec As Int16, ByVal PartnerAP As String, ByVal PartnerTransakce As String, ByVal TypZmeny As Int16, ByVal Doplnek2 As String)
    _PartnerAP = PartnerAP
    _Radek = Radek
    _Sloupec = Sloupec
    _TypZmeny = TypZmeny
    _PartnerTransakce = PartnerTransakce
    _Doplnek2 = Doplnek2
  End Sub

  ''' <summary>
  ''' Doplnek and TypZmeny are never both set; this overload leaves TypZmeny at 0.
  ''' </summary>
  Friend Sub New(ByVal Radek As Int32, ByVal PartnerAP As String, _
           ByVal PartnerTransakce As String, ByVal Doplnek As Int32, ByVal Doplnek2 As String)
    _PartnerAP = PartnerAP
    _Radek = Radek
    _Doplnek = Doplnek
    _PartnerTransakce = PartnerTransakce
    _Doplnek2 = Doplnek2
  End Sub

#End Region

#Region "Vlastnosti"
  Public ReadOnly Property Radek() As Int32
    Get
      Return _Radek
    End Get
  End Property

  Public ReadOnly Property PartnerAP() As String
    Get
      Return _PartnerAP
    End Get
  End Property

  Public ReadOnly Property PartnerTransakce() As String
    Get
      Return _PartnerTransakce
    End Get
  End Property

  Public ReadOnly Property TypZmeny() As Int16
    Get
      Return _TypZmeny
    End Get
  End Property

  Public ReadOnly Property Doplnek() As Int32
    Get
      Return _Doplnek
    End Get
  End Property
  Public ReadOnly Property Doplnek2() As String
    Get
      Return _Doplnek2
    End Get
  End Property

  Public ReadOnly Property Sloupec() As Int16
    Get
      Return _Sloupec
    End Get
  End Property


#End Region

End Class
