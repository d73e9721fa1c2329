' A menu-driven web browser built around WebBrowser1: most menu handlers put a fixed address into
' the shared field the_url, call HideHistory and navigate there. Typed addresses arrive through
' tmp.txt. EnterURL deletes that file, shows Ask_URL and disables this form. When the form is
' enabled again, Form1_EnabledChanged reads the file's last entry, navigates to it and appends it
' to url_history.txt, which the view, clear and edit commands use. Other commands save a screen
' capture with a small HTML note, write the page body out for an editor, mail the address, rewrite
' the loaded page's head, or start .reg files that change one registry value.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing


Public Class Form1

    ''' <summary>
    ''' Form-wide strings shared by many handlers. message is reused as scratch for file input,
    ''' titles, dialog text and file names, and the_url holds the address most recently chosen or
    ''' loaded, so either keeps its value only until the next handler writes it.
    ''' </summary>
    Dim the_url, message, newLine, title, theReplacement, oldMessage As String
    ''' <summary>
    ''' GDI entry points called by CaptureScreen. The Declare has no Ansi or Unicode modifier, so
    ''' strings are passed as ANSI, which is why the CreateDCA alias is used.
    ''' </summary>
    Private Declare Function CreateDC Lib "gdi32" Alias "CreateDCA" (ByVal lpDriverName As String, ByVal lpDeviceName As String, _
    ByVal lpOutput As String, ByVal lpInitData As String) As Integer

    Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    Private Declare Function BitBlt Lib "GDI32" (ByVal srchDC As Integer, ByVal srcX As Integer, ByVal srcY As Integer, ByVal srcW As Integer, ByVal srcH As Integer, ByVal desthDC As Integer, ByVal destX As Integer, ByVal destY As Integer, ByVal op As Integer) As Integer
    Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As Integer) As Integer

    ''' <summary>
    ''' Raster operation that makes BitBlt copy the source pixels unchanged.
    ''' </summary>
    Private Const SRCCOPY = &HCC0020        ' for copying

    ''' <summary>
    ''' Latest screen capture, made by CaptureScreen and saved as a JPEG by
    ''' ScreenToolStripMenuItem_Click; CaptureScreen disposes the previous one before replacing it.
    ''' </summary>
    Private oBackground As Bitmap
    ''' <summary>
    ''' Width and height read from the display by CaptureScreen and used as the size of both the
    ''' memory bitmap and the copied area.
    ''' </summary>
    Private FW As Integer
    Private FH As Integer

    ''' <summary>
    ''' Unlike the other site handlers, this one also adds the address to the UrlToolStripMenuItem
    ''' drop-down. Duplicates are not checked, so each click adds another entry.
    ''' </summary>
    Private Sub HeatherNovaCOMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaCOMToolStripMenuItem.Click
        HideHistory()
        the_url = "http://www.heathernova.com"
        WebBrowser1.Navigate(the_url)
        UrlToolStripMenuItem.DropDownItems.Add(the_url)

    End Sub

    ''' <summary>
    ''' Only hides the history controls; it starts no navigation.
    ''' </summary>
    Private Sub HeatherNovaSearchEnginesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaSearchEnginesToolStripMenuItem.Click
        HideHistory()


    End Sub

    Private Sub url_histrory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles url_histrory.Click
        'just to define some action on the url list. 
    End Sub

    ''' <summary>
    ''' Most navigation handlers call this first, so the history list box and the capture controls
    ''' no longer cover the browser when the new page shows.
    ''' </summary>
    Sub HideHistory()
        url_histrory.Visible = False
        txtCapture.Visible = False
        SaveCapture.Visible = False
    End Sub

    Private Sub WebBrowser1_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.DockChanged

    End Sub

    ''' <summary>
    ''' Although it is also wired to WebBrowser2, it always reads and navigates WebBrowser1. It
    ''' takes the address from the element that has focus, which for a clicked link is the anchor.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow, WebBrowser2.NewWindow
        'Just to avoid a new application window to open when someone 
        'clicks on a link. The page will be opened in the current browser window.
        the_url = WebBrowser1.Document.ActiveElement.GetAttribute("href")
        ' Cancelling only stops the separate window; the page is then opened below by navigating
        ' the current browser.
        e.Cancel = True

        ' GetAttribute returns an empty string when the attribute is absent, so an element with no
        ' href, such as a frame or image, gets its src tried next.
        If Trim(the_url) = "" Then
            the_url = WebBrowser1.Document.ActiveElement.GetAttribute("src")
        End If
        ' With neither href nor src there is nothing to open, so the browser is only redrawn and
        ' kept visible.
        If Trim(the_url) = "" Then
            WebBrowser1.Update()
            WebBrowser1.Visible = True
        Else
            WebBrowser1.Navigate(the_url)
            WebBrowser1.Visible = True
        End If
    End Sub

    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown, WebBrowser2.PreviewKeyDown

    End Sub

    'if you press on the given url in the list it will open

    Private Sub UrlToolStripMenuItem_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles UrlToolStripMenuItem.DropDownItemClicked

        HideHistory()
        ' Menu items are added with the address as their text, so the clicked item's text is the
        ' address itself.
        the_url = e.ClickedItem.Text
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    'Checks of the application has focus again, 
    'or it has been enabled. If so, the addresses entered by the user 
    'can be tracked in a file.

    Private Sub Form1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged

        Dim filename As String
        Dim objWriter As System.IO.StreamWriter


        ' Relative path, resolved against the current directory. The history view, clear and edit
        ' commands use the same path, so all of them work on one file.
        filename = "..\..\..\..\..\..\..\url_history.txt"
        ' The event also fires when EnterURL disables the form, and only the re-enable case reads
        ' tmp.txt. If tmp.txt is missing, nothing happens.
        If Me.Enabled Then

            'read the tmp.txt – The last url is saved here so the url can be used

            If My.Computer.FileSystem.FileExists("tmp.txt") Then
                ' Input reads one field per call and overwrites message each time, so only the
                ' last field remains. Input also splits at commas, so a file whose last line is
                ' a,b leaves message as b.
                FileOpen(1, "tmp.txt", OpenMode.Input)
                Do While Not EOF(1)
                    Input(1, message)
                Loop
                FileClose(1)

                'Put the new url in the url history list and browse to the address. 
                'Also save the adress in the text file.

                UrlToolStripMenuItem1.DropDownItems.Add(message)
                ' Navigate only starts the load. When it finishes, DocumentCompleted adds the
                ' loaded address to UrlToolStripMenuItem1 too, so the menu can show the address
                ' twice.
                WebBrowser1.Navigate(message)

                ' The handler is armed only here, so only a failure while opening or writing the
                ' history file jumps to errorhandler.
                On Error GoTo errorhandler
                ' Opening with append set to True creates url_history.txt if it is missing and
                ' otherwise adds the address as a new last line.
                objWriter = New System.IO.StreamWriter(filename, True)
                objWriter.WriteLine(message)
                objWriter.Close()
            End If
        End If
