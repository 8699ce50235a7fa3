Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.NoteIt.MDIParent1
        End Sub
    End Class
End Namespace
