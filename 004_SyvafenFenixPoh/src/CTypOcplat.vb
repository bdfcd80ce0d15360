Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol

''' <summary>
''' Objekt reprezentující typ platby.
''' </summary>
<ComClass(CTypOcplat.ClassId, CTypOcplat.InterfaceId, CTypOcplat.EventsId)>
Public Class CTypOcplat
#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class and its COM interfaces. 
    ' If you change them, existing clients will no longer be able to access the class.
    Public Const ClassId As String = "6ae69a79-ffe4-4d6f-9e2d-3b54ad6f2b15"
    Public Const InterfaceId As String = "ddb988d2-b35b-4976-b47c-a6e0f0393dee"
    Public Const EventsId As String = "111e5649-e0fa-4993-b9bc-abd272221a86"
#End Region

#Region "Konstrukce + Inicializace"
    ''' <summary>
    ''' Holds the column values by position: 0 id, 1 owner ICO, 2 receivable type id, 3
    ''' character, 4 description, 5 pairing priority. Every property reads and writes them
    ''' through their enUdaj members.
    ''' </summary>
    Private mDataObj As CTypOcplatData
    Private mSezUctovani As CTypOcplatUctoSez
    Private mDbStav As Spol.enStavDbObjektu

    REM(friend) konstrukce
    Friend Sub New(aTypOcplatData As CTypOcplatData)
        ' Wraps a row read from the database. Inicializace runs first because it clears the
        ' fields and marks the object as new, and the state set below replaces that.
        Inicializace()
        mDataObj = aTypOcplatData
        mDbStav = enStavDbObjektu.NactenyBezZmeny
    End Sub

    REM(friend) konstrukce k pridani noveho
    Friend Sub New(aIdTypuPohledavky As Int32, aZnak As Char, aIco As Decimal)
        ' Builds a kind that is not yet in the database. Inicializace leaves the state as new
        ' and unwritten, so ZapsatDoDb will insert it.
        Me.Inicializace()
        mDataObj = New CTypOcplatData
        ' Only a space or a letter without diacritics is accepted. Any other character ends
        ' construction with an exception before any column is filled.
        If Not JeToPismenoBezDiakritikyNeboMezera(aZnak) Then Throw New Exception("Parametr 'aZnak' musí být mezera nebo písmeno bez diakritiky.")

        ' The Id stays -1 until the record is written.
        CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_ocplat_id), CDbHodnotaInt32).Hodnota = -1
        CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.ico), CDbHodnotaDecimal).Hodnota = aIco
        CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_pohl), CDbHodnotaInt32).Hodnota = aIdTypuPohledavky
        CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_ocplat_znak), CDbHodnotaStringFix).Hodnota = CStr(aZnak)
    End Sub

    REM(private) inicializace
    Private Sub Inicializace()
        mDataObj = Nothing
        mSezUctovani = Nothing
        mDbStav = enStavDbObjektu.NovyNezapsany
    End Sub
#End Region

