Imports System.IO

Public Class FileTests
    Inherits FormTest

    ' What OpenToolStripMenuItem_Click does once the dialog has given rpfile.
    Private Sub OpenAsTheHandlerDoes(path As String)
        Form.rpfile = path
        Form.getnamepath()
        Form.getext(Form.fname)
        Form.fext = Form.smallletters(Form.fext)
        Form.makenew()
        If Form.fext = ".rtf" Then
            Form.rtb.LoadFile(path)
        Else
            Form.rtb.LoadFile(path, RichTextBoxStreamType.PlainText)
        End If
    End Sub

    <Fact>
    Public Sub RtfOpensFormattedAndSaveWritesBackToTheSameFile()
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim file = Path.Combine(folder, "notes.rtf")
        IO.File.WriteAllText(file, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}{\colortbl;\red255\green0\blue0;}\f0\fs24 plain \b bold\b0  \cf1 red\cf0\par}")
        OpenAsTheHandlerDoes(file)
        Assert.StartsWith("plain bold red", Form.rtb.Text)
        Form.rtb.Select(6, 4)
        Assert.True(Form.rtb.SelectionFont.Bold)

        Form.rtb.Select(0, 5)
        Form.rtb.SelectedText = "first"
        Form.savenow()

        Dim reopened As New RichTextBox
        reopened.LoadFile(file)
        Assert.StartsWith("first bold red", reopened.Text)
        reopened.Select(6, 4)
        Assert.True(reopened.SelectionFont.Bold)
        reopened.Select(11, 3)
        Assert.Equal(Color.Red.ToArgb(), reopened.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub PathSplitsAtTheSeparatorAndTheLastDotGivesTheExtension()
        Dim sep = Path.DirectorySeparatorChar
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
        Form.getext("draft.")
        Assert.Equal(".", Form.fext)
        Assert.Equal("draft", Form.fnameonly)
    End Sub
End Class
