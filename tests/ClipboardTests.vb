Public Class ClipboardTests
    Inherits FormTest

    <Fact>
    Public Sub HtmlOpensTheFirstCharactersTagsBeforeIt()
        Form.rtb.Text = "Hi there"
        Form.rtb.Select(0, 2)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold Or FontStyle.Underline)
        Form.rtb.Select(0, 0)
        Dim html As String = Form.htmlclipboard()
        Assert.Contains("""><b><u>Hi</b></u> there", html)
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
    End Sub
End Class
