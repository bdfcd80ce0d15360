Imports System.Globalization
Imports Syvafen.Fenix.Spol

''' <summary>
''' One column value of a described row. A new value holds its type's default (0, "", ...), or
''' Null when its column may hold NULL (CPopisDbHodnoty.DatDbHodnotu); it is Null after reading a
''' NULL column. It renders itself as an SQL literal for the dialect of the given CDbServer.
''' </summary>
Public MustInherit Class CDbHodnota
    Private mHodnotaJeNull As Boolean = False

    Public Property HodnotaJeNull() As Boolean
        Get
            Return mHodnotaJeNull
        End Get
        Set(ByVal value As Boolean)
            mHodnotaJeNull = value
        End Set
    End Property

    ''' <summary>The value as an object (Nothing when Null); the typed classes shadow it.</summary>
    Public Property Hodnota() As Object
        Get
            Return DatHodnotuObjekt()
        End Get
        Set(ByVal value As Object)
            If value Is Nothing OrElse TypeOf value Is DBNull Then
                mHodnotaJeNull = True
            Else
                NastavitZObjektu(value)
                mHodnotaJeNull = False
            End If
        End Set
    End Property

    Public MustOverride ReadOnly Property TypHodnoty() As enTypDbHodnoty

    ''' <summary>The value as an object, Nothing when Null.</summary>
    Public MustOverride Function DatHodnotuObjekt() As Object

    ''' <summary>Sets the value from the reader column, or Null for DBNull.</summary>
    Protected MustOverride Sub NastavitZObjektu(ByVal aHodnota As Object)

    ''' <summary>The value as an SQL literal without the NULL case.</summary>
    Protected MustOverride Function DatLiteral(ByVal aDbServer As CDbServer) As String

    Public Function DatHodnotuProSqlDotaz(ByVal aDbServer As CDbServer, ByVal aPopis As CPopisDbHodnoty) As String
        If mHodnotaJeNull Then Return "NULL"
        Return DatLiteral(aDbServer)
    End Function

    Public Sub NaplnitSeZDataReaderu(ByVal aReader As IDataReader, ByVal aIndex As Integer, ByVal aTypDatabaze As CDbServer.enTypDatabaze, ByVal aPopis As CPopisDbHodnoty)
        If aReader.IsDBNull(aIndex) Then
            mHodnotaJeNull = True
        Else
            NastavitZObjektu(aReader.GetValue(aIndex))
            mHodnotaJeNull = False
        End If
    End Sub

    ''' <summary>Null sorts before any value.</summary>
    Public Function Porovnat(ByVal aJina As CDbHodnota) As Integer
        If Me.HodnotaJeNull OrElse aJina Is Nothing OrElse aJina.HodnotaJeNull Then
            Return If(Me.HodnotaJeNull, 0, 1) - If(aJina Is Nothing OrElse aJina.HodnotaJeNull, 0, 1)
        End If
        Return Comparer.Default.Compare(Me.DatHodnotuObjekt, aJina.DatHodnotuObjekt)
    End Function

    ''' <summary>"tabulka.sloupec=literal", or "tabulka.sloupec IS NULL" for a Null value.</summary>
    Public Function DatSqlPodminku_Rovno(ByVal aDbServer As CDbServer, ByVal aPopis As CPopisDbHodnotySTabulkou) As String
        Dim lSloupec As String = aDbServer.DatJmenoDbSchematuSTeckou & aPopis.NazevTabulky & "." & aPopis.PopisHodnoty.NazSloupceVDatabazi
        If mHodnotaJeNull Then Return "(" & lSloupec & " IS NULL)"
        Return "(" & lSloupec & "=" & DatLiteral(aDbServer) & ")"
    End Function

    ''' <summary>"tabulka.sloupec&lt;&gt;literal", or "tabulka.sloupec IS NOT NULL" for a Null value.</summary>
    Public Function DatSqlPodminku_NeniRovno(ByVal aDbServer As CDbServer, ByVal aPopis As CPopisDbHodnotySTabulkou) As String
        Dim lSloupec As String = aDbServer.DatJmenoDbSchematuSTeckou & aPopis.NazevTabulky & "." & aPopis.PopisHodnoty.NazSloupceVDatabazi
        If mHodnotaJeNull Then Return "(" & lSloupec & " IS NOT NULL)"
        Return "(" & lSloupec & "<>" & DatLiteral(aDbServer) & ")"
    End Function

    Protected Shared Function Cislo(ByVal aHodnota As IFormattable) As String
        Return aHodnota.ToString(Nothing, CultureInfo.InvariantCulture)
    End Function
End Class

Public Class CDbHodnotaInt16
    Inherits CDbHodnota
    Private mHodnota As Int16

    Public Shadows Property Hodnota() As Int16
        Get
            Return mHodnota
        End Get
        Set(ByVal value As Int16)
            mHodnota = value
            HodnotaJeNull = False
        End Set
    End Property
    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_Int16
        End Get
    End Property
    Public Overrides Function DatHodnotuObjekt() As Object
        Return If(HodnotaJeNull, Nothing, CObj(mHodnota))
    End Function
    Protected Overrides Sub NastavitZObjektu(ByVal aHodnota As Object)
        mHodnota = Convert.ToInt16(aHodnota, CultureInfo.InvariantCulture)
    End Sub
    Protected Overrides Function DatLiteral(ByVal aDbServer As CDbServer) As String
        Return Cislo(mHodnota)
    End Function
End Class

