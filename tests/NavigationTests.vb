''' <summary>
''' Clicks the browser's menu items in both program parts and checks the address each one opens, the
''' URL menu entries, the offline page rewrite, the mailto address and popups that open in the same
''' window. Sites builds a table of menu item names and expected addresses, choosing the host names
''' that differ between parts from the part code. Where a test needs specific HTML it sets it in
''' Web.Pages before clicking. Each test waits for the caption or the document before it asserts.
''' </summary>
Public Class NavigationTests

    Private Shared Function Sites(part As String) As String(,)
        Dim site As String = If(part = "001", "fansite", "fanportal")
        Dim cards As String = If(part = "001", "http://postcards.fansite.example", "http://postcards.fancards.example")
        Return {
            {"HeatherNovaCOMToolStripMenuItem1", "http://www.heathernova.com"},
            {"HeatherNovaUSToolStripMenuItem1", "http://www." & site & ".example"},
            {"NovaForumsToolStripMenuItem", "http://www.fanforum.example"},
            {"WikipediaToolStripMenuItem", "http://en.wikipedia.org/wiki/Heather_Nova"},
            {"YoutubeToolStripMenuItem", "http://www.youtube.com/results?search_query=heather+nova"},
            {"TwitterToolStripMenuItem", "https://twitter.com/nova_says"},
            {"GuitartabsToolStripMenuItem", "http://www.e-chords.com/heather-nova"},
            {"HeatherNovaCardsToolStripMenuItem", cards & "/index.php?catSearch=2&limit=6"},
            {"HeatherNovaArtworkToolStripMenuItem", cards & "/index.php?catSearch=11&limit=6"},
            {"HeatherNovaAlbumsToolStripMenuItem", cards & "/index.php?catSearch=10&limit=6"},
            {"HeatherNovaFunnyCardsToolStripMenuItem", cards & "/index.php?catSearch=8&limit=6"},
            {"ToolStripMenuItem1", cards & "/index.php?catSearch=12&limit=6"}}
    End Function

    <Theory>
    <InlineData("001")>
    <InlineData("002")>
    Public Sub FanSiteItems_OpenTheirPages(part As String)
        Programs.Run(part, Sub(form)
            Dim table As String(,) = Sites(part)
            ' GetUpperBound(0) is the last row index, so all twelve rows are visited in table
            ' order.
            For row As Integer = 0 To table.GetUpperBound(0)
                Visit(form, table(row, 0), table(row, 1))
            Next
        End Sub)
    End Sub

    <Theory>
    <InlineData("001", 0)>
    <InlineData("002", 3)>
    Public Sub SearchItems_OpenTheirEngines_002WaitsForClustyDogpileAndDuckduckgo(part As String, waitMessages As Integer)
        Programs.Run(part, Sub(form)
            ' Five engines are common to both parts.
            Dim engines As New List(Of String()) From {
                New String() {"DogpilecomToolStripMenuItem", "http://www.dogpile.com/info.dogpl.t10.3/search/web?fcoid=417&fcop=topnav&fpid=27&q=heather+nova&ql="},
                New String() {"DuckduckgocomToolStripMenuItem", "https://duckduckgo.com/?q=heather+nova"},
                New String() {"GooglecomToolStripMenuItem1", "https://www.google.com/#output=search&sclient=psy-ab&q=heather+nova&oq=heather+nova&gs_l=hp.3..35i39j0i20j0l2.1813.2861.0.2971.12.11.0.0.0.0.195.1339.2j8.10.0.cqrwrth..0.0.0..1.1.17.psy-ab.xqaFPvOmwFM&pbx=1&bav=on.2,or.r_qf.&bvm=bv.48572450,d.Yms&fp=4b8db7065d5c7028&biw=1236&bih=619"},
                New String() {"YahoocomToolStripMenuItem1", "http://search.yahoo.com/search;_ylt=AqBQYgbHzegcQd2njsPkKhKbvZx4?p=heather+nova&toggle=1&cop=mss&ei=UTF-8&fr=yfp-t-900"},
                New String() {"BingcomToolStripMenuItem1", "http://www.bing.com/search?q=heather+nova&go=&qs=n&form=QBLH&filt=all&pq=heather+nova&sc=8-11&sp=-1&sk="}}
            If part = "002" Then
                ' Part 002 has one more engine, inserted at index 0 so it is visited first.
                engines.Insert(0, {"ClustycomToolStripMenuItem", "http://clusty.com/search?input-form=clusty-simple&v%3Asources=webplus-ns-uf&v%3Aproject=clusty-original&query=heather+nova"})
            End If
            Using boxes As New Dialogs()
                For Each engine As String() In engines
                    Visit(form, engine(0), engine(1))
                Next
                ' Part 001 shows no wait message and part 002 shows three, one for each engine
                ' named in the test name. Enumerable.Repeat with a count of 0 yields an empty
                ' sequence.
                Assert.Equal(Enumerable.Repeat("Please wait a second because the search engine needs to gather all information on the Internet about Heather Nova", waitMessages), boxes.Texts)
            End Using
        End Sub)
    End Sub

    <Theory>
    <InlineData("001", Home001)>
    <InlineData("002", Home002)>
    Public Sub UrlMenu_ListsCompletedPages_OpensAnEntry_AndClearUrlEmptiesIt(part As String, home As String)
        Programs.Run(part, Sub(form)
            Dim urls As ToolStripMenuItem = MenuItem(form, "UrlToolStripMenuItem1")
            Visit(form, "NovaForumsToolStripMenuItem", "http://www.fanforum.example")
            ' The home page loaded at start comes first and the forum page second. The forum entry
            ' carries a trailing slash although the item's address has none.
            Assert.Equal({home, "http://www.fanforum.example/"}, Entries(form, "UrlToolStripMenuItem1"))

            ' The first entry is the home page, so clicking it must navigate back there.
            urls.DropDownItems(0).PerformClick()
            WaitForPage(form, home)

            ' Clear URL must remove every drop-down entry, leaving a count of 0.
            MenuItem(form, "ClearURLToolStripMenuItem").PerformClick()
            Assert.Equal(0, urls.DropDownItems.Count)
        End Sub)
    End Sub

    <Fact>
    Public Sub UrlMenu_002LeavesOutThePagesTitledHeatherNovaBrowser()
        Programs.Run("002", Sub(form)
            ' Even with mixed case and padding spaces, this title still keeps the page out of the
            ' menu, leaving only the home entry.
            Web.Pages("http://www.fanforum.example/") = "<html><head><title> Heather NOVA Browser </title></head><body></body></html>"
            MenuItem(form, "NovaForumsToolStripMenuItem").PerformClick()
            WaitFor(Function() form.Text.StartsWith("http://www.fanforum.example"), "the page")
            Assert.Equal({Home002}, Entries(form, "UrlToolStripMenuItem1"))
        End Sub)
    End Sub

    ''' <summary>
    ''' Ofline (MySpaceToolStripMenuItem) rewrites a lower- or upper-case head tag; Offline (F8,
    ''' MSIEToolStripMenuItem) the lower-case one.
    ''' </summary>
    <Theory>
    <InlineData("001", "MySpaceToolStripMenuItem", "<head>")>
    <InlineData("001", "MySpaceToolStripMenuItem", "<HEAD>")>
    <InlineData("001", "MSIEToolStripMenuItem", "<head>")>
    <InlineData("002", "MySpaceToolStripMenuItem", "<head>")>
    <InlineData("002", "MySpaceToolStripMenuItem", "<HEAD>")>
    <InlineData("002", "MSIEToolStripMenuItem", "<head>")>
    Public Sub Offline_ShowsThePageAgainWithMetaAndBaseAfterTheHeadTag(part As String, item As String, head As String)
        ' Only the head tag varies between cases, so replacing it in this text yields the expected
        ' document.
        Dim page As String = "<html>" & head & "<title>Offline</title></head><body><p>Kept</p></body></html>"
        Programs.Run(part, Sub(form)
            Web.Pages(Wikipedia) = page
            MenuItem(form, "WikipediaToolStripMenuItem").PerformClick()
            WaitForPage(form, Wikipedia, "Offline")
            MenuItem(form, item).PerformClick()
            ' The rewritten document is loaded as text, so the caption changes to about:blank.
            WaitFor(Function() form.Text.StartsWith("about:blank"), "the offline page")
            ' Expected: the head tag, then on new CRLF-separated lines a meta tag and a base tag
            ' pointing at the page's address, with the rest of the page unchanged.
            Assert.Equal(page.Replace(head, head & vbCrLf & "<meta http-equiv=""X-UA-Compatible""content=""IE=edge"" />" & vbCrLf & "<base href=""" & Wikipedia & """>"),
                         Browser(form).DocumentText)
        End Sub)
    End Sub

    ''' <summary>
    ''' The page address goes into the subject and the body encoded, so a query in it stays whole.
    ''' </summary>
    <Theory>
    <InlineData("001", Nothing, "http%3A%2F%2Fuser.fansite.example%2Fnova-users.html")>
    <InlineData("002", "HeatherNovaCardsToolStripMenuItem", "http%3A%2F%2Fpostcards.fancards.example%2Findex.php%3FcatSearch%3D2%26limit%3D6")>
    Public Sub Email_OpensAMailtoAddressAboutThePage(part As String, item As String, encoded As String)
        Programs.Run(part, Sub(form)
            ' With no item, the page shown at start is mailed. Otherwise the item's page is
            ' visited first; its address is the unescaped form of the expected value, for example
            ' %3F back to ?, %3D to = and %26 to &.
            If item IsNot Nothing Then Visit(form, item, Uri.UnescapeDataString(encoded))
            MenuItem(form, "EmailToolStripMenuItem").PerformClick()
            ' Because the query is percent-encoded it cannot split the mailto query string; %0D%0A
            ' is an encoded CRLF that gives the body its line breaks.
            Assert.Equal("mailto:?subject=" & encoded & "&body=I find this article on the Internet very interesting: %0D%0A%0D%0AURL: " & encoded &
                         " %0D%0A%0D%0AI want to share it with you, %0D%0A%0D%0ATTFN%0D%0A", Browser(form).Url.OriginalString)
        End Sub)
    End Sub

    ''' <summary>
    ''' A link that would open a new window: the href, else the src, opens in the same window; with
    ''' neither, the page stays.
    ''' </summary>
    <Theory>
    <InlineData("001", "href=""http://www.fanforum.example/popup""", "http://www.fanforum.example/popup")>
    <InlineData("002", "href=""http://www.fanforum.example/popup""", "http://www.fanforum.example/popup")>
    <InlineData("001", "href="""" src=""http://www.fanforum.example/src""", "http://www.fanforum.example/src")>
    <InlineData("002", "href="""" src=""http://www.fanforum.example/src""", "http://www.fanforum.example/src")>
    <InlineData("001", "", Nothing)>
    <InlineData("002", "", Nothing)>
    Public Sub PopupLink_OpensInTheSameWindow(part As String, attributes As String, opened As String)
        Programs.Run(part, Sub(form)
            ' target _blank makes the click request a new window; the attributes decide which
            ' address should open in its place.
            Web.Pages(Wikipedia) = "<html><head><title>Links</title></head><body><a target=""_blank"" " & attributes & ">pop</a></body></html>"
            MenuItem(form, "WikipediaToolStripMenuItem").PerformClick()
            WaitForPage(form, Wikipedia, "Links")
            ' InvokeMember("click") fires the link the way a user click would.
            Browser(form).Document.Links(0).InvokeMember("click")
            If opened Is Nothing Then
                ' With nothing to open there is no page to wait for, so messages are pumped for a
                ' fixed 300. The caption must still read the address, six spaces, two bars, five
                ' spaces and the title.
                Pump(300)
                Assert.Equal(Wikipedia & "      ||     Links", form.Text)
            Else
                WaitForPage(form, opened)
            End If
        End Sub)
    End Sub
End Class
