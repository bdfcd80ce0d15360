''' <summary>
''' Describes one database table together with the tables joined to it, and builds from that
''' description the SQL table list, the join conditions and the per-table split of a fetched row.
''' CPopisTabulky holds its own column descriptions and a list of direct joins, and each join
''' carries a CPopisVazbyMeziTabulkami whose column pairs (CPopisVazbyMeziUdajiDvouTabulek) become
''' "(table.column=table.column)" terms. A joined table can have joins of its own, so every list and
''' condition is built recursively, depth-first, with the main table first. Flattened lists are
''' cached lazily and cleared only by the table's own PridatVazbuNaTabulku, so nested joins should
''' be in place before a parent's lists are first read. A table also holds one of two mutually
''' exclusive WHERE forms, a simple string or a composite condition.
''' </summary>
Public Class CPopisTabulky

    ''' <summary>
    ''' Column descriptions of this table alone; it is always the first entry of the flattened
    ''' lists.
    ''' </summary>
    Private mPolePopisuTetoTabulky As CPolePopisuDbHodnot

    ''' <summary>
    ''' "" means no simple condition is set, which is what lets the composite condition be assigned.
    ''' </summary>
    Private mSqlPodminkaJednoducha As String
    Private mSqlPodminkaSlozena As CSqlPodminkaSlozena

    ''' <summary>
    ''' Only direct joins; deeper joins live inside each joined CPopisTabulky.
    ''' </summary>
    Private mSezJoinovanychTabulek As List(Of CPopisJoinovaneTabulky)

    Public Property SqlPodminkaJednoducha() As String
        Get
            Return mSqlPodminkaJednoducha
        End Get
        Set(ByVal value As String)
            ' An empty value passes even when the composite condition is set, so the simple
            ' condition can still be cleared.
            If (mSqlPodminkaSlozena IsNot Nothing) AndAlso (value.Length > 0) Then _
                Throw New InvalidOperationException("Je již nastavena 'SqlPodminkaSlozena'. Nelze proto soucasne nastavit 'SqlPodminkaJednoducha'.")

            mSqlPodminkaJednoducha = value
        End Set
    End Property
    Public Property SqlPodminkaSlozena() As CSqlPodminkaSlozena
        Get
            Return mSqlPodminkaSlozena
        End Get
        Set(ByVal value As CSqlPodminkaSlozena)
            ' Nothing always passes, so the composite condition can be cleared; a non-null value
            ' needs the simple condition to be "".
            If (value IsNot Nothing) AndAlso (mSqlPodminkaJednoducha.Length > 0) Then _
                Throw New InvalidOperationException("Je již nastavena 'SqlPodminkaJednoducha'. Nelze proto soucasne nastavit 'SqlPodminkaSlozena'.")

            mSqlPodminkaSlozena = value
        End Set
    End Property

    Public ReadOnly Property PolePopisuHlavniTabulky() As CPolePopisuDbHodnot
        Get
            Return mPolePopisuTetoTabulky
        End Get
    End Property
    ''' <summary>
    ''' Cache of the flattened description list; Nothing means it must be rebuilt.
    ''' </summary>
    Private mSeznamPoliPopisuVsechTabulek As List(Of CPolePopisuDbHodnot)
    ''' <summary>
    ''' Order is depth-first: this table, then for each join the joined table's whole flattened
    ''' list. Example: A joins B, B joins C, A joins D gives A, B, C, D.
    ''' </summary>
    Private ReadOnly Property SeznamPoliPopisuVsechTabulek() As List(Of CPolePopisuDbHodnot)
        Get
            If mSeznamPoliPopisuVsechTabulek Is Nothing Then
                mSeznamPoliPopisuVsechTabulek = New List(Of CPolePopisuDbHodnot)
                mSeznamPoliPopisuVsechTabulek.Add(mPolePopisuTetoTabulky)
                For Each lPopisVazby As CPopisJoinovaneTabulky In mSezJoinovanychTabulek
                    For Each lPopis As CPolePopisuDbHodnot In lPopisVazby.Tabulka.SeznamPoliPopisuVsechTabulek
                        mSeznamPoliPopisuVsechTabulek.Add(lPopis)
                    Next
                Next
            End If
            Return mSeznamPoliPopisuVsechTabulek
        End Get
    End Property
    Private mPopisSloupcuZeVsechTabulek As CPolePopisuDbHodnotSTabulkou
    ''' <summary>
    ''' One flat column list over all tables in the same order as SeznamPoliPopisuVsechTabulek, so
    ''' position N here matches value N of a row split by DatPoleHodnotProJednotliveTabulky.
    ''' </summary>
    Public ReadOnly Property DatPopisSloupcuZeVsechTabulek() As CPolePopisuDbHodnotSTabulkou
        Get
            If mPopisSloupcuZeVsechTabulek Is Nothing Then
                mPopisSloupcuZeVsechTabulek = New CPolePopisuDbHodnotSTabulkou
                For Each lPopisSloupcu As CPolePopisuDbHodnot In SeznamPoliPopisuVsechTabulek
                    For lIndex As Integer = 0 To lPopisSloupcu.DatPocetHodnot - 1
                        mPopisSloupcuZeVsechTabulek.Add(lPopisSloupcu.DatPopisSTabulkou(lIndex))
                    Next
                Next
            End If
            Return mPopisSloupcuZeVsechTabulek
        End Get
    End Property

    ''' <summary>
    ''' Starts with the schema-prefixed own table name, then appends each joined table's own list,
    ''' obtained recursively through this default property. Example: A joined to B gives "s.A,s.B",
    ''' where "s." is the schema name with its dot.
    ''' </summary>
    Default Public ReadOnly Property DatNazvyVsechTabulekOddeleneCarkou(ByVal aDbServer As CDbServer) As String
        Get
            Dim vysledek As String = aDbServer.DatJmenoDbSchematuSTeckou & mPolePopisuTetoTabulky.DatNazevTabulky
            For Each lPopisVazby As CPopisJoinovaneTabulky In mSezJoinovanychTabulek
                Dim lNazvyTabulek As String = lPopisVazby.Tabulka(aDbServer)
                If lNazvyTabulek.Length > 0 Then
                    If vysledek.Length > 0 Then
                        vysledek += ","
                    End If
                    vysledek += lNazvyTabulek
                End If
            Next
            Return vysledek
        End Get
    End Property
    ''' <summary>
    ''' The FROM list: the same as the default property DatNazvyVsechTabulekOddeleneCarkou.
    ''' </summary>
    Public ReadOnly Property Item(ByVal aDbServer As CDbServer) As String
        Get
            Return DatNazvyVsechTabulekOddeleneCarkou(aDbServer)
        End Get
    End Property
    ''' <summary>
    ''' Emits one condition per join, including the joins of joined tables, joined with " AND ".
    ''' Returns "" when there are no joins.
    ''' </summary>
    Public ReadOnly Property DatSqlPodminkuProJoin(ByVal aDbServer As CDbServer) As String
        Get
            If mSezJoinovanychTabulek.Count <= 0 Then Return ""
            Dim vysledek As String = ""
            For Each lPopisVazby As CPopisJoinovaneTabulky In mSezJoinovanychTabulek
                Dim lSql As String = lPopisVazby.Vazba.DatSqlJoin(aDbServer)
                ' A joined table's own join conditions follow this link's condition. Example: A-B
                ' on A.x=B.y and B-C on B.z=C.w give "(s.A.x=s.B.y) AND (s.B.z=s.C.w)".
                Dim lSqlVnorene As String = lPopisVazby.Tabulka.DatSqlPodminkuProJoin(aDbServer)
                If lSqlVnorene.Length > 0 Then
                    If lSql.Length > 0 Then lSql += " AND "
                    lSql += lSqlVnorene
                End If
                If vysledek.Length > 0 Then
                    vysledek += " AND "
                End If
                vysledek += lSql
            Next
            Return vysledek
        End Get
    End Property

    ''' <summary>
    ''' Splits one flat row into one value array per table, consuming values in the order of
    ''' SeznamPoliPopisuVsechTabulek. Example: A with 3 columns and B with 2 get values 0-2 and 3-4.
    ''' </summary>
    Public Function DatPoleHodnotProJednotliveTabulky(ByVal aPoleVsechHodnot As CPoleDbHodnot) As CPoleDbHodnotRozsireneSez
        Dim vysledek As New CPoleDbHodnotRozsireneSez

        Dim lOffsetPriKopiHodnot As Integer = 0

        For Each lPopis As CPolePopisuDbHodnot In SeznamPoliPopisuVsechTabulek()
            Dim lPoleHodnot As New CPoleDbHodnot(lPopis.DatPocetHodnot)
            For lIndex As Integer = 0 To lPopis.DatPocetHodnot - 1
                ' The offset runs on across tables and is converted to Short, so a combined column
                ' count above 32767 throws an OverflowException.
                lPoleHodnot.Add(aPoleVsechHodnot.DatHodnotu(CShort(lOffsetPriKopiHodnot)))
                lOffsetPriKopiHodnot += 1
            Next

            ' Each part is tagged with its table name and description Uuid so callers can tell the
            ' parts apart.
            Dim lPoleHodnotRozsirene As New CPoleDbHodnotRozsirene(lPoleHodnot, lPopis.DatNazevTabulky, lPopis.Uuid)

            vysledek.Add(lPoleHodnotRozsirene)
        Next

        Return vysledek
    End Function

    Public Sub PridatVazbuNaTabulku(ByVal aTabulka As CPopisTabulky, ByVal aPopisVazby As CPopisVazbyMeziTabulkami)
        ' A table cannot be joined to itself, judged by name and then by Uuid.
        If aTabulka.mPolePopisuTetoTabulky.DatNazevTabulky() = mPolePopisuTetoTabulky.DatNazevTabulky() Then Throw New Exception("(aTabulka.PolePopisuDbHodnot.DatNazevTabulky = Me.mPolePopisuDbHodnot.DatNazevTabulky)")
        If aTabulka.mPolePopisuTetoTabulky.Uuid = mPolePopisuTetoTabulky.Uuid Then Throw New Exception("(aTabulka.PolePopisuDbHodnot.Uuid = Me.mPolePopisuDbHodnot.Uuid)")

        ' The link must name both tables by their main Uuid, in either A or B position, so its
        ' direction does not matter.
        If Not aPopisVazby.ObsahujePopisSeStejnymUuid(mPolePopisuTetoTabulky.Uuid) Then Throw New Exception("aPopisVazby neobsahuje vazbu na tuto tabulku.")
        If Not aPopisVazby.ObsahujePopisSeStejnymUuid(aTabulka.mPolePopisuTetoTabulky.Uuid) Then Throw New Exception("aPopisVazby neobsahuje vazbu na tabulku aTabulka.")

        Dim lPopisJoinu As New CPopisJoinovaneTabulky(aTabulka, aPopisVazby)

        mSezJoinovanychTabulek.Add(lPopisJoinu)

        ' Clears this table's caches so the next read includes the new join.
        InicializovatPomocneSeznamy()
    End Sub

    Private Sub InicializovatPomocneSeznamy()
        mPopisSloupcuZeVsechTabulek = Nothing
        mSeznamPoliPopisuVsechTabulek = Nothing
    End Sub

    Public Sub New(ByVal aPolePopisuDbHodnot As CPolePopisuDbHodnot)
        mPolePopisuTetoTabulky = aPolePopisuDbHodnot

        mSezJoinovanychTabulek = New List(Of CPopisJoinovaneTabulky)

        InicializovatPomocneSeznamy()

        ' "" rather than Nothing, because both setters read Length of this field.
        mSqlPodminkaJednoducha = ""
        mSqlPodminkaSlozena = Nothing
    End Sub
