''' <summary>
''' Holds a compound SQL condition: a required first condition, an optional second one joined by a
''' set operator, and an optional third query given as separate SELECT, FROM and WHERE parts joined
''' by a second operator. The constructor checks and trims every input once, and the read-only
''' properties then return the stored values unchanged.
''' </summary>
Public Class CSqlPodminkaSlozena
    Private mPodminka1 As String
    Private mOperator As CSqlDotaz.enMnozinovyOperatorSql
    Private mPodminka2 As String
    Private mOperator2 As CSqlDotaz.enMnozinovyOperatorSql
    ''' <summary>
    ''' The three parts of the third query are either all kept or all reset to empty together by the
    ''' constructor.
    ''' </summary>
    Private mPodminka3Select As String
    Private mPodminka3From As String
    Private mPodminka3Where As String


    Public ReadOnly Property Podminka3Select() As String
        Get
            Return mPodminka3Select
        End Get
    End Property

    Public ReadOnly Property Podminka3From() As String
        Get
            Return mPodminka3From
        End Get
    End Property

    Public ReadOnly Property Podminka3Where() As String
        Get
            Return mPodminka3Where
        End Get
    End Property

    Public ReadOnly Property Operator2() As CSqlDotaz.enMnozinovyOperatorSql
        Get
            Return mOperator2
        End Get
    End Property

    Public ReadOnly Property Podminka1() As String
        Get
            Return mPodminka1
        End Get
    End Property

    Public ReadOnly Property MnozinovyOperator() As CSqlDotaz.enMnozinovyOperatorSql
        Get
            Return mOperator
        End Get
    End Property

    ''' <summary>
    ''' Returns the fixed text " UNION ", padded with spaces so it can be placed directly between
    ''' conditions, whatever MnozinovyOperator holds.
    ''' </summary>
    Public ReadOnly Property MnozinovyOperatorProSqlDotaz() As String
        Get
            Return " UNION "
        End Get
    End Property

    Public ReadOnly Property Podminka2() As String
        Get
            Return mPodminka2
        End Get
    End Property

    Public Sub New(ByVal aPodminka1 As String _
                   , ByVal aOperator As CSqlDotaz.enMnozinovyOperatorSql _
                   , ByVal aPodminka2 As String _
                   , ByVal aOperator2 As CSqlDotaz.enMnozinovyOperatorSql _
                   , ByVal aPodminka3Select As String _
                   , ByVal aPodminka3From As String _
                   , ByVal aPodminka3Where As String)
        ' Trim makes a whitespace-only condition count as empty; a blank second condition is
        ' accepted only when the operator is enMnozinovyOperatorSql_neurcen.
        If Trim(aPodminka1).Length <= 0 Then
            Throw New ArgumentException("aPodminka1 je prazdna.")
        ElseIf Trim(aPodminka2).Length <= 0 And aOperator <> CSqlDotaz.enMnozinovyOperatorSql.enMnozinovyOperatorSql_neurcen Then
            Throw New ArgumentException("aPodminka2 je prazdna a je zadán operátro UNION")
        End If

        ' A non-blank third SELECT requires UNION as the second operator; this check runs before
        ' any field is set.
        If aOperator2 <> CSqlDotaz.enMnozinovyOperatorSql.enMnozinovyOperatorSql_union And Trim(aPodminka3Select).Length > 0 Then
            Throw New ArgumentException("aOperator muze byt jen typu UNION.")
        End If

        mPodminka1 = aPodminka1.Trim
        mOperator = aOperator
        mPodminka2 = aPodminka2.Trim
        mPodminka3Select = aPodminka3Select.Trim()
        mPodminka3From = aPodminka3From.Trim()
        mPodminka3Where = aPodminka3Where.Trim()
        ' The third query is kept only when all three parts are non-blank; for example, SELECT
        ' "x", FROM "t" and WHERE "" drops the whole third query.
        If (aPodminka3Select.Trim.Length > 0 And aPodminka3From.Trim.Length > 0 And aPodminka3Where.Trim.Length > 0) Then
            If aOperator2 <> CSqlDotaz.enMnozinovyOperatorSql.enMnozinovyOperatorSql_union Then
                Throw New ArgumentException("aOperator muze byt jen typu UNION.")
            Else
                mOperator2 = aOperator2
            End If
        Else
            ' Operator2 then reports neurcen, so no operator is left for a third query that was
            ' discarded.
            mOperator2 = CSqlDotaz.enMnozinovyOperatorSql.enMnozinovyOperatorSql_neurcen
            mPodminka3Select = String.Empty
            mPodminka3From = String.Empty
            mPodminka3Where = String.Empty
        End If

    End Sub

End Class
