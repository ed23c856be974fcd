''' <summary>
''' Drives the form's formatting toolbar by clicks and direct method calls, then reads the rich text
''' box back to check each result. Every test sets its own text and selection first, since each
''' command acts on the current selection or caret. Positions are character offsets, checked one
''' character at a time through a one-length selection.
''' </summary>
Public Class ToolbarTests
    Inherits FormTest

    ''' <summary>
    ''' Text is set before selecting so the offsets refer to the new content; only the first
    ''' occurrence of the word is taken, and a missing word makes IndexOf return -1.
    ''' </summary>
    Private Sub SelectWord(text As String, word As String)
        Form.rtb.Text = text
        Form.rtb.Select(text.IndexOf(word), word.Length)
    End Sub

    <Fact>
    Public Sub FontBoxChangesTheSelectionOnly()
        SelectWord("one two three", "two")
        Form.cbofont.Text = "DejaVu Sans"
        Form.fontonlycode()
        ' In "one two three" the word "two" spans offsets 4 to 6, and all 13 characters are
        ' checked.
        For position = 0 To 12
            Form.rtb.Select(position, 1)
            Assert.Equal(position >= 4 AndAlso position <= 6, Form.rtb.SelectionFont.Name = "DejaVu Sans")
        Next
    End Sub

    <Fact>
    Public Sub AlignButtonsSetTheParagraphAlignmentAndLightOneButton()
        Form.rtb.Text = "a line"
        Form.cmdcenter.PerformClick()
        Assert.Equal(HorizontalAlignment.Center, Form.rtb.SelectionAlignment)
        Form.cmdright.PerformClick()
        Assert.Equal(HorizontalAlignment.Right, Form.rtb.SelectionAlignment)
        ' Clicking Right must return Center to brushlight's colour, so only one alignment button
        ' stays lit.
        Assert.Equal(Form.brushlight.BackColor, Form.cmdcenter.BackColor)
        Form.cmdleft.PerformClick()
        Assert.Equal(HorizontalAlignment.Left, Form.rtb.SelectionAlignment)
    End Sub

    <Fact>
    Public Sub NormalTakesTheStylesOffAtTheCaret()
        SelectWord("one two", "two")
        Form.rtb.SelectionFont = New Font("DejaVu Serif", 17, FontStyle.Bold Or FontStyle.Italic)
        Form.cbofont.Text = "DejaVu Serif"
        Form.cbosize.Text = "17"
        Form.Normal.PerformClick()
        Assert.Equal(FontStyle.Regular, Form.rtb.SelectionFont.Style)
    End Sub

    <Fact>
    Public Sub FormatBrushGivesOnePlacesFormatToTheNextSelection()
        SelectWord("red bold and plain", "red bold")
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold)
        Form.rtb.SelectionColor = Color.Red
        Form.FormatBrush.PerformClick()
        Assert.Equal(Color.Red, Form.FormatBrush.BackColor)
        ' Offsets 13 to 17 are "plain", the unformatted word.
        Form.rtb.Select(13, 5)
        Form.formattestoutput()
        Assert.True(Form.rtb.SelectionFont.Bold)
        ' Colours are compared as ARGB values because the colour read back is not the named
        ' Color.Red and would not compare equal.
        Assert.Equal(Color.Red.ToArgb(), Form.rtb.SelectionColor.ToArgb())
        Form.FormatBrush.PerformClick()
        Assert.Equal(Form.brushlight.BackColor, Form.FormatBrush.BackColor)
    End Sub

    <Fact>
    Public Sub LineNumbersStartAtOneForAnAnswerThatIsNoNumber()
        Answers.Enqueue("abc")
        Form.LineNumber.PerformClick()
        Assert.Equal(Color.LightBlue, Form.LineNumber.BackColor)
        ' The non-numeric answer leaves numbering starting at one.
        Assert.Equal(1, Form.linenum)
    End Sub

    <Fact>
    Public Sub LargeMakesAllText17Point()
        Form.rtb.Text = "small" & vbLf & "big"
        Form.rtb.Select(0, 5)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font.FontFamily, 9)
        Form.rtb.Select(6, 3)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font.FontFamily, 30)
        Form.cmdlarge.PerformClick()
        ' Offsets 0 and 4 are the ends of "small", and 6 and 8 are the ends of "big".
        For Each position In {0, 4, 6, 8}
            Form.rtb.Select(position, 1)
            Assert.Equal(17.0F, Form.rtb.SelectionFont.Size)
        Next
    End Sub

    <Fact>
    Public Sub BiggerAWithNothingSelectedGrowsTheWholeText()
        Form.rtb.Text = "one" & vbLf & "two"
        Form.rtb.SelectAll()
        Form.rtb.SelectionFont = New Font(Form.rtb.Font.FontFamily, 17)
        Form.rtb.Select(0, 0)
        Form.showstatus()
        Form.cmdplus.PerformClick()
        ' With only a caret, no dialog is raised, and every character grows from 17 to 18 points
        ' in one step.
        Assert.Empty(Dialogs)
        For Each position In {0, 4, 6}
            Form.rtb.Select(position, 1)
            Assert.Equal(18.0F, Form.rtb.SelectionFont.Size)
        Next
    End Sub
End Class
