''' <summary>
''' Třída pro uchování informací o subjektu komunikace s CSUIS
''' Singleton pattern
''' </summary>
Public Class SubjektCSUIS
    ''' <summary>
    ''' The single shared instance is created on the first call of VratSubjektCSUIS.
    ''' </summary>
    Private Shared _SubjektCSUIS As SubjektCSUIS

    ''' <summary>
    ''' Privátní konstruktor - třída je typu singleton (se chová jako globální proměnná)
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The values are fixed in code and have no setters, so every caller sends the same
    ''' identification.
    ''' </summary>
    Private _IC As String = "00006947"
    ''' <summary>
    ''' IČ subjektu pro komunikaci s CSUIS
    ''' </summary>
    Public ReadOnly Property IC() As String
        Get
            Return _IC
        End Get
    End Property

    Private _SubjectName As String = "Ministerstvo financí ČR"
    ''' <summary>
    ''' Jméno subjektu pro komunikaci s CSUIS
    ''' </summary>
    Public ReadOnly Property SubjectName() As String
        Get
            Return _SubjectName
        End Get
    End Property

    Private _Module As String = "CSUIS"
    ''' <summary>
    ''' Název modulu pro komunikaci s CSUIS
    ''' </summary>
    Public ReadOnly Property [Module]() As String
        Get
            Return _Module
        End Get
    End Property

    ''' <summary>
    ''' A second module name for the same subject.
    ''' </summary>
    Private _ModuleRisre As String = "RISRE"
    ''' <summary>
    ''' Název modulu pro komunikaci s CSUIS
    ''' </summary>
    Public ReadOnly Property ModuleRisre() As String
        Get
            Return _ModuleRisre
        End Get
    End Property

    ''' <summary>
    ''' Every call after the first returns the same instance.
    ''' </summary>
    Public Shared Function VratSubjektCSUIS() As SubjektCSUIS
        If _SubjektCSUIS Is Nothing Then
            _SubjektCSUIS = New SubjektCSUIS
        End If
        Return _SubjektCSUIS
    End Function
End Class
