Namespace Data
	''' <summary>
	''' Nullable conversions: DBNull gives Nothing and anything else goes through Convert. The value
	''' must not be Nothing, since GetType is called on it. The row overloads throw if the column
	''' name is absent.
	''' </summary>
	Public Module DAKonverze
#Region "Převody z DataRow do typu"

#Region "Decimal"

		'<summary>
		'Vratí hodnotu sloupce prevedenou na Decimal
		'</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToDecimal(ByVal row As DataRow, ByVal polozka As String) As Decimal?
            Return ToDecimal(row(polozka))
        End Function

        Public Function ToDecimal(ByVal value As Object) As Decimal?
            Dim returnValue As Decimal? = Nothing
            ' Strings are parsed using the current culture.
            If Not (value.GetType() Is GetType(DBNull)) Then returnValue = Convert.ToDecimal(value)
            Return returnValue
        End Function

#End Region

#Region "Int32"
        '<summary>
        'Vratí hodnotu sloupce prevedenou na Int32
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToInt32(ByVal row As DataRow, ByVal polozka As String) As Int32?
            Return ToInt32(row(polozka))
		End Function


		Public Function ToLong(ByVal value As Object) As Int64?
			Dim returnValue As Int64? = Nothing
			If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToInt64(value)
			Return returnValue
		End Function

		Public Function ToLong(ByVal row As DataRow, ByVal polozka As String) As Int64?
			Return ToLong(row(polozka))
		End Function

        '<summary>
        ' Převede objekt na Int32 
        '</summary>
        Public Function ToInt32(ByVal value As Object) As Int32?
            Dim returnValue As Int32? = Nothing
            ' Fractions round to even, so 2.5 gives 2 and 3.5 gives 4. Out-of-range values throw,
            ' and so do strings such as "2.5".
            If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToInt32(value)
            Return returnValue
        End Function


#End Region

#Region "Int16"
        '<summary>
        'Vratí hodnotu sloupce prevedenou na Int16
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToShort(ByVal row As DataRow, ByVal polozka As String) As Int16?
            Return ToShort(row(polozka))
        End Function

        'Převede objekt na Int16
        Public Function ToShort(ByVal value As Object) As Int16?
            Dim returnValue As Int16? = Nothing
            If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToInt16(value)
            Return returnValue
        End Function

#End Region

#Region "String"

        '<summary>
        'Vratí hodnotu sloupce prevedenou na String
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToString(ByVal row As DataRow, ByVal polozka As String) As String
            Return ToString(row(polozka))
        End Function

        'Převede objekt na String
        Public Function ToString(ByVal value As Object) As String
            ' Unlike DbVal.ToStr, DBNull yields Nothing rather than an empty string, and nothing
            ' is trimmed.
            Dim returnValue As String = Nothing
            If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToString(value)
            Return returnValue
        End Function

#End Region

#Region "Char"

        '<summary>
        'Vratí hodnotu sloupce prevedenou na Char
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToChar(ByVal row As DataRow, ByVal polozka As String) As Char?
            Return ToChar(row(polozka))
        End Function

        'Převede objekt na Char
        Public Function ToChar(ByVal value As Object) As Char?
            Dim returnValue As Char? = Nothing
            ' A string must hold exactly one character or Convert throws.
            If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToChar(value)
            Return returnValue
        End Function

#End Region

#Region "DateTime"

        '<summary>
        'Vratí hodnotu sloupce prevedenou na DateTime
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToDateTime(ByVal row As DataRow, ByVal polozka As String) As DateTime?
            Return ToDateTime(row(polozka))
        End Function

        'Převede objekt na DateTime
        Public Function ToDateTime(ByVal value As Object) As DateTime?
            Dim returnValue As DateTime? = Nothing
            If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToDateTime(value)
            Return returnValue
        End Function

#End Region

#Region "Boolean"

        '<summary>
        'Vratí hodnotu sloupce prevedenou na Boolean
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToBoolean(ByVal row As DataRow, ByVal polozka As String) As Boolean?
            Return ToBoolean(row(polozka))
        End Function

        'Převede objekt na Boolean
        Public Function ToBoolean(ByVal value As Object) As Boolean?
            Dim returnValue As Boolean? = Nothing
            ' An empty string yields Nothing, and so does DBNull, whose string form is empty.
            ' Strings must read "True" or "False", and numbers are True when nonzero.
            If Not Object.Equals(Convert.ToString(value), String.Empty) Then
                If Not value.GetType Is GetType(DBNull) Then returnValue = Convert.ToBoolean(value)
            End If
            Return returnValue
        End Function

#End Region

#Region "Byte Array"

        '<summary>
        'Vratí hodnotu sloupce prevedenou na Byte Array
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToByteArray(ByVal row As DataRow, ByVal polozka As String) As Byte()
            Return ToByteArray(row(polozka))
        End Function

        ' Převede objekt na pole bajtů
        Public Function ToByteArray(ByVal value As Object) As Byte()
            Dim returnValue As Byte() = Nothing
            ' This is a cast, not a conversion, so the value must already be a Byte array.
            If Not value.GetType Is GetType(DBNull) Then returnValue = CType(value, Byte())
            Return returnValue
        End Function

#End Region

#Region "GUID"
        '<summary>
        'Vratí hodnotu sloupce prevedenou na GUID
        '</summary>
        '<param name="row">Objekt DataRow obsahující hodnotu</param>
        Public Function ToGUID(ByVal row As DataRow, ByVal polozka As String) As Guid?
            Return ToGUID(row(polozka))
        End Function

        'Převede objekt na GUID
        Public Function ToGUID(ByVal value As Object) As Guid?
            Dim returnValue As Guid? = Nothing
            ' The value goes through its string form, so it must be a Guid or text that Guid
            ' accepts, such as 36 characters with hyphens.
            If Not value.GetType Is GetType(DBNull) Then returnValue = New Guid(ToString(value))
            Return returnValue
        End Function

#End Region

#End Region

	End Module
End Namespace
