<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub StartFillsSizeBoxAndSpellingTables()
        Assert.True(Form.Visible)
        ' Only counts and lower bounds are checked, plus one known entry of the spelling table.
        Assert.Equal(67, Form.cbosize.Items.Count)
        Assert.True(Form.bramax > 1000)
        Assert.True(Form.tramax > 10)
        Assert.Equal("accessorise", Form.bram(2, 0))
    End Sub
End Class
