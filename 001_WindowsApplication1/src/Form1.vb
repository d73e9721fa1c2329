' Runs a single-window web browser form. Menu handlers store an address in the shared the_url
' field and point WebBrowser1 at it. The address is a fixed one, one picked from a drop-down or
' the history list, or one read back from tmp.txt. EnterURLToolStripMenuItem1_Click deletes
' tmp.txt, pre-fills Ask_URL and disables this form. When the form is enabled again,
' Form1_EnabledChanged loads the last entry of tmp.txt and appends it to url_history.txt in a
' NovaBrowser folder under My Documents, the file the view, clear and edit handlers share. Other
' handlers capture the screen into a JPEG with an HTML note, save the page body as HTML for a word
' processor, build a mailto link, and check a per-user registry value before starting one of two
' .reg files.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Public Class Form1

    ''' <summary>
    ''' Address most recently set by a handler or by DocumentCompleted;
    ''' EssayHelperToolStripMenuItem_Click reads it for its base href, so it can still hold a value
    ''' left by an earlier handler.
    ''' </summary>
    Dim the_url As String
    ''' <summary>
    ''' Scratch string shared by many handlers: the last field read from tmp.txt or the history
    ''' file, the page title, sanitized file names and message-box texts. Its value only means
    ''' something right after the handler that set it, and EmailToolStripMenuItem_Click hides it
    ''' with a local of the same name.
    ''' </summary>
    Dim message As String
    ''' <summary>
    ''' Set to vbCrLf only by the About and Help handlers; the registry handlers concatenate it into
    ''' their messages, and before either has run it is Nothing, which concatenates as an empty
    ''' string.
    ''' </summary>
    Dim newLine As String
    Dim title As String
    ''' <summary>
    ''' theReplacement and oldMessage hold the page source after and before the head rewrite in
    ''' MySpaceToolStripMenuItem_Click; compatible() declares locals with the same names and leaves
    ''' these fields alone.
    ''' </summary>
    Dim theReplacement As String
    Dim oldMessage As String

    ''' <summary>
    ''' Raster-operation code handed to BitBlt so source pixels are copied unchanged.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020
    ''' <summary>
    ''' Holds the last screen capture; CaptureScreen disposes the previous bitmap before replacing
    ''' it, and the screenshot handler saves it as a JPEG.
    ''' </summary>
    Dim oBackground As System.Drawing.Bitmap
    ''' <summary>
    ''' FW and FH hold the size of the last capture as read from the display device context; they
    ''' size both the bitmap and the copied area.
    ''' </summary>
    Dim FW As Integer
    Dim FH As Integer

    ''' <summary>
    ''' GDI entry points bound with Integer handles; CreateDC uses its ANSI entry point, matching
    ''' the default string marshalling of Declare.
    ''' </summary>
    Private Declare Function CreateDC Lib "gdi32" Alias "CreateDCA" (ByVal lpDriverName As String, ByVal lpDeviceName As String, ByVal lpOutput As String, ByVal lpInitData As String) As Integer
    Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    Private Declare Function BitBlt Lib "GDI32" (ByVal srchDC As Integer, ByVal srcX As Integer, ByVal srcY As Integer, ByVal srcW As Integer, ByVal srcH As Integer, ByVal desthDC As Integer, ByVal destX As Integer, ByVal destY As Integer, ByVal op As Integer) As Integer
    Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Integer) As Integer
    Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As Integer) As Integer

    ''' <summary>
    ''' Copies the whole display into oBackground. A memory DC compatible with the screen receives a
    ''' bitmap of the screen's size and BitBlt fills it. The DC's original bitmap is then selected
    ''' back, which releases the captured bitmap from the DC. Both DCs are deleted, and the handle
    ''' is wrapped as a .NET Bitmap.
    ''' </summary>
    Protected Sub CaptureScreen()

        Dim bmVal As Integer
        Dim mhDC As Integer
        Dim tMemDC As Integer
        Dim tBits As Integer

        ' The driver name DISPLAY gives a device context for the entire screen rather than for one
        ' window.
        mhDC = CreateDC("DISPLAY", "", "", "")
        tMemDC = CreateCompatibleDC(mhDC)
        ' The values read with indexes 8 and 10 become the bitmap's width and height, so the
        ' capture covers exactly that area.
        FW = GetDeviceCaps(mhDC, 8)

        FH = GetDeviceCaps(mhDC, 10)
        tBits = CreateCompatibleBitmap(mhDC, FW, FH)
        ' SelectObject returns the bitmap the memory DC held before; bmVal keeps it so it can be
        ' selected back.
        bmVal = SelectObject(tMemDC, tBits)
        ' BitBlt takes the destination DC first, so pixels go from the display at (0,0) into the
        ' memory DC's bitmap at (0,0), over the full FW by FH area.
        BitBlt(tMemDC, 0, 0, FW, FH, mhDC, 0, 0, SRCCOPY)
        ' Selecting the old bitmap back returns the captured bitmap's handle into tBits, so that
        ' bitmap is no longer selected into any DC when it is wrapped and deleted below.
        tBits = SelectObject(tMemDC, bmVal)
        DeleteDC(mhDC)
        DeleteDC(tMemDC)
        ' FromHbitmap leaves the GDI bitmap owned by the caller, so the handle is deleted right
        ' after wrapping it. The previous capture is disposed before it is replaced.
        If oBackground IsNot Nothing Then oBackground.Dispose()
        oBackground = System.Drawing.Bitmap.FromHbitmap(New IntPtr(tBits))
        DeleteObject(tBits)
    End Sub

    ''' <summary>
    ''' Unlike HeatherNovaCOMToolStripMenuItem1_Click, this handler also adds the fixed home address
    ''' to the first Url drop-down, where UrlToolStripMenuItem_DropDownItemClicked can revisit it.
    ''' </summary>
    Private Sub HeatherNovaCOMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HeatherNovaCOMToolStripMenuItem.Click

        HideHistory()

        the_url = "http://www.heathernova.com"
        WebBrowser1.Navigate(the_url)
        UrlToolStripMenuItem.DropDownItems.Add(the_url)
    End Sub


    Private Sub HeatherNovaSearchEnginesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HeatherNovaSearchEnginesToolStripMenuItem.Click

        HideHistory()

    End Sub

    Private Sub url_histrory_Click(sender As Object, e As EventArgs) Handles url_histrory.Click


    End Sub

    ''' <summary>
    ''' Called first by the navigation handlers so the history list box and the capture controls do
    ''' not cover the page about to load.
    ''' </summary>
    Sub HideHistory()

        url_histrory.Visible = False
        txtCapture.Visible = False
        SaveCapture.Visible = False

    End Sub

    Private Sub WebBrowser1_DocumentTitleChanged(sender As Object, e As EventArgs) Handles WebBrowser1.DocumentTitleChanged
    End Sub

    ''' <summary>
    ''' Handles new-window requests from either browser control. The request is cancelled and the
    ''' target is loaded in WebBrowser1 instead. The address comes from the focused element of
    ''' WebBrowser1's document: its href, or its src when href is blank. If both are blank the
    ''' control is only refreshed and shown.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow, WebBrowser2.NewWindow

        the_url = WebBrowser1.Document.ActiveElement.GetAttribute("href")

        ' Cancelling keeps the page inside this form instead of a separate window.
        e.Cancel = True

        ' Trim makes an attribute holding only spaces count as missing; an image element, for
        ' example, has no href but may have a src.
        If Trim(the_url) = "" Then
            the_url = WebBrowser1.Document.ActiveElement.GetAttribute("src")
        End If

        If Trim(the_url) = "" Then
            WebBrowser1.Update()
            WebBrowser1.Visible = True
        Else
            WebBrowser1.Navigate(the_url)
            WebBrowser1.Visible = True
        End If

    End Sub


    Private Sub WebBrowser1_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser2.PreviewKeyDown, WebBrowser1.PreviewKeyDown

    End Sub


    ''' <summary>
    ''' The item's text is the address itself, so revisiting needs no lookup.
    ''' </summary>
    Private Sub UrlToolStripMenuItem_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles UrlToolStripMenuItem.DropDownItemClicked


        HideHistory()

        the_url = e.ClickedItem.Text
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on both disable and enable, and creates the history folder either way. Only the enable
    ''' path does work. It reads tmp.txt from the current directory, keeps its last field in
    ''' message, adds it to the second Url drop-down, navigates there and appends it to
    ''' url_history.txt.
    ''' </summary>
    Private Sub Form1_EnabledChanged(sender As Object, e As EventArgs) Handles MyBase.EnabledChanged

        Dim mydir As String
        Dim myfile As String

        ' The same folder and file name are built in the view, clear and edit handlers; they must
        ' stay identical for those handlers to see entries written here.
        mydir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\"
        If My.Computer.FileSystem.DirectoryExists(mydir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(mydir)
        End If

        myfile = mydir & "url_history.txt"

        ' Disabling the form, as EnterURLToolStripMenuItem1_Click does, also raises this event;
        ' this check skips that case.
        If Me.Enabled = True Then
            If My.Computer.FileSystem.FileExists("tmp.txt") Then
                FileOpen(1, "tmp.txt", OpenMode.Input)
                ' Input overwrites message on each pass, so only the final comma- or
                ' line-delimited field is used. If tmp.txt is empty the loop never runs and
                ' message keeps whatever an earlier handler left in it.
                Do Until EOF(1)
                    Input(1, message)

                Loop
                FileClose(1)
                UrlToolStripMenuItem1.DropDownItems.Add(message)
                WebBrowser1.Navigate(message)
                ' From here on, a failure while appending to the history file jumps to
                ' error_handler.
                On Error GoTo error_handler
                ' Passing True opens the file for appending, creating it if it does not exist.
                Dim sw As New StreamWriter(myfile, True)
                sw.WriteLine(message)  ' line we want to add at the bottom of the file
                sw.Close()  ' always important to close the file when done
            End If
        End If

' Reached by fall-through as well as by an error, so FileClose with no arguments runs on every
' exit and closes all files opened with FileOpen.
error_handler:
        FileClose()

        Exit Sub


    End Sub

    ''' <summary>
    ''' DocumentTitle is read right after Navigate starts, before the page has loaded;
    ''' DocumentCompleted and Form1_TextChanged replace this caption later.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        WebBrowser1.Navigate("http://user.fansite.example/nova-users.html")
        Me.Text = WebBrowser1.DocumentTitle
    End Sub

    Private Sub WebBrowser1_DocumentTitleChanged1(sender As Object, e As EventArgs)
        Me.Text = WebBrowser1.Document.Title

    End Sub

    ''' <summary>
    ''' Unlike HeatherNovaCOMToolStripMenuItem_Click, this one shows the browser and does not add
    ''' the address to a drop-down.
    ''' </summary>
    Private Sub HeatherNovaCOMToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HeatherNovaCOMToolStripMenuItem1.Click


        HideHistory()

        the_url = "http://www.heathernova.com"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub WikipediaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles WikipediaToolStripMenuItem.Click

        HideHistory()

        the_url = "http://en.wikipedia.org/wiki/Heather_Nova"
        WebBrowser1.Visible = True
        WebBrowser1.Navigate(the_url)
    End Sub

    Private Sub YoutubeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YoutubeToolStripMenuItem.Click

        HideHistory()

        the_url = "http://www.youtube.com/results?search_query=heather+nova"

        WebBrowser1.DocumentText.Insert(1, "meta http-equiv='X-UA-Compatible' content='IE=edge' />")

        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub PostcardsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PostcardsToolStripMenuItem.Click

        HideHistory()

        the_url = "http://www.fansite.example/index-page-128-category-121-from-128-cat-121.html"

    End Sub

    Private Sub TwitterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TwitterToolStripMenuItem.Click

        HideHistory()

        the_url = "https://twitter.com/nova_says"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub


    ''' <summary>
    ''' MsgBox is modal, so navigation starts only after the user closes the notice.
    ''' </summary>
    Private Sub ClustycomToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://clusty.com/search?input-form=clusty-simple&v%3Asources=webplus-ns-uf&v%3Aproject=clusty-original&query=heather+nova"
        message = "Please wait a second because the search engine needs to gather all information on the Internet about Heather Nova"
        MsgBox(message)
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub DogpilecomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DogpilecomToolStripMenuItem.Click


        HideHistory()

        the_url = "http://www.dogpile.com/info.dogpl.t10.3/search/web?fcoid=417&fcop=topnav&fpid=27&q=heather+nova&ql="
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub DuckduckgocomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuckduckgocomToolStripMenuItem.Click

        HideHistory()

        the_url = "https://duckduckgo.com/?q=heather+nova"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    ''' <summary>
    ''' Setting the address before HideHistory is harmless, because HideHistory only changes control
    ''' visibility.
    ''' </summary>
    Private Sub GooglecomToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GooglecomToolStripMenuItem1.Click

        the_url = "https://www.google.com/#output=search&sclient=psy-ab&q=heather+nova&oq=heather+nova&gs_l=hp.3..35i39j0i20j0l2.1813.2861.0.2971.12.11.0.0.0.0.195.1339.2j8.10.0.cqrwrth..0.0.0..1.1.17.psy-ab.xqaFPvOmwFM&pbx=1&bav=on.2,or.r_qf.&bvm=bv.48572450,d.Yms&fp=4b8db7065d5c7028&biw=1236&bih=619"

        HideHistory()
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub YahoocomToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles YahoocomToolStripMenuItem1.Click
        the_url = "http://search.yahoo.com/search;_ylt=AqBQYgbHzegcQd2njsPkKhKbvZx4?p=heather+nova&toggle=1&cop=mss&ei=UTF-8&fr=yfp-t-900"
        HideHistory()
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub BingcomToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BingcomToolStripMenuItem1.Click
        the_url = "http://www.bing.com/search?q=heather+nova&go=&qs=n&form=QBLH&filt=all&pq=heather+nova&sc=8-11&sp=-1&sk="

        HideHistory()
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub


    Private Sub GuitartabsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuitartabsToolStripMenuItem.Click

        HideHistory()

        the_url = "http://www.e-chords.com/heather-nova"

        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub


    ''' <summary>
    ''' Starts the typed-address round trip: a stale tmp.txt is deleted, the dialog is pre-filled
    ''' with the current address and shown, and this form is disabled. Deleting tmp.txt here means
    ''' that if no new file is written, re-enabling the form finds nothing and reloads no old
    ''' address.
    ''' </summary>
    Private Sub EnterURLToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EnterURLToolStripMenuItem1.Click

        Dim mydir As String

        mydir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\"
        If My.Computer.FileSystem.DirectoryExists(mydir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(mydir)
        End If

        If My.Computer.FileSystem.FileExists("tmp.txt") Then
            My.Computer.FileSystem.DeleteFile("tmp.txt")
        End If
        Ask_URL.url_txt.Text = WebBrowser1.Url.OriginalString
        Ask_URL.Visible = True
        ' Disabling leaves Ask_URL as the window the user works in; the EnabledChanged event this
        ' raises does nothing while Enabled is False.
        Me.Enabled = False
        url_histrory.Visible = False
    End Sub

    ''' <summary>
    ''' Reloads the list from url_history.txt on every call, so edits made in Notepad since the last
    ''' view show up. A missing file makes FileOpen fail and jumps to the notice at error_handler.
    ''' The list was already cleared, so it stays empty.
    ''' </summary>
    Private Sub ViewURLHistoryToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ViewURLHistoryToolStripMenuItem1.Click

        On Error GoTo error_handler

        url_histrory.Items.Clear()

        Dim mydir As String
        Dim myfile As String

        mydir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\"
        If My.Computer.FileSystem.DirectoryExists(mydir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(mydir)
        End If

        myfile = mydir & "url_history.txt"

        FileOpen(1, myfile, OpenMode.Input)
        ' Each Input call reads one comma- or line-delimited field, so an address containing a
        ' comma appears as more than one list entry.
        Do Until EOF(1)
            Input(1, message)
            url_histrory.Items.Add(message)
        Loop
        FileClose(1)

        WebBrowser1.Visible = True
        url_histrory.Visible = True

        Exit Sub
error_handler:
        MsgBox("There's no history list availible", MsgBoxStyle.Information)

    End Sub

    Private Sub ClearURLHistoryToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ClearURLHistoryToolStripMenuItem1.Click

        Dim response As Integer
        Dim myfile As String

        myfile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\url_history.txt"

        response = MsgBox("Are you sure? This action will delete your current URL history list", MsgBoxStyle.OkCancel)

        If response = MsgBoxResult.Ok Then
            MsgBox("You decided to delete the current url list", MsgBoxStyle.Information, "attention")

            If My.Computer.FileSystem.FileExists(myfile) Then
                ' Opening for Output and closing at once truncates the file to zero length but
                ' keeps it, so the view handler later shows an empty list; a missing file is not
                ' created.
                FileOpen(1, myfile, OpenMode.Output)

                FileClose(1)
            End If
        Else
            MsgBox("You decided to cancel your request", MsgBoxStyle.Information, "attention")


        End If
    End Sub

    Private Sub EditURLHistoryToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EditURLHistoryToolStripMenuItem1.Click
        ' The path is wrapped in double quotes so Notepad receives it as one argument even if the
        ' documents path contains spaces.
        System.Diagnostics.Process.Start("notepad", """" & My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\url_history.txt""")
    End Sub

    ''' <summary>
    ''' Derives a base name from the current address and appends an HTML table that references a
    ''' JPEG of that name to a notes file. It then captures the whole display into that JPEG and
    ''' opens the HTML in the program started as winword. If any step raises an error, it falls back
    ''' to Notepad.
    ''' </summary>
    Private Sub ScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScreenToolStripMenuItem.Click

        On Error GoTo error_handler


        Dim filename As String

        Dim currentURL As String
        Dim name As String
        Dim basiclink As String

        Dim filenamejpg As String
        Dim filenamehtml As String

        currentURL = WebBrowser1.Url.OriginalString

        message = Replace(currentURL, "/", "_")
        message = Replace(message, ":", "_")
        message = Replace(message, ".", "_")
        message = Replace(message, "?", "_")
        message = Replace(message, "=", "_")
        message = Replace(message, "&", "_")
        message = Replace(message, "+", "_")
        message = Replace(message, "(", "")
        message = Replace(message, ")", "")
        message = Replace(message, " ", "")

        ' RSet right-aligns in a 50-character field and Trim strips the padding, so the net effect
        ' is a cap on length: an 18-character name is unchanged, a 70-character name keeps its
        ' first 50.
        filename = Trim(RSet(message, 50))


        ' Built exactly like filename, so the .html written, the .jpg saved and the .html opened
        ' all share one base name.
        name = Replace(currentURL, "/", "_")
        name = Replace(name, ":", "_")
        name = Replace(name, ".", "_")
        name = Replace(name, "?", "_")
        name = Replace(name, "=", "_")
        name = Replace(name, "&", "_")
        name = Replace(name, "+", "_")
        name = Replace(name, "(", "")
        name = Replace(name, ")", "")
        name = Replace(name, " ", "")

        basiclink = Trim(RSet(name, 50))

        ' The notes folder is addressed seven levels above the current directory and created if
        ' missing.
        If My.Computer.FileSystem.DirectoryExists("..\..\..\..\..\..\..\notes\") Then
        Else
            My.Computer.FileSystem.CreateDirectory("..\..\..\..\..\..\..\notes\")
        End If

        filenamehtml = "..\..\..\..\..\..\..\notes\" & filename & ".html"

        Dim thelink As String
        ' A 640-wide table holding the screenshot, the page address and a placeholder row; the
        ' image src is relative, so the .jpg must stay beside the .html.
        thelink = "<table width='640' border='0' cellspacing='0' cellpadding='0'>" & vbCrLf & "<tr>" & vbCrLf & "<td><img src='" & basiclink & ".jpg'></td></tr><tr>" & vbCrLf & _
            "<td valign='top' align='left'>URL: " & currentURL & "</td>" & vbCrLf & "</tr><tr><td valign='top' align='left'>replace this with your own text</td></td></tr></table>" & vbCrLf


        ' Append mode, so capturing the same address again adds another table to the same file.
        Dim file As New System.IO.StreamWriter(filenamehtml, True)
        file.WriteLine(thelink)  ' line we want to add at the bottom of the file
        file.Close()  ' always important to close the file when done


        ' The capture runs after the HTML is written and covers the entire display, including this
        ' window and anything over it.
        CaptureScreen()


        oBackground.Save("..\..\..\..\..\..\..\notes\" & basiclink & ".jpg", ImageFormat.Jpeg)


        System.Diagnostics.Process.Start("winword", "..\..\..\..\..\..\..\notes\" & basiclink & ".html")


        Exit Sub
' Any failing step after On Error ends up here, and the same HTML path is then opened in Notepad.
error_handler:
        MsgBox("MS Word not found on your system. I'll open the page in Notepad")
        System.Diagnostics.Process.Start("notepad", "..\..\..\..\..\..\..\notes\" & basiclink & ".html")


    End Sub

    Private Sub AboutToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem3.Click

        newLine = vbCrLf
        message = "The Heather Nova WebBrowser is programmed by " & newLine _
            & "Jane Example, the web developer of FanSite.example" & newLine & newLine _
            & "The browser contains links to :" & newLine & newLine _
            & "http://www.heathernova.com" & newLine _
            & "http://www.fansite.example" & newLine _
            & "https://twitter.com/nova_says" & newLine _
            & "http://en.wikipedia.org/wiki/Heather_Nova" & newLine _
            & "http://www.youtube.com" & newLine _
            & "https://duckduckgo.com/" & newLine _
            & "http://clusty.com/" & newLine _
            & "http://www.dogpile.com/" & newLine _
            & "http://www.e-chords.com/" & newLine _
            & "http://www.google.com/" & newLine _
            & "http://www.yahoo.com/" & newLine _
            & "http://www.bing.com/" & newLine & newLine _
            & "Version 1_0_0_157" & newLine & newLine & newLine _
            & "If you have questions about this application, then you can send an email to: letters@fansite.example"


        AboutBox.Visible = True

    End Sub

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem1.Click

        newLine = vbCrLf
        message = "Press on F3 to go to a website." & newLine & _
                  "The HeatherNova WebBrowser will ask you to enter an URL." & newLine & _
                  "Every URL you enter will be stored in a file." & newLine & newLine & _
                  "To display a history list of all the URL's you've entered you can" & newLine & _
                  "press on F4." & newLine & newLine & _
                  "If you're in the history list then you can visit a URL if you click " & newLine & _
                  "with your mouse on the desired URL." & newLine & newLine & _
                  "Press on F5 to delete the history list." & newLine & newLine & _
                  "Press on F6 to edit the history list." & newLine & newLine & _
                  "Press on F7 to take a screenshot of the current screen in the browser," & newLine & _
                  "this will create a screenshot and a simple webpage that you can edit with ms-word or with notepad." & newLine & newLine & _
                  "Press on F8 or click on the Offline function view the current web page offline." & newLine & newLine & _
                  "Press on F9 to send an email with your default email program." & newLine & newLine & _
                  "Press on F10 to create an essay in MS-Word of the current webpage." & newLine & newLine & _
                  "Press on F10 to create an essay in MS-Word of the current webpage." & newLine & newLine & _
                  "Press on F11 to disable the compatibility mode of the HeatherNova WebBrowser." & newLine & newLine & _
                  "The HeatherNova WebBrowser will need read/write access to the Windows Registry," & newLine & _
                  "and will add the folling line in your registry:" & newLine & newLine & _
                  "[HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION]" & newLine & _
                  """HeatherNovaBrowser.exe""=dword:00000000" & newLine & newLine & _
                  "This will disable the compatibility mode for the browser." & newLine & newLine & _
                  "The HeatherNova WebBrowser is programmed by Jane Example," & newLine & _
                  "the webdeveloper of FanSite.example" & newLine & newLine & _
                  "Version 1_0_0_150" & newLine & newLine & _
                  "Send an email to letters@fansite.example for additional information."

        MsgBox(message, MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Works like UrlToolStripMenuItem_DropDownItemClicked, but for the second drop-down, which
    ''' collects typed, loaded and double-clicked addresses.
    ''' </summary>
    Private Sub UrlToolStripMenuItem1_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles UrlToolStripMenuItem1.DropDownItemClicked


        HideHistory()

        the_url = e.ClickedItem.Text
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaUSToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HeatherNovaUSToolStripMenuItem1.Click

        HideHistory()

        the_url = "http://www.fansite.example"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub


    ''' <summary>
    ''' Navigates to the last field of tmp.txt, as Form1_EnabledChanged does, but does not record it
    ''' in the history file or a drop-down.
    ''' </summary>
    Private Sub begin()

        If My.Computer.FileSystem.FileExists("tmp.txt") Then
            FileOpen(1, "tmp.txt", OpenMode.Input)
            While EOF(1) <> True
                Input(1, message)

            End While
            FileClose(1)
            WebBrowser1.Navigate(message)
        Else

        End If

    End Sub

    ''' <summary>
    ''' Puts the page title in the caption, which Form1_TextChanged then rewrites, and records
    ''' loaded addresses in the second Url drop-down. Pages with the browser's own start title are
    ''' skipped. For the five search hosts, one entry may be added while the control is still busy,
    ''' and the ReadyState check adds another once loading is complete, so a finished search page
    ''' can be listed twice.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        message = WebBrowser1.DocumentTitle
        the_url = WebBrowser1.Url.ToString

        Dim z As Integer
        Dim document_title As String
        Dim lowercase_url As String

        z = 1
        document_title = Trim(LCase(message))
        lowercase_url = LCase(Trim(the_url))

        Me.Text = message



        ' Both sides are compared after trimming and lower-casing, so differences in case or
        ' surrounding spaces still match.
        If document_title = "heather nova browser" Then

        Else

            ' Like with * on both ends matches the host text anywhere in the address, including
            ' inside a query string such as ?ref=bing.com.
            If lowercase_url Like "*google.com*" Or lowercase_url Like "*yahoo.com*" Or lowercase_url Like "*dogpile.com*" Or lowercase_url Like "*duckduckgo.com*" Or lowercase_url Like "*bing.com*" Then

                ' z starts at 1, so the first pass makes it 2, adds the address once and leaves;
                ' if the control is already idle the body never runs.
                Do Until WebBrowser1.IsBusy = False

                    z = z + 1
                    If z = 2 Then
                        UrlToolStripMenuItem1.DropDownItems.Add(the_url)
                        Exit Do
                    End If
                Loop

            End If

            If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then
                UrlToolStripMenuItem1.DropDownItems.Add(the_url)

            End If
        End If

    End Sub


    Private Sub AnimalsToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=3&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub FantasyToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=9&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaFunnyCardsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HeatherNovaFunnyCardsToolStripMenuItem.Click

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=8&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaCardsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HeatherNovaCardsToolStripMenuItem.Click

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=2&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaArtworkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HeatherNovaArtworkToolStripMenuItem.Click

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=11&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub HolidayToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=13&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub HolywoodToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=14&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub LandscapeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=6&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub MiscellaneousToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=5&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub NatureToolStripMenuItem_Click(sender As Object, e As EventArgs)

        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=4&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True


    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=12&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub PeopleToolStripMenuItem_Click(sender As Object, e As EventArgs)
        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=7&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub HeatherNovaAlbumsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HeatherNovaAlbumsToolStripMenuItem.Click
        HideHistory()

        the_url = "http://postcards.fansite.example/index.php?catSearch=10&limit=6"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True

    End Sub

    Private Sub SaveCapture_Click(sender As Object, e As EventArgs) Handles SaveCapture.Click

    End Sub

    ''' <summary>
    ''' Re-navigates to the current address, then rewrites the head tag so it is followed by an
    ''' X-UA-Compatible meta tag and a base href. The base href lets relative links and images
    ''' resolve against the original site once the text is assigned back. Uppercase &lt;HEAD&gt; is
    ''' tried first because Replace with vbBinaryCompare is case-sensitive.
    ''' </summary>
    Private Sub MySpaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MySpaceToolStripMenuItem.Click

        HideHistory()

        the_url = WebBrowser1.Url.OriginalString

        WebBrowser1.Navigate(the_url)

        message = "<head>" & vbCrLf & "<meta http-equiv=""X-UA-Compatible""content=""IE=edge"" />" & vbCrLf & "<base href=""" & the_url & """>"

        oldMessage = WebBrowser1.DocumentText

        ' Contains is case-sensitive as well, so lowercase or mixed case takes the Else branch;
        ' when neither exact form is present, Replace changes nothing.
        If oldMessage.Contains("<HEAD>") Then
            message = "<HEAD>" & vbCrLf & "<meta http-equiv=""X-UA-Compatible""content=""IE=edge"" />" & vbCrLf & "<base href=""" & the_url & """>"
            ' Start 1 and count -1 mean every occurrence from the first character on is replaced.
            theReplacement = Replace(oldMessage, "<HEAD>", message, 1, -1, vbBinaryCompare)
            WebBrowser1.DocumentText = theReplacement

        Else
            theReplacement = Replace(oldMessage, "<head>", message, 1, -1, vbBinaryCompare)
            WebBrowser1.DocumentText = theReplacement

        End If


    End Sub

    ''' <summary>
    ''' Same rewrite as MySpaceToolStripMenuItem_Click but only for a lowercase &lt;head&gt;, using
    ''' locals that hide the the_url, oldMessage and theReplacement fields; message is still the
    ''' shared field.
    ''' </summary>
    Sub compatible()

        Dim the_url As String

        the_url = WebBrowser1.Url.OriginalString
        WebBrowser1.Navigate(the_url)


        message = "<head>" & vbCrLf & "<meta http-equiv=""X-UA-Compatible""content=""IE=edge"" />" & vbCrLf & "<base href=""" & the_url & """>"


        Dim oldMessage As String


        oldMessage = WebBrowser1.DocumentText


        Dim theReplacement As String

        theReplacement = Replace(oldMessage, "<head>", message, 1, -1, vbBinaryCompare)


        WebBrowser1.DocumentText = theReplacement


    End Sub


    Private Sub EmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailToolStripMenuItem.Click


        Dim currentURL As String
        Dim message As String
        currentURL = Uri.EscapeDataString(WebBrowser1.Url.OriginalString)

        message = "I find this article on the Internet very interesting: %0D%0A%0D%0AURL: " & currentURL & " %0D%0A%0D%0AI want to share it with you, %0D%0A%0D%0ATTFN%0D%0A"
        WebBrowser1.Navigate("mailto:?subject=" & currentURL & "&body=" & message)
    End Sub

    Private Sub MSIEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MSIEToolStripMenuItem.Click

        compatible()

    End Sub

    Private Sub NovaForumsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NovaForumsToolStripMenuItem.Click

        HideHistory()

        the_url = "http://www.fanforum.example"
        WebBrowser1.Navigate(the_url)
        WebBrowser1.Visible = True
    End Sub

    Private Sub EssayHelperToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EssayHelperToolStripMenuItem.Click


        'the solution is here to save the file as html so that MS-Word can read the webpage and read the images
        'the MS-Word package can store both webpages and images in its own format, so it doesn't need to be a real
        'htmlfile with additional files, as in this script.
        'Also non MS-Word application will read these files, like wordperfect, openbook, kword, etcetera


        My.Computer.Clipboard.Clear()

        Dim title As String
        Dim mydir As String
        Dim myfile As String

        Dim line As String


        mydir = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\NovaBrowser\"

        ' The page title becomes the file name: separators turn into underscores, other characters
        ' not allowed in names are removed, and spaces turn into underscores, so News: A/B becomes
        ' News__A_B. An empty title gives the name .html.
        message = Replace(WebBrowser1.DocumentTitle, "/", "_")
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

        title = Trim(message) & ".html"

        ' The base href uses the_url, which DocumentCompleted sets to the loaded address, so
        ' relative links and images in the saved body still point at the site.
        line = "<head>" & vbCrLf & "<base href=""" & the_url & """></head>" & "<body>" & WebBrowser1.Document.Body.InnerHtml _
            & vbCrLf & "</body></html>"

        If My.Computer.FileSystem.DirectoryExists(mydir) Then
        Else
            My.Computer.FileSystem.CreateDirectory(mydir)
        End If

        Dim sw As StreamWriter
        ' The fragment is put on the clipboard as HTML, leaving the page body there for pasting.
        ' The file receives the text read back in that format rather than line itself.
        My.Computer.Clipboard.SetText(line, TextDataFormat.Html)
        message = My.Computer.Clipboard.GetText(TextDataFormat.Html)

        myfile = mydir & title

        ' Append mode, so saving a page with the same title twice puts both copies in one file.
        sw = New StreamWriter(myfile, True)
        sw.WriteLine(message) ' line we want to add at the bottom of the file
        sw.Close() ' always important to close the file when done

        ' Programs are tried in turn: winword, wpwin15, write, then notepad; a failure to start
        ' one jumps to the next label.
        On Error GoTo prog1

        Process.Start("winword", myfile)
        Exit Sub
prog1:
        ' Each label ends the handling of the error that led there and arms the next one before
        ' trying the next program.
        On Error GoTo -1
        On Error GoTo prog2
        ' Shows the saved file's path before the next program is tried.
        MsgBox(myfile)

        Process.Start("wpwin15", mydir & title)
        Exit Sub
prog2:
        On Error GoTo -1
        On Error GoTo prog3
        Process.Start("write", myfile)
        Exit Sub
prog3:
        On Error GoTo -1
        On Error GoTo prog4
        Process.Start("notepad", myfile)
        Exit Sub
' Reached only when all four starts have failed.
prog4:
        message = "You don't have Write or Notpad in your computer." & vbCrLf & "My advice to you: reinstall MS-Windows." & vbCrLf & vbCrLf & "TTFN" & vbCrLf & "The Browser Team"
        MsgBox(message, MsgBoxStyle.Information)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Navigates to the selected history entry, adds it to the second Url drop-down and hides the
    ''' list; with no selection nothing happens.
    ''' </summary>
    Private Sub url_histrory_DoubleClick(sender As Object, e As EventArgs) Handles url_histrory.DoubleClick

        If url_histrory.SelectedItem Is Nothing Then Exit Sub

        the_url = url_histrory.SelectedItem.ToString
        UrlToolStripMenuItem1.DropDownItems.Add(url_histrory.SelectedItem.ToString)

        WebBrowser1.Navigate(the_url)
        url_histrory.Visible = False
        url_histrory.Refresh()

    End Sub

    Private Sub url_histrory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles url_histrory.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Reads the per-user browser-emulation value named Heather_Nova_Browser.exe. A missing value
    ''' leads to notFound, which reports compatibility mode and starts HeatherNovaBrowser.reg
    ''' through its file association. A present, non-empty value only produces a message.
    ''' </summary>
    Private Sub DisableCompatibleModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisableCompatibleModeToolStripMenuItem.Click

        Dim regkey As Object
        Dim strRegkey As String
        Dim regfile As String

        ' With Nothing as the default, a missing key or value yields Nothing instead of an
        ' exception.
        regkey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\" & _
                                               "FeatureControl\FEATURE_BROWSER_EMULATION", "Heather_Nova_Browser.exe", Nothing)

        On Error GoTo notFound
        ' ToString on Nothing raises an error, which is what routes a missing value to notFound.
        strRegkey = regkey.ToString

        On Error GoTo notFound1

        If strRegkey <> "" Then
            MsgBox("Browser is not in compatibility mode")
        Else
            On Error GoTo 0
        End If
        Exit Sub
notFound:

        MsgBox("The Browser is in Compatibilty mode")
        MsgBox("You have to restart the Heather Nova Browser.")


        ' Ends the handling of the error that led here, so that notFound1 can catch the next one.
        On Error GoTo -1
        On Error GoTo notFound1
        ' The .reg file is looked up in the current directory, which need not be the executable's
        ' folder.
        regfile = My.Computer.FileSystem.CurrentDirectory & "\HeatherNovaBrowser.reg"
        System.Diagnostics.Process.Start(regfile)
        Exit Sub

' Reached when starting the .reg file fails.
notFound1:
        MsgBox("You have insufficient user rights to disable the compatibility mode. Please contact your " & newLine _
            & "administrator")


    End Sub

    ''' <summary>
    ''' Mirror of the disable handler: a present, non-empty value means the emulation entry exists,
    ''' so HeatherNovaBrowser - remove.reg is started; a missing value means there is nothing to
    ''' remove.
    ''' </summary>
    Private Sub EnableCompatibleModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnableCompatibleModeToolStripMenuItem.Click


        Dim regkey As Object
        Dim strRegkey As String
        Dim regfile As String

        regkey = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main\" & _
                                               "FeatureControl\FEATURE_BROWSER_EMULATION", "Heather_Nova_Browser.exe", Nothing)

        On Error GoTo notFound
        strRegkey = regkey.ToString

        On Error GoTo error1
        If strRegkey <> "" Then
            MsgBox("Compatibility mode is currently disabled, we will enable it for you")
            MsgBox("You have to restart the Heather Nova Browser.")
            On Error GoTo error2
            regfile = My.Computer.FileSystem.CurrentDirectory & "\HeatherNovaBrowser - remove.reg"
            System.Diagnostics.Process.Start(regfile)
            Exit Sub
error2:
            MsgBox("You have insufficient user rights to disable the compatibility mode. Please contact your " & newLine _
        & "administrator")
            Exit Sub
        Else
            MsgBox("Compatibility mode is already enabled")
            On Error GoTo 0
        End If

        Exit Sub
notFound:
        MsgBox("Compatibility mode is already enabled")
        Exit Sub

error1:
    End Sub

    ''' <summary>
    ''' Once a document has loaded, any caption set elsewhere is replaced here by "address ||
    ''' title". Setting Me.Text raises this event again, and the second pass produces the same
    ''' string.
    ''' </summary>
    Private Sub Form1_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged


        ' With no document loaded yet, the caption stays as it is.
        If WebBrowser1.Document Is Nothing Then Exit Sub
        Me.Text = WebBrowser1.Document.Url.OriginalString & "      ||     " & WebBrowser1.DocumentTitle
    End Sub

    ''' <summary>
    ''' Empties only the second Url drop-down in memory; url_history.txt is left untouched.
    ''' </summary>
    Private Sub ClearURLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearURLToolStripMenuItem.Click
        UrlToolStripMenuItem1.DropDownItems.Clear()


    End Sub
End Class
