''' <summary>
''' Checks two rewrapping menu commands on text joined by line feeds: one turns double breaks into
''' single ones and joins lines across single breaks, the other keeps breaks after sentence-ending
''' punctuation.
''' </summary>
Public Class WordWrapTests
    Inherits FormTest

    <Fact>
    Public Sub DoubleBreaksBecomeSingleAndSingleBreaksJoin()
        Form.rtb.Text = "one" & vbLf & "two" & vbLf & vbLf & "three" & vbLf & "four"
        Form.DblSpaceWwToSingleToolStripMenuItem.PerformClick()
        Assert.Equal("one two" & vbLf & "three four", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub BreaksAfterSentenceEndsStayWithTheirMark()
        Form.rtb.Text = "Ends here." & vbLf & "next line" & vbLf & "more!" & vbLf & "last"
        Form.PWwToSingleToolStripMenuItem.PerformClick()
        Assert.Equal("Ends here." & vbLf & "next line more!" & vbLf & "last", Form.rtb.Text)
    End Sub
End Class
