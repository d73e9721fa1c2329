Imports Microsoft.Win32

''' <summary>
''' Starts each part's Form1 through Programs.Run on the shared UI thread, clicks menu items, and
''' checks the files written, what the wrapper programs printed, the registry value read and the
''' message box texts that Dialogs records. Tests change state outside the form: PATH, files under
''' Documents and Root, a registry value under the current user, and Web.Pages. Each test therefore
''' deletes or sets that state first and restores it where later tests rely on it.
''' </summary>
Public Class HandoverTests

    ''' <summary>
    ''' The title names the file, with / : . ? = &amp; + \ and spaces made "_" and ( ) | * &lt; &gt; ^ % "
    ''' dropped; the body goes in through the clipboard, under a base href of the page. With no
    ''' program on PATH, Word, wpwin15, write and Notepad are tried in turn, and a message ends it.
    ''' </summary>
    <Theory>
    <InlineData("001", True)>
    <InlineData("002", True)>
    <InlineData("001", False)>
    <InlineData("002", False)>
    Public Sub CreateAnEssay_SavesTheBodyUnderTheTitle_AndOpensItInWord(part As String, word As Boolean)
        ' The expected file name comes from the page title, traced by the rule above: "A: B/C
        ' (d)?e=f&g+h|i*j<k>l^m%n.o\p"q" gives "A__B_C_d_e_f_g_hijklmn_o_pq".
        Dim essay As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "NovaBrowser", "A__B_C_d_e_f_g_hijklmn_o_pq.html")
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        ' Old output from an earlier case is removed, so only this run's file and printed lines
        ' can satisfy the checks.
        IO.File.Delete(essay)
        IO.File.Delete(Printed("winword"))
        Programs.Run(part, Sub(form)
            Web.Pages(Wikipedia) = "<html><head><title>A: B/C (d)?e=f&amp;g+h|i*j&lt;k&gt;l^m%n.o\p&quot;q</title></head><body><p>Essay body</p></body></html>"
            MenuItem(form, "WikipediaToolStripMenuItem").PerformClick()
            ' The caption begins with the address, the separator and the title, so the page has
            ' loaded before the essay is made from it.
            WaitFor(Function() form.Text.StartsWith(Wikipedia & "      ||     A: B"), "the page")
            Using boxes As New Dialogs()
                ' PATH then holds only Root and not Root's bin folder with the wrappers, so no
                ' program is found and the fallbacks and final message run.
                If Not word Then Environment.SetEnvironmentVariable("PATH", Folders.Root)
                Try
                    MenuItem(form, "EssayHelperToolStripMenuItem").PerformClick()
                Finally
                    ' Restored in Finally, so a failing click cannot leave later tests without the
                    ' wrappers on PATH.
                    Environment.SetEnvironmentVariable("PATH", path)
                End Try
                ' The saved page has a base href of the page's address added at the end of its
                ' head.
                Assert.Contains("<head>" & vbCrLf & "<base href=""" & Wikipedia & """></head><body><p>Essay body</p>" & vbCrLf & "</body></html>", IO.File.ReadAllText(essay))
                If word Then
                    ' The winword wrapper appends its arguments to winword.out, so the first
                    ' printed line is the file it was asked to open.
                    Assert.Equal(essay, IO.Path.GetFullPath(PrintedLines("winword", "Essay body")(0)))
                Else
                    ' Only the first line of each box is compared, and exactly two boxes are
                    ' expected: the path joined with backslashes, then the final message.
                    Assert.Equal({Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\NovaBrowser\" & IO.Path.GetFileName(essay), "You don't have Write or Notpad in your computer."},
                                 boxes.Texts.Select(Function(text) text.Split({vbCrLf}, StringSplitOptions.None)(0)))
                End If
            End Using
        End Sub)
    End Sub

    <Theory>
    <InlineData("001", "http___user_fansite_example_nova-users_html")>
    <InlineData("002", "http___user_fanportal_example_users_html")>
    Public Sub ScreenCapture_WritesTheNote_ThenFallsToNotepad(part As String, name As String)
        ' The note's name is the home address with each ":", "/" and "." made "_", e.g. Home002
        ' gives "http___user_fanportal_example_users_html".
        Dim note As String = IO.Path.Combine(Folders.Root, "notes", name & ".html")
        IO.File.Delete(Printed("notepad"))
        Programs.Run(part, Sub(form)
            Using boxes As New Dialogs()
                MenuItem(form, "ScreenToolStripMenuItem").PerformClick()
                Assert.Equal("MS Word not found on your system. I'll open the page in Notepad", boxes.Texts(0))
            End Using
            ' The note must show the capture's image and the browser's current address.
            Assert.Contains("<td><img src='" & name & ".jpg'></td></tr><tr>" & vbCrLf & "<td valign='top' align='left'>URL: " & Browser(form).Url.OriginalString & "</td>", IO.File.ReadAllText(note))
            ' Notepad is expected to have been started with the note's full path.
            Assert.Equal(note, IO.Path.GetFullPath(PrintedLines("notepad", "URL: ")(0)))
        End Sub)
    End Sub

    ''' <summary>
    ''' Each part reads its own FEATURE_BROWSER_EMULATION value. The .reg files cannot be started
    ''' here, so starting one ends in the rights message.
    ''' </summary>
    <Theory>
    <InlineData("001", "DisableCompatibleModeToolStripMenuItem", False, "The Browser is in Compatibilty mode|You have to restart the Heather Nova Browser.|Rights")>
    <InlineData("002", "DisableCompatibleModeToolStripMenuItem", False, "The Browser is in Compatibilty mode|Rights")>
    <InlineData("001", "DisableCompatibleModeToolStripMenuItem", True, "Browser is not in compatibility mode")>
    <InlineData("002", "DisableCompatibleModeToolStripMenuItem", True, "Browser is not in compatibility mode")>
    <InlineData("001", "EnableCompatibleModeToolStripMenuItem", False, "Compatibility mode is already enabled")>
    <InlineData("002", "EnableCompatibleModeToolStripMenuItem", False, "Compatibility mode is already enabled")>
    <InlineData("001", "EnableCompatibleModeToolStripMenuItem", True, "Compatibility mode is currently disabled, we will enable it for you|You have to restart the Heather Nova Browser.|Rights")>
    <InlineData("002", "EnableCompatibleModeToolStripMenuItem", True, "Compatibility mode is currently disabled, we will enable it for you|Rights")>
    Public Sub CompatibleMode_ChecksTheRegistryValue(part As String, item As String, present As Boolean, said As String)
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION")
        ' Each part looks up the value under a different program file name.
        Dim value As String = If(part = "001", "Heather_Nova_Browser.exe", "HeatherNovaBrowser.exe")
        ' A missing value gives no error when deleted, so a case can start without it.
        If present Then key.SetValue(value, 0, RegistryValueKind.DWord) Else key.DeleteValue(value, False)
        Programs.Run(part, Sub(form)
            Using boxes As New Dialogs()
                MenuItem(form, item).PerformClick()
                ' "Rights" stands for the long rights message; splitting at "|" gives the box
                ' texts expected, in order.
                Assert.Equal(said.Replace("Rights", "You have insufficient user rights to disable the compatibility mode. Please contact your administrator").Split("|"c), boxes.Texts)
            End Using
        End Sub)
        ' The value is removed so the next case starts only from its own setup.
        key.DeleteValue(value, False)
    End Sub

    <Fact>
    Public Sub About_001ShowsTheAboutBoxWithTheProgramsInformation()
        ' Reads the assembly's attributes directly to pin the values the box must show.
        Dim info As New ApplicationServices.AssemblyInfo(GetType(WindowsApplication1.AboutBox).Assembly)
        Assert.Equal({"1.0.0.157", "FanSite.example"}, {info.Version.ToString(), info.CompanyName})
        Programs.Run("001", Sub(form)
            MenuItem(form, "AboutToolStripMenuItem3").PerformClick()
            ' Single requires exactly one open AboutBox.
            Dim about As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "AboutBox")
            Assert.True(about.Visible)
            Assert.Equal("Version " & WindowsApplication1.My.Application.Info.Version.ToString(), about.Controls("LabelVersion").Text)
            Assert.Equal(WindowsApplication1.My.Application.Info.CompanyName, about.Controls("LabelCompanyName").Text)
            CType(about.Controls("OKButton"), Button).PerformClick()
            Assert.False(about.Visible)
        End Sub)
    End Sub

    <Theory>
    <InlineData("002", "AboutToolStripMenuItem3", "The Heather Nova WebBrowser is programmed by ", "If you have questions about this application, then you can send an email to: letters@fanportal.example")>
    <InlineData("001", "HelpToolStripMenuItem1", "Press on F3 to go to a website.", "Send an email to letters@fansite.example for additional information.")>
    <InlineData("002", "HelpToolStripMenuItem1", "Press on F3 to go to a website.", "Send an email to letters@fanportal.example for additional information.")>
    Public Sub AboutAndHelp_ShowTheirMessages(part As String, item As String, firstLine As String, lastLine As String)
        Programs.Run(part, Sub(form)
            Using boxes As New Dialogs()
                MenuItem(form, item).PerformClick()
                ' Single requires exactly one message box; only its first and last lines are
                ' compared.
                Dim lines As String() = boxes.Texts.Single().Split({vbCrLf}, StringSplitOptions.None)
                Assert.Equal({firstLine, lastLine}, {lines.First(), lines.Last()})
            End Using
        End Sub)
    End Sub
End Class
