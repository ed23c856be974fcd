''' <summary>
''' Exercises editing commands: menu undo and redo, the RTF code view with its save and no-save
''' returns, cut and paste, pasting RTF source, and the Store and Undo buttons that keep earlier
''' versions. Most tests bold the first word with BoldFirstWord and check it with
''' AssertFirstWordBold after a round trip. Formatting lost on the way through plain text, the
''' clipboard or RTF code then fails the test.
''' </summary>
Public Class EditTests
    Inherits FormTest

    Private Sub BoldFirstWord(text As String)
        Form.rtb.Text = text
        ' The first word runs up to the first space, so "Hello world" gives Select(0, 5), the
        ' range AssertFirstWordBold checks.
        Form.rtb.Select(0, text.IndexOf(" "))
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold)
    End Sub

    Private Sub AssertFirstWordBold()
        Form.rtb.Select(0, 5)
        Assert.True(Form.rtb.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub UndoAndRedoTheLastTyping()
        Form.rtb.Text = "abc"
        Form.rtb.Select(3, 0)
        Form.rtb.SelectedText = "def"
        Form.UndoToolStripMenuItem.PerformClick()
        Assert.Equal("abc", Form.rtb.Text)
        Form.RedoToolStripMenuItem.PerformClick()
        Assert.Equal("abcdef", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub EditedRtfCodeIsSavedBackAsFormattedText()
        BoldFirstWord("Hello world")
        Form.EditRTFCodeToolStripMenuItem.PerformClick()
        ' While in code view the box holds the RTF source as plain text, so the Replace below
        ' edits the code itself.
        Assert.StartsWith("{\rtf", Form.rtb.Text)
        Form.rtb.Text = Form.rtb.Text.Replace("world", "earth")
        Form.SaveRTFCodeAfterEditToolStripMenuItem.PerformClick()
        Assert.StartsWith("Hello earth", Form.rtb.Text)
        AssertFirstWordBold()

        ' A second trip into code view overwrites the code with "spoilt"; returning without saving
        ' must bring back the formatted "Hello earth".
        Form.EditRTFCodeToolStripMenuItem.PerformClick()
        Form.rtb.Text = "spoilt"
        Form.ReturnAfterEditNoSaveToolStripMenuItem.PerformClick()
        Assert.StartsWith("Hello earth", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub ShowRtfCodeReturnsToTheFormattedText()
        BoldFirstWord("Hello world")
        Form.mnushowrtf.PerformClick()
        ' No answer is queued, so the harness closes the "Return Time" box, which is expected to
        ' restore the formatted text.
        Assert.Contains(Dialogs, Function(d) d.StartsWith("Return Time"))
        Assert.StartsWith("Hello world", Form.rtb.Text)
        AssertFirstWordBold()
    End Sub

    <Fact>
    Public Sub CutThenPasteKeepsTheFormatAtTheCaret()
        BoldFirstWord("Hello world")
        Form.rtb.Select(6, 5)
        Form.CutToolStripMenuItem.PerformClick()
        Assert.Equal("world", Clipboard.GetText())
        Assert.Equal("Hello ", Form.rtb.Text)
        Form.rtb.Select(0, 0)
        ' The box is made the active control before pasting, as a click into it would do.
        Form.ActiveControl = Form.rtb
        Form.mnupaste.PerformClick()
        ' "world" was cut from plain text but is pasted at a bold caret, so after the paste
        ' AssertFirstWordBold checks the pasted "world".
        Assert.Equal("worldHello ", Form.rtb.Text)
        AssertFirstWordBold()
    End Sub

    <Fact>
    Public Sub PastedRtfSourceBecomesFormattedText()
        BoldFirstWord("Hello world")
        Form.rtb.Select(0, 0)
        ' rtfclip is called while the bold text is still in the box; makenew then empties the
        ' document, so the paste below starts from nothing.
        Form.rtfclip()
        Form.makenew()
        Form.ActiveControl = Form.rtb
        Form.mnupaste.PerformClick()
        Assert.StartsWith("Hello world", Form.rtb.Text)
        AssertFirstWordBold()
    End Sub

    <Fact>
    Public Sub StoreKeepsThreeVersionsAndUndoBringsThemBack()
        ' Four versions are stored, one more than the store keeps.
        For Each version In {"one", "two", "three", "four"}
            Form.rtb.Text = version
            Form.Store.PerformClick()
        Next
        Form.rtb.Text = "changed"
        ' Each Undo steps back one stored version: "four", "three", then "two". A fourth Undo
        ' finds nothing older, shows a message and leaves "two", so "one" was dropped.
        Form.Undo.PerformClick()
        Assert.StartsWith("four", Form.rtb.Text)
        Form.Undo.PerformClick()
        Form.Undo.PerformClick()
        Assert.StartsWith("two", Form.rtb.Text)
        Form.Undo.PerformClick()
        Assert.StartsWith("two", Form.rtb.Text)
        Assert.Contains(Dialogs, Function(d) d.Contains("no orevious stored text"))
    End Sub
End Class
