Imports Syvafen.Fenix.Com

''' <summary>
''' Třída obsahující seznam jmenných předpisů předaný z FEN2, 
''' který je volajícím doplněn do FEN3.
''' 'Type Library' viz:
''' http://msdn.microsoft.com/library/default.asp?url=/library/en-us/vbcon98/html/vbconUsingWithTypeLibraries.asp
''' </summary>
<Microsoft.VisualBasic.ComClass("8df83a69-7dd9-4fa2-8410-b63cd69aee0a", "4bdb3b8c-1563-4eb2-893c-b8163728346b", "641cc09e-937b-4fd9-b291-6e7f32326e79")> _
Public Class CPredpisSez
    Implements IPredpisSez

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
    Public Const ClassId As String = "8df83a69-7dd9-4fa2-8410-b63cd69aee0a"
    ''' <summary>
    ''' COM-visible GUID of the default COM interface.
    ''' </summary>
    Public Const InterfaceId As String = "4bdb3b8c-1563-4eb2-893c-b8163728346b"
    ''' <summary>
    ''' COM-visible GUID of the COM events interface.
    ''' </summary>
    Public Const EventsId As String = "641cc09e-937b-4fd9-b291-6e7f32326e79"


#Region "Proměnné"

    ''' <summary>
    ''' Created in the constructor through Inicializace, so it is never Nothing on a constructed
    ''' instance.
    ''' </summary>
    Dim mSez As System.Collections.Generic.List(Of IPredpis)

#End Region ' Proměnné

#Region "Přidání a vrácení"

    ''' <summary>
    ''' Vrací počet prvků v kolekci. Ekvivalent List.Count.<br/>
    ''' </summary>
    ''' <returns>Pocet prvku, 0 a vice</returns>
    Public Function Count() As Integer
        Return mSez.Count()
    End Function

    ''' <summary>
    ''' Přidá jeden předpis do seznamu.
    ''' </summary>
    ''' <param name="aPredpis">Predpis</param>
    Public Sub Add(ByVal aPredpis As IPredpis)
        ' Nothing is checked here; Nothing and duplicates are both accepted.
        mSez.Add(aPredpis)
    End Sub

    ''' <summary>
    ''' Vrací předpis na indexu.
    ''' </summary>
    ''' <param name="aIndex">Index</param>
    Public Function Item(ByVal aIndex As Integer) As IPredpis
        ' These explicit checks throw a plain Exception with a short message in place of the
        ' list's own ArgumentOutOfRangeException.
        If aIndex < 0 Then
            Throw New Exception("(aIndex < 0).")
        End If
        If aIndex >= Me.Count() Then
            Throw New Exception("(aIndex >= Me.Count).")
        End If

        Return mSez.Item(aIndex)
    End Function

#End Region ' Přidání a vrácení

#Region "Iterator"

    Public Function GetEnumerator() As System.Collections.IEnumerator _
    Implements IPredpisSez.GetEnumerator
        ' Enumerates the live list; adding items during enumeration makes the enumerator throw on
        ' its next step.
        Return mSez.GetEnumerator()
    End Function

#End Region ' Iterator

#Region "Metody"

    Private Sub Inicializace()
        ' Each call starts a fresh empty list, discarding any earlier contents.
        mSez = New System.Collections.Generic.List(Of IPredpis)
    End Sub

#End Region ' Metody

#Region "Konstruktory a destruktory"

    Public Sub New()
        Call Inicializace()
    End Sub

#End Region ' Konstruktory a destruktory

End Class
