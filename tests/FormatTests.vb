Public Class FormatTests
    Inherits FormTest

    <Fact>
    Public Sub BoldOnAnEmptyDocumentThenTypingGivesBoldText()
        Form.makenew()
        Form.Bold.BackColor = Color.LightBlue
        Form.dostyle()
        Form.rtb.SelectedText = "abc"
        Form.rtb.Select(0, 3)
        Assert.True(Form.rtb.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub ClickOnAnEmptyLastLineShowsTheFormatThere()
        Form.rtb.Text = "abc" & vbLf
        Form.rtb.Select(0, 4)
        Form.rtb.SelectionFont = New Font(FontFamily.GenericSerif, 20, FontStyle.Italic)
        Form.rtb.Select(4, 0)
        Form.showstatus()
        Assert.Empty(Dialogs)
        Assert.Equal(" 20", Form.cbosize.Text)
        Assert.Equal(Color.LightBlue, Form.Italics.BackColor)
    End Sub
End Class
