''' <summary>
''' Represents a payment prescription that is not linked to any stored record, exposed to COM
''' through the IPredpis interface. Most members return fixed neutral values: zero amounts, a zero
''' identifier, the minimum date constant, empty text, and payment symbols set to "0". After
''' construction, the caller sets the application type, the receivable type and the payer name. The
''' receivable type must be assigned before reading TypDokladuKod or TypDokladuPopis, or before
''' calling DatUcetniSablonu. The selection flag and the attached data object share one lazily
''' created CVybranoPlusData holder.
''' </summary>
<ComClass("d5c123d6-3da0-487c-ae82-4316988faa9a", "9f59d68f-1e1f-46cd-baf4-c154b6a8f787", "d8be238d-5d13-424c-8081-ccb6cee92655")> _
Public Class CPredpisBezVazby
    Implements Syvafen.Fenix.Com.IPredpis

    Public ReadOnly Property Ident() As Syvafen.Fenix.Com.IPredpis_JednoznacnyIdentifikator Implements Syvafen.Fenix.Com.IPredpis.Ident
        Get
            ' A new identifier is built on every read, with id 0, the application type currently
            ' set (0 right after construction) and the fixed kind PredpisBezVazby.
            Return New CPredpisJednoznacnyIdentifikator(0, mTypAplikaceZeKtereJePredpis, Syvafen.Fenix.Spol.enTypObj.PredpisBezVazby)
        End Get
    End Property

    Public Property TypAplikaceZeKtereJePredpis() As Syvafen.Fenix.Spol.enTypAplikace
        Get
            Return mTypAplikaceZeKtereJePredpis
        End Get
        Set(ByVal Value As Syvafen.Fenix.Spol.enTypAplikace)
            mTypAplikaceZeKtereJePredpis = Value
        End Set
    End Property

    Private ReadOnly Property VybranoPlusData() As CVybranoPlusData
        Get
            ' The holder is created on first access, so Vybrano and Data always read and write the
            ' same object. Inicializace clears it back to Nothing.
            If mVybranoPlusData Is Nothing Then mVybranoPlusData = New CVybranoPlusData
            Return mVybranoPlusData
        End Get

    End Property

    Public Property Vybrano() As Boolean Implements Syvafen.Fenix.Com.IPredpis.Vybrano
        Get
            Return VybranoPlusData.Vybrano
        End Get
        Set(ByVal Value As Boolean)
            VybranoPlusData.Vybrano = Value
        End Set
    End Property

    Public Property Data() As Object Implements Com.IPredpis.Data
        Get
            Return VybranoPlusData.Data
        End Get
        Set(ByVal Value As Object)
            VybranoPlusData.Data = Value
        End Set
    End Property

    Public ReadOnly Property VarSym() As CPlatebniSymbol Implements IPredpis.VarSym
        Get
            ' The symbol is created with value "0" on the first read and kept afterwards. Changes
            ' made to Hodnota through the returned object persist on later reads. VarSymHEG,
            ' SpecSym and SpecSymHEG follow the same pattern.
            If mVarSym Is Nothing Then
                mVarSym = New CPlatebniSymbol()
                mVarSym.Hodnota = "0"
            End If
            Return mVarSym
        End Get
    End Property

    Public ReadOnly Property VarSymHEG() As CPlatebniSymbol Implements IPredpis.VarSymHEG
        Get
            If mVarSymHEG Is Nothing Then
                mVarSymHEG = New CPlatebniSymbol()
                mVarSymHEG.Hodnota = "0"
            End If
            Return mVarSymHEG
        End Get
    End Property


    Public ReadOnly Property PuvVarSym() As CPlatebniSymbol Implements IPredpis.PuvVarSym
        Get
            ' Unlike VarSym, this returns a new "0" symbol on every read, so changes made to the
            ' returned object are not kept.
            Return New CPlatebniSymbol() With {.Hodnota = "0"}
        End Get
    End Property


    Public ReadOnly Property SpecSym() As CPlatebniSymbol Implements Com.IPredpis.SpecSym
        Get
            If mSpecSym Is Nothing Then
                mSpecSym = New CPlatebniSymbol()
                mSpecSym.Hodnota = "0"
            End If
            Return mSpecSym
        End Get
    End Property

    Public ReadOnly Property SpecSymHEG() As CPlatebniSymbol Implements Com.IPredpis.SpecSymHEG
        Get
            If mSpecSymHEG Is Nothing Then
                mSpecSymHEG = New CPlatebniSymbol()
                mSpecSymHEG.Hodnota = "0"
            End If
            Return mSpecSymHEG
        End Get
    End Property

    Public ReadOnly Property CastkaPredepsana() As Double Implements IPredpis.CastkaPredepsana
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property CastkaUhrazena() As Double Implements IPredpis.CastkaUhrazena
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property DatumSplatnosti() As Date Implements IPredpis.DatumSplatnosti
        Get
            ' A new CKonstanty is created on each read only to get its minimum date, which stands
            ' in for a due date this prescription does not have.
            Dim lKonstanty As Syvafen.Fenix.Spol.CKonstanty
            lKonstanty = New Syvafen.Fenix.Spol.CKonstanty()
            Return lKonstanty.conMinDate()
        End Get
    End Property

    Public Property TypPohledavky() As Syvafen.Fenix.Poh.CTypPohledavky
        Get
            Return mTypPohledavky
        End Get
        Set(ByVal value As Syvafen.Fenix.Poh.CTypPohledavky)
            mTypPohledavky = value
        End Set
    End Property

    Public ReadOnly Property TypDokladuKod() As Integer Implements IPredpis.TypDokladuKod
        Get
            ' Guard: the receivable type must be assigned first. Reading this while it is Nothing
            ' raises a plain Exception with an internal-error message. TypDokladuPopis applies the
            ' same check.
            If IsNothing(TypPohledavky) Then
                Throw New Exception("Interni chyba-nebyl nastaven typ pohledavky.")
            End If
            Return TypPohledavky.zkr_pohl
        End Get
    End Property

    Public ReadOnly Property TypDokladuPopis() As String Implements IPredpis.TypDokladuPopis
        Get
            If IsNothing(TypPohledavky) Then
                Throw New Exception("Interni chyba-nebyl nastaven typ pohledavky.")
            End If
            Return TypPohledavky.txt_typpoh
        End Get
    End Property


    Public ReadOnly Property Platce() As IPlatce Implements Com.IPredpis.Platce
        Get
            ' A new CPlatce is built on each read from the last name given to PlatceJmenoNeboNazev
            ' ("" after construction), with the payer type set to chybi.
            Return New CPlatce(mPlatceJmenoNeboNazev, IPlatce.enTypPlatce.chybi)
        End Get
    End Property

    Public ReadOnly Property Poznamka() As String Implements IPredpis.Poznamka
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property SezPodrizenychPredpisu() As Syvafen.Fenix.Com.CPredpisSez Implements IPredpis.SezPodrizenychPredpisu
        Get
            ' Each read returns a new, empty list, so there are no subordinate prescriptions.
            Return New Syvafen.Fenix.Com.CPredpisSez()
        End Get
    End Property

    Public ReadOnly Property Prijemce() As String Implements IPredpis.Prijemce
        Get
            Return "NOT IMPLEMENT"
        End Get
    End Property

    ''' <summary>
    ''' The name can only be written. It is read back only through the CPlatce built by Platce.
    ''' </summary>
    Public WriteOnly Property PlatceJmenoNeboNazev() As String
        Set(ByVal Value As String)
            mPlatceJmenoNeboNazev = Value
        End Set
    End Property

    Public ReadOnly Property JeBlokaceUhrad As Boolean Implements IPredpis.JeBlokaceUhrad
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property PuvodniPoplatnik As Integer Implements IPredpis.PuvodniPoplatnik
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property VymahaniHEG As Boolean Implements IPredpis.VymahaniHEG
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The payment link is accepted but nothing is stored, so calling this has no effect on the
    ''' object.
    ''' </summary>
    Public Sub UlozitVazbuNaUhradu(aUhrada As IUhrada) Implements IPredpis.UlozitVazbuNaUhradu

    End Sub

    Public ReadOnly Property TypOcplat As String Implements IPredpis.TypOcplat
        Get
            Return String.Empty
        End Get
    End Property

    Public Function DatUcetniSablonu(aTypUctovani As enTypUctovani, aSezSablon As IUcetniSablonaSez) As IUcetniSablona Implements IPredpis.DatUcetniSablonu
        ' Delegates to the shared CPredpis routine, passing the receivable type's Id and a single
        ' space as the second argument. This method has no guard like TypDokladuKod has, so
        ' TypPohledavky must already be set.
        Return CPredpis.DatUcetniSablonuProPredpisPohledavky(TypPohledavky.Id, " ", aTypUctovani, aSezSablon)
    End Function

    '---------------------------
    'Interni cast
    '---------------------------
    '-NEREFEROVAT- mVarSym kvuli ruznym pripadum (prazdny pred vytvorenim...)
    Private mVarSym As Syvafen.Fenix.Com.CPlatebniSymbol

    ''' <summary>
    ''' Lazily created HEG variable symbol. Like the other symbol fields, it stays Nothing until its
    ''' property is first read.
    ''' </summary>
    Private mVarSymHEG As CPlatebniSymbol

    'mSpecSym mSpecSymHEG jeste neoverovano
    Private mSpecSym As Syvafen.Fenix.Com.CPlatebniSymbol

    Private mSpecSymHEG As CPlatebniSymbol

    '-NEREFEROVAT- mTypPohledavky kvuli detekci vztahu na urovni typu pohledavky (prazdny pred prirazenim)
    Private mTypPohledavky As Syvafen.Fenix.Poh.CTypPohledavky

    '-NEREFEROVAT- mTypAplikaceZeKtereJePredpis, resp. mVybranoPlusData kvuli detekci vztahu na urovni dokladu (podle aplikace vysk.priznaku)
    Private mTypAplikaceZeKtereJePredpis As Syvafen.Fenix.Spol.enTypAplikace
    Private mVybranoPlusData As CVybranoPlusData

    ''' <summary>
    ''' Source for the payer built in Platce. Inicializace sets it to "" so that a name is never
    ''' Nothing before the setter is used.
    ''' </summary>
    Private mPlatceJmenoNeboNazev As String

    ''' <summary>
    ''' Puts the object into its unassigned state: the lazy getters recreate their objects on next
    ''' access, and the receivable type must be assigned again before the members that depend on it
    ''' are used.
    ''' </summary>
    Private Sub Inicializace()
        mVarSym = Nothing
        mSpecSym = Nothing
        mTypPohledavky = Nothing
        mTypAplikaceZeKtereJePredpis = 0
        mVybranoPlusData = Nothing
        mPlatceJmenoNeboNazev = ""
    End Sub

    Public Sub New()
        ' Every new instance starts from the state set by Inicializace. No receivable type or
        ' payer name is assigned here.
        Inicializace()
    End Sub

End Class
