''' <summary>
''' Attribute that carries one column description. Each FenDataAtr_ subclass builds the
''' CPopisDbHodnoty subtype for its data type from a column name, a nullability flag and, for fixed
''' strings, a maximum length. The one-argument constructors default to not nullable, and for fixed
''' strings to a maximum length of 0. The named properties mbytNull and mintDelkaRetezce read and
''' write the same description object that PopisDbHodnoty returns. FenDataAtr_SlozkaUnikatnihoKlice
''' inherits Attribute directly and carries no description.
''' </summary>
Public Class FenixDataAttribute
    Inherits Attribute
    Protected mPopisDbHodnoty As CPopisDbHodnoty

    Public ReadOnly Property PopisDbHodnoty() As CPopisDbHodnoty
        Get
            Return Me.mPopisDbHodnoty
        End Get
    End Property

    Public Sub New(ByVal aPopisDbHodnoty As CPopisDbHodnoty)
        mPopisDbHodnoty = aPopisDbHodnoty
    End Sub

    ''' <summary>Named argument of the one-argument form: the column may hold NULL.</summary>
    Public Property mbytNull() As Boolean
        Get
            Return mPopisDbHodnoty.DbMuzeObsahovatNull
        End Get
        Set(ByVal value As Boolean)
            mPopisDbHodnoty.DbMuzeObsahovatNull = value
        End Set
    End Property

    ''' <summary>Named argument of the one-argument form: the maximum length of a text column.</summary>
    Public Property mintDelkaRetezce() As Integer
        Get
            ' The cast throws unless the description is a CPopisDbHodnotyStringFix, so this
            ' property works only on FenDataAtr_StringFix.
            Return CType(mPopisDbHodnoty, CPopisDbHodnotyStringFix).MaxDelka
        End Get
        Set(ByVal value As Integer)
            CType(mPopisDbHodnoty, CPopisDbHodnotyStringFix).MaxDelka = value
        End Set
    End Property
End Class

Public Class FenDataAtr_Bool
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        ' A column is taken as non-nullable unless mbytNull is set or the two-argument form is
        ' used.
        Me.New(aNazevSloupceVDatabazi, False)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(New CPopisDbHodnotyBool(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull))
    End Sub
End Class

Public Class FenDataAtr_DatumCas
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        Me.New(aNazevSloupceVDatabazi, False)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(New CPopisDbHodnotyDatumCas(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull))
    End Sub
End Class

Public Class FenDataAtr_Decimal
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        Me.New(aNazevSloupceVDatabazi, False)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(New CPopisDbHodnotyDecimal(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull))
    End Sub
End Class

Public Class FenDataAtr_Int16
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        Me.New(aNazevSloupceVDatabazi, False)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(New CPopisDbHodnotyInt16(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull))
    End Sub
End Class

Public Class FenDataAtr_Int32
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        Me.New(aNazevSloupceVDatabazi, False)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(New CPopisDbHodnotyInt32(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull))
    End Sub
End Class

Public Class FenDataAtr_StringFix
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        ' The maximum length starts at 0 unless it is given here or set through mintDelkaRetezce.
        Me.New(aNazevSloupceVDatabazi, False, 0)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean, ByVal aMaxDelka As Integer)
        MyBase.New(New CPopisDbHodnotyStringFix(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull, aMaxDelka))
    End Sub
End Class

Public Class FenDataAtr_StringLong
    Inherits FenixDataAttribute

    Public Sub New(ByVal aNazevSloupceVDatabazi As String)
        Me.New(aNazevSloupceVDatabazi, False)
    End Sub

    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(New CPopisDbHodnotyStringLong(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull))
    End Sub
End Class

''' <summary>
''' Has no PopisDbHodnoty, because it derives from Attribute rather than FenixDataAttribute.
''' </summary>
Public Class FenDataAtr_SlozkaUnikatnihoKlice
    Inherits Attribute
    Public Sub New()

    End Sub
End Class
