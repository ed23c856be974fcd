Imports System.Reflection

''' <summary>
''' Shows a new WordProc for each test, as the program starts it, and disposes of it after.
''' A message box that opens meanwhile is closed at once and its title and text kept in Dialogs, so that
''' a test that reaches one goes on instead of waiting for a click.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Form As New quavovia.WordProc
    Protected ReadOnly Dialogs As New List(Of String)
    Private WithEvents closer As New Timer With {.Interval = 100, .Enabled = True}

    Protected Sub New()
        Form.Show()
        Application.DoEvents()
    End Sub

    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open IsNot Form Then
                Dim text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dialogs.Add(open.Text & ": " & text?.GetValue(open))
                open.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        Form.Dispose()
    End Sub
End Class
