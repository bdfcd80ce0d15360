Imports Syvafen.Fenix.SpolecneKlient

'----------------------------------------------------------------------------
'Modul poskytuje SQL funkce byvajici platforme specificke, ale pres 
'pouziti funkci SpolecneKlient.DBFunkce nizsich urovni
Public Module DbFunkceB
    ''' <summary>
    ''' vstup is inserted into the SQL text as is, so it must be an SQL expression such as a
    ''' column name, not a value. Start is 1-based on both platforms. Example: ("cislo", 2, 3)
    ''' gives SUBSTR(cislo,2,3) on Oracle and SUBSTRING(cislo,2,3) otherwise.
    ''' </summary>
    Public Function SQLSubstr(ByVal vstup As String, _
                              ByVal start As Integer, _
                              ByVal length As Integer) As String
        If ConnectionKeeper.JeOracle Then
            Return "SUBSTR" & "(" & vstup & "," & start & "," & length & ")"
        Else
            Return "SUBSTRING" & "(" & vstup & "," & start & "," & length & ")"
        End If

    End Function

    'Vstupem do funkci jsou text s SQL prikazy. Mohou obsauhovat i vice slov.
    Public Function SQLPocetDniKDnesku(ByVal Sloupec As String, ByVal PocetDni As Integer) As String
        ' Both branches compare against today's midnight. With PocetDni 30, a value from
        ' 30 days ago at 08:00 passes on both platforms all day.
        If ConnectionKeeper.JeOracle Then
            Return " " & Sloupec & "+" & PocetDni.ToString & " >= TRUNC(SYSDATE) "
        Else
            Return " DATEADD(day," & PocetDni.ToString & "," & Sloupec & ") >=" & "DATEADD(DAY,DATEDIFF(DAY,0,GETDATE()),0) "
        End If
    End Function

#Region "Prevody M-prostredi <-> DB"
    'Datumy v M budou vzdy ulozeny, jako not-null
    'Pridna ovsem v db je pouzita v hodnota null => zmena casu na hodnotu
    '1/1/0001 12:00:00 AM (min)
    'Hraniz nulovych dat je pak 1.1.1753, tj navesit tuhle hodnotu
    Public Const MIN_DATE As Date = #1/1/1753#

    'Tato funkce vraci datum, ktere je ulozeno v db. (bez ohledu na min.
    'date, hraniz a zda je predan jako null nebo ne. Je pouzitelne treba
    ' v selecu)
    Public Function NaDatum(ByVal vstup As System.Nullable(Of Date)) As Date
        ' Nothing and Date.MinValue both become MIN_DATE, and any other date passes unchanged.
        ' A Nothing input does not match the first Case because the comparison yields Nothing,
        ' which is why the Else branch checks again.
        Select Case vstup 'od tohoto bodu jiz pouze s min. datem v db (jako null nebo jako default Date)
            Case Date.MinValue 'minimalni dates - neni pouzivan
                Return MIN_DATE
            Case Else
                If IsNothing(vstup) Then
                    Return MIN_DATE
                Else
                    Return vstup.Value
                End If
        End Select
    End Function

    ''' <summary>
    ''' NaInt, NaShort and NaDecimal map Nothing to 0, the inverse of the NaNullable functions
    ''' below.
    ''' </summary>
    Public Function NaInt(ByVal vstup As System.Nullable(Of Integer)) As Integer
        If IsNothing(vstup) Then
            Return 0
        Else
            Return vstup.Value
        End If
    End Function

    Public Function NaShort(ByVal vstup As System.Nullable(Of Short)) As Short
        If IsNothing(vstup) Then
            Return 0
        Else
            Return vstup.Value
        End If
    End Function

    Public Function NaDecimal(ByVal vstup As System.Nullable(Of Decimal)) As Decimal
        If IsNothing(vstup) Then
            Return 0
        Else
            Return vstup.Value
        End If
    End Function

    Public Function NaDecimalS(ByVal vstup As String) As Decimal
        If vstup Is Nothing Then
            Return 0
        Else
            ' Text that is not numeric gives 0 instead of an error.
            If IsNumeric(vstup) Then
                Return System.Convert.ToDecimal(vstup)
            Else
                Return 0
            End If
        End If
    End Function


    Public Function NaStringValue(ByVal vstup As Object) As String
        If vstup Is Nothing Then
            Return ""
        Else
            Return vstup.value.ToString 'required: vstup type Treeview, vstup.item type TreeviewItem
        End If
    End Function

    Public Function GuidNaString(ByVal vstup As System.Nullable(Of System.Guid)) As String
        If IsNothing(vstup) Then
            Return ""
        Else
            Return vstup.ToString
        End If
    End Function
#End Region

#Region "Prevody DB <-> M-prostredi"
    Public Function NaNullableInt(ByVal vstup As Integer) As System.Nullable(Of Integer)
        ' Zero becomes Nothing, so a real zero cannot be kept as a value through these
        ' functions.
        If vstup = 0 Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Public Function NaNullableShort(ByVal vstup As Short) As System.Nullable(Of Short)
        If vstup = 0 Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Public Function NaNullableString(ByVal vstup As String) As String
        ' In VB, Nothing also compares equal to "", so it returns Nothing too.
        If vstup = "" Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Public Function NaNullableDate(ByVal vstup As Date) As System.Nullable(Of Date)
        ' Only the exact MIN_DATE becomes Nothing, pairing with NaDatum. Other dates before it
        ' pass unchanged.
        If vstup = MIN_DATE Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function

    Public Function NaNullableDecimal(ByVal vstup As Decimal) As System.Nullable(Of Decimal)
        If vstup = 0.0D Then
            Return Nothing
        Else
            Return vstup
        End If
    End Function
#End Region

End Module
