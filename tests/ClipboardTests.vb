''' <summary>
''' Tests the form's clipboard exports by formatting text in the rich text box and checking what
''' lands on the clipboard or comes back from htmlclipboard. The HTML cases look for the tags and
''' span colour that match bold, italic, underline, strikeout or red runs. The transfer-code case
''' checks Dialogs for the html screen message and that web stays hidden.
''' </summary>
Public Class ClipboardTests
    Inherits FormTest

    <Fact>
    Public Sub HtmlOpensTheFirstCharactersTagsBeforeIt()
        Form.rtb.Text = "Hi there"
        Form.rtb.Select(0, 2)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout)
        ' With nothing selected, the expected HTML still holds " there", so the export covers the
        ' whole text.
        Form.rtb.Select(0, 0)
        Form.ClipHtml.PerformClick()
        ' The three tags close in the order b, u, del, the same order they opened.
        Assert.Contains("""><b><u><del>Hi</b></u></del> there", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub HtmlClosesTheTagsStillOpenAtTheEnd()
        Form.rtb.Text = "both END"
        Form.rtb.Select(0, 8)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold)
        ' Bold covers all eight characters and italic only the first five, so </i> follows "both "
        ' while </b> waits for the end.
        Form.rtb.Select(0, 5)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold Or FontStyle.Italic)
        Form.rtb.Select(0, 0)
        Dim html As String = Form.htmlclipboard()
        Assert.Contains("><b><i>both </i>END", html)
        Assert.EndsWith("</b></span></html>", html)
    End Sub

    <Fact>
    Public Sub HtmlGivesEachSpanTheColourOfItsText()
        Form.rtb.Text = "red rest"
        Form.rtb.Select(0, 3)
        Form.rtb.SelectionColor = Color.Red
        Form.rtb.Select(0, 0)
        Assert.Contains("color: #FF0000"">red</span>", Form.htmlclipboard())
    End Sub

    <Fact>
    Public Sub TransferCodeGoesThroughTheHtmlScreen()
        Form.rtb.Text = "Hi there"
        Form.mnuclipcode.PerformClick()
        Assert.Contains(Dialogs, Function(d) d.StartsWith("Clipboard Memory: The resultant html screen"))
        Assert.False(Form.web.Visible)
    End Sub

    <Fact>
    Public Sub TextOnlyPutsTheWholeTextOnTheClipboard()
        Form.rtb.Text = "plain words"
        Form.textonly()
        Assert.Equal("plain words", Clipboard.GetText())
        Form.rtb.Text = "hello there" & vbLf & "world" & vbLf
        ' The caret sits at the end with no selection, yet the whole text is copied, both line
        ' feeds included.
        Form.rtb.Select(Form.rtb.TextLength, 0)
        Form.textonly()
        Assert.Equal(Form.rtb.Text, Clipboard.GetText())
    End Sub
End Class
