''' <summary>
''' Drives the Enter URL, history list, clear and edit menu items of both program parts against a
''' history file that is set up before each run. StartWithHistory writes the given lines to the
''' part's history path, or deletes the file when no lines are given, so every test starts from a
''' known file state before Programs.Run opens the form. Each test then clicks menu items, answers
''' the dialogs and checks the form, the URL menu entries and the file lines afterwards.
''' </summary>
Public Class HistoryTests

    Private Const Typed As String = "http://www.fanforum.example/a,b"

    ''' <summary>
    ''' The folder is created first because WriteAllLines fails when it is missing. With zero lines
    ''' the file is deleted rather than written empty, which the tests use to mean no history file
    ''' at all; File.Delete does nothing when the file is already absent.
    ''' </summary>
    Private Shared Function StartWithHistory(part As String, ParamArray lines As String()) As String
        Dim history As String = Folders.History(part)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(history))
        If lines.Length = 0 Then IO.File.Delete(history) Else IO.File.WriteAllLines(history, lines)
        Return history
    End Function

    <Theory>
    <InlineData("001", Home001)>
    <InlineData("002", Home002)>
    Public Sub EnterUrl_OpensTheTypedAddress_ListsItAndAppendsItToTheHistory(part As String, home As String)
        ' One seeded line lets the test check that the typed address is appended after it rather
        ' than replacing the file.
        Dim history As String = StartWithHistory(part, "http://www.heathernova.com")
        Programs.Run(part, Sub(form)
            MenuItem(form, "EnterURLToolStripMenuItem1").PerformClick()
            Dim dialog As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "Ask_URL")
            Assert.Equal(home, dialog.Controls("url_txt").Text)
            ' The main form stays disabled while the address dialog is open, and it must be
            ' enabled again after OK.
            Assert.False(form.Enabled)

            dialog.Controls("url_txt").Text = Typed
            CType(dialog.Controls("OK_Button"), Button).PerformClick()
            WaitForPage(form, Typed)
            Assert.True(form.Enabled)
            Assert.Contains(Typed, Entries(form, "UrlToolStripMenuItem1"))
            ' Exactly two lines: the seeded address followed by the typed one.
            Assert.Equal({"http://www.heathernova.com", Typed}, IO.File.ReadAllLines(history))

            ' Mono enables Form1 again when a message box closes; the address is not opened again.
            Visit(form, "HeatherNovaCOMToolStripMenuItem1", "http://www.heathernova.com")
            ' The Help message box is closed inside the Dialogs scope. The checks below confirm
            ' that the form becoming enabled again neither starts a navigation nor adds a history
            ' line.
            Using boxes As New Dialogs()
                MenuItem(form, "HelpToolStripMenuItem1").PerformClick()
            End Using
            Assert.False(Browser(form).IsBusy)
            WaitForPage(form, "http://www.heathernova.com")
            Assert.Equal({"http://www.heathernova.com", Typed}, IO.File.ReadAllLines(history))
        End Sub)
    End Sub

    <Theory>
    <InlineData("001", "", "")>
    <InlineData("002", "", "")>
    <InlineData("001", "hello world", "This page can't be displayed")>
    <InlineData("002", "hello world", "This page can't be displayed")>
    Public Sub EnterUrl_WithAnEmptyOrInvalidAddress_ShowsAboutBlank(part As String, typed As String, title As String)
        ' No lines, so no history file exists before the run.
        StartWithHistory(part)
        Programs.Run(part, Sub(form)
            MenuItem(form, "EnterURLToolStripMenuItem1").PerformClick()
            Dim dialog As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "Ask_URL")
            dialog.Controls("url_txt").Text = typed
            CType(dialog.Controls("OK_Button"), Button).PerformClick()
            ' An empty address gives an empty title and an unparsable one gives the error-page
            ' title, both at about:blank.
            WaitForPage(form, "about:blank", title)
        End Sub)
    End Sub

    <Theory>
    <InlineData("001")>
    <InlineData("002")>
    Public Sub ViewUrlHistory_ListsTheLines_AndADoubleClickOpensAnEntry(part As String)
        ' Two seeded lines should give two list items, in file order.
        StartWithHistory(part, "http://www.heathernova.com", "http://www.fanforum.example/")
        Programs.Run(part, Sub(form)
            MenuItem(form, "ViewURLHistoryToolStripMenuItem1").PerformClick()
            Dim list As ListBox = CType(form.Controls("url_histrory"), ListBox)
            Assert.True(list.Visible)
            Assert.Equal({"http://www.heathernova.com", "http://www.fanforum.example/"}, list.Items.Cast(Of String)())

            list.SelectedIndex = 1
            ' OnDoubleClick is protected, so it is invoked through reflection to raise the list's
            ' DoubleClick; SelectedIndex 1 picks the second line.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
            WaitForPage(form, "http://www.fanforum.example/")
            ' Opening an entry hides the list again and adds the page to the URL menu.
            Assert.False(list.Visible)
            Assert.Contains("http://www.fanforum.example/", Entries(form, "UrlToolStripMenuItem1"))
        End Sub)
    End Sub

    <Theory>
    <InlineData("001")>
    <InlineData("002")>
    Public Sub ViewUrlHistory_WithoutAHistoryFile_SaysThereIsNone(part As String)
        StartWithHistory(part)
        Programs.Run(part, Sub(form)
            Using boxes As New Dialogs()
                MenuItem(form, "ViewURLHistoryToolStripMenuItem1").PerformClick()
                ' Exactly one message box appears, and the list control must stay hidden
                ' afterwards.
                Assert.Equal({"There's no history list availible"}, boxes.Texts)
            End Using
            Assert.False(form.Controls("url_histrory").Visible)
        End Sub)
    End Sub

    <Theory>
    <InlineData("001", "OK", "You decided to delete the current url list", 0)>
    <InlineData("002", "OK", "You decided to delete the current url list", 0)>
    <InlineData("001", "Cancel", "You decided to cancel your request", 1)>
    <InlineData("002", "Cancel", "You decided to cancel your request", 1)>
    Public Sub ClearUrlHistory_EmptiesTheFileOnOk_AndKeepsItOnCancel(part As String, answer As String, said As String, linesKept As Integer)
        ' One seeded line: OK must leave zero lines and Cancel must keep the one, which is what
        ' linesKept holds.
        Dim history As String = StartWithHistory(part, "http://www.heathernova.com")
        Programs.Run(part, Sub(form)
            Using boxes As New Dialogs(answer)
                MenuItem(form, "ClearURLHistoryToolStripMenuItem1").PerformClick()
                ' The confirmation question and the follow-up message are both recorded, in that
                ' order.
                Assert.Equal({"Are you sure? This action will delete your current URL history list", said}, boxes.Texts)
            End Using
            Assert.Equal(linesKept, IO.File.ReadAllLines(history).Length)
        End Sub)
    End Sub

    <Theory>
    <InlineData("001")>
    <InlineData("002")>
    Public Sub EditUrlHistory_OpensTheFileInNotepad(part As String)
        Dim history As String = StartWithHistory(part, "http://www.heathernova.com")
        ' A leftover record from an earlier run is removed so that only this run's output can
        ' satisfy the check.
        IO.File.Delete(Printed("notepad"))
        Programs.Run(part, Sub(form)
            MenuItem(form, "EditURLHistoryToolStripMenuItem1").PerformClick()
            Dim lines As String() = PrintedLines("notepad", "http://www.heathernova.com")
            ' Both sides are turned into full paths so relative and absolute forms of the same
            ' history path compare equal; the second line must equal the seeded address.
            Assert.Equal(IO.Path.GetFullPath(history), IO.Path.GetFullPath(lines(0)))
            Assert.Equal("http://www.heathernova.com", lines(1))
        End Sub)
    End Sub
End Class
