''' <summary>
''' Clicks menu items and buttons of WordProc and checks the document text, caret, clipboard,
''' colours or window that result. Questions that appear are closed unanswered unless an answer is
''' queued. The titles and texts kept in Dialogs show which questions were asked, and a refused
''' question must leave the document as it was. TwelvePointText puts the caret in 12 point text
''' before each command that should ask no size question.
''' </summary>
Public Class MenuTests
    Inherits FormTest

    <Fact>
    Public Sub NewAsksFirstThenEmptiesTheDocumentAndTheStore()
        Form.rtb.Text = "old text"
        Form.Store.PerformClick()
        ' No answer is queued, so the delete warning is closed unanswered and the text stays.
        Form.NewToolStripMenuItem.PerformClick()
        Assert.StartsWith("Warning:  Document Delete", Assert.Single(Dialogs))
        Assert.Equal("old text", Form.rtb.Text)
        ' makenew is called directly to show that it empties both the box and stack1, the store
        ' filled by the Store click.
        Form.makenew()
        Assert.Equal("", Form.rtb.Text)
        Assert.Equal("", Form.stack1)
    End Sub

    ' The size box then shows 12, as after a click in 12 point text.
    Private Sub TwelvePointText()
        Form.rtb.Text = "small text"
        Form.rtb.SelectAll()
        Form.rtb.SelectionFont = New Font(Form.rtb.Font.FontFamily, 12)
        ' The caret is put in the 12 point text before showstatus reads it.
        Form.rtb.Select(0, 0)
        Form.showstatus()
    End Sub

    <Fact>
    Public Sub NewLargeAndReadableAskNoSizeQuestion()
        TwelvePointText()
        ' The text is reset to 12 point between commands; Assert.Single proves only New's warning
        ' appeared, with no size question from any of them.
        Form.cmdlarge.PerformClick()
        TwelvePointText()
        Form.ConvertReset.PerformClick()
        TwelvePointText()
        ' "Yes" answers New's delete warning.
        Answers.Enqueue("Yes")
        Form.NewToolStripMenuItem.PerformClick()
        Assert.StartsWith("Warning:  Document Delete", Assert.Single(Dialogs))
    End Sub

    <Fact>
    Public Sub ClosingAChangedDocumentAsksAndCancelKeepsTheWindow()
        Form.rtb.Text = "changed"
        ' The save question is closed unanswered, and the window must stay open.
        Form.ExitToolStripMenuItem.PerformClick()
        Assert.StartsWith("File Save Question: Would you like to Save", Assert.Single(Dialogs))
        Assert.True(Form.Visible)
    End Sub

    <Fact>
    Public Sub InsertDateGoesInAtTheCaret()
        Form.rtb.Text = "Date: "
        Form.rtb.Select(6, 0)
        Form.InsertDateDayMonthYearToolStripMenuItem.PerformClick()
        ' The date is written day, month, year with slashes at the caret, after "Date: ".
        Assert.Equal("Date: " & Now.ToString("dd/MM/yyyy"), Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub FaxFormReplacesTheDocument()
        Form.rtb.Text = "old"
        Form.LoadFaxFormToolStripMenuItem.PerformClick()
        ' ToUpper lets "fax" pass in any case.
        Assert.Contains("FAX", Form.rtb.Text.ToUpper())
        Assert.DoesNotContain("old", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub GoToTopAndEnd()
        Form.rtb.Text = "one" & vbLf & "two"
        Form.mnugoend.PerformClick()
        ' The end of "one", a line feed and "two" is 3 + 1 + 3 = 7.
        Assert.Equal(7, Form.rtb.SelectionStart)
        Form.mnugotop.PerformClick()
        Assert.Equal(0, Form.rtb.SelectionStart)
    End Sub

    <Fact>
    Public Sub ChangeCaseOfTheSelection()
        Form.rtb.Text = "the QUICK fox"
        ' Select(0, 9) covers "the QUICK", leaving "fox" as an unchanged control.
        Form.rtb.Select(0, 9)
        Form.CaseTitle.PerformClick()
        Assert.Equal("The Quick fox", Form.rtb.Text)
        Form.rtb.Select(0, 9)
        Form.CaseCap.PerformClick()
        Assert.Equal("THE QUICK fox", Form.rtb.Text)
        Form.rtb.Select(0, 9)
        Form.CaseSmall.PerformClick()
        Assert.Equal("the quick fox", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub ColourGoesOnTheSelection()
        Form.rtb.Text = "blue word"
        Form.rtb.Select(0, 4)
        Form.mnuBlue.PerformClick()
        Assert.Equal(Color.Blue.ToArgb(), Form.rtb.SelectionColor.ToArgb())
        Form.rtb.Select(5, 4)
        ' The second word, outside the selection, must not turn blue.
        Assert.NotEqual(Color.Blue.ToArgb(), Form.rtb.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub HelpScreenFillsTheWindowAndEscapeGoesBack()
        ' The bounds are saved so the test can check that Escape puts the window back exactly.
        Dim bounds = Form.Bounds
        Form.mnuhelpclip.PerformClick()
        Assert.True(Form.image1.Visible)
        Assert.Same(Form.imghelp3.Image, Form.image1.Image)
        Assert.Equal(0, Form.Top)
        ' 27 is the Escape key code.
        Form.photokey(27)
        Assert.False(Form.image1.Visible)
        Assert.Equal(bounds, Form.Bounds)
    End Sub

    <Fact>
    Public Sub FixSomeSpellErrorsWithTwoSpacesAfterSentences()
        Form.rtb.Text = "i dont know. it is late."
        Form.loadspell()
        ' askchange is set to 0 before checkspell; no answers are queued for this test.
        Form.askchange = 0
        Form.checkspell(1)
        Form.spaces(2)
        ' spaces(2) leaves two spaces after the full stop, and the trailing whitespace is ignored.
        Assert.Equal("I don't know.  it is late.", Form.rtb.Text.TrimEnd())
    End Sub

    <Fact>
    Public Sub DoSeveralPastesIntoANewDocumentAndEndsWithItsTextOnTheClipboard()
        Form.rtb.Text = "old"
        Clipboard.SetText("Hello there")
        ' Both expected messages are closed unanswered; the last one shown is "Clipboard Memory:
        ' Done!".
        Form.mnuseveral.PerformClick()
        Assert.StartsWith("Hello there", Form.rtb.Text)
        Assert.Contains(Dialogs, Function(d) d.StartsWith("Spell Check f7"))
        Assert.StartsWith("Clipboard Memory: Done!", Dialogs.Last())
        Assert.StartsWith("Hello there", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub AboutNamesTheProgram()
        Form.AboutToolStripMenuItem.PerformClick()
        ' Assert.Single also proves About raises exactly one message.
        Assert.StartsWith("Program Generation: This rtf Composer", Assert.Single(Dialogs))
    End Sub
End Class