End Class


''' <summary>
''' One pair of columns from two different tables that must be equal for the join.
''' </summary>
Class CPopisVazbyMeziUdajiDvouTabulek
    Private mPopisA As CPopisDbHodnotySTabulkou
    Private mPopisB As CPopisDbHodnotySTabulkou

    Public ReadOnly Property PopisA() As CPopisDbHodnotySTabulkou
        Get
            Return mPopisA
        End Get
    End Property
    Public ReadOnly Property PopisB() As CPopisDbHodnotySTabulkou
        Get
            Return mPopisB
        End Get
    End Property

    Public Sub New(ByVal aPopisUdajeTabulkyA As CPopisDbHodnotySTabulkou, ByVal aPopisUdajeTabulkyB As CPopisDbHodnotySTabulkou)
        If aPopisUdajeTabulkyA Is Nothing Then Throw New Exception("(aPopisUdajeTabulkyA Is Nothing)")
        If aPopisUdajeTabulkyB Is Nothing Then Throw New Exception("(aPopisUdajeTabulkyB Is Nothing)")

        ' Rejected when both columns come from the same table, by name or by Uuid.
        If aPopisUdajeTabulkyA.NazevTabulky = aPopisUdajeTabulkyB.NazevTabulky Then Throw New Exception("(aPopisUdajeTabulkyA.NazevTabulky = aPopisUdajeTabulkyB.NazevTabulky).")
        If aPopisUdajeTabulkyA.UuidPopisuTabulky = aPopisUdajeTabulkyB.UuidPopisuTabulky Then Throw New Exception("(aPopisUdajeTabulkyA.UuidPopisuTabulky = aPopisUdajeTabulkyB.UuidPopisuTabulky).")

        mPopisA = aPopisUdajeTabulkyA
        mPopisB = aPopisUdajeTabulkyB
    End Sub
End Class
Public Class CPopisVazbyMeziTabulkami
    Private mPopisTabA As CPopisTabulky
    Private mPopisTabB As CPopisTabulky
    Private mSezVazebMeziUdaji As List(Of CPopisVazbyMeziUdajiDvouTabulek)

    ''' <summary>
    ''' Each column pair becomes "(schema.TableA.column=schema.TableB.column)", with the terms
    ''' joined by " AND "; no pairs give "".
    ''' </summary>
    Public Function DatSqlJoin(ByVal aDbServer As CDbServer) As String
        Dim vysledek As String = ""
        For Each lPopisVazby As CPopisVazbyMeziUdajiDvouTabulek In mSezVazebMeziUdaji
            If vysledek.Length > 0 Then vysledek += " AND "
            Dim lTecka As String = aDbServer.DatJmenoDbSchematuSTeckou
            vysledek += "(" & lTecka & lPopisVazby.PopisA.NazevTabulky & "." & lPopisVazby.PopisA.PopisHodnoty.NazSloupceVDatabazi & "=" & lTecka & lPopisVazby.PopisB.NazevTabulky & "." & lPopisVazby.PopisB.PopisHodnoty.NazSloupceVDatabazi & ")"
        Next
        Return vysledek
    End Function

    Public ReadOnly Property PopisTabA() As CPopisTabulky
        Get
            Return mPopisTabA
        End Get
    End Property
    Public ReadOnly Property PopisTabB() As CPopisTabulky
        Get
            Return mPopisTabB
        End Get
    End Property

    ''' <summary>
    ''' True when the Uuid matches the main description of either table A or table B.
    ''' </summary>
    Public Function ObsahujePopisSeStejnymUuid(ByVal aHledaneUuid As Guid) As Boolean
        Return (aHledaneUuid = mPopisTabA.PolePopisuHlavniTabulky.Uuid) Or (aHledaneUuid = mPopisTabB.PolePopisuHlavniTabulky.Uuid)
    End Function

    ''' <summary>
    ''' Indexes point into each table's own columns, not into the flattened list. Example: (0, 2)
    ''' pairs column 0 of table A with column 2 of table B.
    ''' </summary>
    Public Sub AddVazbaMeziUdaji(ByVal aIndexUdajeTabulkyA As Integer, ByVal aIndexUdajeTabulkyB As Integer)
        Dim lPopisUdajeTabulkyA As CPopisDbHodnotySTabulkou = mPopisTabA.PolePopisuHlavniTabulky.DatPopisSTabulkou(aIndexUdajeTabulkyA)
        Dim lPopisUdajeTabulkyB As CPopisDbHodnotySTabulkou = mPopisTabB.PolePopisuHlavniTabulky.DatPopisSTabulkou(aIndexUdajeTabulkyB)
        Dim lPopisVazbyMeziUdaji As New CPopisVazbyMeziUdajiDvouTabulek(lPopisUdajeTabulkyA, lPopisUdajeTabulkyB)
        mSezVazebMeziUdaji.Add(lPopisVazbyMeziUdaji)
    End Sub

    Public Sub New(ByVal aPopisTabulkyA As CPopisTabulky, ByVal aPopisTabulkyB As CPopisTabulky)

        mPopisTabA = aPopisTabulkyA
        mPopisTabB = aPopisTabulkyB

        mSezVazebMeziUdaji = New List(Of CPopisVazbyMeziUdajiDvouTabulek)
    End Sub
End Class ' CPopisVazbyMeziTabulkami
