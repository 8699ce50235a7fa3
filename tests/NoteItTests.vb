Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' Each test gets a fresh instance, with its own temporary folder and main window, and Dispose
''' deletes both afterwards.
''' </summary>
Public Class NoteItTests
    Implements IDisposable

    ''' <summary>
    ''' A random folder name keeps the files of one test apart from any other test's files.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private main As MDIParent1

    ''' <summary>
    ''' Starts NoteIt as its Run does: the command line first, then the main form from OnCreateMainForm, shown.
    ''' </summary>
    Private Sub Start(ParamArray args() As String)
        Dim app As WindowsFormsApplicationBase = NoteIt.My.Application
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' InternalCommandLine and OnCreateMainForm are not public, so they are reached by
        ' reflection; the arguments must be set before the form is created so that it can read
        ' them.
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", flags).SetValue(app, New ReadOnlyCollection(Of String)(args))
        GetType(WindowsFormsApplicationBase).GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        ' MainForm is also non-public; the assignment only works because the created form is an
        ' MDIParent1.
        main = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(app)
        main.Show()
    End Sub

    ''' <summary>
    ''' Writes a file in the test's folder and gives its path with backslashes, which MONO_IOMAP=all lets Mono open.
    ''' </summary>
    Private Function NoteFile(name As String, text As String) As String
        File.WriteAllText(Path.Combine(dir, name), text)
        ' On a Unix path this turns every "/" into "\"; tests compare titles, status text and
        ' sfd.FileName against this converted string.
        Return Path.Combine(dir, name).Replace("/", "\")
    End Function

    Private Function Notes() As Form1()
        ' Cast throws if any MDI child is not a Form1; tests index this array, so they depend on
        ' the order MdiChildren returns.
        Return main.MdiChildren.Cast(Of Form1)().ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' main stays Nothing when a test fails before Start, so it is checked first; the recursive
        ' delete also removes any file that autosave wrote.
        If main IsNot Nothing Then main.Dispose()
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub StartShowsTheMainWindowWithATanWorkspaceAndNoNote()
        Start()
        Assert.Equal("NoteIt BETA 1", main.Text)
        Assert.NotNull(main.Icon)
        Assert.Equal("New Note Window", main.NewNoteToolStripMenuItem.Text)
        Assert.Equal(System.Drawing.Color.Tan, main.Controls.OfType(Of MdiClient)().Single().BackColor)
        Assert.Empty(main.MdiChildren)
    End Sub

    <Fact>
    Public Sub NewNoteWindowOpensNumberedNotes()
        Start()
        ' With 101 clicks the titles reach three digits, and the asserts below show "Note  "
        ' followed by the plain number, with no padding.
        For i = 1 To 101
            main.NewNoteToolStripMenuItem.PerformClick()
        Next
        Assert.Equal({"Note  1", "Note  2"}, Notes().Take(2).Select(Function(note) note.Text))
        Assert.Equal("Note  101", Notes().Last().Text)
        Assert.All(Notes(), Sub(note) Assert.False(note.RichTextBox1.ReadOnly))
    End Sub

    <Fact>
    Public Sub FilesOnTheCommandLineOpenAsNotes()
        Dim nin = NoteFile("a.nin", "nin text")
        Dim txt = NoteFile("b.txt", "txt text")
        Start(nin, txt)
        Dim expected = {New With {.Path = nin, .Text = "nin text", .Title = "a.nin"},
                        New With {.Path = txt, .Text = "txt text", .Title = "b.txt"}}
        Assert.Equal(2, Notes().Length)
        For i = 0 To 1
            Dim note = Notes()(i)
            Assert.Equal(expected(i).Text, note.RichTextBox1.Text)
            ' The caret is expected at the start of the loaded text, not after it.
            Assert.Equal(0, note.RichTextBox1.SelectionStart)
            Assert.Equal(expected(i).Title, note.Text)
            Assert.Equal("Autosaving to " & expected(i).Path, note.ToolStripStatusLabel1.Text)
            Assert.Equal("N", note.ToolStripStatusLabel2.Text)
            Assert.Equal(expected(i).Path, note.sfd.FileName)
        Next
    End Sub

    <Fact>
    Public Sub ANoteFromAFileAutosavesAndANewNoteWritesNothing()
        Dim txt = NoteFile("b.txt", "old text")
        Start(txt)
        Notes()(0).RichTextBox1.Text = "new text"
        ' The file is read back through the unconverted path; it already holds the new text, with
        ' no explicit save step.
        Assert.Equal("new text", File.ReadAllText(Path.Combine(dir, "b.txt")))
        main.NewNoteToolStripMenuItem.PerformClick()
        Notes()(1).RichTextBox1.Text = "unsaved"
        ' Only the original file is in the folder, so the new note's edit created no file.
        Assert.Equal({Path.Combine(dir, "b.txt")}, Directory.GetFiles(dir))
    End Sub

    <Fact>
    Public Sub AnUnreadableNinFileMakesNoNoteWhileAnotherFileLeavesAnEmptyOneAndTheRestOpen()
        ' Windows Forms hands an exception in Load to Application.ThreadException.
        Dim failure As Exception = Nothing
        ' The lambda captures failure, so any exception raised while a note loads shows up in the
        ' assert below.
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
        AddHandler Application.ThreadException, handler
        Try
            Dim nin = NoteFile("a.nin", "nin text")
            Dim txt = NoteFile("b.txt", "txt text")
            ' The order mixes missing and present files of both extensions, so the asserts show
            ' which failure drops a note and which keeps an empty one.
            Start(Path.Combine(dir, "gone.nin"), txt, Path.Combine(dir, "gone.txt"), nin)
            Assert.Null(failure)
            Assert.Equal({"txt text", "", "nin text"}, Notes().Select(Function(note) note.RichTextBox1.Text))
            Assert.Equal({"b.txt", "Note  2", "a.nin"}, Notes().Select(Function(note) note.Text))
            Assert.Equal(System.Drawing.Color.Tan, main.Controls.OfType(Of MdiClient)().Single().BackColor)
        Finally
            ' ThreadException is shared, so the handler is removed even when an assert fails.
            RemoveHandler Application.ThreadException, handler
        End Try
    End Sub
End Class