Public Class CDbHodnotaInt32
    Inherits CDbHodnota
    Private mHodnota As Int32

    Public Shadows Property Hodnota() As Int32
        Get
            Return mHodnota
        End Get
        Set(ByVal value As Int32)
            mHodnota = value
            HodnotaJeNull = False
        End Set
    End Property
    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_Int32
        End Get
    End Property
    Public Overrides Function DatHodnotuObjekt() As Object
        Return If(HodnotaJeNull, Nothing, CObj(mHodnota))
    End Function
    Protected Overrides Sub NastavitZObjektu(ByVal aHodnota As Object)
        mHodnota = Convert.ToInt32(aHodnota, CultureInfo.InvariantCulture)
    End Sub
    Protected Overrides Function DatLiteral(ByVal aDbServer As CDbServer) As String
        Return Cislo(mHodnota)
    End Function
End Class

Public Class CDbHodnotaDecimal
    Inherits CDbHodnota
    Private mHodnota As Decimal

    Public Shadows Property Hodnota() As Decimal
        Get
            Return mHodnota
        End Get
        Set(ByVal value As Decimal)
            mHodnota = value
            HodnotaJeNull = False
        End Set
    End Property
    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_Decimal
        End Get
    End Property
    Public Overrides Function DatHodnotuObjekt() As Object
        Return If(HodnotaJeNull, Nothing, CObj(mHodnota))
    End Function
    Protected Overrides Sub NastavitZObjektu(ByVal aHodnota As Object)
        mHodnota = Convert.ToDecimal(aHodnota, CultureInfo.InvariantCulture)
    End Sub
    Protected Overrides Function DatLiteral(ByVal aDbServer As CDbServer) As String
        Return Cislo(mHodnota)
    End Function
End Class

Public Class CDbHodnotaBool
    Inherits CDbHodnota
    Private mHodnota As Boolean

    Public Shadows Property Hodnota() As Boolean
        Get
            Return mHodnota
        End Get
        Set(ByVal value As Boolean)
            mHodnota = value
            HodnotaJeNull = False
        End Set
    End Property
    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_Bool
        End Get
    End Property
    Public Overrides Function DatHodnotuObjekt() As Object
        Return If(HodnotaJeNull, Nothing, CObj(mHodnota))
    End Function
    Protected Overrides Sub NastavitZObjektu(ByVal aHodnota As Object)
        mHodnota = Convert.ToBoolean(aHodnota, CultureInfo.InvariantCulture)
    End Sub
    ''' <summary>Stored as 1/0.</summary>
    Protected Overrides Function DatLiteral(ByVal aDbServer As CDbServer) As String
        Return If(mHodnota, "1", "0")
    End Function
End Class

Public Class CDbHodnotaDatumCas
    Inherits CDbHodnota
    Private mHodnota As DateTime

    Public Shadows Property Hodnota() As DateTime
        Get
            Return mHodnota
        End Get
        Set(ByVal value As DateTime)
            mHodnota = value
            HodnotaJeNull = False
        End Set
    End Property
    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_DatumCas
        End Get
    End Property
    Public Overrides Function DatHodnotuObjekt() As Object
        Return If(HodnotaJeNull, Nothing, CObj(mHodnota))
    End Function
    Protected Overrides Sub NastavitZObjektu(ByVal aHodnota As Object)
        mHodnota = Convert.ToDateTime(aHodnota, CultureInfo.InvariantCulture)
    End Sub
    ''' <summary>Oracle: TO_DATE(...); SQL Server and the rest: an ISO 8601 text.</summary>
    Protected Overrides Function DatLiteral(ByVal aDbServer As CDbServer) As String
        Select Case aDbServer.DatTypDatabaze
            Case CDbServer.enTypDatabaze.enTypDatabaze_Oracle, CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra
                Return "TO_DATE('" & mHodnota.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "','YYYY-MM-DD HH24:MI:SS')"
            Case Else
                Return "'" & mHodnota.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Select
    End Function
End Class

''' <summary>A text value; Nothing is Null.</summary>
Public Class CDbHodnotaStringFix
    Inherits CDbHodnota
    Private mHodnota As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal aHodnota As String)
        Me.Hodnota = aHodnota
    End Sub

    Public Shadows Property Hodnota() As String
        Get
            Return mHodnota
        End Get
        Set(ByVal value As String)
            mHodnota = value
            HodnotaJeNull = value Is Nothing
        End Set
    End Property
    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_StringFix
        End Get
    End Property
    Public Overrides Function DatHodnotuObjekt() As Object
        Return If(HodnotaJeNull, Nothing, mHodnota)
    End Function
    Protected Overrides Sub NastavitZObjektu(ByVal aHodnota As Object)
        mHodnota = Convert.ToString(aHodnota, CultureInfo.InvariantCulture)
    End Sub
    Protected Overrides Function DatLiteral(ByVal aDbServer As CDbServer) As String
        Return "'" & mHodnota.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' 0 when this value, upper-cased, begins with the searched text upper-cased; else the order of
    ''' the two texts.
    ''' </summary>
    Public Function PorovnatSubstringUpper(ByVal aHledana As CDbHodnota) As Integer
        Dim lTato As String = If(mHodnota, "").ToUpper()
        Dim lHledana As String = Convert.ToString(aHledana.DatHodnotuObjekt).ToUpper()
        If lTato.StartsWith(lHledana, StringComparison.Ordinal) Then Return 0
        Return String.CompareOrdinal(lTato, lHledana)
    End Function
End Class

Public Class CDbHodnotaStringLong
    Inherits CDbHodnotaStringFix

    Public Overrides ReadOnly Property TypHodnoty() As enTypDbHodnoty
        Get
            Return enTypDbHodnoty.enTypDbHodnoty_StringLong
        End Get
    End Property
End Class
