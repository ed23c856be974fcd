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
End Class
