'10.1.2011
'Tamato trida ma reprezentovat SQL dotaz. v aktualni verzi se tato trida nachazi pouze tady a tim, ze se nachazi v knihovne, kterou nemuze pouzivat ta actual stranka,
'je trida velice omezena. Lepsi by bylo udelat na to jeste jednu knihovnu ale to je bohuzel tady nemozne.

Public Class CSqlDotaz

#Region "Deklarace promennych"
  'casti sql dotazu
  Private mSelect As String
  Private mFrom As String
  Private mWhere As String
  'objekty sloucenych sql dotazu
  Private mDotaz1 As CSqlDotaz
  Private mMnozinovyOperator As enMnozinovyOperatorSql
  Private mDotaz2 As CSqlDotaz
#End Region 'Deklarace promennych

#Region "Property"
  Public ReadOnly Property From() As String
    Get
      Return Me.mFrom
    End Get
  End Property
  Public ReadOnly Property Where() As String
    Get
      Return Me.mWhere
    End Get
  End Property
  '10.1.2011.
  Public Function JeToSlozenyDotaz() As Boolean
    ' True only for a query built from two parts. The first constructor leaves the operator at
    ' neurcen, and From and Where stay empty for a composite query.
    Return mMnozinovyOperator <> enMnozinovyOperatorSql.enMnozinovyOperatorSql_neurcen
  End Function
#End Region 'Property

  '10.1.2011.
  Private Sub Inicializace()
    Me.mSelect = ""
    Me.mFrom = ""
    Me.mWhere = ""
    Me.mDotaz1 = Nothing
    Me.mMnozinovyOperator = enMnozinovyOperatorSql.enMnozinovyOperatorSql_neurcen
    Me.mDotaz2 = Nothing
  End Sub
  Public Sub New(ByVal aSelect As String, ByVal aFrom As String, ByVal aWhere As String)
    Me.Inicializace()
    ' Parts are stored trimmed; Trim returns an empty string for Nothing.
    Me.mSelect = Trim(aSelect)
    Me.mFrom = Trim(aFrom)
    Me.mWhere = Trim(aWhere)
  End Sub
  Public Sub New(ByVal aDotaz1 As CSqlDotaz, ByVal aMnozinovyOperator As enMnozinovyOperatorSql, ByVal aDotaz2 As CSqlDotaz)
    Me.Inicializace()
    ' Only union is accepted; any other operator, including neurcen, throws ArgumentException.
    ' Neither part is checked for Nothing.
    Select Case aMnozinovyOperator
      Case enMnozinovyOperatorSql.enMnozinovyOperatorSql_union : Me.mDotaz1 = aDotaz1 : Me.mMnozinovyOperator = aMnozinovyOperator : Me.mDotaz2 = aDotaz2
      Case Else : Throw New ArgumentException("aMnozinovyOperator <> enMnozinovyOperatorSql.enMnozinovyOperatorSql_union")
    End Select
  End Sub

#Region "Typy"
  'Pro slozeny SQL dotaz.
  Public Enum enMnozinovyOperatorSql
    ''' <summary>
    ''' Zero is the default value, so an unset operator means a simple query.
    ''' </summary>
    enMnozinovyOperatorSql_neurcen = 0
    enMnozinovyOperatorSql_union = 1
    ' names used by other versions of the callers
    Zadny = enMnozinovyOperatorSql_neurcen
    OperatorUNION = enMnozinovyOperatorSql_union
  End Enum
#End Region 'Typy
End Class
