' Wraps one accounting-template record (a CUcetniSablonaData) and exposes its columns as typed
' properties. Each property reads or writes a slot of the data object's PoleDbHodnot, chosen by a
' CUcetniSablonaData.enUdaj value and cast to the matching holder type. The template is exposed
' through IUcetniSablona as a read-only Integer Id and a Popis taken from txt_sab.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com.UniServer.Data

Public Class CUcetniSablona
    Implements IUcetniSablona

    Private mDataObj As CUcetniSablonaData
    ''' <summary>
    ''' Creates an empty data object on first use, so a template made with New() still has slots to
    ''' read and write. One built by the Friend constructor uses the object it was given instead.
    ''' </summary>
    Private ReadOnly Property DataObj() As CUcetniSablonaData
        Get
            If mDataObj Is Nothing Then
                mDataObj = New CUcetniSablonaData
            End If
            Return mDataObj
        End Get
    End Property

    Public Property Id() As Short
        Get
            ' The CType assumes the id_sab slot holds a CDbHodnotaInt16; if the slot holds any
            ' other holder type, the cast throws InvalidCastException.
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.id_sab), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.id_sab), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    ''' <summary>
    ''' Widens the Short Id to Integer for the interface, which gets only a getter, so callers using
    ''' IUcetniSablona cannot change the id.
    ''' </summary>
    Private ReadOnly Property IUcetniSablona_Id() As Integer Implements IUcetniSablona.Id
        Get
            Return Id
        End Get
    End Property

    ''' <summary>
    ''' Has no storage of its own and mirrors txt_sab.
    ''' </summary>
    Public ReadOnly Property Popis() As String Implements IUcetniSablona.Popis
        Get
            Return txt_sab
        End Get
    End Property

    Public Property typ_pred() As Short
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.typ_pred), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.typ_pred), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Property txt_sab() As String
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.txt_sab), CDbHodnotaStringFix).Hodnota
        End Get
        Set(ByVal Value As String)
            CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.txt_sab), CDbHodnotaStringFix).Hodnota = Value
        End Set
    End Property

    Public Property koef_sab() As Short
        Get
            Return CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.koef_sab), CDbHodnotaInt16).Hodnota
        End Get
        Set(ByVal Value As Short)
            CType(DataObj.PoleDbHodnot.DatHodnotu(CUcetniSablonaData.enUdaj.koef_sab), CDbHodnotaInt16).Hodnota = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        mDataObj = Nothing
    End Sub

    ''' <summary>
    ''' Keeps a reference to the given data object, so the template reads and writes that object's
    ''' slots directly. CUcetniSablonaSez.NaplnitVsemi uses this constructor to wrap loaded rows.
    ''' </summary>
    Friend Sub New(ByVal aUcetniSablonaData As CUcetniSablonaData)
        MyBase.New()
        mDataObj = aUcetniSablonaData
    End Sub

End Class
