Public Class SizeTests
    Inherits FormTest

    Private Sub SelectSecondWord()
        Form.rtb.Text = "one two three"
        Form.rtb.SelectAll()
        Form.rtb.SelectionFont = New Font(FontFamily.GenericSerif, 17)
        Form.rtb.Select(4, 3)
        Form.showstatus()
    End Sub

    Private Function SizeAt(position As Integer) As Single
        Form.rtb.Select(position, 1)
        Return Form.rtb.SelectionFont.Size
    End Function

    <Fact>
    Public Sub BiggerAndSmallerAAndTheSizeBoxChangeOnlyTheSelection()
        SelectSecondWord()
        Form.sizeonlycode(1)
        Assert.Equal({17.0F, 18.0F, 18.0F, 18.0F, 17.0F}, {SizeAt(0), SizeAt(4), SizeAt(5), SizeAt(6), SizeAt(8)})
        SelectSecondWord()
        Form.sizeonlycode(-1)
        Assert.Equal({17.0F, 16.0F, 16.0F, 16.0F, 17.0F}, {SizeAt(0), SizeAt(4), SizeAt(5), SizeAt(6), SizeAt(8)})
        Form.rtb.Select(4, 3)
        Form.cbosize.Text = "17"
        Form.sizeonlycode(0)
        Assert.Equal({17.0F, 17.0F, 17.0F, 17.0F, 17.0F}, {SizeAt(0), SizeAt(4), SizeAt(5), SizeAt(6), SizeAt(8)})
        SelectSecondWord()
        Form.cbosize.Text = "24"
        Form.sizeonlycode(0)
        Assert.Equal({17.0F, 24.0F, 24.0F, 24.0F, 17.0F}, {SizeAt(0), SizeAt(4), SizeAt(5), SizeAt(6), SizeAt(8)})
    End Sub

    ' Sets the font or size box as after a click in the text; the work for a selection, or for
    ' the whole document's font, runs on the next tick of Timer3.
    Private Sub SetBox(box As ComboBox, value As String)
        Form.showstatus()
        box.Text = value
        While Form.Timer3.Enabled
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub WholeDocumentFontLeavesNothingSelected()
        Form.rtb.Text = "The quick"
        Form.rtb.Select(0, 0)
        Answers.Enqueue("Yes")
        SetBox(Form.cbofont, "DejaVu Sans")
        Assert.Equal(0, Form.rtb.SelectionLength)
        Form.rtb.SelectedText = "X"
        Assert.Equal("XThe quick", Form.rtb.Text)
        Form.rtb.Select(4, 1)
        Assert.Equal("DejaVu Sans", Form.rtb.SelectionFont.Name)
    End Sub

    ' The size box gives each selected character a size code of its own. Mono's RTF reader drops
    ' the size of a one-character run, so the sizes are read outside the 49 point word.
    <Fact>
    Public Sub SizeCodesThatGainADigitLoseNoText()
        Form.rtb.Text = "xx abcdefghij end"
        Form.rtb.Select(3, 10)
        SetBox(Form.cbosize, "49")
        Form.rtb.Select(17, 0)
        Form.showstatus()
        Form.cmdplus.PerformClick()
        Assert.Equal("xx abcdefghij end", Form.rtb.Text.TrimEnd(ChrW(10)))
        Assert.Equal({18.0F, 18.0F}, {SizeAt(0), SizeAt(15)})
        Form.rtb.Text = "xx abcdefghij end"
        Form.rtb.Select(3, 10)
        SetBox(Form.cbosize, "50")
        Form.rtb.Select(0, 0)
        Answers.Enqueue("Yes")
        SetBox(Form.cbosize, "66")
        Assert.Equal("xx abcdefghij end", Form.rtb.Text.TrimEnd(ChrW(10)))
        Assert.Equal({66.0F, 66.0F, 66.0F}, {SizeAt(0), SizeAt(3), SizeAt(15)})
    End Sub
End Class
