' Exposes one partnership record to COM as read-only data: JeManzelstvi plus two nested wrappers,
' one built from the service's MistoPartMan and one from its PartMan. Values are fixed in a
' constructor and nothing sets them afterwards.
Imports Syvafen.KzrCom.srKzr
<ComClass(AiseoPartMan.ClassId, AiseoPartMan.InterfaceId, AiseoPartMan.EventsId)> _
Public Class AiseoPartMan

    Public Const ClassId As String = "CE3DA8E3-B836-44BF-8D96-DA1222FEEE6A"
    Public Const InterfaceId As String = "E3D08549-5F72-48EB-A7F4-7396C79031A9"
    Public Const EventsId As String = "4B8B471F-7ABA-478D-B715-89FC5B38FA07"


    Public Sub New()

    End Sub
    'pro testovací účely
    Public Sub New(aTest As String)
        ' Marks the record as JeManzelstvi, builds the partner with the "Partner" branch of
        ' AiseoVazebniOsoba and passes aTest on to AiseoMistoNarozeniUmrti.
        _JeManzelstvi = True
        _PartManObj = New AiseoVazebniOsoba("Partner")
        _MistoPartManObj = New AiseoMistoNarozeniUmrti(aTest)
    End Sub

    ''' <summary>
    ''' When partMan is Nothing, every property keeps its default: JeManzelstvi is False and both
    ''' objects are Nothing. Otherwise the nested values go to the wrappers' own constructors even
    ''' when they are Nothing, and AiseoVazebniOsoba then yields an object whose fields are all at
    ''' their defaults.
    ''' </summary>
    Friend Sub New(partMan As AiseoNETPartMan)
        If Not partMan Is Nothing Then
            With (partMan)
                _JeManzelstvi = .JeManzelstvi
                _MistoPartManObj = New AiseoMistoNarozeniUmrti(.MistoPartMan)
                _PartManObj = New AiseoVazebniOsoba(.PartMan)
            End With
        End If

    End Sub

    Private _JeManzelstvi As Boolean
    Public ReadOnly Property JeManzelstvi As Boolean
        Get
            Return _JeManzelstvi
        End Get
    End Property


    Private _MistoPartManObj As AiseoMistoNarozeniUmrti
    Public ReadOnly Property MistoPartManObj As AiseoMistoNarozeniUmrti
        Get
            Return _MistoPartManObj
        End Get
    End Property


    Private _PartManObj As AiseoVazebniOsoba
    ''' <summary>
    ''' Returns the _PartManObj field under the name ParManObj, and COM clients bind to that name.
    ''' </summary>
    Public ReadOnly Property ParManObj As AiseoVazebniOsoba
        Get
            Return _PartManObj
        End Get
    End Property


End Class
