Public Class Form1

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        ' A note from a file autosaves to the path in sfd.FileName; a new note has none and saves nothing.
        If sfd.FileName <> "" Then
            My.Computer.FileSystem.WriteAllText(sfd.FileName, RichTextBox1.Text, False)
        End If
    End Sub
End Class
