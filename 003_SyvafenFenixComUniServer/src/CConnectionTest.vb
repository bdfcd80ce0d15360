Imports Syvafen.Fenix.Com

''' <summary>
''' Testovani spojeni z FEN2.
''' </summary>
<Microsoft.VisualBasic.ComClass("AAE75644-5B20-47DC-8D6B-7651FC8D0C5C", "462E2D62-0909-4188-9AAC-AAF835A1B10A", "A16FE9E2-E2D5-4E66-BC07-4D30D65AD4E7")> _
Public Class CConnectionTest

#Region "Vlastnosti"

    ''' <summary>
    ''' verze knihovny
    ''' </summary>
    ''' <returns>Verze a cesta.</returns>
    Public Function GetVersion() As String
        Dim asm As Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' Reads the file version of the loaded library, not the assembly version, so the two may
        ' differ.
        Dim AssemblyFileInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(asm.Location)
        Return String.Format("{0} ({1})", AssemblyFileInfo.FileVersion, asm.Location)
    End Function


#End Region ' Vlastnosti

#Region "Metody"

#End Region ' Metody

#Region "Události"

#End Region ' Události

#Region "Pomocné datové typy"


#End Region ' Pomocné datové typy

End Class
