' Represents one logged step in a report's (vykaz) processing: which report, which action, when,
' and under whose login. The values are fixed at construction and exposed read-only, and ToString
' joins them into one display line.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient

Public Class AkceVykazu

    Private _IdVykaz As Integer
    Private _TypAkce As EAkceVykazu
    Private _DatumCas As Date
    Private _Login As String

    Public Enum EAkceVykazu
        PředánoUSP = 1
        ' The same hand-over as the accounting writes it for a PKZ report (its flag set).
        ZmenaPriznaku = PředánoUSP
        VýstupJASU = 2
        VytvořeníXmlZprávy = 3
        UloženíNešifrované = 4
        UloženíŠifrované = 5
        OdesláníCsúis = 6
        OdesláníEmailem = 7
        CsúisProbíháZpracování = 8
        CsúisVrácenaChyba = 9
        CsúisZpracovánoOK = 10
        ' The same values under the names the main program (058) uses.
        UlozitXML = UloženíNešifrované
        UlozitZaifrovaneXM6 = UloženíŠifrované
        OdeslaniEmailemXml = OdesláníEmailem
        OdeslatXMLEmailem = OdesláníEmailem
        Odeslano = OdesláníEmailem
    End Enum

    ''' <summary>
    ''' Leaves every field at its default, so the action type is 0, a value with no member name.
    ''' </summary>
    Friend Sub New()

    End Sub

    Public Sub New(IdVykaz As Integer, TypAkce As EAkceVykazu, DatumCas As Date, Login As String)

        Me._IdVykaz = IdVykaz
        Me._TypAkce = TypAkce
        Me._DatumCas = DatumCas
        Me._Login = Login

    End Sub

    Public ReadOnly Property IdVykaz As Integer
        Get
            Return Me._IdVykaz
        End Get
    End Property

    Public ReadOnly Property TypAkceTypAkce As EAkceVykazu
        Get
            Return Me._TypAkce
        End Get
    End Property

    Public ReadOnly Property DatumCas As Date
        Get
            Return Me._DatumCas
        End Get
    End Property

    Public ReadOnly Property Login As String
        Get
            Return Me._Login
        End Get
    End Property

    ''' <summary>
    ''' Formats the record as "type, date; login". Several EAkceVykazu names share a value (7 has
    ''' four), so which of those names appears in the type part is not fixed.
    ''' </summary>
    Public Overrides Function ToString() As String
        If Me Is Nothing Then
            Return "<Nezjištěno>"
        Else
            Return Me._TypAkce.ToString & ", " & CStr(Me._DatumCas) & "; " & Me._Login
        End If
    End Function
End Class
