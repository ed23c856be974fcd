Imports System.Reflection

Public Class FormatTests
    Inherits FormTest

    ' Each character goes to the text box as a key typed there (WM_CHAR).
    Private Sub Type(text As String)
        ' WndProc is protected, so it is fetched by reflection and invoked with a WM_CHAR message
        ' carrying each character's code.
        Dim wndProc = GetType(RichTextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c In text
            wndProc.Invoke(Form.rtb, {Message.Create(Form.rtb.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
        Next
    End Sub

    <Fact>
    Public Sub BoldOnAnEmptyDocumentThenTypingGivesBoldText()
        Form.makenew()
        ' A LightBlue back colour on Bold marks the style as on; showstatus sets Italics to the
        ' same colour later in this file.
        Form.Bold.BackColor = Color.LightBlue
        Form.dostyle()
        Form.rtb.SelectedText = "abc"
        Form.rtb.Select(0, 3)
        Assert.True(Form.rtb.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub CuttingTheWholeTextThenBoldGivesBoldTyping()
        Form.rtb.Text = "one" & vbLf & "two"
        Form.rtb.SelectAll()
        Form.CutToolStripMenuItem.PerformClick()
        ' Cutting all the text empties the box, leaving no character whose format typing could
        ' copy.
        Assert.Equal("one" & vbLf & "two", Clipboard.GetText())
        Assert.Equal("", Form.rtb.Text)
        Form.Bold.PerformClick()
        Type("abc")
        Form.rtb.Select(0, 3)
        Assert.True(Form.rtb.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub BoldAtTheCaretLeavesTheTextAndStylesWhatIsTypedNext()
        Form.rtb.Text = "plain words here"
        Form.rtb.Select(6, 0)
        ' A click with no selection must not change existing text, so the 'w' at 6 stays plain.
        Form.Bold.PerformClick()
        Form.rtb.Select(6, 1)
        Assert.False(Form.rtb.SelectionFont.Bold)
        Form.rtb.Select(6, 0)
        ' Bold is given brushlight's back colour before the second click, which must then make the
        ' typed text bold.
        Form.Bold.BackColor = Form.brushlight.BackColor
        Form.Bold.PerformClick()
        Type("new ")
        Form.rtb.Select(6, 3)
        Assert.True(Form.rtb.SelectionFont.Bold)
        Assert.Equal("plain new words here", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub ClickOnAnEmptyLastLineShowsTheFormatThere()
        Form.rtb.Text = "abc" & vbLf
        Form.rtb.Select(0, 4)
        ' The selection includes the final line feed, so the empty last line carries the 20 point
        ' italic font.
        Form.rtb.SelectionFont = New Font(FontFamily.GenericSerif, 20, FontStyle.Italic)
        Form.rtb.Select(4, 0)
        Form.showstatus()
        Assert.Empty(Dialogs)
        ' The size box shows the size with a leading space.
        Assert.Equal(" 20", Form.cbosize.Text)
        Assert.Equal(Color.LightBlue, Form.Italics.BackColor)
    End Sub
End Class
