'-22.10.2010
Public Class CRazeneUdajeItem
  ''' <summary>
  ''' Set only by the constructor; the read-only property below gives no way to replace it later.
  ''' </summary>
  Private mUnikKlic As CPoleDbHodnot
  Private mRazeneUdaje As CPoleDbHodnot
#Region "Property"
  Public ReadOnly Property UnikKlic() As CPoleDbHodnot
    Get
      Return Me.mUnikKlic
    End Get
  End Property
  Public ReadOnly Property RazeneUdaje() As CPoleDbHodnot
    Get
      Return Me.mRazeneUdaje
    End Get
  End Property
#End Region

  ''' <summary>
  ''' Stores both arguments as passed, with no Nothing or length checks, so either property can
  ''' return Nothing.
  ''' </summary>
  Public Sub New(ByVal aUnikKlic As CPoleDbHodnot, ByVal aRazeneUdaje As CPoleDbHodnot)
    Me.mUnikKlic = aUnikKlic
    Me.mRazeneUdaje = aRazeneUdaje
  End Sub
End Class
