''' <summary>
''' Checks that findreplace, extwordwrap on a selection and the find panel's match-case replace each
''' resume searching after the previous hit. findreplace works from smain, so each test copies the
''' box text into it first.
''' </summary>
Public Class FindTests
    Inherits FormTest

    <Fact>
    Public Sub ReplaceAllResumesAfterEachHit()
        Form.rtb.Text = "aaa aaa"
        Form.smain = Form.rtb.Text
        ' Each "aaa" has one hit at its start, and the search resumes after the two replaced
        ' letters, giving "ba ba".
        Form.findreplace("aa", "b")
        Assert.Equal("ba ba", Form.rtb.Text)
        Form.rtb.Text = "ab ab"
        Form.smain = Form.rtb.Text
        ' "xyz" is longer than "ab", so the resume point has to allow for the text that grew.
        Form.findreplace("ab", "xyz")
        Assert.Equal("xyz xyz", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub WordWrapOnASelectionResumesAfterEachHit()
        Form.rtb.Text = "one" & vbLf & vbLf & vbLf & "two" & vbLf & "three" & vbLf & "four"
        ' 15 characters reach the end of "three" (3 + 3 + 3 + 1 + 5), leaving "four" outside the
        ' selection.
        Form.rtb.Select(0, 15)
        Form.extwordwrap()
        Assert.Equal("one" & vbLf & vbLf & " two three" & vbLf & "four", Form.rtb.Text)
    End Sub

    <Fact>
    Public Sub ReplaceWithMatchCaseFollowsTheCaseOfEachHit()
        Form.FindshowhidToggleToolStripMenuItem.PerformClick()
        Form.rtb.Text = "one cat and one Cat and one CAT"
        Form.txtfind.Text = "cat"
        Form.txtreplace.Text = "dog"
        ' "Yes" answers the question raised by the Options button, before any search.
        Answers.Enqueue("Yes")
        Form.cmdOptions.PerformClick()
        Form.rtb.Select(0, 0)
        Form.cmdfind.PerformClick()
        Form.cmdreplace.PerformClick()
        Form.cmdreplace.PerformClick()
        ' "No" answers the question the third replace raises.
        Answers.Enqueue("No")
        Form.cmdreplace.PerformClick()
        Assert.Equal("one dog and one Dog and one DOG", Form.rtb.Text)
    End Sub
End Class
