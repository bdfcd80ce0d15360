' CPlatce presents payer data through IPlatce from one of two sources: a wrapped
' Syvafen.Fenix.Poh.CPlatce, or a name, type, IČO-or-birth-number and birth date passed to the
' constructor. Each property tests mPohPlatce for Nothing and reads from the matching source.
' Properties for natural or legal persons first check TypPlatce and throw when the type does not
' match. The one-line address comes only from the wrapped object, which is queried through the
' shared Poh database server.
Option Strict On

Imports System.Runtime.InteropServices
Imports Syvafen.Fenix.Data

''' <summary>
''' The ComClass IDs are the class's COM identity; COM clients bind to them, so changing one
''' breaks existing registrations.
''' </summary>
<ComClass("cf679339-6acd-4d4b-8ddd-45a49533eafa", "2da30e87-cf1b-4b6d-b45d-fa373010bc3e", "c521bc00-268f-4a88-a74f-ab9fb68c8fa1")> _
Public Class CPlatce
    Implements IPlatce

    'mPohPlatce = <null> znamena, ze se jedna o platce z byvaleho UploadPoh
    Private mPohPlatce As Syvafen.Fenix.Poh.CPlatce

    ''' <summary>
    ''' For a field-based payer, this holds the surname, then a space, then the first name for a
    ''' natural person, or the whole name for a legal person.
    ''' </summary>
    Private mPrijmeniJmeno As String
    Private mTypPlatce As IPlatce.enTypPlatce
    ''' <summary>
    ''' Holds a birth number or an IČO depending on mTypPlatce, just as cis_dluz does on the wrapped
    ''' object.
    ''' </summary>
    Private mIcoRc As String
    Private mDatNar As Date

    Public ReadOnly Property TypPlatce() As IPlatce.enTypPlatce Implements IPlatce.PlatceTyp
        Get
            If mPohPlatce Is Nothing Then
                Return mTypPlatce
            Else
                Return mPohPlatce.TypPlatce
            End If
        End Get
    End Property

    ''' <summary>
    ''' Goes through TypPlatce rather than mTypPlatce, so the check works for both sources.
    ''' </summary>
    Private Sub VyjimkaKdyzToNeniFyzOsoba()
        If Me.TypPlatce <> IPlatce.enTypPlatce.platceFo Then
            Throw New Exception("Platce neni fyzickou osobou.")
        End If
    End Sub

    Public ReadOnly Property PlatceFyzOsPrijmeni() As String Implements IPlatce.PlatceFyzOsPrijmeni
        Get
            VyjimkaKdyzToNeniFyzOsoba()
            If mPohPlatce Is Nothing Then
                Dim pos As Integer
                ' Splits at the first space only, e.g. "Ab Cd Ef" gives surname "Ab" and first
                ' name "Cd Ef"; a leading space gives an empty surname.
                pos = mPrijmeniJmeno.IndexOf(" ")
                If pos >= 0 Then
                    Return RTrim(mPrijmeniJmeno.Substring(0, pos))
                Else
                    Return RTrim(mPrijmeniJmeno)
                End If
            Else
                Return RTrim(mPohPlatce.prijmeni)
            End If
        End Get
    End Property

    Public ReadOnly Property PlatceFyzOsJmeno() As String Implements IPlatce.PlatceFyzOsJmeno
        Get
            VyjimkaKdyzToNeniFyzOsoba()
            If mPohPlatce Is Nothing Then
                Dim pos As Integer
                pos = mPrijmeniJmeno.IndexOf(" ")
                If pos >= 0 Then
                    Return RTrim(mPrijmeniJmeno.Substring(pos + 1))
                Else
                    ' With no space, the whole string is the surname, so the first name is empty.
                    Return ""
                End If
            Else
                Return RTrim(mPohPlatce.jmeno)
            End If
        End Get
    End Property

    Public ReadOnly Property PlatceFyzOsRodneCislo() As CRodneCislo Implements IPlatce.PlatceFyzOsRodneCislo
        Get
            VyjimkaKdyzToNeniFyzOsoba()
            ' An exception raised while building the value is rethrown with the payer id, which is
            ' empty for field-based payers; the type-check exception above is thrown outside this
            ' Try and is not wrapped.
            Try
                Dim hodnotaRc As String
                If mPohPlatce Is Nothing Then
                    hodnotaRc = Trim(mIcoRc)
                Else
                    hodnotaRc = Trim(mPohPlatce.cis_dluz)
                End If
                ' A blank value after trimming yields Nothing rather than an empty object.
                If hodnotaRc.Length <= 0 Then
                    Return Nothing
                Else
                    Return New CRodneCislo With {.Hodnota = hodnotaRc}
                End If
            Catch ex As Exception
                Dim idText As String = If(mPohPlatce Is Nothing, "", CStr(mPohPlatce.Id))
                Throw New Exception("Chybne rodne cislo platce (id=" & idText & ").", ex)
            End Try
        End Get
    End Property

    Public ReadOnly Property PlatceFyzOsDatumNarozeni() As Date Implements IPlatce.PlatceFyzOsDatumNarozeni
        Get
            VyjimkaKdyzToNeniFyzOsoba()
            If mPohPlatce Is Nothing Then
                ' The two-argument constructor passes Nothing, so this returns Date.MinValue, not
                ' the 1800 value set in Inicializace.
                Return mDatNar
            Else
                Return mPohPlatce.narozeni
            End If
        End Get
    End Property

    Public ReadOnly Property PlatcePravOsNazev() As String Implements IPlatce.PlatcePravOsNazev
        Get
            VyjimkaKdyzToNeniPravOsoba()
            If mPohPlatce Is Nothing Then
                Return RTrim(mPrijmeniJmeno)
            Else
                Return RTrim(mPohPlatce.jm_dluz)
            End If
        End Get
    End Property

    Public ReadOnly Property PlatcePravOsIco() As CIco Implements IPlatce.PlatcePravOsIco
        Get
            VyjimkaKdyzToNeniPravOsoba()
            Try
                Dim hodnotaIco As String
                If mPohPlatce Is Nothing Then
                    hodnotaIco = Trim(mIcoRc)
                Else
                    hodnotaIco = Trim(mPohPlatce.cis_dluz)
                End If
                If hodnotaIco.Length <= 0 Then
                    Return Nothing
                Else
                    Return New CIco With {.Hodnota = hodnotaIco}
                End If
            Catch ex As Exception
                Dim idText As String = If(mPohPlatce Is Nothing, "", CStr(mPohPlatce.Id))
                Throw New Exception("Chybne ICO platce (id=" & idText & ").", ex)
            End Try
        End Get
    End Property

    Public ReadOnly Property PlatceJmenoNeboNazev() As String Implements IPlatce.PlatceJmenoNeboNazev
        Get
            ' A field-based payer returns the stored string untrimmed and without any type check.
            ' A wrapped natural person gets surname, space and first name, so an empty first name
            ' leaves a trailing space, e.g. "Ab ".
            If mPohPlatce Is Nothing Then
                Return mPrijmeniJmeno
            ElseIf Me.TypPlatce = IPlatce.enTypPlatce.platceFo Then
                Return Trim(Me.PlatceFyzOsPrijmeni) & " " & Trim(Me.PlatceFyzOsJmeno)
            ElseIf Me.TypPlatce = IPlatce.enTypPlatce.platcePo Then
                Return RTrim(Me.PlatcePravOsNazev)
            Else
                ' Reached only for a wrapped payer whose type is neither natural nor legal person.
                Throw New Exception("Me.TypPlatce neni pravnicka ani fyzicka osoba.")
            End If
        End Get
    End Property

    ' Jedna radkova adresa
    Public ReadOnly Property Adresajednoradkova() As String Implements IPlatce.Adresajednoradkova
        Get
            ' Stays empty for field-based payers and when no priority address exists. The outer
            ' Trim removes only the ends, so empty obec, ulice and cisdom give ",".
            Dim result As String = String.Empty
            If mPohPlatce IsNot Nothing Then
                ' Looks up the address in the database on every read, with no caching.
                Dim dbServer As CDbServer = Syvafen.Fenix.Poh.CPohServer.DbServer()
                Dim datAdresa As Syvafen.Fenix.Poh.CKdfAdresa = mPohPlatce.DatPrioritniAdresu(dbServer)
                If datAdresa IsNot Nothing Then
                    result = String.Format("{0}, {1} {2}", Trim(datAdresa.obec), Trim(datAdresa.ulice), datAdresa.cisdom).Trim()
                End If
            End If
            Return result
        End Get
    End Property

    ' Jméno dlužníka
    Public ReadOnly Property JmenoDluznika() As String Implements IPlatce.JmenoDluznika
        Get
            Dim jm As String
            ' Evaluated even for a wrapped payer before being replaced, so a wrapped payer of
            ' another type throws here. The value of jm_dluz is returned untrimmed.
            jm = Me.PlatceJmenoNeboNazev
            If mPohPlatce IsNot Nothing Then
                jm = mPohPlatce.jm_dluz
            End If
            Return jm
        End Get
    End Property

    Private Sub VyjimkaKdyzToNeniPravOsoba()
        If Me.TypPlatce <> IPlatce.enTypPlatce.platcePo Then
            Throw New Exception("Platce neni pravnickou osobou.")
        End If
    End Sub

    ''' <summary>
    ''' Sets the field-based defaults that both constructor paths start from.
    ''' </summary>
    Private Sub Inicializace()
        mPohPlatce = Nothing
        mPrijmeniJmeno = ""
        mTypPlatce = IPlatce.enTypPlatce.tpNull
        mIcoRc = ""
        mDatNar = New Date(1800, 1, 1, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Wraps the given object, and every later read goes to it. A Nothing argument throws after the
    ''' fields were already reset.
    ''' </summary>
    Public Sub New(ByVal aPohPlatce As Syvafen.Fenix.Poh.CPlatce)
        Inicializace()
        If aPohPlatce Is Nothing Then
            Throw New Exception("(aPohPlatce Is Nothing).")
        End If
        mPohPlatce = aPohPlatce
    End Sub

    ''' <summary>A payer known by name and type only (no IC/birth number, no date of birth).</summary>
    Public Sub New(ByVal aPrijmeniJmeno As String, ByVal aTypPlatce As IPlatce.enTypPlatce)
        Me.New(aPrijmeniJmeno, aTypPlatce, "", Nothing)
    End Sub

    ''' <summary>
    ''' aTypPlatce is not checked, so with tpNull every type-specific property throws, while
    ''' PlatceJmenoNeboNazev still returns the name.
    ''' </summary>
    Public Sub New(ByVal aPrijmeniJmeno As String, ByVal aTypPlatce As IPlatce.enTypPlatce, ByVal aIcoRc As String, ByVal aDatNar As Date)
        Inicializace()
        mPrijmeniJmeno = aPrijmeniJmeno
        mTypPlatce = aTypPlatce
        mIcoRc = aIcoRc
        mDatNar = aDatNar
    End Sub

End Class
