' Builds SQL fragments whose syntax depends on ConnectionKeeper.JeOracle, and converts values
' between database, nullable and plain forms. The Na* functions turn Nothing into 0, "" or
' MIN_DATE. The NaNullable* functions turn those same defaults back into Nothing. Because of this
' round trip, 0, empty strings and MIN_DATE cannot pass through as real values. The DbNa*
' functions map DBNull to a default or Nothing and cast everything else.
Option Strict On
Public Module DbFunkce

    Function SQLGetDate() As String

        ' The trailing space lets the result be concatenated directly before the next keyword.
        If ConnectionKeeper.JeOracle Then
            Return "SYSDATE "
        Else
            Return "GETDATE() "
        End If
    End Function

    Function SQLSubstr(ByVal vstup As String, ByVal start As Integer, ByVal length As Integer) As String

        If ConnectionKeeper.JeOracle Then
            Return "SUBSTR(" + vstup + "," & start & "," & length & ")"
        Else
            Return "SUBSTRING(" + vstup + "," & start & "," & length & ")"
        End If

    End Function

    ''' <summary>
    ''' Sloupec is inserted verbatim. For example, a date 10 days before today plus 30 days falls
    ''' after today's midnight, so the row passes; with PocetDni = 5 it does not.
    ''' </summary>
    Function SQLPocetDniKDnesku(ByVal Sloupec As String, ByVal PocetDni As Integer) As String

        If ConnectionKeeper.JeOracle Then
            ' Both branches compare against today's midnight, so with PocetDni = 30 the boundary
            ' day gives the same result on both platforms.
            Return " " + Sloupec + "+" + PocetDni.ToString() + " >= TRUNC(SYSDATE) "
        Else
            ' DATEDIFF counts whole days from day 0 to now, and DATEADD adds them back to day 0.
            ' The result is today at 00:00.
            Return " DATEADD(day," + PocetDni.ToString() + "," + Sloupec + ") >=DATEADD(DAY,DATEDIFF(DAY,0,GETDATE()),0) "
        End If

    End Function

    Function NaDatum(ByVal vstup As System.Nullable(Of Date)) As Date
        ' Date.MinValue is also mapped to MIN_DATE. A Nullable without a value makes this
        ' comparison Nothing, which If treats as False, so that case falls through to the HasValue
        ' check.
        If vstup = Date.MinValue Then
            Return MIN_DATE
        ElseIf Not vstup.HasValue Then
            Return MIN_DATE
        Else
            Return vstup.Value
        End If
    End Function

    Function NaInt(ByVal vstup As System.Nullable(Of Integer)) As Integer
        If Not vstup.HasValue Then
            Return 0
        Else
            Return vstup.Value
        End If
    End Function

    Function NaShort(ByVal vstup As System.Nullable(Of Short)) As Short
        If Not vstup.HasValue Then
            Return 0
        Else
            Return vstup.Value
        End If
    End Function

    Function NaDecimal(ByVal vstup As System.Nullable(Of Decimal)) As Decimal
        If Not vstup.HasValue Then
            Return 0
        Else
            Return vstup.Value
        End If
    End Function

    Function NaString(ByVal vstup As String) As String
        If vstup Is Nothing Then
            Return ""
        Else
            Return vstup
        End If
    End Function

    Function GuidNaString(ByVal vstup As System.Nullable(Of System.Guid)) As String
        If Not vstup.HasValue Then
            Return ""
        Else
            Return vstup.ToString
        End If
    End Function

    Function NaNullableInt(ByVal vstup As Integer) As System.Nullable(Of Integer)
        If vstup = 0 Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Function NaNullableShort(ByVal vstup As Short) As System.Nullable(Of Short)
        If vstup = 0 Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Function NaNullableString(ByVal vstup As String) As String
        ' In VB, = "" is also true for Nothing, so both null and empty strings return Nothing.
        If vstup = "" Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Function NaNullableDate(ByVal vstup As Date) As System.Nullable(Of Date)
        If vstup = MIN_DATE Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Function NaNullableDecimal(ByVal vstup As Decimal) As System.Nullable(Of Decimal)
        If vstup = 0 Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function


    Function DbNaInt(ByVal vstup As Object) As Integer
        If vstup Is DBNull.Value Then
            Return 0
        Else
            ' Any value other than DBNull goes to CInt, so a non-numeric value throws here.
            Return CInt(vstup)
        End If
    End Function

    Function DbNaShort(ByVal vstup As Object) As Short
        If vstup Is DBNull.Value Then
            Return 0
        Else
            Return CShort(vstup)
        End If
    End Function

    Function DbNaNullableShort(ByVal vstup As Object) As Short?
        If vstup Is DBNull.Value Then
            Return Nothing
        Else
            Return CShort(vstup)
        End If
    End Function

    Function DbNaString(ByVal vstup As Object) As String
        If vstup Is DBNull.Value Then
            Return Nothing
        Else
            ' The value is trimmed of surrounding spaces, such as the padding of fixed-length
            ' character columns.
            Return Trim(vstup.ToString)
        End If
    End Function

    Function DbNaDatum(ByVal vstup As Object) As Date
        If vstup Is DBNull.Value Then
            ' Nothing for Date is Date.MinValue, not MIN_DATE. Passing the result through NaDatum
            ' turns it into MIN_DATE.
            Return Nothing
        Else
            Return CDate(vstup)
        End If
    End Function

    Function DbNaNullableDatum(ByVal vstup As Object) As Date?
        If vstup Is DBNull.Value Then
            Return Nothing
        Else
            Return CDate(vstup)
        End If
    End Function

    Function DbNaDecimal(ByVal vstup As Object) As Decimal
        If vstup Is DBNull.Value Then
            Return 0
        Else
            Return CDec(vstup)
        End If
    End Function

    Public Const FORMAT_DATUM_CZ As String = "dd.MM.yyyy"
    ''' <summary>
    ''' Sentinel meaning "no date", used by NaDatum and NaNullableDate.
    ''' </summary>
    Public Const MIN_DATE As Date = #1/1/1753#

End Module
