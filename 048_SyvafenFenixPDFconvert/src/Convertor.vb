' Loads bundled library assemblies from manifest resources into a shared cache and serves them to
' the runtime on demand. It then uses those libraries to turn text and RTF files into PDFs, draw a
' fixed sample payment page, and build a paged report from marked-up text. The shared constructor
' hooks AssemblyResolve and preloads the list before any member of the class runs, so the PDF
' library types resolve from the embedded copies. VytvorPDFSestavu renders each page into its own
' temporary PDF and then imports every page into one output file, using DrawFormattedText for
' inline style markers and OvladatProgress for a marquee window on its own STA thread. The
' conversion methods catch their errors and report them in message boxes instead of throwing to
' the caller.
Imports PdfSharpCore.Drawing
Imports PdfSharpCore.Pdf
Imports PdfSharpCore.Pdf.IO
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Forms

Public Class Convertor : Implements IConvertor

    ''' <summary>
    ''' Base64 text that GetQrImage decodes into the image drawn on the sample page.
    ''' </summary>
    Private Shared ReadOnly base64QRImage As String = "iVBORw0KGgoAAAANSUhEUgAAAUoAAAFKAQAAAABTUiuoAAAB+ElEQVR4nO2ZTc6bMBCGn6mRsgTpO0COYm7Wq8FRcgOzjGT0doHNl2ZRhVYkljqzQBiexSuN5tcmXrT5x6skOOqoo4466uiZqBXrtjfmAWCpn8fTBTh6BI2SpAREZWwEbCRIkvQ7eo4AR4+gSwkhTUuHpvrbzLr3CHD0BeuezgYhG3RZLO8Q4Og/oJr6u0lprdXq3QIc/YPV2OoFezBZnIQBPM7OH9fqaPHWbAAELN4uMpavDKx2vgBHD3vrIYTmARPcrcTb2QIcPT5vjYsZs5lp6iVYOrbHPKw+bzWD7j1hyESt23FrDOfr3RTTWiPv41od3VBN/d3M7KJyBIgJgODTcTMo27YipiDo87bV2N4gSFNdaGj6uFZHi7foc40oVduOqX5zb7WCSrdLjajab9jPBND7nrAdtM5bYwCWiwBhMX1lm6/CWAbvMppBa91SrgmPIOglTXsZ80zYCEopUgmkFOrb9z0JeN1qDu1Lq2F2lcyG1UpYJe/gW0O/746JN7Pio6WDh2VhI1odfbg7Lk3gaqVF3Fv7ZrT+x+g+HQOx1q3Hvr3P+HTcKmo2lCQo1XRo4xsFOHoEjakmwXlg22V4JmwFfb471jyEDKxdTYUhnyrA0b/YE25WBuNSwVT95PNWI+jz3bHKo+zgzxfgqKOOOuqoowfQX3ecKN8NtS8EAAAAAElFTkSuQmCC"
    ''' <summary>
    ''' Cache of loaded assemblies, keyed case-insensitively by resource file name and guarded by
    ''' SyncLock. Loading from a byte array yields a new assembly each time, so the cache makes
    ''' repeated requests for one library return the same instance.
    ''' </summary>
    Private Shared ReadOnly nacteneKnihovny As New Dictionary(Of String, System.Reflection.Assembly)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' A shared constructor runs once, before the first use of the type. The handler is registered
    ''' before the preload, so any resolve request raised during the preload is already served.
    ''' </summary>
    Shared Sub New()
        AddHandler System.AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolverEmbeddedKnihoven
        NacteniEmbeddedKnihoven()
    End Sub

    Private Shared Function ResolverEmbeddedKnihoven(sender As Object, args As ResolveEventArgs) As System.Reflection.Assembly
        ' Turns the requested display name into the resource file name. For example, "SkiaSharp,
        ' Culture=neutral, PublicKeyToken=..." becomes "SkiaSharp.dll".
        Dim jmenoSouboru As String = New System.Reflection.AssemblyName(args.Name).Name & ".dll"

        ' The handler fires for every assembly the runtime cannot find, including ones that are
        ' not embedded; those give Nothing here.
        Dim assembly = NactiEmbeddedKnihovnu(jmenoSouboru)
        ' Returning Nothing makes the runtime raise its usual load failure; the message box is
        ' shown only for a library that is embedded.
        If assembly Is Nothing AndAlso System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceInfo($"Syvafen.Fenix.PDFconvert.{jmenoSouboru}") IsNot Nothing Then
            System.Windows.Forms.MessageBox.Show($"Chyba: Nelze načíst {jmenoSouboru}.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return assembly
    End Function

    ''' <summary>
    ''' Preloads each listed library and collects one error line per failure. It returns an empty
    ''' string when all of them load. The shared constructor ignores the returned text.
    ''' </summary>
    Public Shared Function NacteniEmbeddedKnihoven() As String
        Dim errorMessages As String = ""
        ' Each name is appended to the resource prefix, so it must match the embedded resource
        ' name exactly; the cache key alone is case-insensitive.
        Dim dllsToLoad As String() = New String() {"iTextSharp.LGPLv2.Core.dll", "BouncyCastle.Cryptography.dll", "SkiaSharp.dll", "System.Buffers.dll", "System.Memory.dll", "System.Numerics.Vectors.dll", "System.Runtime.CompilerServices.Unsafe.dll", "ICSharpCode.SharpZipLib.dll", "PdfSharpCore.dll", "SixLabors.Fonts.dll", "SixLabors.ImageSharp.dll"}

        For Each dllName As String In dllsToLoad
            Try
                Dim assembly = NactiEmbeddedKnihovnu(dllName)
                If assembly Is Nothing Then
                    errorMessages &= "Chyba při načítání " & dllName & vbCrLf
                End If
            Catch ex As Exception
                ' NactiEmbeddedKnihovnu catches its own exceptions and returns Nothing, so most
                ' failures are recorded by the Nothing check above instead of here.
                errorMessages &= ex.Message & vbCrLf
            End Try
        Next
        Return errorMessages
    End Function

    ''' <summary>
    ''' The cache is checked under the lock, the bytes are read and loaded outside it so other
    ''' callers are not blocked, and then the cache is checked again under the lock. If two threads
    ''' load the same library at once, the first stored assembly wins and both callers get it. A
    ''' missing resource returns Nothing; an exception shows a message box and also returns Nothing.
    ''' </summary>
    Public Shared Function NactiEmbeddedKnihovnu(resourceName As String) As System.Reflection.Assembly
        Try
            SyncLock nacteneKnihovny
                Dim nactena As System.Reflection.Assembly = Nothing
                If nacteneKnihovny.TryGetValue(resourceName, nactena) Then Return nactena
            End SyncLock
            Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim fullResourceName As String = $"Syvafen.Fenix.PDFconvert.{resourceName}" 'nutno tady dat projectove jmeno dll knihovny

            Using stream As System.IO.Stream = assembly.GetManifestResourceStream(fullResourceName)
                If stream Is Nothing Then
                    Return Nothing
                End If

                ' In VB the bound is the upper index, so Length - 1 gives exactly Length bytes; a
                ' 1000-byte stream gives indices 0 to 999.
                Dim assemblyData(stream.Length - 1) As Byte
                stream.Read(assemblyData, 0, assemblyData.Length)

                ' Loads the image from memory, so the assembly has no file location on disk.
                Dim nactenaKnihovna As System.Reflection.Assembly = System.Reflection.Assembly.Load(assemblyData)
                SyncLock nacteneKnihovny
                    Dim existujici As System.Reflection.Assembly = Nothing
                    ' Another thread stored this library while these bytes were being loaded; the
                    ' stored instance is returned and the new one is dropped.
                    If nacteneKnihovny.TryGetValue(resourceName, existujici) Then Return existujici
                    nacteneKnihovny(resourceName) = nactenaKnihovna
                End SyncLock
                Return nactenaKnihovna
            End Using

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Chyba při načítání embedded DLL: " & ex.Message, "Chyba", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' A missing input file gets a message box and an early return, and no output file is created.
    ''' Any existing output file is deleted and rewritten, one paragraph per input line.
    ''' </summary>
    Public Sub ConvertTxtToPdf(inputTxt As String, outputPdf As String) Implements IConvertor.ConvertTxtToPdf
        If Not System.IO.File.Exists(inputTxt) Then
            System.Windows.Forms.MessageBox.Show("Zdrojový soubor neexistuje: " & inputTxt, "Chyba", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        End If

        Try
            If System.IO.File.Exists(outputPdf) Then
                System.IO.File.Delete(outputPdf)
            End If

            ' FileShare.None keeps other processes from opening the output while the PDF is
            ' written.
            Using fs As New System.IO.FileStream(outputPdf, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                Dim doc As New iTextSharp.text.Document
                ' Binds a writer to the document and stream. This has to happen before Open, or
                ' the document has nothing to write to.
                iTextSharp.text.pdf.PdfWriter.GetInstance(doc, fs)
                doc.Open()

                ' An embedded Identity-H font is used so text outside Latin-1, such as Czech
                ' diacritics, renders. If arial.ttf is missing from the system's fonts folder, the
                ' font call throws into the catch below.
                Dim pdfBaseFont = iTextSharp.text.pdf.BaseFont.CreateFont(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"), iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED)
                Dim pdfFont As New iTextSharp.text.Font(pdfBaseFont, 10)

                ' Encoding.Default reads the file in the system's default code page.
                For Each line As String In System.IO.File.ReadAllLines(inputTxt, System.Text.Encoding.Default)
                    ' An empty paragraph takes no space, so a blank or whitespace-only line is
                    ' written as a single space to keep its line height.
                    doc.Add(New iTextSharp.text.Paragraph(If(String.IsNullOrWhiteSpace(line), " ", line), pdfFont))
                Next
                ' Closing the document writes the end of the PDF into fs. It must happen inside
                ' the Using, before the stream is disposed.
                doc.Close()
            End Using
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Chyba při konverzi TXT: " & ex.Message, "Chyba", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The RichTextBox is used only to parse the RTF into plain text. All formatting is dropped,
    ''' and the whole text becomes one paragraph in Arial 10.
    ''' </summary>
    Public Sub ConvertRtfToPdf(inputRtf As String, outputPdf As String) Implements IConvertor.ConvertRtfToPdf
        If Not System.IO.File.Exists(inputRtf) Then
            System.Windows.Forms.MessageBox.Show("Zdrojový soubor neexistuje: " & inputRtf, "Chyba", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            Return
        End If

        Try
            If System.IO.File.Exists(outputPdf) Then
                System.IO.File.Delete(outputPdf)
            End If

            Using fs As New System.IO.FileStream(outputPdf, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                Dim doc As New iTextSharp.text.Document
                iTextSharp.text.pdf.PdfWriter.GetInstance(doc, fs)
                doc.Open()

                Using rtb As New System.Windows.Forms.RichTextBox
                    ' Loading a file that is not valid RTF throws, and the catch below reports it.
                    rtb.LoadFile(inputRtf, System.Windows.Forms.RichTextBoxStreamType.RichText)

                    Dim pdfBaseFont = iTextSharp.text.pdf.BaseFont.CreateFont(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"), iTextSharp.text.pdf.BaseFont.IDENTITY_H, iTextSharp.text.pdf.BaseFont.EMBEDDED)
                    Dim pdfFont As New iTextSharp.text.Font(pdfBaseFont, 10)
                    doc.Add(New iTextSharp.text.Paragraph(rtb.Text, pdfFont))
                End Using

                ' The document is closed after the RichTextBox is disposed but before the file
                ' stream is, so the PDF ends up complete on disk.
                doc.Close()
            End Using
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Chyba při konverzi RTF: " & ex.Message, "Chyba", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of fixed sample content. Positions are in points from the top-left corner,
    ''' and a y cursor moves down after each block. Only the save step is inside the Try, so errors
    ''' while drawing reach the caller.
    ''' </summary>
    Public Sub TestPDF() Implements IConvertor.TestPDF
        Dim document As New PdfDocument()
        document.Info.Title = "Podklad pro platbu"

        Dim page As PdfPage = document.AddPage()
        Dim gfx As XGraphics = XGraphics.FromPdfPage(page)

        ' Fonty
        Dim fontBold As New XFont("Arial", 16, XFontStyle.Bold)
        Dim fontNormal As New XFont("Arial", 12, XFontStyle.Regular)
        Dim fontLabel As New XFont("Arial", 12, XFontStyle.Bold)
        Dim fontSmall As New XFont("Arial", 10, XFontStyle.Italic)

        Dim leftMargin As Double = 40
        Dim rightMargin As Double = page.Width.Point - 40
        Dim y As Double = 40

        ' Nadpis
        Dim headerRect As New XRect(leftMargin, y, page.Width.Point - 2 * leftMargin, 30)
        gfx.DrawString("Městský úřad Testovice nad Lipou", fontBold, XBrushes.Black, headerRect, XStringFormats.TopCenter)
        y += 30

        ' Adresa
        headerRect = New XRect(leftMargin, y, page.Width.Point - 2 * leftMargin, 20)
        gfx.DrawString("lipové náměstí 52, 394 00 Testovice nad Lipou, IČO: 00123456", fontNormal, XBrushes.Black, headerRect, XStringFormats.TopCenter)
        y += 30

        ' "Podklad pro online platbu"
        headerRect = New XRect(leftMargin, y, page.Width.Point - 2 * leftMargin, 30)
        gfx.DrawString("Podklad pro online platbu", fontBold, XBrushes.Black, headerRect, XStringFormats.TopCenter)
        y += 40

        ' Horizontální čára symetricky
        Dim lineLeft As Double = leftMargin
        ' The rule spans 90 percent of the text width from the left margin. On a 595-point page it
        ' ends at 40 + 0.9 × 515 = 503.5.
        Dim lineRight As Double = leftMargin + 0.9 * (page.Width.Point - 2 * leftMargin)
        gfx.DrawLine(XPens.Black, lineLeft, y, lineRight, y)

        y += 15

        Dim boxWidth As Double = 250
        Dim boxHeight As Double = 80
        ' The left box is a fixed 250 × 80 points. Its four text rows start 5 points inside and
        ' step down 20 points each.
        Dim boxRect As New XRect(leftMargin, y, boxWidth, boxHeight)
        gfx.DrawRectangle(XPens.Black, boxRect)

        Dim innerY As Double = y + 5
        gfx.DrawString("Plátce:", fontLabel, XBrushes.Black, New XRect(leftMargin + 5, innerY, boxWidth - 10, 20), XStringFormats.TopLeft)
        innerY += 20
        gfx.DrawString("Jan Lipovský", fontNormal, XBrushes.Black, New XRect(leftMargin + 5, innerY, boxWidth - 10, 20), XStringFormats.TopLeft)
        innerY += 20
        gfx.DrawString("Ulice 123", fontNormal, XBrushes.Black, New XRect(leftMargin + 5, innerY, boxWidth - 10, 20), XStringFormats.TopLeft)
        innerY += 20
        gfx.DrawString("123 45 Město", fontNormal, XBrushes.Black, New XRect(leftMargin + 5, innerY, boxWidth - 10, 20), XStringFormats.TopLeft)

        ' Vpravo: tabulka platby
        Dim rightBoxX As Double = leftMargin + boxWidth + 20
        Dim rightBoxWidth As Double = page.Width.Point - rightBoxX - leftMargin
        Dim rightY As Double = y

        gfx.DrawString("Popis platby:", fontLabel, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth, 20), XStringFormats.TopLeft)
        rightY += 20
        gfx.DrawString("Poplatek za odpad za rok 2025", fontNormal, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth, 20), XStringFormats.TopLeft)
        rightY += 25

        ' Each label fills the left half of the column, and its value is right-aligned in the
        ' right half on the same row.
        gfx.DrawString("Částka k úhradě:", fontLabel, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth / 2, 20), XStringFormats.TopLeft)
        gfx.DrawString("700 Kč", fontNormal, XBrushes.Black, New XRect(rightBoxX + rightBoxWidth / 2, rightY, rightBoxWidth / 2, 20), XStringFormats.TopRight)
        rightY += 20

        gfx.DrawString("Bankovní účet:", fontLabel, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth / 2, 20), XStringFormats.TopLeft)
        gfx.DrawString("123456789/0100", fontNormal, XBrushes.Black, New XRect(rightBoxX + rightBoxWidth / 2, rightY, rightBoxWidth / 2, 20), XStringFormats.TopRight)
        rightY += 20

        gfx.DrawString("Variabilní symbol (VS):", fontLabel, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth / 2, 20), XStringFormats.TopLeft)
        gfx.DrawString("2501", fontNormal, XBrushes.Black, New XRect(rightBoxX + rightBoxWidth / 2, rightY, rightBoxWidth / 2, 20), XStringFormats.TopRight)
        rightY += 20

        gfx.DrawString("Specifický symbol (SS):", fontLabel, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth / 2, 20), XStringFormats.TopLeft)
        gfx.DrawString("0125", fontNormal, XBrushes.Black, New XRect(rightBoxX + rightBoxWidth / 2, rightY, rightBoxWidth / 2, 20), XStringFormats.TopRight)
        rightY += 20

        gfx.DrawString("Datum splatnosti:", fontLabel, XBrushes.Black, New XRect(rightBoxX, rightY, rightBoxWidth / 2, 20), XStringFormats.TopLeft)
        gfx.DrawString("15.07.2025", fontNormal, XBrushes.Black, New XRect(rightBoxX + rightBoxWidth / 2, rightY, rightBoxWidth / 2, 20), XStringFormats.TopRight)
        rightY += 30

        ' QR kód pod obě části
        y = Math.Max(y + boxHeight, rightY)

        ' The bitmap is encoded as PNG into memory and disposed at once. The stream is rewound
        ' because Save leaves its position at the end.
        Dim qrBitmap As System.Drawing.Image = Convertor.GetQrImage()
        Using qrStream As New MemoryStream()
            qrBitmap.Save(qrStream, System.Drawing.Imaging.ImageFormat.Png)
            qrBitmap.Dispose()
            qrStream.Position = 0
            Dim qrImage = XImage.FromStream(Function() qrStream)
            ' Drawn at a fixed 100 × 100 points, whatever the image's pixel size.
            gfx.DrawImage(qrImage, leftMargin, y, 100, 100) ' velikost QR kódu
            y += 110
        End Using

        ' Spodní linka
        Dim bottomY As Double = page.Height.Point - 50
        gfx.DrawLine(XPens.Black, lineLeft, bottomY, lineRight, bottomY)

        ' Spodní patička s uživatelem a jménem systému
        Dim footerText As String = "Vytiskl systém Fenix – uživatel: " & Environment.UserName

        gfx.DrawString(footerText, fontSmall, XBrushes.Gray, New XRect(leftMargin, bottomY + 10, page.Width.Point - 2 * leftMargin, 20), XStringFormats.TopLeft)
        ' === Uložení ===
        Dim outputPath As String = "TestPDF.pdf"

        Try
            document.Save(outputPath)
            document.Close()
            MessageBox.Show("PDF bylo uloženo: " & outputPath, "Hotovo", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Chyba při ukládání PDF: " & ex.Message, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The returned bitmap is a copy. A GDI+ bitmap made from a stream depends on that stream for
    ''' its lifetime, and copying lets both the stream and the first bitmap be disposed. The caller
    ''' owns and disposes the result.
    ''' </summary>
    Public Shared Function GetQrImage() As Bitmap
        Dim bytes As Byte() = Convert.FromBase64String(Convertor.base64QRImage)
        Using ms As New MemoryStream(bytes)
            Using nacteny As New Bitmap(ms)
                Return New Bitmap(nacteny)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The Static locals live for the whole process and are shared by every caller of this Shared
    ''' method. Show starts a new STA thread with its own message loop and blocks until the window
    ''' has appeared. A call that finds that thread still alive returns at once. Hide closes the
    ''' form on the thread that owns it and clears both locals, so the next show starts a fresh
    ''' thread.
    ''' </summary>
    Public Shared Sub OvladatProgress(viditelne As Boolean, NadpisInfo As String)
        Static progressForm As Form = Nothing
        Static progressThread As Thread = Nothing

        If viditelne Then
            ' Pokud už běží, nespouštěj nové okno
            If progressThread IsNot Nothing AndAlso progressThread.IsAlive Then Return
            ' Set by the form's Shown handler on the progress thread. The calling thread waits on
            ' it below.
            Dim zobrazeno As New ManualResetEvent(False)
            progressThread = New Thread(
                Sub()
                    ' Assigned on the progress thread. The caller can rely on it only after the
                    ' wait below has returned.
                    progressForm = New Form()
                    AddHandler progressForm.Shown, Sub() zobrazeno.Set()
                    With progressForm
                        .Size = New Size(350, 100)
                        .Text = NadpisInfo
                        .ControlBox = False
                        .FormBorderStyle = FormBorderStyle.FixedDialog
                        .StartPosition = FormStartPosition.CenterScreen
                        .TopMost = True
                        .BackColor = Color.White
                    End With

                    Dim pb As New ProgressBar()
                    With pb
                        .Style = ProgressBarStyle.Marquee
                        .MarqueeAnimationSpeed = 30
                        .Dock = DockStyle.Bottom
                        .Height = 20
                    End With

                    Dim lbl As New Label()
                    With lbl
                        .Text = "Prosím čekejte, generuji PDF sestavu..."
                        .Dock = DockStyle.Fill
                        .TextAlign = ContentAlignment.MiddleCenter
                        .Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    End With

                    progressForm.Controls.Add(lbl)
                    progressForm.Controls.Add(pb)
                    ' Runs this thread's message loop until the form closes. Closing the form ends
                    ' the loop and the thread.
                    Application.Run(progressForm)
                End Sub
            )
            ' Windows Forms needs a single-threaded apartment, and the apartment has to be set
            ' before Start.
            progressThread.SetApartmentState(ApartmentState.STA)
            progressThread.Start()
            ' A close that came before the window is shown would find no window to close.
            zobrazeno.WaitOne()
        Else
            ' Zavření okna
            If progressForm IsNot Nothing Then
                ' The form belongs to the progress thread, so a close from any other thread, the
                ' usual case, is marshalled there with Invoke.
                If progressForm.InvokeRequired Then
                    progressForm.Invoke(Sub() progressForm.Close())
                Else
                    progressForm.Close()
                End If
                ' Clearing both locals lets the next show call start a new window.
                progressForm = Nothing
                progressThread = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the report page by page. Each page is its own PdfDocument with the header repeated on
    ''' it, followed by as many content lines as fit and a footer, and it is saved to a temporary
    ''' PDF. All temporary PDFs are then merged into souborCesta. Markers in the text are
    ''' _himg[...]_ on the first header line, and _img[...]_ and _pagebreak_ in content lines.
    ''' </summary>
    Public Sub VytvorPDFSestavu(hlavicka As String, obsah As String, paticka As String, souborCesta As String, ZobrazitHlaskuNaotevreni As Boolean) Implements IConvertor.VytvorPDFSestavu
        ' Empty entries are removed, so blank content lines disappear. For example, "a" CRLF CRLF
        ' "b" gives {"a", "b"}. Text with only LF line endings stays a single line.
        Dim radky As String() = obsah.Split(
            New String() {vbCrLf},
        StringSplitOptions.RemoveEmptyEntries
        )
        ' The index of the next content line to place. It carries over from page to page, and the
        ' outer loop ends when every line is used.
        Dim aktualniIndex As Integer = 0
        Dim Page As Integer = 0
        Dim tempImages As New List(Of String)()
        Dim fontZaznamu As New XFont("Courier New", 11, XFontStyle.Regular)
        Dim fontPaticky As New XFont("Courier New", 10, XFontStyle.Regular)
        Dim tempPdfs As New List(Of String)
        Dim uspech As Boolean = False
        ' Shown before the Try and closed after the Catch, so the window also closes when
        ' generation fails.
        OvladatProgress(True, "Generování PDF")

        Try
            Do While aktualniIndex < radky.Length
                Page += 1
                Dim dokument As New PdfDocument()
                Dim stranka As PdfPage = dokument.AddPage()
                Dim gfx As XGraphics = XGraphics.FromPdfPage(stranka)
                Dim sirkaStrany = stranka.Width.Point
                Dim vyskaStrany = stranka.Height.Point
                ' Content has to stay above this line, 60 points above the page bottom, where the
                ' footer rule is drawn.
                Dim MaxYStranka As Double = vyskaStrany - 60
                Dim MaxYHorni As Double = 40
                Dim MaxYSpodni As Double = MaxYStranka
                Dim y As Double = MaxYHorni ' horní margin

                ' Empty entries are kept here, so blank header lines still take up their line
                ' height.
                Dim radkyHlavicky = hlavicka.Split(New String() {vbCrLf}, StringSplitOptions.None)

                ' A header image is recognised only as the first header line.
                If radkyHlavicky.Length > 0 AndAlso radkyHlavicky(0).StartsWith("_himg[") Then
                    Dim cmd = radkyHlavicky(0)
                    If cmd.EndsWith("]_") Then
                        ' Strips "_himg[" (6 characters) and "]_" (2 characters). For example,
                        ' "_himg[logo.png|100|50|center]_" gives "logo.png|100|50|center": path,
                        ' width, height and alignment, separated by pipes.
                        Dim parametry = cmd.Substring(6, cmd.Length - 8)
                        Dim casti = parametry.Split("|"c)

                        Dim cesta = If(casti.Length > 0, casti(0), "")
                        Dim w As Integer = 0, h As Integer = 0
                        Dim zarovnani = "left"

                        ' A missing or unparsable size stays 0, and 0 means the natural size is
                        ' used.
                        If casti.Length > 1 Then Integer.TryParse(casti(1), w)
                        If casti.Length > 2 Then Integer.TryParse(casti(2), h)
                        If casti.Length > 3 Then zarovnani = casti(3).ToLower()

                        If File.Exists(cesta) Then
                            Using tmpImg = XImage.FromFile(cesta)
                                ' The natural size in points is pixels × 72 / dpi. For example,
                                ' 300 px at 96 dpi gives 225 points.
                                Dim width = If(w > 0, w, tmpImg.PixelWidth * 72 / tmpImg.HorizontalResolution)
                                Dim height = If(h > 0, h, tmpImg.PixelHeight * 72 / tmpImg.VerticalResolution)

                                Dim x As Double
                                Select Case zarovnani
                                    Case "center"
                                        ' Center uses the whole page width. For example, a
                                        ' 100-point image on a 595-point page gets x = 247.5.
                                        ' Right keeps the 40-point margin.
                                        x = (sirkaStrany - width) / 2
                                    Case "right"
                                        x = sirkaStrany - width - 40
                                    Case Else
                                        x = 40
                                End Select

                                ' The image is drawn at the top margin but does not move
                                ' yHlavicka, so the header text starts at the same y.
                                gfx.DrawImage(tmpImg, x, MaxYHorni, width, height)
                            End Using
                        End If
                    End If
                End If


                ' Vykreslení hlavičky
                Dim yHlavicka As Double = y

                ' Vykreslování textu řádek po řádku
                For i As Integer = 0 To radkyHlavicky.Length - 1
                    Dim line As String = radkyHlavicky(i)

                    ' Pokud je tento řádek obrázkový příkaz, přeskočíme ho, protože ho už vykreslujeme výše
                    If line.StartsWith("_himg[") Then Continue For

                    ' Ostatní řádky vykreslí text
                    DrawFormattedText(gfx, line, 40, yHlavicka + fontZaznamu.Size, fontZaznamu)
                    yHlavicka += fontZaznamu.Height + 2
                Next

                ' Oddělení od obsahu linkou
                yHlavicka += 5
                gfx.DrawLine(XPens.Black, 40, yHlavicka, sirkaStrany - 40, yHlavicka)

                ' Posunutí Y pro obsah
                y = yHlavicka + 15

                While aktualniIndex < radky.Length
                    Dim s = radky(aktualniIndex)

                    ' The marker is matched trimmed and case-insensitively, is consumed, and ends
                    ' the page. If it is the last line, the index reaches the end and no blank
                    ' page follows.
                    If s.Trim().ToLower() = "_pagebreak_" Then
                        aktualniIndex += 1 ' posuneme na další sekci
                        Exit While
                    End If


                    If s.StartsWith("_img[") AndAlso s.EndsWith("]_") Then
                        ' Strips "_img[" (5 characters) and "]_" (2 characters). The parameters
                        ' have the same meaning as in the header image.
                        Dim parametry = s.Substring(5, s.Length - 7)
                        Dim casti = parametry.Split("|"c)

                        Dim cesta = If(casti.Length > 0, casti(0), "")
                        Dim w As Integer = 0, h As Integer = 0
                        Dim zarovnani = "left"

                        If casti.Length > 1 Then Integer.TryParse(casti(1), w)
                        If casti.Length > 2 Then Integer.TryParse(casti(2), h)
                        If casti.Length > 3 Then zarovnani = casti(3).ToLower()

                        ' A missing image file is skipped silently, and the index still moves on
                        ' to the next line.
                        If File.Exists(cesta) Then
                            Dim img As XImage = Nothing
                            ' A square image goes through LoadAndResizeQrImageBitmap, capped at
                            ' 450 px, and is saved as a temporary JPEG. The path is recorded so
                            ' the file can be deleted after the merge.
                            If IsQrCode(cesta) Then
                                ' GetTempFileName creates an empty .tmp file. That file is
                                ' deleted, and the name with a .jpg extension is used instead.
                                Dim tempPath As String = Path.GetTempFileName()
                                File.Delete(tempPath)
                                tempPath = Path.ChangeExtension(tempPath, ".jpg")
                                Using qrBmp As Bitmap = LoadAndResizeQrImageBitmap(cesta, 450)
                                    qrBmp.Save(tempPath, Imaging.ImageFormat.Jpeg)
                                End Using
                                tempImages.Add(tempPath)
                                img = XImage.FromFile(tempPath)
                            Else
                                img = XImage.FromFile(cesta)
                            End If


                            ' For a resized square image the natural size comes from the resized
                            ' pixels. For example, 450 px at 96 dpi gives 337.5 points.
                            Dim width = If(w > 0, w, img.PixelWidth * 72 / img.HorizontalResolution)
                            Dim height = If(h > 0, h, img.PixelHeight * 72 / img.VerticalResolution)

                            ' An image that does not fit leaves aktualniIndex unchanged, so the
                            ' same line starts the next page; on a page with no content yet it is
                            ' drawn anyway.
                            If y + height > MaxYSpodni AndAlso y > yHlavicka + 15 Then
                                img.Dispose()
                                Exit While
                            End If

                            Dim x As Double
                            Select Case zarovnani
                                Case "center"
                                    x = (sirkaStrany - width) / 2
                                Case "right"
                                    x = sirkaStrany - width - 40
                                Case Else
                                    x = 40
                            End Select

                            gfx.DrawImage(img, x, y, width, height)
                            y += height + 10
                            img.Dispose()
                        End If
                    Else
                        ' A text line that does not fit ends the page without moving the index, so
                        ' that line opens the next page.
                        If y + fontZaznamu.Height > MaxYSpodni Then
                            Exit While
                        End If
                        DrawFormattedText(gfx, s, 40, y + fontZaznamu.Size, fontZaznamu)
                        y += fontZaznamu.Height + 2
                    End If
                    aktualniIndex += 1
                End While

                ' Vykreslení patičky
                Dim footerY = MaxYStranka
                gfx.DrawLine(XPens.Black, 40, footerY, sirkaStrany - 40, footerY)

                ' The footer text, page number and timestamp share one rectangle and are set apart
                ' only by left, center and right alignment.
                Dim footerCenter As New XRect(40, footerY + 10, sirkaStrany - 40 - 40, 20)

                ' Patička vlevo
                gfx.DrawString(paticka, fontPaticky, XBrushes.Gray, footerCenter, XStringFormats.CenterLeft)

                ' Stránka na střed
                gfx.DrawString("Strana " & Page, fontPaticky, XBrushes.Gray, footerCenter, XStringFormats.Center)

                ' Datum a čas vpravo
                gfx.DrawString("Tisk " & DateTime.Now.ToString("dd.MM.yyyy HH:mm:ss"), fontPaticky, XBrushes.Gray, footerCenter, XStringFormats.CenterRight)

                ' The graphics object is released before the document is saved.
                gfx.Dispose()


                ' The same temporary-name step as for images, this time giving a .pdf file.
                Dim tempPdf As String = Path.GetTempFileName()
                File.Delete(tempPdf)
                tempPdf = Path.ChangeExtension(tempPdf, ".pdf")
                dokument.Save(tempPdf)
                dokument.Close()
                tempPdfs.Add(tempPdf)
            Loop

            ' PdfSharpCore can add pages from another document only if that document was opened in
            ' Import mode. Each temporary PDF is deleted once its pages are copied.
            Dim celku As New PdfDocument()
            For Each pdf In tempPdfs
                Dim temp As PdfDocument = PdfReader.Open(pdf, PdfDocumentOpenMode.Import)
                For i As Integer = 0 To temp.PageCount - 1
                    celku.AddPage(temp.Pages(i), PdfSharpCore.Pdf.AnnotationCopyingType.ShallowCopy)
                Next
                temp.Close()
                File.Delete(pdf)
            Next
            celku.Save(souborCesta)
            celku.Close()
            uspech = True

            ' This cleanup is inside the Try after the save, so it runs only when the merged file
            ' has been written.
            For Each img In tempImages
                Try
                    If File.Exists(img) Then File.Delete(img)
                Catch ex As Exception
                    ' Tichý catch – mlčí a nic nedělá
                End Try
            Next
        Catch ex As Exception
            ' Errors are shown and swallowed, so the progress window still closes; the open
            ' prompt appears only after success.
            MsgBox("Chyba: " & ex.Message, MsgBoxStyle.Critical, "Chyba při generování PDF")
        End Try
        ' Runs after success and after a caught failure alike.
        OvladatProgress(False, "")


        ' Dotaz na otevření
        If ZobrazitHlaskuNaotevreni = True AndAlso uspech Then
            If MessageBox.Show("Chcete PDF soubor nyní otevřít?", "Otevřít PDF", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' Opens the file with the application associated with PDF files.
                Process.Start(souborCesta)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Treats any square image as a QR code; nothing else is checked. The Using releases the image
    ''' file once the check is done.
    ''' </summary>
    Public Function IsQrCode(cestaImg As String) As Boolean
        Using img = System.Drawing.Image.FromFile(cestaImg)
            Return img.Width = img.Height
        End Using
    End Function
    ''' <summary>
    ''' A non-square image is returned as an unchanged copy. A square image is redrawn bicubically
    ''' with side min(width, maxSize). For example, 600 px with a limit of 450 gives 450 × 450,
    ''' while 300 px stays 300 × 300. The result is independent of the file, which the Using
    ''' releases.
    ''' </summary>
    Public Function LoadAndResizeQrImageBitmap(cesta As String, maxSize As Integer) As System.Drawing.Bitmap
        Using original = System.Drawing.Image.FromFile(cesta)
            If original.Width <> original.Height Then Return New System.Drawing.Bitmap(original)
            Dim s = Math.Min(original.Width, maxSize)
            If original.Width <= maxSize Then s = original.Width
            Dim newImg As New System.Drawing.Bitmap(s, s)
            Using g = System.Drawing.Graphics.FromImage(newImg)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(original, 0, 0, s, s)
            End Using
            Return newImg
        End Using
    End Function
    ''' <summary>
    ''' Draws one line starting at baseline y. Each marker switches to its own style, or back to
    ''' normal if that style is already on, so only one style applies at a time. For example, "a
    ''' _b_x_b_ c" gives "a " normal, "x" bold and " c" normal, and "_b__i_" gives italic, not bold
    ''' italic. Nothing is wrapped.
    ''' </summary>
    Public Sub DrawFormattedText(gfx As XGraphics, text As String, x As Double, y As Double, fontBase As XFont)
        Dim pattern As String = "(_b_|_i_|_u_|_s_)"
        Dim fragments As New List(Of (String, String))
        Dim currentStyle As String = "normal"
        ' Because the pattern is a capturing group, Regex.Split keeps the markers in the result,
        ' which lets the loop react to them.
        Dim parts = Regex.Split(text, pattern)
        Dim posX As Double

        For Each part In parts
            Select Case part
                Case "_b_"
                    currentStyle = If(currentStyle = "bold", "normal", "bold")
                Case "_i_"
                    currentStyle = If(currentStyle = "italic", "normal", "italic")
                Case "_u_"
                    currentStyle = If(currentStyle = "underline", "normal", "underline")
                Case "_s_"
                    currentStyle = If(currentStyle = "strikeout", "normal", "strikeout")
                Case Else
                    ' Empty parts come from adjacent markers or a marker at either end of the
                    ' text.
                    If part <> "" Then
                        fragments.Add((part, currentStyle))
                    End If
            End Select
        Next

        posX = x

        For Each fragment In fragments
            Dim style = fragment.Item2
            Dim fragmentFont = fontBase
            Dim fragmentStyle As XFontStyle = XFontStyle.Regular

            ' Nastavení základního stylu fontu
            If style = "bold" Then fragmentStyle = fragmentStyle Or XFontStyle.Bold
            If style = "italic" Then fragmentStyle = fragmentStyle Or XFontStyle.Italic
            ' A new font is built for every fragment from the base font's name and size only, so
            ' any style on the base font is dropped.
            fragmentFont = New XFont(fontBase.Name, fontBase.Size, fragmentStyle)

            Dim textSize As XSize = gfx.MeasureString(fragment.Item1, fragmentFont)
            gfx.DrawString(fragment.Item1, fragmentFont, XBrushes.Black, posX, y)

            ' Pokud je zvoleno podtržení, vykresli čáru pod textem
            If style = "underline" Then
                ' The underline sits 2 points below the baseline, and the strikeout line sits a
                ' third of the text height above it.
                Dim underlineY As Double = y + 2 ' Čára pod textem
                gfx.DrawLine(XPens.Black, posX, underlineY, posX + textSize.Width, underlineY)
            End If
            ' Přetržení (strikeout)
            If style = "strikeout" Then
                Dim strikeY As Double = y - textSize.Height / 3
                gfx.DrawLine(XPens.Black, posX, strikeY, posX + textSize.Width, strikeY)
            End If
            ' The next fragment starts where this one's measured width ends.
            posX += textSize.Width
        Next
    End Sub

    ''' <summary>
    ''' Uses the same sizing rule as LoadAndResizeQrImageBitmap but returns an XImage. A non-square
    ''' image is loaded straight from the file. A square one is resized and encoded as JPEG into a
    ''' MemoryStream, which stays open because the returned lambda refers to it.
    ''' </summary>
    Public Function LoadAndResizeQrImage(cesta As String, maxSize As Integer) As XImage

        Dim originalImg As System.Drawing.Image = System.Drawing.Image.FromFile(cesta)

        ' Pokud obrázek není čtvercový, neměňte ho
        If originalImg.Width <> originalImg.Height Then
            originalImg.Dispose()
            Return XImage.FromFile(cesta)
        End If

        ' Vybereme velikost pro zmenšení (nepřekročíme maxSize)
        Dim newSize As Integer = Math.Min(originalImg.Width, maxSize)
        If originalImg.Width <= maxSize Then newSize = originalImg.Width

        Dim resizedBmp As New System.Drawing.Bitmap(newSize, newSize)

        Using g = System.Drawing.Graphics.FromImage(resizedBmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(originalImg, 0, 0, newSize, newSize)
        End Using

        originalImg.Dispose()

        ' Převod bitmapy na XImage
        Dim ms As New MemoryStream()
        resizedBmp.Save(ms, Imaging.ImageFormat.Jpeg)
        resizedBmp.Dispose()
        ' Rewound because Save leaves the position at the end of the JPEG data.
        ms.Position = 0
        Return XImage.FromStream(Function() ms)
    End Function
End Class
