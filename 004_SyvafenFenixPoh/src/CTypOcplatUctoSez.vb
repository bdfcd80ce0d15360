Option Explicit On
Option Strict On


Imports System.Runtime.InteropServices
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol


''' <summary>
''' Objekt reprezentující účtování typové závislé položky
''' </summary>
<ComClass(CTypOcplatUctoSez.ClassId, CTypOcplatUctoSez.InterfaceId, CTypOcplatUctoSez.EventsId)> 'CBI
Public Class CTypOcplatUctoSez
#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class and its COM interfaces. 
    ' If you change them, existing clients will no longer be able to access the class.
    Public Const ClassId As String = "ac74f04d-39f5-4865-9ccc-58ca8e8c65c8"
    Public Const InterfaceId As String = "5a1be400-26cb-420a-bd42-682b0c4881aa"
    Public Const EventsId As String = "d607bf67-1d84-4298-a249-94eb36e04fdb"
#End Region

#Region "Konstrukce + Inicializace"
    ''' <summary>
    ''' Holds one entry per accounting method. PridatNovy refuses a second entry for the same
    ''' method.
    ''' </summary>
    Private mSez As List(Of CTypOcplatUcto)
    ''' <summary>
    ''' This is the payment kind the list belongs to. Its state decides whether rows are loaded,
    ''' and its Id selects them.
    ''' </summary>
    Private mTypOcplat As CTypOcplat

    REM(friend) konstrukce
    Friend Sub New(aTypOcplat As CTypOcplat)
        If (aTypOcplat Is Nothing) Then Throw New ArgumentNullException(NameOf(aTypOcplat))
        mTypOcplat = aTypOcplat

        If Me.mTypOcplat.DbStav = enStavDbObjektu.NovyNezapsany Then
            'nadrizena polozka je nova, proto nemohou byt zadne jeji podrizene polozky
            Me.mSez = New List(Of CTypOcplatUcto)
        Else
            'nadrizena polozka byla nactena z DB, proto nactu i jeji podrizene polozky
            Call Me.Naplnit(mTypOcplat.Id)
        End If
    End Sub

    REM(private) naplni se
    Private Sub NaplnitSePodleSeznamuDatovychObjektu(aSezDo As CTypOcplatUctoDataSez)
        ' Any previous contents are replaced.
        Me.mSez = New List(Of CTypOcplatUcto)()
        For Each dataObj In aSezDo
            Me.mSez.Add(New CTypOcplatUcto(dataObj))
        Next
    End Sub

    REM(private) naplneni podle ID typu ocplat
    Private Sub Naplnit(aTypOcplatId As Int32)
        Dim data As New CTypOcplatUctoDataSez()
        Call data.NaplnitDleTypOcplatId(aTypOcplatId)
        Call Me.NaplnitSePodleSeznamuDatovychObjektu(data)
    End Sub
#End Region


#Region "Metody"
    ''' <summary>
    ''' Vrací pro typ položky daný způsob účtování
    ''' </summary>
    Public Function DatTypPodleTypuUctovani(aZpusobUctovani As enTypUctovani) As CTypOcplatUcto
        If Me.mSez Is Nothing Then Throw New Exception("Seznam nebyl dosud naplněn.")
        ' Returns the first row with the given method, or Nothing when the kind has none for
        ' it.
        For Each typOcplatUcto As CTypOcplatUcto In Me.mSez
            If typOcplatUcto.zpusob_uctovani = aZpusobUctovani Then Return typOcplatUcto
        Next

        Return Nothing
    End Function
    ''' <summary>
    ''' Přidá nový typ položky do seznamu
    ''' </summary>
    Public Function PridatNovy(aZpusUctovani As enTypUctovani) As CTypOcplatUcto
        ' Nadřízený objekt musí být uložen v databázi, jinak nelze přidávat podřízené položky.
        If mTypOcplat.DbStav = enStavDbObjektu.NovyNezapsany Then Throw New Exception("Nelze vytvářet nové položky seznamu CTypOcplatUctoSez dokud není uložen nadřízený objekt CTypOcplat.")

        ' Kontrolujeme, zda již nemáme záznam s daným způsobem účtování.
        If Me.DatTypPodleTypuUctovani(aZpusUctovani) Is Nothing Then
            ' Vytvoření nového typu
            Dim novyTyp As New CTypOcplatUcto(mTypOcplat.Id, aZpusUctovani)
            Call Me.mSez.Add(novyTyp)
            Return novyTyp
        Else
            ' Adding the same method twice raises an error rather than returning the existing
            ' row.
            Throw New Exception("Způsob účtování '" & aZpusUctovani.ToString() & "' v seznamu již existuje.")
        End If
    End Function

    REM(friend)
    Friend Function JeTrebaNecoZapsatDoDb() As Boolean
        ' Only each row's own state is checked, because these rows have no children.
        For Each oUcetnaSablona As CTypOcplatUcto In Me.mSez
            If Spol.JeTrebaZapsatDoDb(oUcetnaSablona.DbStav) Then Return True
        Next

        Return False
    End Function

    REM(friend) postara se o aktualizace vsech poloze dle potreb
    Friend Sub Ulozit()
        ' Kontrola, zda se něco týká ukládání.
        If Me.JeTrebaNecoZapsatDoDb() = False Then Return
        ' Called from CTypOcplat.ZapsatDoDb after the payment kind row is written, which is
        ' within the transaction of CTypOcplatSez.Ulozit.
        Dim server As CDbServer = CPohServer.DbServer()

        ' Nastartuji transakci.
        server.TransakceStart()
        Try
            ' Postupně zápis jednolivých.
            For Each oUcetnaSablona As CTypOcplatUcto In Me.mSez
                Call oUcetnaSablona.ZapsatDoDb()
            Next
            Call server.TransakceCommit()
        Catch ex As Exception
            ' A failing row rolls back and rethrows, so the save of the owning kind fails as
            ' well.
            Call server.TransakceRollback()
            Throw ex
        End Try
    End Sub

    REM(friend)
    Friend Sub NastavitVsemPolozkamStavKeSmazani()
        ' Only rows already in the list are marked. They are deleted when Ulozit runs later.
        For Each oUcetnaSablona As CTypOcplatUcto In Me.mSez
            Call oUcetnaSablona.NastavitStavKeSmazani()
        Next
    End Sub

#End Region


End Class
