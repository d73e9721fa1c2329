' Stand-in for the Internet Explorer engine that System.Windows.Forms.WebBrowser wraps on Windows.
' Mono's WebBrowser has no engine here, so the projects compile this file in its place when they
' are not built on Windows. It holds only the members that Form1 and its Designer use. Pages are
' loaded for real through System.Net (so WebRequest.DefaultWebProxy and http_proxy apply) and are
' painted as plain text; scripts, styles and images are not run or shown.

Imports System.ComponentModel
Imports System.Net
Imports System.Text.RegularExpressions

Namespace Global.System.Windows.Forms

    Friend Class WebBrowser
        Inherits Control

        Private WithEvents loader As New Timer With {.Interval = 1}
        Private pending As Uri
        Private current As New HtmlDocument(New Uri("about:blank"), "")
        Private address As Uri = current.Url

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

        Public ReadOnly Property Document As HtmlDocument
            Get
                Return current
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
                Display(New HtmlDocument(New Uri("about:blank"), value))
            End Set
        End Property

        ''' <summary>
        ''' http, https and file addresses load when the message loop next runs; a later Navigate
        ''' before then replaces the pending one. An address of another scheme only becomes Url.
        ''' </summary>
        Public Sub Navigate(urlString As String)
            Dim target As Uri = Nothing
            If Not Uri.TryCreate(urlString, UriKind.Absolute, target) Then
                target = New Uri("http://" & urlString)
            End If
            loader.Stop()
            If target.Scheme = Uri.UriSchemeHttp OrElse target.Scheme = Uri.UriSchemeHttps OrElse target.Scheme = Uri.UriSchemeFile Then
                pending = target
                _IsBusy = True
                _ReadyState = WebBrowserReadyState.Loading
                loader.Start()
            Else
                address = target
            End If
        End Sub

        Private Sub loader_Tick(sender As Object, e As EventArgs) Handles loader.Tick
            Dim source As String
            loader.Stop()
            Try
                Using client As New WebClient()
                    client.Encoding = Global.System.Text.Encoding.UTF8
                    source = client.DownloadString(pending)
                End Using
            Catch ex As Exception
                source = "<html><head><title>This page can't be displayed</title></head><body>" &
                    WebUtility.HtmlEncode(pending.OriginalString & ": " & ex.Message) & "</body></html>"
            End Try
            Display(New HtmlDocument(pending, source))
        End Sub

        Private Sub Display(page As HtmlDocument)
            current = page
            address = page.Url
            _IsBusy = False
            _ReadyState = WebBrowserReadyState.Complete
            Invalidate()
            RaiseEvent DocumentTitleChanged(Me, EventArgs.Empty)
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(address))
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, current.PlainText, Font, ClientRectangle, ForeColor,
                TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then loader.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' The loaded page: its address, source text, title and body.
    ''' </summary>
    Friend Class HtmlDocument

        Public ReadOnly Property Url As Uri
        Public ReadOnly Property Text As String
        Public ReadOnly Property Body As HtmlElement
        Public Property ActiveElement As HtmlElement

        Public Sub New(url As Uri, text As String)
            _Url = url
            _Text = If(text, "")
            Dim found As Match = Regex.Match(_Text, "(<body\b[^>]*>)(.*?)(</body>|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If found.Success Then
                _Body = New HtmlElement(found.Groups(1).Value, found.Groups(2).Value)
            Else
                _Body = New HtmlElement("<body>", _Text)
            End If
            ActiveElement = _Body
        End Sub

        Public ReadOnly Property Title As String
            Get
                Dim found As Match = Regex.Match(Text, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value.Trim()), "")
            End Get
        End Property

        ''' <summary>
        ''' The body without its tags, as the control paints it.
        ''' </summary>
        Public ReadOnly Property PlainText As String
            Get
                Dim withoutCode As String = Regex.Replace(Body.InnerHtml, "<(script|style)\b.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim lines As String = Regex.Replace(withoutCode, "<(br|/p|/h\d|/div|/li|/tr)\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
                Return WebUtility.HtmlDecode(Regex.Replace(lines, "<[^>]*>", "")).Trim()
            End Get
        End Property
    End Class

    ''' <summary>
    ''' An element of the page: its opening tag and the text inside it.
    ''' </summary>
    Friend Class HtmlElement

        Public ReadOnly Property Tag As String
        Public ReadOnly Property InnerHtml As String

        Public Sub New(tag As String, innerHtml As String)
            _Tag = tag
            _InnerHtml = innerHtml
        End Sub

        ''' <summary>
        ''' The attribute's value in the opening tag, quoted or not; "" when the tag lacks it.
        ''' </summary>
        Public Function GetAttribute(attributeName As String) As String
            Dim found As Match = Regex.Match(Tag, "\s" & Regex.Escape(attributeName) & "\s*=\s*(""([^""]*)""|'([^']*)'|([^\s>]*))", RegexOptions.IgnoreCase)
            If Not found.Success Then Return ""
            Return WebUtility.HtmlDecode(found.Groups(2).Value & found.Groups(3).Value & found.Groups(4).Value)
        End Function
    End Class

End Namespace
