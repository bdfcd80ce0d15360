''' <summary>
''' Routines for numbers
''' </summary>
Public Class NumberRoutines

#Region "MaxMinValues"

  ''' <summary>
  ''' The names follow 16-bit and 32-bit sizes. MaxInteger and MinInteger return the Int16 range
  ''' (32767 and -32768), MaxLong and MinLong the Int32 range, all typed Integer.
  ''' </summary>
  Public ReadOnly Property MaxInteger() As Integer
    Get
      Return Short.MaxValue 'System.Int16.MaxValue
    End Get
  End Property

  Public ReadOnly Property MinInteger() As Integer
    Get
      Return Short.MinValue 'System.Int16.MinValue
    End Get
  End Property

  Public ReadOnly Property MaxLong() As Integer
    Get
      Return Integer.MaxValue 'System.Int32.MaxValue
    End Get
  End Property

  Public ReadOnly Property MinLong() As Integer
    Get
      Return Integer.MinValue 'System.Int32.MinValue
    End Get
  End Property

  Public ReadOnly Property MaxCurrency() As Decimal
    Get
      Return 922337203685477.5807D
    End Get
  End Property

  Public ReadOnly Property MinCurrency() As Decimal
    Get
      Dim cultureSetting As New CultureSetting

      ' The text is built with the decimal separator from CultureSetting.Current, because CDec
      ' parses with the current culture. A fixed "." would be misread where the separator is a
      ' comma.
      Return CDec("-922337203685477" & cultureSetting.Current.DecimalSeparator & "5808")
    End Get
  End Property

#Region "single"

  Public ReadOnly Property GreatestNegativeSingle() As Single
    Get
      Return -3.402823E+38F 'nejmensi nekonecno
    End Get
  End Property

  ''' <summary>
  ''' The Smallest properties hold the values nearest zero, not the most negative ones.
  ''' </summary>
  Public ReadOnly Property SmallestNegativeSingle() As Single
    Get
      Return -1.401298E-45F
    End Get
  End Property

  Public ReadOnly Property GreatestPositiveSingle() As Single
    Get
      ' The positive values are derived by negating the negative ones. GreatestPositiveDouble is
      ' the exception: it returns Double.MaxValue directly.
      Return GreatestNegativeSingle * -1 'nejvetsi nekonecno
    End Get
  End Property

  Public ReadOnly Property SmallestPositiveSingle() As Single
    Get
      Return SmallestNegativeSingle * -1
    End Get
  End Property

#End Region
#Region "double"

  Public ReadOnly Property GreatestNegativeDouble() As Double
    Get
      Return -1.79769313486231E+308 'nejmensi nekonecno
    End Get
  End Property

  Public ReadOnly Property SmallestNegativeDouble() As Double
    Get
      Return -4.94065645841247E-324
    End Get
  End Property

  Public ReadOnly Property GreatestPositiveDouble() As Double
    Get
      Return Double.MaxValue 'nejvetsi nekonecno
    End Get
  End Property

  Public ReadOnly Property SmallestPositiveDouble() As Double
    Get
      Return SmallestNegativeDouble * -1
    End Get
  End Property

#End Region

#End Region

End Class
