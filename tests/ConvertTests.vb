''' <summary>
''' Checks that RTFconvertpar reflows paragraphs, and that the American-to-British button changes
''' only the words it should. LoadParagraphs separates paragraphs by runs of one, two and three line
''' feeds, and sets bold on one word and red on another. AssertFormatKept reads those two words back
''' after the conversion. A setting of 1 should leave a single break between paragraphs, and a
''' setting of 2 one empty line. Each expected text is compared with trailing line feeds trimmed.
''' </summary>
Public Class ConvertTests
    Inherits FormTest

    Private Sub LoadParagraphs()
        ' The gaps are three, one and two line feeds long, so one call meets every gap length the
        ' conversion has to collapse or widen.
        Form.rtb.Text = "Para one" & vbLf & vbLf & vbLf & "Para two" & vbLf & "Para three" & vbLf & vbLf & "Para four"
        Form.rtb.Select(0, 4)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold)
        ' "three" starts at 25 (8 + 3 + 8 + 1 + 5), so the red run is characters 25 to 29.
        Form.rtb.Select(Form.rtb.Text.IndexOf("three"), 5)
        Form.rtb.SelectionColor = Color.Red
    End Sub

    Private Sub AssertFormatKept()
        Form.rtb.Select(0, 4)
        Assert.True(Form.rtb.SelectionFont.Bold)
        Form.rtb.Select(Form.rtb.Text.IndexOf("three"), 5)
        Assert.Equal(Color.Red.ToArgb(), Form.rtb.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub SingleLineAfterParagraphsLeavesOneBreakAndEveryLetter()
        LoadParagraphs()
        Form.RTFconvertpar(1)
        ' Every gap, whatever its length, is expected to end as one line feed, with no paragraph's
        ' letters lost at the joins.
        Assert.Equal("Para one" & vbLf & "Para two" & vbLf & "Para three" & vbLf & "Para four", Form.rtb.Text.TrimEnd(ChrW(10)))
        AssertFormatKept()
    End Sub

    <Fact>
    Public Sub DoubleLineAfterParagraphsLeavesOneEmptyLine()
        LoadParagraphs()
        Form.RTFconvertpar(2)
        Assert.Equal("Para one" & vbLf & vbLf & "Para two" & vbLf & vbLf & "Para three" & vbLf & vbLf & "Para four", Form.rtb.Text.TrimEnd(ChrW(10)))
        AssertFormatKept()
    End Sub

    <Fact>
    Public Sub AmericanToBritishLeavesFilterAndGivesPhiltre()
        Form.rtb.Text = "filter the philter"
        ' The button asks a question before converting; "No" is queued so the harness clicks that
        ' button and the conversion goes on.
        Answers.Enqueue("No")
        Form.ConvertA2B.PerformClick()
        Assert.Equal("filter the philtre", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub OneWordParagraphsKeepTheirBreaks()
        ' "Solo" and "Next" are one-word lines between single breaks; they must keep their breaks
        ' and not be run into their neighbours.
        Dim text = "Para one has words." & vbLf & "Para two also." & vbLf & vbLf & vbLf & "Para three after two blanks." & vbLf & "Solo" & vbLf & "Next" & vbLf & vbLf & "End here."
        Form.rtb.Text = text
        Form.RTFconvertpar(1)
        Assert.Equal("Para one has words." & vbLf & "Para two also." & vbLf & "Para three after two blanks." & vbLf & "Solo" & vbLf & "Next" & vbLf & "End here.", Form.rtb.Text.TrimEnd(ChrW(10)))
        ' The text is set again because the first conversion has already rewritten the box.
        Form.rtb.Text = text
        Form.RTFconvertpar(2)
        Assert.Equal("Para one has words." & vbLf & vbLf & "Para two also." & vbLf & vbLf & "Para three after two blanks." & vbLf & vbLf & "Solo" & vbLf & vbLf & "Next" & vbLf & vbLf & "End here.", Form.rtb.Text.TrimEnd(ChrW(10)))
    End Sub
End Class