#Region "Vlastnosti"
    ''' <summary>
    ''' DataObj
    ''' </summary>
    Private ReadOnly Property DataObj As CTypOcplatData
        Get
            Return mDataObj
        End Get
    End Property
    ''' <summary>
    ''' Id položky - v DB: DB.PohTypOcplat.id
    ''' </summary>
    Public ReadOnly Property Id As Int32
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_ocplat_id), CDbHodnotaInt32).Hodnota
        End Get
    End Property
    ''' <summary>
    ''' ICO majitele, kterému typ plateb patří - v DB: DB.PohTypOcplat.ico
    ''' </summary>
    Public ReadOnly Property ico As CIco
        Get
            ' A new CIco is built on every read, so changing the returned object does not
            ' change the stored ICO.
            Return New CIco With {.Hodnota = CStr(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.ico), CDbHodnotaDecimal).Hodnota)}
        End Get
    End Property
    ''' <summary>
    ''' Id typu pohledávky - v DB: DB.PohTypOcplat.typ_pohl_id
    ''' </summary>
    Public ReadOnly Property typ_pohl_id As Int32
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_pohl), CDbHodnotaInt32).Hodnota
        End Get
    End Property
    ''' <summary>
    ''' Znak typu platby - v DB: DB.PohTypOcplat.typ_ocplat_znak
    ''' Znak je v rámci jednoho typu pohledávky unikátní (index PK na DB: DB.PohTypOcplat.typ_pohl_id + typ_ocplat_znak).
    ''' Mezera je nepodstatný znak.
    ''' </summary>
    Public ReadOnly Property typ_ocplat_znak As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_ocplat_znak), CDbHodnotaStringFix).Hodnota
        End Get
    End Property
    ''' <summary>
    ''' Popis typu platby - v DB: DB.PohTypOcplat.typ_ocplat_popis
    ''' </summary>
    Public Property typ_ocplat_popis As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_ocplat_popis), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            ' The state changes only when the value really differs, so assigning the current
            ' value leaves nothing to save.
            If Me.typ_ocplat_popis <> value Then
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
                CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.typ_ocplat_popis), CDbHodnotaStringFix).Hodnota = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Priorita při párování úhrad - v DB: DB.PohTypOcplat.prior_parovani_uhrad
    ''' Jakou prioritu na párování plateb má tato platba?
    ''' </summary>
    Public Property prior_parovani_uhrad As Short
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.prior_parovani_uhrad), CDbHodnotaInt16).Hodnota
        End Get
        Set(value As Short)
            ' As with the description, an equal value does not mark the kind as changed.
            If Me.prior_parovani_uhrad <> value Then
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
                CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatData.enUdaj.prior_parovani_uhrad), CDbHodnotaInt16).Hodnota = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stav DB objektu
    ''' </summary>
    Public ReadOnly Property DbStav As enStavDbObjektu
        Get
            Return mDbStav
        End Get
    End Property
    ''' <summary>
    ''' Kolekce pro účtování typově závislých položek
    ''' </summary>
    Public ReadOnly Property SezUctovani As CTypOcplatUctoSez
        Get
            ' Created on first use. For a kind read from the database this loads its
            ' accounting rows; for a new kind the list starts empty.
            If (mSezUctovani Is Nothing) Then
                mSezUctovani = New CTypOcplatUctoSez(Me)
            End If
            Return mSezUctovani
        End Get
    End Property
#End Region

