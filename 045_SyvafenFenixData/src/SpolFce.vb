Public Module SpolFce

    ''' <summary>
    ''' Values start at 1, so an unset operator (0) is rejected with an exception.
    ''' </summary>
    Public Enum enOperatorSqlDotazu
        enOperatorSqlDotazu_AND = 1
        enOperatorSqlDotazu_OR = 2
        ' names of the same operators used by other versions of the callers
        AND_ = enOperatorSqlDotazu_AND
        AND_OPERATOR = enOperatorSqlDotazu_AND
        OperatorAND = enOperatorSqlDotazu_AND
        opAND = enOperatorSqlDotazu_AND
        AuObd = enOperatorSqlDotazu_AND
        OR_ = enOperatorSqlDotazu_OR
        OperatorOR = enOperatorSqlDotazu_OR
    End Enum
    ''' <summary>
    ''' Jsou provedeny orezy mezer 
    ''' na obou stranach obou podminek.
    ''' </summary>
    Public Function SpojitSqlPodminky(ByVal aPodminka1 As String, ByVal aPodminka2 As String, ByVal aOperator As enOperatorSqlDotazu) As String
        Dim operatorSql As String = ""
        Dim navratovaHodnota As String

        If aOperator = enOperatorSqlDotazu.enOperatorSqlDotazu_AND Then
            operatorSql = " AND "
        ElseIf aOperator = enOperatorSqlDotazu.enOperatorSqlDotazu_OR Then
            operatorSql = " OR "
        Else
            Throw New Exception("Chybne urceny operator.")
        End If

        ' VB Trim turns Nothing into an empty string, so Nothing counts as a missing condition.
        aPodminka1 = Trim(aPodminka1)
        aPodminka2 = Trim(aPodminka2)

        ' No parentheses are added; ("x=1 ", " ", OR) returns "x=1".
        If aPodminka1.Length > 0 And aPodminka2.Length > 0 Then
            'pokud jsou obe podminky -> spojim je operatorem
            navratovaHodnota = aPodminka1 & operatorSql & aPodminka2
        Else
            'v opacnem pripade nemusim operator ani zavorky
            navratovaHodnota = aPodminka1 & aPodminka2
        End If

        Return navratovaHodnota
    End Function

    ''' <summary>The two conditions joined with AND.</summary>
    Public Function SpojitSqlPodminky(ByVal aPodminka1 As String, ByVal aPodminka2 As String) As String
        Return SpojitSqlPodminky(aPodminka1, aPodminka2, enOperatorSqlDotazu.enOperatorSqlDotazu_AND)
    End Function
End Module
