' Stand-in for the Internet Explorer engine that System.Windows.Forms.WebBrowser wraps on Windows.
' Mono's WebBrowser has no engine here, so the projects compile this file in its place when they
' are not built on Windows. It holds the members that Form1 and its Designer use, and the page's
' links (Document.Links, InvokeMember("click")) that a click on the painted page follows. Pages are
' loaded for real through System.Net (so WebRequest.DefaultWebProxy and http_proxy apply) and are
' painted as plain text with their links below it; scripts, styles and images are not run or
' shown.

Imports System.ComponentModel
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Global.System.Windows.Forms

    Friend Class WebBrowser
        Inherits Control

        Private Shared ReadOnly Blank As New Uri("about:blank")
        Private WithEvents loader As New Timer With {.Interval = 1}
        Private pending As Uri
        Private pendingAddress As String
        Private current As New HtmlDocument(Me, Blank, "")
        Private address As Uri = current.Url
        Private loaded As Boolean

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
        Public Event DocumentTitleChanged As EventHandler
        Public Event NewWindow As CancelEventHandler

        Public Property ScriptErrorsSuppressed As Boolean
        Public Property WebBrowserShortcutsEnabled As Boolean = True
        Public ReadOnly Property IsBusy As Boolean
        Public ReadOnly Property ReadyState As WebBrowserReadyState = WebBrowserReadyState.Uninitialized

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
        End Sub

        ''' <summary>
        ''' Nothing until the first page has loaded, as with the engine.
        ''' </summary>
        Public ReadOnly Property Document As HtmlDocument
            Get
                Return If(loaded, current, Nothing)
            End Get
        End Property

        Public ReadOnly Property DocumentTitle As String
            Get
                Return current.Title
            End Get
        End Property

        ''' <summary>
        ''' The address of the page shown, or of the last address of another scheme (mailto:) that
        ''' was navigated to. Setting it navigates.
        ''' </summary>
        Public Property Url As Uri
            Get
                Return address
            End Get
            Set(value As Uri)
                Navigate(value.OriginalString)
            End Set
        End Property

        ''' <summary>
        ''' Setting it shows the text as the document at about:blank, as the engine does.
        ''' </summary>
        Public Property DocumentText As String
            Get
                Return current.Text
            End Get
            Set(value As String)
                loader.Stop()
                Display(New HtmlDocument(Me, Blank, value))
            End Set
        End Property

        ''' <summary>
        ''' http, https and file addresses, "" (about:blank) and addresses that are not valid ones
        ''' (shown as the error page at about:blank) load when the message loop next runs; a later
        ''' Navigate before then replaces the pending one. An address of another scheme only
        ''' becomes Url.
        ''' </summary>
        Public Sub Navigate(urlString As String)
            Dim target As Uri = Nothing
            If urlString = "" Then
                target = Blank
            ElseIf Not Uri.TryCreate(urlString, UriKind.Absolute, target) Then
                Uri.TryCreate("http://" & urlString, UriKind.Absolute, target)
            End If
            If target Is Nothing OrElse target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps OrElse target.Scheme = Uri.UriSchemeFile OrElse target.Scheme = "about" Then
                loader.Stop()
                pending = target
                pendingAddress = urlString
                _IsBusy = True
                _ReadyState = WebBrowserReadyState.Loading
                loader.Start()
            Else
                address = target
            End If
        End Sub

        Private Sub loader_Tick(sender As Object, e As EventArgs) Handles loader.Tick
            Dim source As String = ""
            loader.Stop()
            Try
                ' An address that is not a valid one throws its UriFormatException here.
                If pending Is Nothing Then pending = New Uri("http://" & pendingAddress)
                If pending.Scheme <> "about" Then
                    Using client As New WebClient()
                        client.Encoding = Global.System.Text.Encoding.UTF8
                        source = client.DownloadString(pending)
                    End Using
                End If
            Catch ex As Exception
                source = "<html><head><title>This page can't be displayed</title></head><body>" &
                    WebUtility.HtmlEncode(pendingAddress & ": " & ex.Message) & "</body></html>"
            End Try
            Display(New HtmlDocument(Me, If(pending, Blank), source))
        End Sub

        Private Sub Display(page As HtmlDocument)
            current = page
            address = page.Url
            loaded = True
            _IsBusy = False
            _ReadyState = WebBrowserReadyState.Complete
            Invalidate()
            RaiseEvent DocumentTitleChanged(Me, EventArgs.Empty)
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(address))
        End Sub

        ''' <summary>
        ''' Paints the page's text, then each of its links on a line of its own.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix
            Dim text As String = current.Body.InnerText
            TextRenderer.DrawText(e.Graphics, text, Font, ClientRectangle, ForeColor, flags)
            Dim top As Integer = If(text = "", 0, TextRenderer.MeasureText(text, Font, New Size(ClientSize.Width, 0), flags).Height)
            Using linkFont As New Font(Font, FontStyle.Underline)
                For Each link As HtmlElement In current.Links
                    Dim caption As String = If(link.InnerText = "", link.GetAttribute("href"), link.InnerText)
                    link.Bounds = New Rectangle(New Point(0, top), TextRenderer.MeasureText(caption, linkFont))
                    TextRenderer.DrawText(e.Graphics, caption, linkFont, link.Bounds.Location, Color.Blue, TextFormatFlags.NoPrefix)
                    top += link.Bounds.Height
                Next
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each link As HtmlElement In current.Links
                If link.Bounds.Contains(e.Location) Then
                    link.InvokeMember("click")
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' A clicked link becomes the ActiveElement. One with target="_blank" only raises NewWindow,
        ''' as this engine opens no windows; any other link is followed.
        ''' </summary>
        Friend Sub Follow(link As HtmlElement)
            current.ActiveElement = link
            If LCase(link.GetAttribute("target")) = "_blank" Then
                RaiseEvent NewWindow(Me, New CancelEventArgs())
            ElseIf link.GetAttribute("href") <> "" Then
                Navigate(link.GetAttribute("href"))
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then loader.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' The loaded page: its address, source text, title, body and links.
    ''' </summary>
    Friend Class HtmlDocument

        Public ReadOnly Property Url As Uri
        Public ReadOnly Property Text As String
        Public ReadOnly Property Body As HtmlElement
        Public ReadOnly Property Links As New List(Of HtmlElement)
        Public Property ActiveElement As HtmlElement
        Friend ReadOnly Browser As WebBrowser

        Public Sub New(browser As WebBrowser, url As Uri, text As String)
            Me.Browser = browser
            _Url = url
            _Text = If(text, "")
            Dim found As Match = Regex.Match(_Text, "(<body\b[^>]*>)(.*?)(</body>|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If found.Success Then
                _Body = New HtmlElement(Me, found.Groups(1).Value, found.Groups(2).Value)
            Else
                _Body = New HtmlElement(Me, "<body>", _Text)
            End If
            For Each link As Match In Regex.Matches(_Body.InnerHtml, "(<a\b[^>]*>)(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Links.Add(New HtmlElement(Me, link.Groups(1).Value, link.Groups(2).Value))
            Next
            ActiveElement = _Body
        End Sub

        Public ReadOnly Property Title As String
            Get
                Dim found As Match = Regex.Match(Text, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value.Trim()), "")
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An element of the page: its opening tag and the text inside it.
    ''' </summary>
    Friend Class HtmlElement

        Public ReadOnly Property Document As HtmlDocument
        Public ReadOnly Property Tag As String
        Public ReadOnly Property InnerHtml As String
        Friend Property Bounds As Rectangle

        Public Sub New(document As HtmlDocument, tag As String, innerHtml As String)
            _Document = document
            _Tag = tag
            _InnerHtml = innerHtml
        End Sub

        ''' <summary>
        ''' The text inside the element, without its tags.
        ''' </summary>
        Public ReadOnly Property InnerText As String
            Get
                Dim withoutCode As String = Regex.Replace(InnerHtml, "<(script|style)\b.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim lines As String = Regex.Replace(withoutCode, "<(br|/p|/h\d|/div|/li|/tr)\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
                Return WebUtility.HtmlDecode(Regex.Replace(lines, "<[^>]*>", "")).Trim()
            End Get
        End Property

        ''' <summary>
        ''' The attribute's value in the opening tag, quoted or not; "" when the tag lacks it. An
        ''' href or src comes back as a full address, resolved against the page's address.
        ''' </summary>
        Public Function GetAttribute(attributeName As String) As String
            Dim found As Match = Regex.Match(Tag, "\s" & Regex.Escape(attributeName) & "\s*=\s*(""([^""]*)""|'([^']*)'|([^\s>]*))", RegexOptions.IgnoreCase)
            If Not found.Success Then Return ""
            Dim value As String = WebUtility.HtmlDecode(found.Groups(2).Value & found.Groups(3).Value & found.Groups(4).Value)
            Dim resolved As Uri = Nothing
            If value <> "" AndAlso (LCase(attributeName) = "href" OrElse LCase(attributeName) = "src") AndAlso Uri.TryCreate(Document.Url, value, resolved) Then
                Return resolved.OriginalString
            End If
            Return value
        End Function

        ''' <summary>
        ''' "click" clicks the element, as a mouse click on the painted link does.
        ''' </summary>
        Public Function InvokeMember(methodName As String) As Object
            If LCase(methodName) = "click" Then Document.Browser.Follow(Me)
            Return Nothing
        End Function
    End Class

End Namespace
