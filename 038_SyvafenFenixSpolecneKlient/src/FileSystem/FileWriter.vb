Imports System.IO

Namespace FileSystem

    Public Class FileWriter
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Jednoduchý zápis typu "Append" do souboru
        ''' </summary>
        ''' <param name="FullFileName">Soubor do kterého chceme zapisovat</param>
        ''' <param name="TextovyObsah">Co chceme do souboru zapsat</param>
        ''' <param name="NaNovyRadek">Vložit na nový řádek, nebo napojit na konec souboru? (Default: Na nový řádek)</param>
        Public Shared Sub PripojDoSouboru(ByVal FullFileName As String, TextovyObsah As String, Optional ByVal NaNovyRadek As Boolean = True)
            ' Creates the file if it does not exist. The containing folder must already exist.
            Using sw = File.AppendText(FullFileName)
                With sw
                    ' The break comes before the text, so a new file written with NaNovyRadek
                    ' starts with an empty line.
                    If NaNovyRadek Then
                        .WriteLine()
                    End If
                    .Write(TextovyObsah)
                    .Close()
                End With
            End Using
        End Sub
    End Class
End Namespace
