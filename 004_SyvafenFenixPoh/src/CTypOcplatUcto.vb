Option Explicit On
Option Strict On

Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Poh.Data
Imports Syvafen.Fenix.Spol

''' <summary>
''' Objekt reprezentující účtování typové závislé položky
''' </summary>
<ComClass(CTypOcplatUcto.ClassId, CTypOcplatUcto.InterfaceId, CTypOcplatUcto.EventsId)> 'CBI
Public Class CTypOcplatUcto
#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class and its COM interfaces. 
    ' If you change them, existing clients will no longer be able to access the class.
    Public Const ClassId As String = "1bab3cf9-8d29-466e-8262-ffa575af4e88"
    Public Const InterfaceId As String = "ceb0ad1c-a19c-4f9e-a70f-a5078509f25b"
    Public Const EventsId As String = "9a301c45-489f-4cde-b46e-61372a94a771"
#End Region

#Region "Konstrukce + Inicializace"
    ''' <summary>
    ''' Holds the column values by position: 0 id, 1 payment kind id, 2 accounting method, 3
    ''' template id, 4 note.
    ''' </summary>
    Private mDataObj As CTypOcplatUctoData
    ''' <summary>
    ''' Starts as loaded and unchanged, since the constructor shown wraps a row read from the
    ''' database.
    ''' </summary>
    Private mDbStav As enStavDbObjektu = enStavDbObjektu.NactenyBezZmeny

    REM(friend) konstrukce
    Friend Sub New(aTypOcplatUctoData As CTypOcplatUctoData)
        mDataObj = aTypOcplatUctoData
    End Sub

    ''' <summary>A new accounting row of the given expected-payment type, not yet saved.</summary>
    Friend Sub New(aTypOcplatId As Int32, aZpusobUctovani As enTypUctovani)
        CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.typ_ocplat_id), CDbHodnotaInt32).Hodnota = aTypOcplatId
        CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.zpusob_uctovani), CDbHodnotaInt16).Hodnota = CShort(aZpusobUctovani)
        mDbStav = enStavDbObjektu.Novy
    End Sub
#End Region

#Region "Vlastnosti"
    ''' <summary>
    ''' DataObj
    ''' </summary>
    Private ReadOnly Property DataObj As CTypOcplatUctoData
        Get
            ' An empty data object is created on first access when none was passed in.
            If mDataObj Is Nothing Then mDataObj = New CTypOcplatUctoData
            Return mDataObj
        End Get
    End Property
    ''' <summary>
    ''' Služebni id - v DB: DB.PohTypOcplatUcto.id
    ''' </summary>
    Public ReadOnly Property Id As Int32
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.typ_ocplat_ucto_id), CDbHodnotaInt32).Hodnota
        End Get
    End Property
    ''' <summary>
    ''' Id typu platby
    ''' </summary>
    Public ReadOnly Property TypOcplatId As Int32
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.typ_ocplat_id), CDbHodnotaInt32).Hodnota
        End Get
    End Property
    ''' <summary>
    ''' sposob účtovania - v DB: DB.PohTypOcplatUcto.zpusob_uctovani
    ''' </summary>
    Public ReadOnly Property zpusob_uctovani As enTypUctovani
        Get
            ' The value is stored as a 16-bit number and cast to enTypUctovani. Nothing checks
            ' that it is a defined member.
            Return CType(CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.zpusob_uctovani), CDbHodnotaInt16).Hodnota, enTypUctovani)
        End Get
    End Property
    ''' <summary>
    ''' Id účetní šablony - v DB: DB.UctSablona.Id
    ''' </summary>
    Public Property UcetniSablonaId As Int32
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.sablona), CDbHodnotaInt32).Hodnota
        End Get
        Set(value As Int32)
            ' Only a real change marks the row for saving.
            If Me.UcetniSablonaId <> value Then
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
                CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.sablona), CDbHodnotaInt32).Hodnota = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Popis - v DB: DB.PohTypOcplatUcto.pozn
    ''' </summary>
    Public Property pozn As String
        Get
            Return CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.pozn), CDbHodnotaStringFix).Hodnota
        End Get
        Set(value As String)
            If Me.pozn <> value Then
                Call ZmenitDbStavPriZmeneObjektu(mDbStav)
                CType(Me.DataObj.PoleDbHodnot.DatHodnotu(CTypOcplatUctoData.enUdaj.pozn), CDbHodnotaStringFix).Hodnota = value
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
#End Region

#Region "Metody"
    ''' <summary>
    ''' The row is written according to its state alone. The owning list decides when this runs
    ''' and wraps it in its transaction.
    ''' </summary>
    Friend Sub ZapsatDoDb()
        'zapsat «this» do DB a najit jeho Id
        Call CPohServer.DbServer().ZapsatDoDbPodleStavu(Me.DataObj.PoleDbHodnot, CTypOcplatUctoData.PopisDbHodnot, mDbStav, True)

        'vola se metodou CTypOcplatUctoSez.Uložit
    End Sub

    ''' <summary>
    ''' Nasataví stav položce na enStavDbObjektu.Smazat
    ''' </summary>
    Public Sub NastavitStavKeSmazani()
        'tomuto objektu
        Call Spol.NastavitStavKeSmazani(mDbStav)
        'podřízeným položkám zde žádné nejsou
    End Sub
#End Region

End Class