#Region "Metody"
    ''' <summary>
    ''' Order matters here. The children are marked for deletion before this row is written and
    ''' are written after it. Reading SezUctovani loads the children even if they were never
    ''' accessed, so a deleted kind takes its accounting rows with it.
    ''' </summary>
    Friend Sub ZapsatDoDb()
        'nejprve rekurzivne nastavit vsem podrizenym polozkam stav ke smazani
        If (Me.DbStav = enStavDbObjektu.SmazatNacteny) Then Call Me.SezUctovani.NastavitVsemPolozkamStavKeSmazani()

        'zapsat «this» do DB a najit jeho Id
        Call CPohServer.DbServer().ZapsatDoDbPodleStavu(Me.DataObj.PoleDbHodnot, CTypOcplatData.PopisDbHodnot, mDbStav, True)

        'zapsat rekurzivne ke svym podrizenym polozkam
        If mSezUctovani IsNot Nothing Then Call Me.SezUctovani.Ulozit()
    End Sub

    ''' <summary>
    ''' Nastaví položce stav DbStav na enStavDbObjektu.Smazat a kaskádově všem podřízeným položkám.
    ''' </summary>
    Public Sub NastavitStavKeSmazani()
        'tomuto objektu
        Call Spol.NastavitStavKeSmazani(mDbStav)
        'podřízeným položkám
        If mSezUctovani IsNot Nothing Then Call Me.mSezUctovani.NastavitVsemPolozkamStavKeSmazani()
    End Sub

    ''' <summary>
    ''' Vrací true, pokud něco je třeba uložit do DB.
    ''' </summary>
    Public Function JeTrebaZapsatDoDb() As Boolean
        ' Returns true when this row or any loaded accounting row has something to write. A
        ' child list that was never loaded counts as unchanged.
        If Spol.JeTrebaZapsatDoDb(Me.DbStav) Then Return True

        'potomci
        If Me.mSezUctovani IsNot Nothing AndAlso mSezUctovani.JeTrebaNecoZapsatDoDb() Then Return True

        Return False
    End Function
#End Region

End Class

<ComVisible(True)>
<ClassInterface(ClassInterfaceType.None)>
Public Class CTypOcplatSez 'CBB
    Implements ITypOcplatSez

    ''' <summary>
    ''' This stays Nothing until NaplnitPodleTypuPohledavky runs. DatItem, PridatNovy and Ulozit
    ''' refuse to work before then.
    ''' </summary>
    Private mSez As List(Of CTypOcplat) = Nothing
    ''' <summary>
    ''' The value is -1 until the list is filled. PridatNovy and TypExistujeVSeznamu reject any
    ''' other receivable type id, so one list holds only one receivable type.
    ''' </summary>
    Private mTypPohledavkyId As Int32 = -1

    Public Sub NaplnitPodleTypuPohledavky(aIdTypuPohledavky As Int32) Implements ITypOcplatSez.NaplnitPodleTypuPohledavky
        Dim sTypOcplatData As New CTypOcplatDataSez()

        Call sTypOcplatData.NaplnitPodleTypuPohledavky(aIdTypuPohledavky, CPohServer.DbServer())
        ' The whole list is replaced, so unsaved changes to the previous contents are dropped.
        Me.NaplnitSePodleSeznamuDatovychObjektu(sTypOcplatData)
        mTypPohledavkyId = aIdTypuPohledavky
    End Sub

    Private Sub KontrolaZdaBylSeznamNaplnen()
        If mSez Is Nothing Then Throw New Exception("Seznam nebyl dosud naplněn.")
    End Sub

    Public Function DatItem(aTypOcplatZnak As String) As CTypOcplat Implements ITypOcplatSez.DatItem
        KontrolaZdaBylSeznamNaplnen()
        ' Only a one-character code is accepted. The first kind with that character is
        ' returned whatever its owner ICO, and Nothing is returned when there is none.
        If aTypOcplatZnak.Length <> 1 Then Throw New Exception("Parametr 'aTypOcplatZnak' musí mít délku jeden znak.")

        For Each typOcplat In Me.mSez
            If typOcplat.typ_ocplat_znak = aTypOcplatZnak Then Return typOcplat
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' DispId -4 is the COM enumerator id. It lets COM clients walk the list with For Each.
    ''' </summary>
    <DispId(-4)>
    Public Function GetEnumerator() As IEnumerator Implements ITypOcplatSez.GetEnumerator
        Return Me.mSez.GetEnumerator()
    End Function

    Private Sub NaplnitSePodleSeznamuDatovychObjektu(aSezDo As CTypOcplatDataSez)
        mSez = New List(Of CTypOcplat)()
        For Each TypOcplatData In aSezDo
            Me.mSez.Add(New CTypOcplat(TypOcplatData))
        Next
    End Sub

    ''' <summary>
    ''' A match needs the receivable type, the character and the owner ICO to agree. The ICO is
    ''' compared as text.
    ''' </summary>
    Public Function TypExistujeVSeznamu(aIdTypuPohledavky As Int32, aZnak As String, aIco As CIco) As Boolean Implements ITypOcplatSez.TypExistujeVSeznamu
        If aIdTypuPohledavky <> mTypPohledavkyId Then Throw New Exception("(aIdTypuPohledavky <> Me.mTypPohledavkyId).")
        If aZnak.Length <> 1 Then Throw New Exception("Parametr 'aZnak' musí mít délku jeden znak.")

        For Each typOcplat In mSez
            If typOcplat.typ_pohl_id = aIdTypuPohledavky _
                        And typOcplat.typ_ocplat_znak = aZnak _
                        And typOcplat.ico.Hodnota = aIco.Hodnota Then Return True
        Next
        Return False
    End Function

    Public Function PridatNovy(aIdTypuPohledavky As Int32, aZnak As String, aIcoMajitele As CIco) As CTypOcplat Implements ITypOcplatSez.PridatNovy
        Call Me.KontrolaZdaBylSeznamNaplnen()
        If (aIdTypuPohledavky <> mTypPohledavkyId) Then Throw New Exception("(aIdTypuPohledavky <> Me.mTypPohledavkyId) - pridavani zaznamu z jineho typu pohledavky.")
        If aZnak.Length <> 1 Then Throw New Exception("Parametr 'aZnak' musí mít délku jeden znak.")
        If (aIcoMajitele Is Nothing) Then Throw New ArgumentNullException(NameOf(aIcoMajitele))

        ' This catches duplicates only within the loaded list. The database is checked again
        ' in Ulozit.
        If Me.TypExistujeVSeznamu(aIdTypuPohledavky, aZnak, aIcoMajitele) Then Throw New Exception("Typ '" & aZnak & "' jiz v seznamu existuje.")

        ' Vytvoření nového typu
        Dim noveCil As New CTypOcplat(aIdTypuPohledavky, aZnak(0), CDec(aIcoMajitele.Hodnota))
        Call Me.mSez.Add(noveCil)
        Return noveCil
    End Function

    Private Function ExistujiNoveNeulozeneZaznamy() As Boolean
        For Each typOcplat In mSez
            If typOcplat.DbStav = enStavDbObjektu.NovyNezapsany Then Return True
        Next
        Return False
    End Function

    Private Function JeTrebaNecoZapsatDoDb() As Boolean
        For Each typOcplat In mSez
            If typOcplat.JeTrebaZapsatDoDb() Then Return True
        Next
        Return False
    End Function

    Public Sub Ulozit() Implements ITypOcplatSez.Ulozit
        KontrolaZdaBylSeznamNaplnen()

        ' When no kind or loaded accounting row has changes, nothing is done and no
        ' transaction is started.
        If JeTrebaNecoZapsatDoDb() Then
            Dim server As CDbServer = CPohServer.DbServer()

            server.TransakceStart()
            Try
                ' Nejdřív zjistím, zda jsou v seznamu nové neuložené typy.
                If ExistujiNoveNeulozeneZaznamy() Then
                    ' A fresh list is read from the database inside the transaction. This also
                    ' catches kinds stored since this list was filled.
                    Dim sTypOcplat As New CTypOcplatSez()
                    Call sTypOcplat.NaplnitPodleTypuPohledavky(mTypPohledavkyId)

                    ' Abych se nepokoušel přidat do DB záznam, který tam je tak to tu nějak kontroluji
                    For Each typOcplat In mSez
                        ' The check uses the character alone, not the owner ICO. A new kind
                        ' therefore fails if any stored kind of this receivable type has the
                        ' same character.
                        If (typOcplat.DbStav = enStavDbObjektu.NovyNezapsany AndAlso sTypOcplat.DatItem(typOcplat.typ_ocplat_znak) IsNot Nothing) Then Throw New Exception("Typ '" & typOcplat.typ_ocplat_znak & "' již v databázi existuje.")
                    Next
                End If

                ' Uloží všechny typOcplat podle jejich stavu
                For Each typOcplat In mSez
                    ' Each kind writes itself and then its accounting rows, all within this
                    ' transaction.
                    Call typOcplat.ZapsatDoDb()
                Next

                ' The commit happens only after every kind has been written.
                server.TransakceCommit()
            Catch ex As Exception
                ' Any failure rolls back every write made in this call, and the exception is
                ' passed on to the caller.
                server.TransakceRollback()
                Throw ex
            End Try
        End If
    End Sub

    REM(public) konstrukce pro pridani noveho seznamu
    Public Sub New()
    End Sub

End Class
