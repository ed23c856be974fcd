''' <summary>
''' Tests spellall line by line, spellall2 for plain text, and spellsave, which writes a changed
''' line back and moves the positions on. The expected texts are what the word lists give for each
''' input. Each test checks one condition: formatting kept, a selection limiting the work, a line
''' that grew before a short one, or repeated letters removed with no dialog. The spellsave test
''' sets the fields spellsave reads before calling it, then checks the text and both positions
''' after.
''' </summary>
Public Class SpellTests
    Inherits FormTest

    <Fact>
    Public Sub GoSlowCorrectsEachLineOnceUpToTheLastCharacterAndKeepsFormat()
        Form.rtb.Text = "we recieve a lot" & vbLf & "their wierd alot"
        ' "we" is bold, and position 11 ('a') is checked after correction to show the bold did not
        ' spread along the corrected line.
        Form.rtb.Select(0, 2)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold)
        Form.rtb.Select(0, 0)
        Form.spellall()
        Assert.Equal("we receive a lot" & vbLf & "their weird a lot", Form.rtb.Text)
        Form.rtb.Select(0, 2)
        Assert.True(Form.rtb.SelectionFont.Bold)
        Form.rtb.Select(11, 1)
        Assert.False(Form.rtb.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub GoSlowOnASelectionCorrectsOnlyTheSelectedLine()
        Form.rtb.Text = "Good line one." & vbLf & "Thiss is smal." & vbLf & "Last lyne"
        ' 15 is the start of the second line and 14 its length, so only "Thiss is smal." is
        ' selected.
        Form.rtb.Select(15, 14)
        Form.spellall()
        Assert.Equal("Good line one." & vbLf & "Hiss is slam." & vbLf & "Last lyne", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub GoSlowChecksAShortLineAfterALineThatGrew()
        ' Each "cofee" gains a letter, so the first line grows by 4, and the short line "teh"
        ' after it must still be found and checked.
        Form.rtb.Text = "cofee cofee cofee cofee" & vbLf & "teh" & vbLf & "Last lyne"
        Form.spellall()
        Assert.Equal("coffee coffee coffee coffee" & vbLf & "the" & vbLf & "Last lune", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub GoSlowTakesRepeatedLettersOutOfALine()
        Form.rtb.Text = "so whattt now"
        Form.spellall()
        Assert.Equal("so what now", Form.rtb.Text)
        ' Removing the repeated letters must raise no message at all.
        Assert.Empty(Dialogs)
    End Sub

    ' A change within a run of one letter leaves no unchanged middle, so the whole line is replaced.
    <Fact>
    Public Sub GoSlowReplacesAWholeLineInPlaceAndMovesOn()
        ' The fields spellsave reads are set by hand: the line, its length 8, the shorter
        ' replacement, and both positions at 1.
        Form.rtb.Text = "aaaaaaaa" & vbLf & "next"
        Form.smain2 = "aaaaaaaa"
        Form.lmain2 = 8
        Form.smain3 = "aaaaaaa"
        Form.xpoint = 1
        Form.xpoint2 = 1
        Form.spellsave()
        Assert.Equal("aaaaaaa" & vbLf & "next", Form.rtb.Text)
        ' After the seven-letter line replaces the eight-letter one, xpoint2 is expected to be 10
        ' and xpoint 9, both past the changed line.
        Assert.Equal({10L, 9L}, {Form.xpoint2, Form.xpoint})
    End Sub

    <Fact>
    Public Sub JustDoAllGivesTheCorrectedPlainText()
        Form.rtb.Text = "we recieve a lot" & vbLf & "their wierd alot"
        ' spellall2 must give the same corrected text that spellall gives for this input.
        Form.spellall2()
        Assert.Equal("we receive a lot" & vbLf & "their weird a lot", Form.rtb.Text)
    End Sub
End Class
