' Holds the values of one table row. CPoleDbHodnot is a fixed-size array filled in order by Add,
' and its positions match those of the column descriptions in CPolePopisuDbHodnot.
' CPoleDbHodnotRozsirene tags such an array with a table name and a description identifier.
' CPoleDbHodnotRozsireneSez collects the tagged arrays and finds one by name or identifier through
' sorted indexes, which it builds lazily and discards on every Add.
Imports System.Collections.Generic

Public Class CPoleDbHodnot
    Private mPoleHodnot() As CDbHodnota
    ''' <summary>
    ''' Next slot Add will fill, which also equals the number of values added so far.
    ''' </summary>
    Private mIndexVolnehoMista As Short

    Public Sub Add(ByVal hodnota As CDbHodnota)
        ' Capacity is fixed by the constructor. For example, New(3) gives upper bound 2, so the
        ' fourth Add finds index 3 > 2 and throws.
        If (Me.mIndexVolnehoMista > UBound(Me.mPoleHodnot)) Then Throw New Exception("Nelze pridat dalsi hodnotu.")

        Me.mPoleHodnot(Me.mIndexVolnehoMista) = hodnota
        Me.mIndexVolnehoMista += 1S
    End Sub

    ''' <summary>
    ''' Slots not yet filled by Add return Nothing.
    ''' </summary>
    Public Function DatHodnotu(ByVal i As Short) As CDbHodnota
        Return Me.mPoleHodnot(i)
    End Function

    ''' <summary>The value at index i as its typed class; the cast throws on another kind.</summary>
    Public Function DatHodnotu(Of T As CDbHodnota)(ByVal i As Short) As T
        Return DirectCast(Me.mPoleHodnot(i), T)
    End Function

    Public Sub New(ByVal PocetHodnot As Short)
        ' The upper bound PocetHodnot - 1 gives exactly PocetHodnot slots, and PocetHodnot 0 gives
        ' an empty array.
        Me.mPoleHodnot = New CDbHodnota(PocetHodnot - 1) {}
        Me.mIndexVolnehoMista = 0S
    End Sub
End Class


Public Class CPoleDbHodnotRozsirene
    Private mPoleHodnot As CPoleDbHodnot
    Private mNazTabulky As String
    Private mUuidPopisuTabulky As Guid

    Public ReadOnly Property PoleHodnot() As CPoleDbHodnot
        Get
            Return mPoleHodnot
        End Get
    End Property

    Public ReadOnly Property NazTabulky() As String
        Get
            Return mNazTabulky
        End Get
    End Property

    Public ReadOnly Property UuidPopisuTabulky() As Guid
        Get
            Return Me.mUuidPopisuTabulky
        End Get
    End Property

    Public Sub New(ByVal aPoleHodnot As CPoleDbHodnot, ByVal aNazTabulky As String, ByVal aUuidPopisuTabulky As Guid)
        mPoleHodnot = aPoleHodnot
        mNazTabulky = aNazTabulky
        mUuidPopisuTabulky = aUuidPopisuTabulky
    End Sub

End Class

Public Class CPoleDbHodnotRozsireneSez
    Private mSez As List(Of CPoleDbHodnotRozsirene)
    ''' <summary>
    ''' Map from table name to position in mSez. It is Nothing until the first name lookup after the
    ''' latest Add.
    ''' </summary>
    Private mIndexySerazeneDleNazvuTabulky As SortedList(Of String, Integer)
    Private mIndexySerazeneDleUuidPopisuTabulky As SortedList(Of Guid, Integer)

    ''' <summary>
    ''' The first lookup after an Add builds the whole index; later lookups reuse it. An unknown
    ''' name throws from the SortedList indexer, and two entries with the same name make the build
    ''' throw.
    ''' </summary>
    Public Function DatPoleHodnotJedneTabulky(ByVal aNazTabulky As String) As CPoleDbHodnotRozsirene
        'inicializace prvku pro oblast hledani
        Dim Pozice As Integer = 0
        If Not Me.mIndexySerazeneDleNazvuTabulky Is Nothing Then
            Pozice = Me.mIndexySerazeneDleNazvuTabulky(aNazTabulky)
        Else
            Me.mIndexySerazeneDleNazvuTabulky = New SortedList(Of String, Integer)(10)
            For Each hodnota As CPoleDbHodnotRozsirene In Me.mSez
                Me.mIndexySerazeneDleNazvuTabulky.Add(hodnota.NazTabulky, Pozice)
                Pozice += 1
            Next
            Pozice = Me.mIndexySerazeneDleNazvuTabulky(aNazTabulky)
        End If

        Return Me.mSez(Pozice)
    End Function


    ''' <summary>
    ''' Same lazy scheme as the name lookup, keyed by the description identifier.
    ''' </summary>
    Public Function DatPoleHodnotJedneTabulky(ByVal aUuidPopisuTabulky As Guid) As CPoleDbHodnotRozsirene
        'inicializace prvku pro oblast hledani
        Dim Pozice As Integer = 0
        If Not Me.mIndexySerazeneDleUuidPopisuTabulky Is Nothing Then
            Pozice = Me.mIndexySerazeneDleUuidPopisuTabulky(aUuidPopisuTabulky)
        Else
            Me.mIndexySerazeneDleUuidPopisuTabulky = New SortedList(Of Guid, Integer)(10)
            For Each hodnota As CPoleDbHodnotRozsirene In Me.mSez
                Me.mIndexySerazeneDleUuidPopisuTabulky.Add(hodnota.UuidPopisuTabulky, Pozice)
                Pozice += 1
            Next
            Pozice = Me.mIndexySerazeneDleUuidPopisuTabulky(aUuidPopisuTabulky)
        End If

        Return Me.mSez(Pozice)
    End Function

    Public Sub Add(ByVal aPoleHodnot As CPoleDbHodnotRozsirene)
        'v dokumentaci se is napise, ze po pridani je nutno znovu vytvorit
        Me.InicializaceVyhledavacichSeznamu()

        Me.mSez.Add(aPoleHodnot)
    End Sub

    Private Sub InicializaceVyhledavacichSeznamu()
        Me.mIndexySerazeneDleNazvuTabulky = Nothing
        Me.mIndexySerazeneDleUuidPopisuTabulky = Nothing
    End Sub

    Public Sub New()
        Me.mSez = New List(Of CPoleDbHodnotRozsirene)()
        InicializaceVyhledavacichSeznamu()
    End Sub
End Class
