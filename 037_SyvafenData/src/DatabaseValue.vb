''' <summary>
''' Wraps a single database cell and uses DBNull.Value for a missing value, because the Value setter
''' rejects Nothing. For a null cell the conversions return 0, an empty string or the default Date;
''' otherwise they hand the value to Convert, which throws when it cannot be converted. Empty is one
''' shared null instance returned for every no-value result.
''' </summary>
Public Class DatabaseValue
	Private Shared _empty As DatabaseValue = New DatabaseValue

	Private _value As Object

	Public Shared ReadOnly Property Empty() As DatabaseValue
		Get
			Return _empty
		End Get
	End Property

	Public Property Value() As Object
		Get
			Return _value
		End Get
		Set(ByVal value As Object)
			If value Is Nothing Then
				Throw New ArgumentNullException("value")
			End If
			_value = value
		End Set
	End Property

	Public Overrides Function ToString() As String
		If IsNull() Then
			Return String.Empty
		End If

		Return Convert.ToString(_value)
	End Function
	Public Function ToInt32() As Integer
		If IsNull() Then
			Return 0
		End If

		Return Convert.ToInt32(_value)
	End Function
	Public Function ToDecimal() As Decimal
		If IsNull() Then
			Return 0
		End If

		Return Convert.ToDecimal(_value)
	End Function
	Public Function ToDateTime() As Date
		If IsNull() Then
			Return Nothing
		End If

		Return Convert.ToDateTime(_value)
	End Function

	Public Function IsNull() As Boolean
		Return DBNull.Value.Equals(_value)
	End Function

	Public Sub New()
		Me.New(DBNull.Value)
	End Sub
	Public Sub New(ByVal value As Object)
		Me.Value = value
	End Sub
End Class
