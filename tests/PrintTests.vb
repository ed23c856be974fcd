Imports System.IO

Public Class PrintTests
    Inherits FormTest

    <Fact>
    Public Sub PrintWritesTheTextOverTwoPagesToThePdfPrinter()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = If(Directory.Exists(folder), Directory.GetFiles(folder, "*.pdf"), {})
        Form.rtb.Text = String.Join(vbLf, Enumerable.Range(1, 45).Select(Function(n) "Line number " & n))
        ' What mnuprint_Click does once the print dialog answers OK.
        Form.PrintDocument1.DefaultPageSettings = Form.PrintPageSettings
        Form.StringToPrint = Form.rtb.Text
        Form.printfnt()
        Form.PrintDocument1.Print()

        Dim pdf As String = Nothing
        Dim waited = Stopwatch.StartNew()
        While pdf Is Nothing AndAlso waited.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(500)
            If Directory.Exists(folder) Then pdf = Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
        End While
        Assert.NotNull(pdf)
        Threading.Thread.Sleep(1000)
        Dim text = Run("pdftotext", "-layout """ & pdf & """ -")
        Assert.Equal(Enumerable.Range(1, 45).Select(Function(n) "Line number " & n),
                     text.Split({vbLf, ChrW(12)}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
        Assert.Matches("Pages:\s+2\n", Run("pdfinfo", """" & pdf & """"))
    End Sub

    Private Shared Function Run(program As String, arguments As String) As String
        Dim start As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using process = Diagnostics.Process.Start(start)
            Dim output = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Return output
        End Using
    End Function
End Class
