''' <summary>
''' Converts between the nullable values used by the web-service proxies and plain values that COM
''' clients can handle, using 0, an empty string or Connector.MIN_DATE to mark a missing value. The
''' NaX functions map Nothing to that marker and the NaNullableX functions map it back, so a genuine
''' zero, empty string or MIN_DATE also becomes Nothing on the way back. CtiSpolReg reads string
''' settings from a fixed per-user registry key.
''' </summary>
Module Funkce

    'Datum
    Friend Function NaDatum(ByVal vstup As Date?) As Date
        ' A MinValue date is treated like a missing one, so both come back as Connector.MIN_DATE,
        ' which NaNullableDate then turns back into Nothing.
        If vstup = Date.MinValue OrElse vstup Is Nothing Then Return Connector.MIN_DATE
        NaDatum = vstup
    End Function

    'Integer
    Friend Function NaInt(ByVal vstup As Int32?) As Integer
        If vstup Is Nothing Then Return 0
        NaInt = vstup
    End Function

    'Int64
    Friend Function NaLng(ByVal vstup As Int64?) As Long
        If vstup Is Nothing Then Return 0
        NaLng = vstup
    End Function

    'Short
    Friend Function NaShort(ByVal vstup As Int16?) As Short
        If vstup Is Nothing Then Return 0
        NaShort = vstup
    End Function

    'Decimal
    Friend Function NaDecimal(ByVal vstup As Decimal?) As Decimal
        If vstup Is Nothing Then Return 0
        NaDecimal = vstup
    End Function

    'String
    Friend Function NaString(ByVal vstup As String) As String
        If vstup Is Nothing Then Return ""
        NaString = vstup
    End Function

    'Guid
    Friend Function GuidNaString(ByVal vstup As Guid?) As String
        If vstup Is Nothing Then Return ""
        GuidNaString = vstup.ToString
    End Function
    'Zpetny prevod zpet do nullable
    Friend Function NaNullableInt(ByVal vstup As Integer) As Int32?
        If vstup = 0 Then Return Nothing
        NaNullableInt = vstup
    End Function

    Friend Function NaNullableShort(ByVal vstup As Int16) As Int16?
        If vstup = 0 Then Return Nothing
        NaNullableShort = vstup
    End Function

    Friend Function NaNullableLng(ByVal vstup As Long) As Int64?
        If vstup = 0 Then Return Nothing
        NaNullableLng = vstup
    End Function

    Friend Function NaNullableString(ByVal vstup As String) As String
        ' VB string comparison treats Nothing as equal to an empty string, so both Nothing and ""
        ' give Nothing.
        If vstup = "" Then Return Nothing
        NaNullableString = vstup
    End Function
    Friend Function NaNullableDate(ByVal vstup As Date) As Date?
        If vstup = Connector.MIN_DATE Then Return Nothing
        NaNullableDate = vstup
    End Function
    Friend Function NaNullableDecimal(ByVal vstup As Decimal) As Decimal?
        If vstup = 0 Then Return Nothing
        NaNullableDecimal = vstup
    End Function

    Friend Function CtiSpolReg(ByVal ValueName As String, Optional ByVal DefValue As String = "", Optional ByVal SubKey As String = "") As String
        Dim ret As String = DefValue

        ' GetValue gives DefValue when the value is absent but Nothing when the key itself is
        ' missing; the check below maps that case to DefValue too.
        Dim hodnota As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VELTETRA\Fenix\!Spol\" & SubKey, ValueName, DefValue)

        If hodnota Is Nothing Then
            ret = DefValue
        Else
            ret = hodnota.ToString
        End If
        Return ret

    End Function


End Module
