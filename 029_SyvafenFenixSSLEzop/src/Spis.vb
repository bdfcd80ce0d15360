''' <summary>
''' Read-only snapshot of one file record, copied once from the web service's cSpis in the Friend
''' constructor and exposed only through getters, so callers cannot change the values after
''' creation.
''' </summary>
Public Class Spis

#Region "Promenne"

    Private fID As Integer
    Private fCisloEvidencni As String
    Private fCisloJednaci As String
    Private fDatumZalozeni As Date
    Private fVec As String
    Private fJeStorno As Boolean

    Friend Sub New(ByVal EzopSpis As wsEzop.cSpis)
        ' A Nothing source leaves every field at its default: ID 0, strings Nothing, date 1/1/0001
        ' and JeStorno False.
        If EzopSpis Is Nothing Then Exit Sub
        With EzopSpis
            fID = .ID
            fCisloEvidencni = .CisloEvidencni
            fCisloJednaci = .CisloJednaci
            ' CDate converts the service value; if it cannot be converted, the exception leaves
            ' the constructor and no Spis is created.
            fDatumZalozeni = CDate(.DatumZalozeni)
            fVec = .Vec
            fJeStorno = .JeStorno
        End With

    End Sub
    ''' <summary>Konstruktor bez parametru</summary>
    Public Sub New()

    End Sub

#End Region

#Region "Property"

    ''' <summary>ID</summary>
    Public ReadOnly Property ID() As Integer
        Get
            Return fID
        End Get
    End Property

    ''' <summary>CisloEvidencni</summary>
    Public ReadOnly Property CisloEvidencni() As String
        Get
            Return fCisloEvidencni
        End Get
    End Property

    ''' <summary>CisloJednaci</summary>
    Public ReadOnly Property CisloJednaci() As String
        Get
            Return fCisloJednaci
        End Get
    End Property

    ''' <summary>DatumZalozeni</summary>
    Public ReadOnly Property DatumZalozeni() As Date
        Get
            Return fDatumZalozeni
        End Get
    End Property

    ''' <summary>Vec</summary>
    Public ReadOnly Property Vec() As String
        Get
            Return fVec
        End Get
    End Property

    ''' <summary>JeStorno</summary>
    Public ReadOnly Property JeStorno() As Boolean
        Get
            Return fJeStorno
        End Get
    End Property
#End Region

End Class
