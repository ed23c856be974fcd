' On Mono, RichTextBox.SelectionLength counts each line feed of the selection twice.
Public Class SelectionTests
    Inherits FormTest

    <Fact>
    Public Sub SpellingChangeOnASelectionOverLinesStopsAtItsEnd()
        Form.rtb.Text = "colour one" & vbLf & "centre two" & vbLf & "colour three"
        ' 21 characters cover "colour one", the line feed and "centre two" (10 + 1 + 10), leaving
        ' the last line outside.
        Form.rtb.Select(0, 21)
        Form.loadbriteng()
        ' askchange is 0 before the check; no answers are queued for this test.
        Form.askchange = 0
        Form.checkspell(0)
        ' Only the two selected lines change; the third "colour" stays as it was.
        Assert.Equal("color one" & vbLf & "center two" & vbLf & "colour three", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub CountOfASelectionOverLines()
        Form.rtb.Text = "ab cd" & vbLf & "ef gh" & vbLf & "ij"
        ' 8 characters cover "ab cd", the line feed and "ef" (5 + 1 + 2): 2 lines, 8 characters
        ' and 3 words.
        Form.rtb.Select(0, 8)
        Form.numberofcharacters.PerformClick()
        Dim counts = Assert.Single(Dialogs)
        Assert.Contains("Number of Lines, (carriage returns + 1) =  2", counts)
        Assert.Contains("Number of Characters including spaces + carriage returns = 8", counts)
        Assert.Contains("Number of words = 3", counts)
    End Sub

    <Fact>
    Public Sub BoldOnASelectionOverLinesLeavesTheNextLine()
        Form.rtb.Text = "ab" & vbLf & "cd" & vbLf & "ef" & vbLf & "gh"
        ' 8 characters end after "ef"; the letters at 0, 1, 3, 4, 6 and 7 must turn bold, and "gh"
        ' after the line feed at 8 must not.
        Form.rtb.Select(0, 8)
        Form.Bold.BackColor = Color.LightBlue
        Form.boldstylecode()
        For Each position In {0, 1, 3, 4, 6, 7}
            Form.rtb.Select(position, 1)
            Assert.True(Form.rtb.SelectionFont.Bold)
        Next
        For Each position In {9, 10}
            Form.rtb.Select(position, 1)
            Assert.False(Form.rtb.SelectionFont.Bold)
        Next
    End Sub
End Class
