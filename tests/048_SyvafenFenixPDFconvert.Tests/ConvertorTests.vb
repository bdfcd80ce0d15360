Imports System.IO
Imports System.Windows.Forms
Imports PdfSharpCore.Pdf
Imports PdfSharpCore.Pdf.Content
Imports PdfSharpCore.Pdf.Content.Objects
Imports PdfSharpCore.Pdf.IO
Imports Syvafen.Fenix.PDFconvert
Imports Xunit

' What the desktop gives the convertor here: arial.ttf in the system's fonts folder (a copy of an
' installed DejaVu font when there is none), WinForms already running, and a user who closes the
' message boxes it shows.
Public Class Desktop
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly addedFont As String

    Public Sub New()
        Dim arial As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf")
        If Not File.Exists(arial) Then
            Directory.CreateDirectory(Path.GetDirectoryName(arial))
            File.Copy("/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf", arial)
            addedFont = arial
        End If
        Dim closer As New Threading.Thread(
            Sub()
                Do
                    Threading.Thread.Sleep(200)
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.GetType().FullName.Contains("MessageBox") Then
                            SyncLock Captions
                                Captions.Add(f.Text)
                            End SyncLock
                            f.Invoke(New MethodInvoker(AddressOf f.Close))
                        End If
                    Next
                Loop
            End Sub) With {.IsBackground = True}
        ' The host's own windows are up before it calls the library: WinForms is loaded before the
        ' convertor's assembly resolver is registered.
        Using New RichTextBox()
        End Using
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If addedFont IsNot Nothing Then File.Delete(addedFont)
    End Sub
End Class

Public Class ConvertorTests
    Implements IClassFixture(Of Desktop), IDisposable

    Private ReadOnly desktop As Desktop
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "pdfconvert-" & Guid.NewGuid().ToString("N"))

    Public Sub New(desktop As Desktop)
        Me.desktop = desktop
        Directory.CreateDirectory(work)
        SyncLock desktop.Captions
            desktop.Captions.Clear()
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(work, True)
    End Sub

    ' Pages of the PDF with, for each, the number of text-showing operators and of images drawn.
    Private Shared Function Pages(pdf As String) As List(Of (Texts As Integer, Images As Integer))
        Pages = New List(Of (Integer, Integer))
        Using doc As PdfDocument = PdfReader.Open(pdf, PdfDocumentOpenMode.ReadOnly)
            For Each page As PdfPage In doc.Pages
                Dim ops = ContentReader.ReadContent(page).OfType(Of COperator)().Select(Function(o) o.OpCode.Name).ToList()
                Pages.Add((ops.Where(Function(n) n = "Tj" OrElse n = "TJ").Count(), ops.Where(Function(n) n = "Do").Count()))
            Next
        End Using
    End Function

    <Fact>
    Public Sub ConvertTxtToPdf_WritesOneParagraphALine()
        File.WriteAllText(Path.Combine(work, "in.txt"), "Příliš žluťoučký kůň" & vbCrLf & vbCrLf & "úpěl ďábelské ódy" & vbCrLf, Text.Encoding.UTF8)

        Call New Convertor().ConvertTxtToPdf(Path.Combine(work, "in.txt"), Path.Combine(work, "out.pdf"))

        Assert.Empty(desktop.Captions)
        Assert.Equal({(3, 0)}, Pages(Path.Combine(work, "out.pdf")))
    End Sub

    <Fact>
    Public Sub ConvertRtfToPdf_WritesThePlainText()
        File.WriteAllText(Path.Combine(work, "in.rtf"), "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0 Dobr\'fd \b den\b0\par Druh\'fd \'f8\'e1dek\par}")

        Call New Convertor().ConvertRtfToPdf(Path.Combine(work, "in.rtf"), Path.Combine(work, "out.pdf"))

        Assert.Empty(desktop.Captions)
        Dim result = Pages(Path.Combine(work, "out.pdf"))
        Assert.Single(result)
        Assert.True(result(0).Texts > 0)
    End Sub

    <Fact>
    Public Sub TestPDF_WritesThePaymentSlipWithItsQrCode()
        Dim before As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = work
        Try
            Call New Convertor().TestPDF()
        Finally
            Environment.CurrentDirectory = before
        End Try

        Assert.Equal({"Hotovo"}, desktop.Captions)
        Dim result = Pages(Path.Combine(work, "TestPDF.pdf"))
        Assert.Single(result)
        Assert.Equal(1, result(0).Images)
    End Sub

    <Fact>
    Public Sub VytvorPDFSestavu_BreaksPagesAndDrawsImages()
        Dim logo As String = Path.Combine(work, "logo.png")
        Dim qr As String = Path.Combine(work, "qr.png")
        Using bmp As New Drawing.Bitmap(120, 60)
            bmp.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Using bmp As New Drawing.Bitmap(600, 600)
            bmp.Save(qr, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim hlavicka As String = "_himg[" & logo & "|60|30|right]_" & vbCrLf & "Městský úřad Testovice" & vbCrLf & "Sestava plateb"
        Dim obsah As String = "_b_Tučně_b_ a _i_kurzívou_i_" & vbCrLf & "_img[" & qr & "|0|0|center]_" & vbCrLf & "_pagebreak_" & vbCrLf &
            String.Join(vbCrLf, Enumerable.Range(1, 60).Select(Function(i) "Řádek " & i))
        Dim vystup As String = Path.Combine(work, "sestava.pdf")

        Call New Convertor().VytvorPDFSestavu(hlavicka, obsah, "Fenix", vystup, False)

        Assert.Empty(desktop.Captions)
        Dim result = Pages(vystup)
        ' Page 1: two header lines, the formatted line in three pieces, three footer texts; the logo
        ' and the QR code. Pages 2 and 3: the 60 lines that do not fit on one page, each page with
        ' header and footer.
        Assert.Equal(3, result.Count)
        Assert.Equal((2 + 3 + 3, 2), result(0))
        Assert.Equal(60 + 2 * (2 + 3), result(1).Texts + result(2).Texts)
    End Sub

    ' A line that only begins like an image command is text; an image taller than a whole page is
    ' drawn on a page of its own instead of being put off to the next page for ever.
    <Fact>
    Public Sub VytvorPDFSestavu_DrawsOddImageLines()
        Dim vysoky As String = Path.Combine(work, "vysoky.png")
        Using bmp As New Drawing.Bitmap(40, 40)
            bmp.Save(vysoky, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim vystup As String = Path.Combine(work, "sestava.pdf")

        Dim hotovo As Boolean = Threading.Tasks.Task.Run(
            Sub() Call New Convertor().VytvorPDFSestavu("Hlavička", "_img[ bez konce" & vbCrLf & "_img[" & vysoky & "|100|900|left]_", "Fenix", vystup, False)).
            Wait(TimeSpan.FromSeconds(60))

        Assert.True(hotovo)
        Assert.Empty(desktop.Captions)
        Assert.Equal({(1 + 1 + 3, 0), (1 + 3, 1)}, Pages(vystup))
    End Sub

    ' A text-only report is done before the progress thread has its window: the close comes at once.
    <Fact>
    Public Sub ProgressWindowClosedAtOnce_DoesNotStay()
        Convertor.OvladatProgress(True, "Generování PDF")
        Convertor.OvladatProgress(False, "")

        ' A window still to come is up within this time.
        Threading.Thread.Sleep(1000)
        Assert.DoesNotContain("Generování PDF", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Text))
    End Sub

    <Fact>
    Public Sub MissingSourceOrEmptyReport_IsReported()
        Call New Convertor().ConvertTxtToPdf(Path.Combine(work, "missing.txt"), Path.Combine(work, "a.pdf"))
        Call New Convertor().VytvorPDFSestavu("Hlavička", "", "Fenix", Path.Combine(work, "b.pdf"), False)
        ' no offer to open a file that was not written
        Call New Convertor().VytvorPDFSestavu("Hlavička", "", "Fenix", Path.Combine(work, "c.pdf"), True)

        Assert.Equal({"Chyba", "Chyba při generování PDF", "Chyba při generování PDF"}, desktop.Captions)
        Assert.False(File.Exists(Path.Combine(work, "a.pdf")))
    End Sub
End Class
