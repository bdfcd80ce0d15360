Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Class EmbeddedResourcesHelper
    Private asm As Assembly
    Sub New()
        asm = Assembly.GetExecutingAssembly
    End Sub

    ''' <summary>
    ''' Načítá obrázky jako embedded z přiloženého souboru. Takže jde o obrázky, které jsou součástí Assembly.
    ''' Soubory jsou umístěny do složky Obrázky (Mají nastavenu build action = Embedded Resource)
    ''' </summary>
    ''' <param name="ImageResourceFileName">Plný název načítaného souboru (bez cesty), například "Copy.png"</param>
    ''' <returns>Obrázek načtený ze zdroje</returns>
    ''' <remarks>Obrázek je čten jako stream</remarks>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never)>
    Friend Function GetResourceImage(ImageResourceFileName As String) As Image

        ' A missing resource and any decoding failure both return Nothing, so callers cannot
        ' tell them apart.
        Try
            Using reader As Stream = OpenResourceStream(ImageResourceFileName)
                If reader Is Nothing Then Return Nothing
                Using img As Image = Image.FromStream(reader)
                    Return New Bitmap(img)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Vrací načtenou ikonu
    ''' </summary>
    ''' <param name="IconResourceFileName">Plný název načítaného souboru (bez cesty), například "TestIkona.ico"</param>
    ''' <returns></returns>
    Friend Function GetResourceIcon(IconResourceFileName As String) As Icon
        Try
            Using reader As Stream = OpenResourceStream(IconResourceFileName)
                If reader Is Nothing Then Return Nothing
                Return New Icon(reader)
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never)>
    Public Overloads Function GetResourceIconFromImage(ImageResourceFileName As String, Optional size As Integer = 32) As Icon
        ' There is no Try here: a decoding error reaches the caller, and only a missing
        ' resource returns Nothing.
        Using reader As Stream = OpenResourceStream(ImageResourceFileName)
            If reader Is Nothing Then Return Nothing
            Using bmp As Image = Bitmap.FromStream(reader)
                Return CreateIconFromBitmap(bmp, size)
            End Using
        End Using
    End Function


    ''' <summary>
    ''' Načtení embedded z přiloženého souboru
    ''' </summary>
    ''' <param name="resourceName"></param>
    ''' <returns></returns>
    ''' <remarks>Soubor je načten jako stream</remarks>
    Private Function OpenResourceStream(resourceName As String) As Stream
        ' The name looked up is the namespace prefix plus the given file name, so "Copy.png"
        ' becomes "Syvafen.Fenix.SpolecneKlient.Copy.png". An unknown name yields Nothing, not
        ' an exception.
        Return asm.GetManifestResourceStream("Syvafen.Fenix.SpolecneKlient." & resourceName)
    End Function


    <DllImport("user32.dll", SetLastError:=True)>
    Private Shared Function DestroyIcon(hIcon As IntPtr) As Boolean
    End Function

    Private Function CreateIconFromBitmap(source As Image, Optional size As Integer = 32) As Icon
        Using bmp As Bitmap = New Bitmap(size, size, Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(bmp)
                ' Cleared to transparent so the margins left by a non-square source stay
                ' see-through.
                g.Clear(Color.Transparent)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic

                ' Fit inside the square keeping the aspect ratio, then centre. Example: a
                ' 64x32 image at size 32 gives scale 0.5, drawn 32x16 at x=0, y=8.
                Dim scale As Double = Math.Min(CDbl(size) / source.Width, CDbl(size) / source.Height)
                Dim scaledWidth As Integer = CInt(source.Width * scale)
                Dim scaledHeight As Integer = CInt(source.Height * scale)
                Dim x As Integer = (size - scaledWidth) \ 2
                Dim y As Integer = (size - scaledHeight) \ 2

                g.DrawImage(source, New Rectangle(x, y, scaledWidth, scaledHeight))
            End Using
            ' GetHicon creates an unmanaged icon handle that Icon.FromHandle does not own. The
            ' clone is returned, and the handle is released with DestroyIcon in Finally.
            Dim hIcon As IntPtr = bmp.GetHicon()
            Try
                Using tempIcon As Icon = Icon.FromHandle(hIcon)
                    Return CType(tempIcon.Clone(), Icon)
                End Using
            Finally
                DestroyIcon(hIcon)
            End Try
        End Using
    End Function

End Class