' Reached both after a normal run and after an error. FileClose with no argument closes every file
' opened with FileOpen, including number 1 if an error left it open.
errorhandler:
        FileClose()
        Exit Sub
Resume Next

    End Sub

    'Enter portal website as the default page

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate("http://user.fanportal.example/users.html")
        ' Navigate returns before the start page loads, so this reads the title of whatever
        ' document is present at that moment. DocumentCompleted sets the caption again once the
        ' page arrives.
        Me.Text = WebBrowser1.DocumentTitle
    End Sub

    Private Sub WebBrowser1_DocumentTitleChanged1(ByVal sender As Object, ByVal e As System.EventArgs)
        'display the web page name on the taskbar
        Me.Text = WebBrowser1.Document.Title
    End Sub

    ''' <summary>
    ''' Same target as the other home-page item, but this one does not add the address to any menu.
    ''' </summary>
    Private Sub HeatherNovaCOMToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaCOMToolStripMenuItem1.Click
        HideHistory()

        the_url = "http://www.heathernova.com"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub WikipediaToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WikipediaToolStripMenuItem.Click
        HideHistory()
        the_url = "http://en.wikipedia.org/wiki/Heather_Nova"
        WebBrowser1.Visible = True
        WebBrowser1.Navigate(the_url)
    End Sub

    Private Sub YoutubeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YoutubeToolStripMenuItem.Click
        HideHistory()
        the_url = "http://www.youtube.com/results?search_query=heather+nova"
        WebBrowser1.DocumentText.Insert(1, "meta http-equiv='X-UA-Compatible' content='IE=edge' />")
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub PostcardsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostcardsToolStripMenuItem.Click
        HideHistory()
        the_url = "http://www.fanportal.example/index-page-128-category-121-from-128-cat-121.html"

    End Sub

    Private Sub TwitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwitterToolStripMenuItem.Click
        HideHistory()

        the_url = "https://twitter.com/nova_says"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub ClustycomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClustycomToolStripMenuItem.Click
        HideHistory()
        the_url = "http://clusty.com/search?input-form=clusty-simple&v%3Asources=webplus-ns-uf&v%3Aproject=clusty-original&query=heather+nova"
        message = "Please wait a second because the search engine needs to gather all information on the Internet about Heather Nova"
        ' The message box is modal, so navigation starts only after the user closes it.
        MsgBox(message)
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub DogpilecomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DogpilecomToolStripMenuItem.Click
        HideHistory()
        the_url = "http://www.dogpile.com/info.dogpl.t10.3/search/web?fcoid=417&fcop=topnav&fpid=27&q=heather+nova&ql="
        message = "Please wait a second because the search engine needs to gather all information on the Internet about Heather Nova"
        MsgBox(message)
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub DuckduckgocomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuckduckgocomToolStripMenuItem.Click
        HideHistory()
        the_url = "https://duckduckgo.com/?q=heather+nova"

        message = "Please wait a second because the search engine needs to gather all information on the Internet about Heather Nova"
        MsgBox(message)
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    ''' <summary>
    ''' the_url is set before HideHistory here; the order has no effect, because HideHistory does
    ''' not read the_url.
    ''' </summary>
    Private Sub GooglecomToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GooglecomToolStripMenuItem1.Click

        the_url = "https://www.google.com/#output=search&sclient=psy-ab&q=heather+nova&oq=heather+nova&gs_l=hp.3..35i39j0i20j0l2.1813.2861.0.2971.12.11.0.0.0.0.195.1339.2j8.10.0.cqrwrth..0.0.0..1.1.17.psy-ab.xqaFPvOmwFM&pbx=1&bav=on.2,or.r_qf.&bvm=bv.48572450,d.Yms&fp=4b8db7065d5c7028&biw=1236&bih=619"
        HideHistory()
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub YahoocomToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YahoocomToolStripMenuItem1.Click
        the_url = "http://search.yahoo.com/search;_ylt=AqBQYgbHzegcQd2njsPkKhKbvZx4?p=heather+nova&toggle=1&cop=mss&ei=UTF-8&fr=yfp-t-900"
        HideHistory()
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub BingcomToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BingcomToolStripMenuItem1.Click
        the_url = "http://www.bing.com/search?q=heather+nova&go=&qs=n&form=QBLH&filt=all&pq=heather+nova&sc=8-11&sp=-1&sk="
        HideHistory()
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub GuitartabsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuitartabsToolStripMenuItem.Click
        HideHistory()
        the_url = "http://www.e-chords.com/heather-nova"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    ''' <summary>
    ''' Deleting tmp.txt first means that if nothing writes a new address before the form is enabled
    ''' again, Form1_EnabledChanged finds no file and does not reload an old one.
    ''' </summary>
    Private Sub EnterURLToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterURLToolStripMenuItem1.Click
        If My.Computer.FileSystem.FileExists("tmp.txt") Then

            My.Computer.FileSystem.DeleteFile("tmp.txt")

        End If
        ' Ask_URL is used through its default instance. Its text box starts with the current
        ' address, and reading Url requires a page to have been loaded.
        Ask_URL.url_txt.Text = WebBrowser1.Url.OriginalString
        Ask_URL.Visible = True
        ' The form stays disabled until something sets Enabled back to True, and that change is
        ' what makes Form1_EnabledChanged pick up tmp.txt.
        Me.Enabled = False
        url_histrory.Visible = False
    End Sub

    Private Sub ViewURLHistoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewURLHistoryToolStripMenuItem1.Click
        'Show history is visible
        'Put the address in the listbox where the history is added.
        'Just to avoid errors, if there is no history list saved.

        On Error GoTo no_url_list

        ' The list is emptied before reading, so opening the history twice does not show each
        ' address twice.
        url_histrory.Items.Clear()
        ' If the file is missing, FileOpen raises an error and control goes to no_url_list, so the
        ' list stays hidden and the message box is shown instead.
        FileOpen(1, "..\..\..\..\..\..\..\url_history.txt", OpenMode.Input)

        Do While Not EOF(1)
            Input(1, message)

            url_histrory.Items.Add(message)

        Loop
        FileClose(1)

        WebBrowser1.Visible = True
        url_histrory.Visible = True
        Exit Sub

no_url_list:
        MsgBox("There's no history list availible", MsgBoxStyle.Information)
        Exit Sub
Resume Next
    End Sub

    Private Sub ClearURLHistoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearURLHistoryToolStripMenuItem1.Click
        Dim answer As Integer

        answer = MsgBox("Are you sure? This action will delete your current URL history list", MsgBoxStyle.OkCancel)
        ' Any other answer than OK, including closing the box, counts as cancel.
        If answer = MsgBoxResult.Ok Then
            MsgBox("You decided to delete the current url list", MsgBoxStyle.Information, "attention")
            ' Opening a file for Output truncates it to zero length, or creates it if missing, so
            ' closing it at once leaves an empty history.
            FileOpen(1, "..\..\..\..\..\..\..\url_history.txt", OpenMode.Output)
            FileClose(1)
        Else
            MsgBox("You decided to cancel your request", MsgBoxStyle.Information, "attention")
        End If
    End Sub

    Private Sub EditURLHistoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditURLHistoryToolStripMenuItem1.Click
        ' Notepad edits the same relative file that the view command reads, so saved edits show up
        ' the next time the history is viewed.
        System.Diagnostics.Process.Start("notepad", "..\..\..\..\..\..\..\url_history.txt")
    End Sub

    Private Sub ScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScreenToolStripMenuItem.Click
        ' This handler covers the whole routine, not only the winword start, so any failure, for
        ' example in CreateDirectory or the JPEG save, also leads to the Notepad fallback.
        On Error GoTo notes_error_handler

        Dim filename, page_text As String
        Dim orig_url, filtered_url, file_title, file_name As String
        Dim objWriter As System.IO.StreamWriter

        'original url
        orig_url = WebBrowser1.Url.OriginalString

        'Replace the characters that can not be used in a file name
        message = Replace(orig_url, "/", "_")
        message = Replace(message, ":", "_")
        message = Replace(message, ".", "_")
        message = Replace(message, "?", "_")
        message = Replace(message, "=", "_")
        message = Replace(message, "&", "_")
        message = Replace(message, "+", "_")
        message = Replace(message, "(", "")
        message = Replace(message, ")", "")
        message = Replace(message, " ", "")

        ' RSet pads to 50 characters on the left, or keeps only the first 50 when the text is
        ' longer, and Trim removes the padding. An 18-character name therefore comes back
        ' unchanged, and a 70-character one is cut to its first 50 characters.
        file_name = Trim(RSet(message, 50))

        ' The same steps are applied to the same source, so file_title always equals file_name.
        ' The note page, its image and the file passed to winword or notepad therefore share one
        ' base name.
        filtered_url = Replace(orig_url, "/", "_")
        filtered_url = Replace(filtered_url, ":", "_")
        filtered_url = Replace(filtered_url, ".", "_")
        filtered_url = Replace(filtered_url, "?", "_")
        filtered_url = Replace(filtered_url, "=", "_")
        filtered_url = Replace(filtered_url, "&", "_")
        filtered_url = Replace(filtered_url, "+", "_")
        filtered_url = Replace(filtered_url, "(", "")
        filtered_url = Replace(filtered_url, ")", "")
        filtered_url = Replace(filtered_url, " ", "")
        file_title = Trim(RSet(filtered_url, 50))

        'Test if the directory exists

        If My.Computer.FileSystem.DirectoryExists("..\..\..\..\..\..\..\notes\") Then

        Else
            'No, the directory note does not exists on the hard drive
            'Create the directory:

            My.Computer.FileSystem.CreateDirectory("..\..\..\..\..\..\..\notes\")

        End If

        'The notes are located in the directory ..\notes

        filename = "..\..\..\..\..\..\..\notes\" & file_name & ".html"
        ' The note is a table that shows the capture through a relative src, so the JPEG must sit
        ' in the same notes folder. Below it come the page address and a placeholder row for the
        ' user's text.
        page_text = "<table width='640' border='0' cellspacing='0' cellpadding='0'>" & vbCrLf & "<tr>" + vbCrLf & "<td><img src='" & file_title & ".jpg'></td></tr><tr>" + vbCrLf & "<td valign='top' align='left'>URL: " & orig_url & "</td>" + vbCrLf & "</tr><tr><td valign='top' align='left'>replace this with your own text</td></td></tr></table>" + vbCrLf

        'Now a simple webpage is being created

        objWriter = New System.IO.StreamWriter(filename, True)

        ' The writer appends, so capturing the same address again adds a second table to the
        ' existing note file.
        objWriter.WriteLine(page_text)
        objWriter.Close()
        ' The capture is taken after the note is written and covers the whole display, including
        ' this form, not only the browser control.
        CaptureScreen()
        ' Saved next to the HTML file under the name the note's img tag refers to.
        oBackground.Save("..\..\..\..\..\..\..\notes\" & file_title & ".jpg", ImageFormat.Jpeg)
        ' If starting winword fails, the handler opens notepad instead, and Resume Next continues
        ' after this line, at Exit Sub.
        System.Diagnostics.Process.Start("winword", "..\..\..\..\..\..\..\notes\" & file_title & ".html")
        Exit Sub

' Any error in the routine ends here, whatever its cause. Resume Next then goes on after the
' statement that failed, so an early failure lets the remaining steps still run.
notes_error_handler:  ' Error-handling routine.
        MsgBox("MS Word not found on your system. I'll open the page in Notepad")
        System.Diagnostics.Process.Start("notepad", "..\..\..\..\..\..\..\notes\" & file_title & ".html")
        Resume Next

    End Sub

    Private Sub AboutToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem3.Click
        ' The text is fixed; the form-wide newLine is set here so the lines break. The
        ' compatibility handlers also read newLine.
        newLine = vbCrLf
        message = "The Heather Nova WebBrowser is programmed by " + newLine + _
        "Jane Doe, the web developer of FanPortal.example" + newLine + _
        newLine + "The browser contains links to :" & newLine + _
        newLine + "http://www.heathernova.com" + newLine + _
        "http://www.fanportal.example" + newLine + _
        "https://twitter.com/nova_says" + newLine + _
        "http://en.wikipedia.org/wiki/Heather_Nova" + newLine + _
        "http://www.youtube.com" + newLine + _
        "https://duckduckgo.com/" + newLine + _
        "http://clusty.com/" + newLine + _
        "http://www.dogpile.com/" + newLine + _
        "http://www.e-chords.com/" + newLine + _
        "http://www.google.com/" + newLine + _
        "http://www.yahoo.com/" + newLine + _
        "http://www.bing.com/" + newLine + newLine + _
        "Version 1_0_0_137" & newLine & newLine & newLine + _
         "If you have questions about this application, then you can send an email to: letters@fanportal.example"
        MsgBox(message, MsgBoxStyle.Information)
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        newLine = vbCrLf
        message = "Press on F3 to go to a website." + newLine + _
            "The HeatherNova WebBrowser will ask you to enter an URL." + newLine + _
            "Every URL you enter will be stored in a file." + newLine + _
            newLine + "To display a history list of all the URL's you've entered you can" + newLine + _
            "press on F4." + newLine + newLine + _
            "If you're in the history list then you can visit a URL if you click " + newLine + _
            "with your mouse on the desired URL." + newLine + newLine + _
            "Press on F5 to delete the history list." + newLine + newLine + _
            "Press on F6 to edit the history list." + newLine + newLine + _
            "Press on F7 to take a screenshot of the current screen in the browser," + newLine + _
            "this will create a screenshot and a simple webpage that you can edit with ms-word or with notepad." + newLine + newLine + _
            "Press on F8 or click on the Offline function view the current web page offline." + newLine + newLine + _
            "Press on F9 to send an email with your default email program." + newLine + newLine + _
            "Press on F10 to create an essay in MS-Word of the current webpage." + newLine + newLine + _
            "Press on F10 to create an essay in MS-Word of the current webpage." & newLine & newLine + _
            "Press on F11 to disable the compatibility mode of the HeatherNova WebBrowser." + newLine + newLine + _
            "The HeatherNova WebBrowser will need read/write access to the Windows Registry," + newLine + _
            "and will add the folling line in your registry:" + newLine + newLine + _
            "[HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION]" + newLine + _
            """HeatherNovaBrowser.exe""=dword:00000000" + newLine + newLine + _
            "This will disable the compatibility mode for the browser." + newLine + newLine + _
            "The HeatherNova WebBrowser is programmed by Jane Doe," + newLine + _
            "the webdeveloper of FanPortal.example" + newLine + newLine + _
            "Version 1_0_0_127" + newLine + newLine + _
            "Send an email to letters@fanportal.example for additional information."
        MsgBox(message, MsgBoxStyle.Information)
    End Sub

    'if you press on the given url in the list it will open

    Private Sub UrlToolStripMenuItem1_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles UrlToolStripMenuItem1.DropDownItemClicked
        ' Items in this menu come from the typed-address path, from DocumentCompleted and from
        ' double-clicks in the history list, and each holds an address as its text.
        HideHistory()
        the_url = e.ClickedItem.Text
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub HeatherNovaUSToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaUSToolStripMenuItem1.Click
        HideHistory()
        the_url = "http://www.fanportal.example"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    'Checks to retrieve the last uri.

    Private Sub begin()
        ' Reads tmp.txt the same way as Form1_EnabledChanged and keeps its last field, but only
        ' navigates; it neither fills a menu nor writes the history file.
        If My.Computer.FileSystem.FileExists("tmp.txt") Then
            FileOpen(1, "tmp.txt", OpenMode.Input)
            Do While Not EOF(1)
                Input(1, message)
            Loop
            FileClose(1)
            WebBrowser1.Navigate(message)
        Else
        End If
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        'Title of the current document is written in the variable message

        message = WebBrowser1.DocumentTitle
        ' Url is the address of the top-level page; the_url keeps it for later use, such as the
        ' base tag written by the essay command.
        the_url = WebBrowser1.Url.ToString

        Dim document_title As String
        ' Lower-casing and trimming make a title that differs from the skip value only in letter
        ' case or outer spaces still match, so the app's own page is not added to the menu.
        document_title = Trim(LCase(message))

        ' Setting the caption raises Form1_TextChanged, which replaces this bare title with the
        ' address, a separator and the title.
        Me.Text = message
        If document_title = "heather nova browser" Then
            'Do nothing
        Else
            'Put the URL in the Url menu.
            UrlToolStripMenuItem1.DropDownItems.Add(the_url)

        End If

    End Sub

    ''' <summary>
    ''' This and several other postcard handlers have no Handles clause, so they run only if
    ''' attached elsewhere. These handlers differ only in the catSearch value of the address.
    ''' </summary>
    Private Sub AnimalsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=3&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub FantasyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()

        the_url = "http://postcards.fancards.example/index.php?catSearch=9&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaFunnyCardsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaFunnyCardsToolStripMenuItem.Click
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=8&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaCardsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaCardsToolStripMenuItem.Click
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=2&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub HeatherNovaArtworkToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaArtworkToolStripMenuItem.Click
        HideHistory()

        the_url = "http://postcards.fancards.example/index.php?catSearch=11&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub HolidayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()

        the_url = "http://postcards.fancards.example/index.php?catSearch=13&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub HolywoodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=14&limit=6"

        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub LandscapeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=6&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub MiscellaneousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=5&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub NatureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()

        the_url = "http://postcards.fancards.example/index.php?catSearch=4&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        HideHistory()

        the_url = "http://postcards.fancards.example/index.php?catSearch=12&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub PeopleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        HideHistory()

        the_url = "http://postcards.fancards.example/index.php?catSearch=7&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub HeatherNovaAlbumsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeatherNovaAlbumsToolStripMenuItem.Click
        HideHistory()
        the_url = "http://postcards.fancards.example/index.php?catSearch=10&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub


    Private Sub SaveCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCapture.Click
        'this button is not used anymore.

    End Sub


    ''' <summary>
    ''' Copies the whole display into oBackground. The order of the GDI calls matters: select the
    ''' bitmap, copy, select it out, free the device contexts, then build the managed image and free
    ''' the GDI bitmap.
    ''' </summary>
    Protected Sub CaptureScreen()
        Dim srcHdc, memHdc, memBmp, oldBmp As Integer

        ' A device context for the entire display is the source of the copy.
        srcHdc = CreateDC("DISPLAY", "", "", "")
        memHdc = CreateCompatibleDC(srcHdc)
        ' These two capability indexes give the pixel size of the display, which sizes both the
        ' bitmap and the copied area.
        FW = GetDeviceCaps(srcHdc, 8)
        FH = GetDeviceCaps(srcHdc, 10)

        ' A bitmap compatible with the display context has the same pixel format, so BitBlt can
        ' copy into it without conversion.
        memBmp = CreateCompatibleBitmap(srcHdc, FW, FH)
        ' SelectObject returns the bitmap that was selected before; it is kept so it can be put
        ' back.
        oldBmp = SelectObject(memHdc, memBmp)
        ' Copies FW by FH pixels from the display origin to the origin of the memory bitmap.
        BitBlt(memHdc, 0, 0, FW, FH, srcHdc, 0, 0, SRCCOPY)
        ' Selecting the old bitmap back releases the captured one from the memory context, and the
        ' returned handle is the captured bitmap again.
        memBmp = SelectObject(memHdc, oldBmp)
        ' Both device contexts are freed here; the captured bitmap is no longer selected into
        ' either, so it stays valid.
        DeleteDC(srcHdc)
        DeleteDC(memHdc)

        'Create image from handle, after disposing the previous capture
        If oBackground IsNot Nothing Then oBackground.Dispose()
        ' The Bitmap is built from the GDI handle before that handle is deleted on the next line.
        oBackground = System.Drawing.Image.FromHbitmap(New System.IntPtr(memBmp))
        ' The GDI bitmap is freed once the managed image exists, so repeated captures do not keep
        ' GDI bitmaps.
        DeleteObject(memBmp)
    End Sub

    'Shows the current page offline in compatibility view
    Private Sub MySpaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySpaceToolStripMenuItem.Click

        HideHistory()
        ' The current page is requested again, and its text is read and rewritten below.
        the_url = WebBrowser1.Url.OriginalString
        WebBrowser1.Navigate(the_url)
        ' The new head start adds a compatibility meta tag and a base tag, so relative links and
        ' images in the rewritten text still resolve against the original address.
        message = "<head>" + vbCrLf + "<meta http-equiv=""X-UA-Compatible""" + "content=""IE=edge"" />" + _
       vbCrLf + "<base href=""" + the_url + """" + ">"
        oldMessage = WebBrowser1.DocumentText
        'Microsft uses a capital "H" for the head tag.
        If oldMessage.Contains("<HEAD>") Then
            message = "<HEAD>" + vbCrLf + "<meta http-equiv=""X-UA-Compatible""" + "content=""IE=edge"" />" + _
  vbCrLf + "<base href=""" + the_url + """" + ">"
            ' Replace changes every occurrence. The tag is built in upper case so it matches the
            ' text being replaced.
            theReplacement = Replace(oldMessage, "<HEAD>", message)
            WebBrowser1.DocumentText = theReplacement
        Else
            ' A head tag that carries attributes, such as <head lang="en">, matches neither case,
            ' and the document text is then set back unchanged.
            theReplacement = Replace(oldMessage, "<head>", message)
            WebBrowser1.DocumentText = theReplacement

        End If

    End Sub
    ''' <summary>
    ''' Does the same as MySpaceToolStripMenuItem_Click, but checks only for a lower-case head tag.
    ''' Its locals shadow the form-wide fields of the same names, so those fields keep their values.
    ''' </summary>
    Sub compatible()
        'this sub is only needed to show the same as the MySpace button.

        Dim the_url, message, oldMessage As String
        Dim theReplacement As String
        ' Assigning DocumentText after the rewrite loads the changed string as a new document.
        the_url = WebBrowser1.Url.OriginalString
        WebBrowser1.Navigate(the_url)
        message = "<head>" + vbCrLf + "<meta http-equiv=""X-UA-Compatible""" + "content=""IE=edge"" />" + _
       vbCrLf + "<base href=""" + the_url + """" + ">"

        oldMessage = WebBrowser1.DocumentText
        theReplacement = Replace(oldMessage, "<head>", message)
        WebBrowser1.DocumentText = theReplacement
    End Sub


    Private Sub EmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailToolStripMenuItem.Click
        Dim the_url, body As String

        the_url = Uri.EscapeDataString(WebBrowser1.Url.OriginalString)
        ' Line breaks are written as %0D%0A, an already encoded CR LF, so the mail program
        ' receives a multi-line body.
        body = "I find this article on the Internet very interesting: %0D%0A" + _
            "%0D%0A" + _
            "URL: " + the_url + " %0D%0A" + _
            "%0D%0A" + _
        "I want to share it with you, %0D%0A" + _
        "%0D%0A" + _
        "TTFN%0D%0A"
        ' the_url is encoded, so an & in it does not start a new mailto field.
        WebBrowser1.Navigate("mailto:?subject=" + the_url + "&body=" + body)

    End Sub

    Private Sub MSIEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSIEToolStripMenuItem.Click
        compatible()
    End Sub


    ''' <summary>
    ''' Same pattern as the other fixed-address items.
    ''' </summary>
    Private Sub NovaForumsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovaForumsToolStripMenuItem.Click
        HideHistory()
        the_url = "http://www.fanforum.example"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    ''' <summary>
    ''' Writes the loaded page's body into an HTML file named after the page title in the user's
    ''' Documents folder, then opens it with the first editor that starts.
    ''' </summary>
    Private Sub EssayHelperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EssayHelperToolStripMenuItem.Click

        Dim file_path, file_name As String
        Dim path, file_header As String
        Dim objWriter As System.IO.StreamWriter

        'Free up the clipboard first
        My.Computer.Clipboard.Clear()

        'Set the directory

        path = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\"

        'Used to create a file name
        message = Replace(WebBrowser1.DocumentTitle, "/", "_")
        ' The title becomes a file name. For example, News: A/B? turns into News__A_B_, because
        ' the slash, colon and question mark become underscores and the space becomes an
        ' underscore too. An empty title gives the file name .html.
        message = Replace(message, ":", "_")
        message = Replace(message, ".", "_")
        message = Replace(message, "?", "_")
        message = Replace(message, "=", "_")
        message = Replace(message, "&", "_")
        message = Replace(message, "+", "_")
        message = Replace(message, "(", "")
        message = Replace(message, ")", "")
        message = Replace(message, "|", "")
        message = Replace(message, "/", "")
        message = Replace(message, "*", "")
        message = Replace(message, "<", "")
        message = Replace(message, ">", "")
        message = Replace(message, "^", "")
        message = Replace(message, "%", "")
        message = Replace(message, "\", "_")
        message = Replace(message, """", "")
        message = Replace(message, " ", "_")

        ' The head written below uses the form-wide the_url, which DocumentCompleted last set to
        ' the loaded page's address unless a later handler changed it.
        file_name = Trim(message) + ".html"

        'Set the header in the variable file_header

        file_header = "<head>" + vbCrLf + "<base href=""" & the_url & """" + "></head><body>" + _
         WebBrowser1.Document.Body.InnerHtml & _
         vbCrLf + "</body></html>"

        'check if the directory exists, if not, than create it
        If My.Computer.FileSystem.DirectoryExists(path) Then
            'Do nothing
        Else
            'No, the directory does not exists on the hard drive
            'Create the directory:
            My.Computer.FileSystem.CreateDirectory(path)
        End If

        'Write the text to the clipboard
        My.Computer.Clipboard.SetText(file_header, TextDataFormat.Html)

        'Read it back from the clipboard

        message = My.Computer.Clipboard.GetText(TextDataFormat.Html)

        ' The file contents are the text read back from the clipboard in HTML format, not
        ' file_header directly, and the same content stays on the clipboard for pasting.
        file_path = path & file_name

        ' The writer appends, so saving a page with the same title again adds its body to the
        ' existing file.
        objWriter = New System.IO.StreamWriter(file_path, True)

        objWriter.WriteLine(message)
        objWriter.Close()

        'Open it the first time

        On Error GoTo word_not_installed
        ' The handler is armed only here, so errors in the earlier steps are not caught by these
        ' labels.
        System.Diagnostics.Process.Start("winword", file_path)
        Exit Sub

word_not_installed:
        ' Each label ends the handling of the error that led there and arms the next label before
        ' it starts its program. A failed start therefore falls through Word, wpwin15, write and
        ' notepad in that order, and ends in the message box.
        On Error GoTo -1
        On Error GoTo wpwin15_not_installed
        ' The full path is shown to the user before the second program is tried.
        MsgBox(file_path)
        ' path & file_name is the same string as file_path.
        System.Diagnostics.Process.Start("wpwin15", path & file_name)
        Exit Sub
Resume Next

wpwin15_not_installed:
        On Error GoTo -1
        On Error GoTo write_not_installed
            ' Reached only if wpwin15 could not be started.
            System.Diagnostics.Process.Start("write", file_path)
            Exit Sub

Resume Next
write_not_installed:
            On Error GoTo -1
            On Error GoTo plaintext_editor_does_not_exists
            ' Last program tried; if it also fails, only the message below remains.
            System.Diagnostics.Process.Start("notepad", file_path)
            Exit Sub

Resume Next
plaintext_editor_does_not_exists:
            message = "You don't have Write or Notpad in your computer." + vbCrLf + _
                "My advice to you: reinstall MS-Windows." + vbCrLf + vbCrLf + _
                "TTFN" + vbCrLf + _
                "Blue Meadow"

            MsgBox(message, MsgBoxStyle.Information)
            Exit Sub

Resume Next

already_open_error_handler:
        MsgBox("tmp.html is already open, properly in MS-Word. You can use <Ctrl>+<V> to paste the  contents of this page in your document.")
        FileClose(1)
        Exit Sub
Resume Next

    End Sub

    Private Sub url_histrory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles url_histrory.DoubleClick
        ' A double-click on an empty part of the list leaves nothing selected, and the handler
        ' returns.
        If url_histrory.SelectedItem Is Nothing Then Exit Sub
        the_url = url_histrory.SelectedItem.ToString
        ' The chosen address is also added to the URL menu, which allows duplicates, and the list
        ' is hidden so the page is visible.
        UrlToolStripMenuItem1.DropDownItems.Add(url_histrory.SelectedItem.ToString)
        WebBrowser1.Navigate(the_url)
        url_histrory.Visible = False
        url_histrory.Refresh()
    End Sub

    Private Sub url_histrory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles url_histrory.SelectedIndexChanged
    End Sub

    Private Sub DisableCompatibleModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableCompatibleModeToolStripMenuItem.Click
        'let the system make clear, if the compatibility mode is really disabled
        Dim regkey As Object
        Dim strRegkey, regfile As String
        ' GetValue returns Nothing here both when the value is absent and when the key itself is
        ' missing, because Nothing is also the default passed in.
        regkey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", "HeatherNovaBrowser.exe", Nothing)

        ' When regkey is Nothing, ToString raises an error and control goes to already_not_set, so
        ' a missing registry value is read as compatibility mode being on.
        On Error GoTo already_not_set
        strRegkey = regkey.ToString
        On Error Resume Next
        ' Any present value passes this test; a dword of 0, for example, gives "0", which is not
        ' empty, so the message reports that compatibility mode is off.
        If strRegkey <> "" Then
            MsgBox("Browser is not in compatibility mode")
        Else
            On Error GoTo not_enough_rights
            On Error Resume Next
        End If
        Exit Sub
already_not_set:
        ' Compatibility mode counts as on, so the .reg file that sets the value is started below.
        MsgBox("The Browser is in Compatibilty mode")

        'Do the job.
        ' Ends the handling of the error that led here, so that not_enough_rights can catch the next one.
        On Error GoTo -1
        On Error GoTo not_enough_rights
        ' The .reg file is looked up in the current directory and started through its file
        ' association, not run by this code.
        regfile = My.Computer.FileSystem.CurrentDirectory & "\HeatherNovaBrowser.reg"
        System.Diagnostics.Process.Start(regfile)
        Exit Sub
Resume Next

not_enough_rights:

        ' newLine is set only by the About and Help commands; before either has run it is Nothing,
        ' which joins as an empty string, so the text stays on one line.
        MsgBox("You have insufficient user rights to disable the compatibility mode. Please contact your " + newLine + "administrator")
        Exit Sub
Resume Next

    End Sub

    'this sequence will enable the compatibility mode again

    Private Sub EnableCompatibleModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableCompatibleModeToolStripMenuItem.Click
        Dim regkey As Object
        Dim strRegkey, regfile As String

        'Let the system make clear if compatibility mode is really enabled
        regkey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", "HeatherNovaBrowser.exe", Nothing)


        ' As in the disable command, a missing value makes ToString fail and sends control to
        ' already_not_set.
        On Error GoTo already_not_set
        strRegkey = regkey.ToString
        On Error Resume Next
        ' A present value means compatibility mode is off, so the removing .reg file is started to
        ' delete the value again.
        If strRegkey <> "" Then
            MsgBox("Compatibility mode is currently disabled, we will enable it for you")

            'Do the job.
            On Error GoTo not_enough_rights_2
            ' Also looked up in the current directory and started through its file association.
            regfile = My.Computer.FileSystem.CurrentDirectory & "\HeatherNovaBrowser - remove.reg"
            System.Diagnostics.Process.Start(regfile)
            On Error Resume Next

        Else
            MsgBox("Compatibility mode is already enabled")
        End If
        Exit Sub
already_not_set:
        ' No value present means nothing needs to be removed.
        MsgBox("Compatibility mode is already enabled")
        Exit Sub

Resume Next

not_enough_rights_2:

        MsgBox("You have insufficient user rights to disable the compatibility mode. Please contact your " + newLine + "administrator")
        Exit Sub
Resume Next
End Sub

    'This will show the address and the name in the title

    Private Sub Form1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged

        'No document has loaded yet: keep the caption as it is.
        If WebBrowser1.Document Is Nothing Then Exit Sub
        Me.Text = WebBrowser1.Document.Url.OriginalString + "      ||     " + WebBrowser1.DocumentTitle

    End Sub

    Private Sub UrlToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlToolStripMenuItem1.Click

    End Sub

    Private Sub ClearURLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearURLToolStripMenuItem.Click
        ' Empties only the UrlToolStripMenuItem1 drop-down; url_history.txt is left as it is.
        UrlToolStripMenuItem1.DropDownItems.Clear()
    End Sub


End Class
