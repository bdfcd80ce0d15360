''' <summary>
''' Setrizeni jmennych predpisu podle uvedenych udaju.
''' <example>
''' <code>
''' Dim lPredpisRazeni as Syvafen.Fenix.Com.UniServer.CPredpisRazeni
'''
''' Dim lCount as Integer = lPredpisRazeni.Count()
'''
''' Dim lRazenyUdaj as Syvafen.Fenix.Com.UniServer.IPredpis.enUdaj = lPredpisRazeni.Item(i)
''' </code>
''' </example>
''' </summary>
<Microsoft.VisualBasic.ComClass("fb0c443c-294f-4eec-872f-b64022165dae", "ceabdce2-1420-472c-848c-b200f937e7d0", "46ce45fb-3e90-44a6-a19b-6048fde5119d")> _
Public Class CPredpisRazeni

    ' !!! Dulezite !!!

    ' Při zveřejňování (instrukce viz níže) je přidat do kódu
    'níže uvedené konstanty Assemblye a upravit konzistentně s
    'obecnou inforamcí u Assemblye. Hodnoty konstant je vhodné vygenerovat buď
    '(Nejlépe) programem UUIDGEN.EXE, který je dodáván s MS Visual Studiem
    'Cesta: [..]\Microsoft Visual Studio\ [VS_version_dir] \bin\uuidgen.exe
    'nebo také např. ve strankach http://www.guidgenerator.com/Generate.aspx .
    'Pro informaci a správné "zveřejnění" COM Assembly viz MSDN:
    'Exposing .NET Framework Components to COM
    ' MAIN BUILD TOPICS>Interoperating with Unmanaged Code>Exposing .NET Framework Components to COM
    ' Managed Code Assembly Tasks | How to:
    'http://msdn.microsoft.com/library/default.asp?url=/library/en-us/cpguide/html/cpcontheexposingdotnetframeworkcomponentstocom.asp

    ''' <summary>
    ''' COM-visible CLSID of the class.
    ''' </summary>
    Public Const ClassId As String = "fb0c443c-294f-4eec-872f-b64022165dae"
    ''' <summary>
    ''' COM-visible GUID of the default COM interface.
    ''' </summary>
    Public Const InterfaceId As String = "ceabdce2-1420-472c-848c-b200f937e7d0"
    ''' <summary>
    ''' COM-visible GUID of the COM events interface.
    ''' </summary>
    Public Const EventsId As String = "46ce45fb-3e90-44a6-a19b-6048fde5119d"


    ''' <summary>
    ''' Items keep the order in which they were added; the list starts empty.
    ''' </summary>
    Dim mSez As New System.Collections.Generic.List(Of IPredpis.enUdaj)


#Region "Přidání, počet a vrácení"


    ''' <summary>
    ''' Přidá udaj z <b>IPredpis.enUdaj</b>, podle ktereho se radi.
    ''' </summary>
    Public Sub Add(ByVal aRazenyUdaj As IPredpis.enUdaj)
        ' Duplicates are not rejected, so the same field can be added twice.
        mSez.Add(aRazenyUdaj)
    End Sub

    ''' <summary>
    ''' Vrací celkový počet přidaných položek do sady
    ''' </summary>
    Public Function Count() As Integer
        ' Zero when nothing has been added.
        Return mSez.Count()
    End Function

    ''' <summary>
    ''' Vrací razeny udaj na indexu
    ''' </summary>
    Public Function Item(ByVal aIndex As Integer) As IPredpis.enUdaj
        ' There is no bounds check here; an index outside zero to Count minus one makes the list
        ' throw ArgumentOutOfRangeException.
        Return mSez.Item(aIndex)
    End Function

#End Region ' Přidání, počet a vrácení

#Region "Metody"

#End Region ' Metody

End Class
