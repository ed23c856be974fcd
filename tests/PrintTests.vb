Imports System.IO

Public Class PrintTests
    Inherits FormTest

    <Fact>
    Public Sub PrintAfterPrintPreviewWritesTheTextOverTwoPagesToThePdfPrinter()
        ' Files already in the PDF folder are recorded first, so only a pdf written by this print
        ' is taken.
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), {})
        ' 45 lines are expected to run over two pages.
        Form.rtb.Text = String.Join(vbLf, Enumerable.Range(1, 45).Select(Function(n) "Line number " & n))
        Form.mnuPrintPreview.PerformClick()
        ' "OK" answers the print dialog.
        Answers.Enqueue("OK")
        Form.mnuprint.PerformClick()

        Dim pdf As String = Nothing
        Dim waited = Stopwatch.StartNew()
        ' Polls every half second for up to a minute, since the pdf is written by another process
        ' after the click returns.
        While pdf Is Nothing AndAlso waited.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            If Directory.Exists(folder) Then pdf = Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
        End While
        Assert.NotNull(pdf)
        ' The extra second gives the printer time to finish writing before pdftotext reads the
        ' file.
        Threading.Thread.Sleep(1000)
        ' "-" sends pdftotext's output to standard output, which Run returns.
        Dim text = Run("pdftotext", "-layout """ & pdf & """ -")
        ' Splitting at line feeds and form feeds (page breaks) and dropping blank lines means the
        ' 45 lines must appear in order with nothing else.
        Assert.Equal(Enumerable.Range(1, 45).Select(Function(n) "Line number " & n),
                     text.Split({vbLf, ChrW(12)}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
        Assert.Matches("Pages:\s+2\n", Run("pdfinfo", """" & pdf & """"))
    End Sub

    <Fact>
    Public Sub PreviewPageShowsTheFirstLine()
        Form.rtb.Text = "Preview line one" & vbLf & "Preview line two"
        ' What the preview dialog does with the document that mnuPrintPreview_Click hands it.
        Form.StringToPrint = Form.rtb.Text
        ' PreviewPrintController draws each page to an image, not to a printer.
        Dim preview As New Printing.PreviewPrintController
        Form.PrintDocument1.PrintController = preview
        Form.PrintDocument1.Print()
        Dim page = CType(preview.GetPreviewPageInfo()(0).Image, Bitmap)
        ' Counts the bands of rows with ink in the top left of the page: one for each line drawn.
        Dim lines = 0, inked = False
        For y = 0 To 400
            Dim row = y
            ' A row has ink if any of its first 400 pixels has brightness below 0.5.
            Dim ink = Enumerable.Range(0, 400).Any(Function(x) page.GetPixel(x, row).GetBrightness() < 0.5)
            ' A band is counted only where an inked row follows a blank one, so each line of text
            ' counts once however tall it is.
            If ink AndAlso Not inked Then lines += 1
            inked = ink
        Next
        Assert.Equal(2, lines)
    End Sub

    Private Shared Function Run(program As String, arguments As String) As String
        Dim start As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using process = Diagnostics.Process.Start(start)
            ' Standard output is read to the end before WaitForExit, so a full output pipe cannot
            ' block the child while the test waits.
            Dim output = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return output
        End Using
    End Function
End Class
