' Runs an MDI parent window whose child windows are notes, each a new Form1 numbered and stored in
' the childForms array by ShowNewForm. On load it opens every command-line argument as a file in
' its own note, then tints the MDI client area tan. childFormCount is shared state: it is both how
' many notes exist and the index of the newest one, so code that fills a new note right after
' calling ShowNewForm reads childForms(childFormCount).
Imports System.IO

Public Class MDIParent1
    ''' <summary>
    ''' Only raised, never lowered here, so a closed note's number is not reused.
    ''' </summary>
    Dim childFormCount As Integer = 0
    ''' <summary>
    ''' Slots from 1 on hold notes, and the array grows past 100 when more are made. Slot 0 stays
    ''' empty because the counter is raised before each store.
    ''' </summary>
    Dim childForms(100) As Form1
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs)
        ' Create a new instance of the form to be created as a child form
        ' Make the new instance as the MDI child of this form

        childFormCount = childFormCount + 1
        ' Grows by exactly one slot when needed: for the 101st note UBound is 100 and the count is
        ' 101, so the array becomes 0 to 101.
        If childFormCount > UBound(childForms) Then ReDim Preserve childForms(childFormCount)

        childForms(childFormCount) = New Form1()

        childForms(childFormCount).MdiParent = Me
        ' Str keeps a leading space for positive numbers, so note 3 is titled "Note  3" with two
        ' spaces.
        childForms(childFormCount).Text = "Note " & Str(childFormCount)

        childForms(childFormCount).Show()

    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MDIParent1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Command-line files are opened first, then the loop finds the MdiClient control that
        ' hosts the child windows and sets its colour.
        OpenFilesFromCommandLine()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is MdiClient Then
                ctrl.BackColor = Color.Tan
            End If
        Next
    End Sub

    Private Sub NewNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewNoteToolStripMenuItem.Click
        ' ShowNewForm does not use its arguments, so Nothing is passed for both.
        ShowNewForm(Nothing, Nothing)
    End Sub

    Private Sub OpenNoteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    Private Sub OpenFilesFromCommandLine()

        Dim fileText As String

        Dim extension As String


        ' CommandLineArgs leaves out the program path, so every entry is treated as a file to
        ' open.
        Dim cmdArgs = My.Application.CommandLineArgs
        For i = 0 To cmdArgs.Count - 1
            ' Process command line args
            extension = Path.GetExtension(cmdArgs(i))

            ' A file that can't be read is skipped as the comments below say, and the rest still open.
            Try
            ' Both branches store the same values but differ in order: ".nin" reads before making
            ' the note, so a failed read makes no window, while other extensions make the note
            ' first and a failed read leaves an empty "Note n" window.
            Select Case extension
                Case ".nin"
                    fileText = My.Computer.FileSystem.ReadAllText(cmdArgs(i))
                    ShowNewForm(Nothing, Nothing)
                    childForms(childFormCount).RichTextBox1.Text = fileText
                    ' Puts the caret at the start with nothing selected.
                    childForms(childFormCount).RichTextBox1.Select(0, 0)
                    childForms(childFormCount).Text = GetFileName(cmdArgs(i))
                    childForms(childFormCount).ToolStripStatusLabel1.Text = "Autosaving to " + cmdArgs(i)
                    ' The note keeps the source path here, matching the "Autosaving to" status
                    ' text.
                    childForms(childFormCount).sfd.FileName = cmdArgs(i)
                    childForms(childFormCount).ToolStripStatusLabel2.Text = "N"
                Case Else
                    ShowNewForm(Nothing, Nothing)
                    fileText = My.Computer.FileSystem.ReadAllText(cmdArgs(i))
                    childForms(childFormCount).RichTextBox1.Text = fileText
                    childForms(childFormCount).RichTextBox1.Select(0, 0)
                    childForms(childFormCount).Text = GetFileName(cmdArgs(i))
                    childForms(childFormCount).ToolStripStatusLabel1.Text = "Autosaving to " + cmdArgs(i)
                    childForms(childFormCount).sfd.FileName = cmdArgs(i)
                    childForms(childFormCount).ToolStripStatusLabel2.Text = "N"
            End Select
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try


        Next

    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash; with no backslash InStrRev gives 0 and the whole
    ''' string is returned. For "C:\notes\a.nin" the last "\" is at 9, so Mid from 10 gives "a.nin".
    ''' </summary>
    Private Function GetFileName(ByVal vStrFullPath As String) As String
        Dim intPos As Integer

        intPos = InStrRev(vStrFullPath, "\")
        GetFileName = Mid$(vStrFullPath, intPos + 1)
    End Function

    Private Sub MakeNoteItOpenAllninFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fileAssociate()
    End Sub

    Private Sub fileAssociate()

    End Sub
End Class
