Imports System.IO
Imports System.Text

Namespace FileSystem
    ''' <summary>
    ''' Only builds a path. No file is created, though the Fenix folder under the temp path is.
    ''' </summary>
    Public NotInheritable Class TemporaryFileName
        ''' <summary>
        ''' Vrací v '%tmp%/Fenix' o náhodném názvu
        ''' </summary>
        ''' <returns>Název dočasného souboru</returns>
        Public Shared Function BuildName() As String
            Return BuildName(String.Empty)
        End Function


        ''' <summary>
        ''' Vrací v '%tmp%/Fenix' o náhodném názvu s prefixem
        ''' </summary>
        ''' <param name="prefix">Prefix názvu</param>
        ''' <returns>Název dočasného souboru</returns>
        ''' <exception cref="IOException">Nemohl být vytvořen dočasný adresář; nebo u názvu dočasného souboru jsou použity neplatné znaky.</exception>
        ''' <exception cref="ArgumentException">Princip názvu (folder) nemohl být vytvořen.</exception>
        Public Shared Function BuildName(prefix As String) As String
            Return BuildName(prefix, String.Empty, String.Empty)
        End Function


        ''' <summary>
        ''' Vrací v '%tmp%/Fenix' o náhodném názvu s prefixem a požadovanou příponou
        ''' </summary>
        ''' <param name="prefix">Prefix názvu</param>
        ''' <param name="extension">Přípona</param>
        ''' <returns>Název dočasného souboru</returns>
        ''' <exception cref="IOException">Nemohl být vytvořen dočasný adresář; nebo u názvu dočasného souboru jsou použity neplatné znaky.</exception>
        ''' <exception cref="ArgumentException">Princip názvu (folder) nemohl být vytvořen.</exception>
        Public Shared Function BuildName(prefix As String, extension As String) As String
            Return BuildName(prefix, String.Empty, extension)
        End Function


        ''' <summary>
        ''' Vrací v '%tmp%/Fenix' o daném názvu s požadovanou příponou
        ''' </summary>
        ''' <param name="prefix">(Volitelný) prefix názvu</param>
        ''' <param name="suffix">(Volitelný) suffix názvu</param>
        ''' <param name="extension">(Volitelná) přípona</param>
        ''' <returns>Název dočasného souboru</returns>
        ''' <exception cref="IOException">Nemohl být vytvořen dočasný adresář; nebo u názvu dočasného souboru jsou použity neplatné znaky.</exception>
        ''' <exception cref="ArgumentException">Princip názvu (folder) nemohl být vytvořen.</exception>
        Public Shared Function BuildName(prefix As String, suffix As String, extension As String) As String
            Dim result As String = buildBaseName(prefix, suffix)

            ' Strips the characters in Path.GetInvalidFileNameChars, including path separators, so
            ' the name stays inside the folder. Dots are kept.
            result = RemoveInvalidCharacters(result)

            ' extension must not be Nothing, because RemoveInvalidCharacters calls Replace on it.
            ' prefix and suffix may be Nothing or empty.
            Dim ext As String = RemoveInvalidCharacters(extension)

            ' Appends the extension, so a dot in prefix or suffix stays part of the name.
            ' Example: prefix "a.b" with extension "txt" gives "a.b_<random>.txt".
            If ext.Length > 0 Then
                result = If(ext(0) = "."c, result & ext, result & "." & ext)
            End If

            Return Path.Combine(TemporaryDirectory.Name(), result)
        End Function

        Private Shared Function buildBaseName(prefix As String, suffix As String) As String
            Dim sb As StringBuilder = New StringBuilder()

            With sb
                If Not String.IsNullOrEmpty(prefix) Then
                    .Append(prefix)
                    .Append("_")
                End If

                .Append(buildRandomBaseName())

                If Not String.IsNullOrEmpty(suffix) Then
                    .Append("_")
                    .Append(suffix)
                End If
            End With

            Return sb.ToString()
        End Function

        Private Shared Function buildRandomBaseName() As String
            ' GetRandomFileName has the form "xxxxxxxx.xxx". The dot is removed so the random part
            ' does not carry an extension of its own.
            Return Path.GetRandomFileName().Replace(".", String.Empty)
        End Function

        Public Shared Function RemoveInvalidCharacters(fileName As String) As String
            Dim result As String = fileName

            For Each c As Char In Path.GetInvalidFileNameChars()
                result = result.Replace(c, String.Empty)
            Next

            Return result
        End Function

        Private Sub New()
        End Sub
    End Class
End Namespace
