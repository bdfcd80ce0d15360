' Carries one AiseoNETZpusobilost record from the srKzr service to COM clients as four read-only
' strings. The Friend constructor copies the service values through Funkce.NaString, and a public
' constructor taking a string fills fixed values instead.
Imports Syvafen.KzrCom.srKzr
<ComClass(AiseoZpusobilost.ClassId, AiseoZpusobilost.InterfaceId, AiseoZpusobilost.EventsId)> _
Public Class AiseoZpusobilost

    Public Const ClassId As String = "990AC51B-5400-4DDB-BBEC-C0EA85EBD17A"
    Public Const InterfaceId As String = "87A58811-42A3-4CA9-AD30-FBB995E6EB1E"
    Public Const EventsId As String = "44471018-6C7A-48F5-8B53-87483E339B49"

    Public Sub New()

    End Sub
    'pro testovací účely
    Public Sub New(aTest As String)
        ' aTest is never read, so every call gets the same four values, with ZpusobilostKod set to
        ' "3".
        _OmezeniZpusobilosti = "Č.j. 12/2017"
        _ZbaveniZpusobilosti = "Omezení nakládat s hodnotou větší než 1000Kč."
        _ZpusobilostNazev = "Omezení svéprávnosti"
        _ZpusobilostKod = "3"
    End Sub

    ''' <summary>
    ''' A Nothing zpusobilost leaves all four strings Nothing rather than empty. Callers can
    ''' therefore receive either Nothing or whatever Funkce.NaString returns.
    ''' </summary>
    Friend Sub New(zpusobilost As AiseoNETZpusobilost)
        If Not zpusobilost Is Nothing Then
            With (zpusobilost)
                _OmezeniZpusobilosti = Funkce.NaString(.OmezeniZpusobilosti)
                _ZbaveniZpusobilosti = Funkce.NaString(.ZbaveniZpusobilosti)
                _ZpusobilostKod = Funkce.NaString(.ZpusobilostKod)
                _ZpusobilostNazev = Funkce.NaString(.ZpusobilostNazev)
            End With
        End If
    End Sub

    Private _OmezeniZpusobilosti As String
    Public ReadOnly Property OmezeniZpusobilosti As String
        Get
            Return _OmezeniZpusobilosti
        End Get
    End Property

    Private _ZbaveniZpusobilosti As String
    Public ReadOnly Property ZbaveniZpusobilosti As String
        Get
            Return _ZbaveniZpusobilosti
        End Get
    End Property

    ''' <summary>
    ''' Held as a string, both when copied from the service and when set by the other constructor,
    ''' so callers compare it as text.
    ''' </summary>
    Private _ZpusobilostKod As String
    Public ReadOnly Property ZpusobilostKod As String
        Get
            Return _ZpusobilostKod
        End Get
    End Property

    Private _ZpusobilostNazev As String
    Public ReadOnly Property ZpusobilostNazev As String
        Get
            Return _ZpusobilostNazev
        End Get
    End Property
End Class
