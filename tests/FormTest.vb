Imports System.Reflection

''' <summary>
''' Shows a new WordProc for each test, as the program starts it, and disposes of it after.
''' A message box that opens meanwhile is closed at once and its title and text kept in Dialogs, so that
''' a test that reaches one goes on instead of waiting for a click. While Answers holds one, a dialog
''' is answered instead: a message box by the button of that text, a file dialog with that file's path,
''' an InputBox by typing it.
''' A hidden form, such as Mono's print status window after printing, is left alone.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Form As New quavovia.WordProc
    Protected ReadOnly Dialogs As New List(Of String)
    Protected ReadOnly Answers As New Queue(Of String)
    Private WithEvents closer As New Timer With {.Interval = 100, .Enabled = True}

    Protected Sub New()
        ' Mono's file dialogs fall back to this folder when their last one is gone, and refuse every path without it.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Form.Show()
        Application.DoEvents()
    End Sub

    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open IsNot Form AndAlso open.Visible Then
                Dim text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dialogs.Add(open.Text & ": " & text?.GetValue(open))
                If Answers.Count > 0 Then
                    Answer(open, Answers.Dequeue())
                Else
                    open.Close()
                End If
            End If
        Next
    End Sub

    Private Shared Sub Answer(dialog As Form, reply As String)
        Dim controls As New List(Of Control) From {dialog}
        For index = 0 To Integer.MaxValue
            If index = controls.Count Then Exit For
            controls.AddRange(controls(index).Controls.Cast(Of Control))
        Next
        Dim fileName = controls.OfType(Of ComboBox).FirstOrDefault(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown)
        Dim replyButton = controls.OfType(Of Button).FirstOrDefault(Function(button) button.Text.Replace("&", "") = reply)
        If fileName IsNot Nothing Then
            fileName.Text = reply
            CType(dialog.AcceptButton, Button).PerformClick()
        ElseIf replyButton IsNot Nothing Then
            replyButton.PerformClick()
        Else
            controls.OfType(Of TextBox).First().Text = reply
            CType(dialog.AcceptButton, Button).PerformClick()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        Form.Dispose()
    End Sub
End Class
