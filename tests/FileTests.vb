Imports System.IO

Public Class FileTests
    Inherits FormTest

    ''' <summary>
    ''' Each test instance makes its own folder named by a new GUID, so files written by separate
    ''' tests never collide.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName

    ''' <summary>
    ''' The path is queued before the click, so the harness types it into the file dialog's name box
    ''' and accepts it.
    ''' </summary>
    Private Sub Open(file As String)
        Answers.Enqueue(file)
        Form.OpenToolStripMenuItem.PerformClick()
    End Sub

    ' Types into the box once the start (Timer1) has counted the empty document as saved.
    Private Sub TypeAfterStart(text As String)
        ' DoEvents lets Timer1's ticks run; the loop ends once the timer has disabled itself.
        While Form.Timer1.Enabled
            Application.DoEvents()
        End While
        Form.rtb.Text = text
    End Sub

    <Fact>
    Public Sub RtfOpensFormattedAndSaveWritesBackToTheSameFile()
        Dim file = Path.Combine(folder, "notes.rtf")
        ' The text reads "plain bold red": "bold" (6 to 9) is in \b, and "red" (11 to 13) uses
        ' colour-table entry 1, which is red.
        IO.File.WriteAllText(file, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}{\colortbl;\red255\green0\blue0;}\f0\fs24 plain \b bold\b0  \cf1 red\cf0\par}")
        Open(file)
        Assert.StartsWith("plain bold red", Form.rtb.Text)
        Form.rtb.Select(6, 4)
        Assert.True(Form.rtb.SelectionFont.Bold)

        Form.rtb.Select(0, 5)
        ' "first" is as long as "plain", so the offsets 6 and 11 checked after reopening still
        ' point at "bold" and "red".
        Form.rtb.SelectedText = "first"
        Form.SaveToolStripMenuItem.PerformClick()

        ' A fresh RichTextBox reads the saved file, so the checks see what was written to disk,
        ' not the form's state.
        Dim reopened As New RichTextBox
        reopened.LoadFile(file)
        Assert.StartsWith("first bold red", reopened.Text)
        reopened.Select(6, 4)
        Assert.True(reopened.SelectionFont.Bold)
        reopened.Select(11, 3)
        Assert.Equal(Color.Red.ToArgb(), reopened.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub ARefusedFileOrAnImageLeavesTheTitleAndSaveWritesWhereItWroteBefore()
        ' Only notes.rtf is a real document; the pdf and png files hold a few bytes each.
        Dim notes = Path.Combine(folder, "notes.rtf"), paper = Path.Combine(folder, "paper.pdf"), picture = Path.Combine(folder, "picture.png")
        File.WriteAllText(notes, "{\rtf1\ansi notes\par}")
        File.WriteAllText(paper, "%PDF")
        File.WriteAllText(picture, "png")
        Open(notes)
        Dim title = Form.Text
        Form.rtb.Text = "edited"
        ' The pdf is refused with a "Load Software Routing: Sorry" message, and the edited notes
        ' must stay loaded.
        Open(paper)
        Assert.StartsWith("Load Software Routing: Sorry", Dialogs.Last())
        Open(picture)
        ' After the refused file and the image, the title still names notes.rtf and change() still
        ' reports the unsaved edit.
        Assert.Equal(title, Form.Text)
        Assert.True(Form.change() > 0)
        Form.SaveToolStripMenuItem.PerformClick()
        ' Save must go to notes.rtf, the last file opened successfully; the pdf keeps its original
        ' bytes.
        Assert.Equal("%PDF", File.ReadAllText(paper))
        Assert.Contains("edited", File.ReadAllText(notes))
    End Sub

    <Fact>
    Public Sub CancelledOpenOrSaveAsKeepsTheTitleAndTheEditsUnsaved()
        TypeAfterStart("typed")
        Dim title = Form.Text
        ' Nothing is queued, so the harness closes each file dialog unanswered, as a cancel.
        Form.OpenToolStripMenuItem.PerformClick()
        Form.SaveAsToolStripMenuItem.PerformClick()
        Assert.Equal(title, Form.Text)
        ' The typed text is still unsaved, so Exit asks to save; the harness closes that question
        ' unanswered.
        Form.ExitToolStripMenuItem.PerformClick()
        Assert.StartsWith("File Save Question: Would you like to Save", Dialogs.Last())
    End Sub

    <Fact>
    Public Sub ClosingWithYesToSaveClosesOnlyOnceTheFileIsSaved()
        TypeAfterStart("typed")
        ' "Yes" answers the save question, but the Save As dialog that follows finds Answers empty
        ' and is closed, so nothing is saved and the window stays open.
        Answers.Enqueue("Yes")
        Form.ExitToolStripMenuItem.PerformClick()
        Assert.True(Form.Visible)
        Dim file = Path.Combine(folder, "kept.txt")
        ' Answers are used in queue order: "Yes" for the save question, then the path for the file
        ' dialog.
        Answers.Enqueue("Yes")
        Answers.Enqueue(file)
        Form.ExitToolStripMenuItem.PerformClick()
        Assert.False(Form.Visible)
        Assert.Equal("typed", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub SaveAsAndThenSaveWriteAnUpperCaseRtfNameAsRtf()
        ' The extension is upper case, and both Save As and the later Save must still write RTF,
        ' not plain text.
        Dim file = Path.Combine(folder, "NOTES.RTF")
        Form.rtb.Text = "formatted"
        Form.rtb.Select(0, 4)
        Form.rtb.SelectionFont = New Font(Form.rtb.Font, FontStyle.Bold)
        Answers.Enqueue(file)
        Form.SaveAsToolStripMenuItem.PerformClick()
        Assert.StartsWith("{\rtf", IO.File.ReadAllText(file))
        ' Position 9 is the end of "formatted", so " more" is appended there.
        Form.rtb.Select(9, 0)
        Form.rtb.SelectedText = " more"
        Form.SaveToolStripMenuItem.PerformClick()
        Dim reopened As New RichTextBox
        reopened.LoadFile(file)
        Assert.StartsWith("formatted more", reopened.Text)
        reopened.Select(0, 4)
        Assert.True(reopened.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub AFileWithNoDotOpensAsPlainTextAndSaveWritesItBack()
        Dim file = Path.Combine(folder, "noext")
        ' "{\b second}" would be bold in RTF; a file with no dot must open as plain text, keeping
        ' braces and backslash as characters.
        IO.File.WriteAllText(file, "first line" & vbLf & "{\b second}")
        Open(file)
        Assert.StartsWith("first line" & vbLf & "{\b second}", Form.rtb.Text)
        ' The title ends with the full path of the opened file.
        Assert.EndsWith(file, Form.Text)
        Form.rtb.Select(0, 5)
        Form.rtb.SelectedText = "top"
        Form.SaveToolStripMenuItem.PerformClick()
        Assert.StartsWith("top line" & vbLf & "{\b second}", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub PathSplitsAtTheSeparatorAndTheLastDotGivesTheExtension()
        Dim sep = Path.DirectorySeparatorChar
        ' The folder "my.docs" and the name "notes.v2.rtf" both contain dots, so the path must
        ' split at the last separator and the extension at the last dot.
        Form.rpfile = sep & "home" & sep & "my.docs" & sep & "notes.v2.rtf"
        Form.getnamepath()
        Assert.Equal(sep & "home" & sep & "my.docs" & sep, Form.fpath)
        Assert.Equal("notes.v2.rtf", Form.fname)
        Form.getext(Form.fname)
        Assert.Equal(".rtf", Form.fext)
        Assert.Equal("notes.v2", Form.fnameonly)

        Form.getext("a.c")
        Assert.Equal(".c", Form.fext)
        Assert.Equal("a", Form.fnameonly)
        ' A trailing dot gives "." as the extension and the rest as the name.
        Form.getext("draft.")
        Assert.Equal(".", Form.fext)
        Assert.Equal("draft", Form.fnameonly)
    End Sub
End Class
