<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.HeatherNovaCOMToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaUSToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NovaForumsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WikipediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YoutubeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostcardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaArtworkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaAlbumsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaFunnyCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClustycomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DogpilecomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuckduckgocomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GooglecomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YahoocomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BingcomToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuitartabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterURLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewURLHistoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearURLHistoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditURLHistoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSIEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EssayHelperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableCompatibleModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableCompatibleModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UrlToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MySpaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaUSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaCOMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaOnWikiPediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaOnYoutubeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaPostcardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaOnTwitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaSearchEnginesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnClustyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuckduckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GooglecomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YahoocomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BingcomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeatherNovaGuitartabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterURLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewURLHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearURLHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditURLHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScreenCaptureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UrlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.url_histrory = New System.Windows.Forms.ListBox()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.SaveCapture = New System.Windows.Forms.Button()
        Me.txtCapture = New System.Windows.Forms.TextBox()
        Me.ClearURLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 24)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(1218, 441)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("http://user.fanportal.example/users.html", System.UriKind.Absolute)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.MenuStrip1.AllowDrop = True
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeatherNovaCOMToolStripMenuItem1, Me.HeatherNovaUSToolStripMenuItem1, Me.NovaForumsToolStripMenuItem, Me.WikipediaToolStripMenuItem, Me.YoutubeToolStripMenuItem, Me.PostcardsToolStripMenuItem, Me.TwitterToolStripMenuItem, Me.SearchToolStripMenuItem, Me.GuitartabsToolStripMenuItem, Me.ToolsToolStripMenuItem1, Me.AboutToolStripMenuItem2, Me.UrlToolStripMenuItem1, Me.MySpaceToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1218, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'HeatherNovaCOMToolStripMenuItem1
        '
        Me.HeatherNovaCOMToolStripMenuItem1.Name = "HeatherNovaCOMToolStripMenuItem1"
        Me.HeatherNovaCOMToolStripMenuItem1.Size = New System.Drawing.Size(120, 20)
        Me.HeatherNovaCOMToolStripMenuItem1.Text = "&HeatherNova.COM"
        '
        'HeatherNovaUSToolStripMenuItem1
        '
        Me.HeatherNovaUSToolStripMenuItem1.Name = "HeatherNovaUSToolStripMenuItem1"
        Me.HeatherNovaUSToolStripMenuItem1.Size = New System.Drawing.Size(106, 20)
        Me.HeatherNovaUSToolStripMenuItem1.Text = "Fan&Portal.example"
        '
        'NovaForumsToolStripMenuItem
        '
        Me.NovaForumsToolStripMenuItem.Name = "NovaForumsToolStripMenuItem"
        Me.NovaForumsToolStripMenuItem.Size = New System.Drawing.Size(114, 20)
        Me.NovaForumsToolStripMenuItem.Text = "FanForum.example"
        '
        'WikipediaToolStripMenuItem
        '
        Me.WikipediaToolStripMenuItem.Name = "WikipediaToolStripMenuItem"
        Me.WikipediaToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.WikipediaToolStripMenuItem.Text = "&WikiPedia"
        '
        'YoutubeToolStripMenuItem
        '
        Me.YoutubeToolStripMenuItem.Name = "YoutubeToolStripMenuItem"
        Me.YoutubeToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.YoutubeToolStripMenuItem.Text = "&Youtube"
        '
        'PostcardsToolStripMenuItem
        '
        Me.PostcardsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HeatherNovaCardsToolStripMenuItem, Me.HeatherNovaArtworkToolStripMenuItem, Me.HeatherNovaAlbumsToolStripMenuItem, Me.HeatherNovaFunnyCardsToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.PostcardsToolStripMenuItem.Name = "PostcardsToolStripMenuItem"
        Me.PostcardsToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.PostcardsToolStripMenuItem.Text = "&Postcards"
        '
        'HeatherNovaCardsToolStripMenuItem
        '
        Me.HeatherNovaCardsToolStripMenuItem.Name = "HeatherNovaCardsToolStripMenuItem"
        Me.HeatherNovaCardsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HeatherNovaCardsToolStripMenuItem.Text = "Heather Nova cards"
        '
        'HeatherNovaArtworkToolStripMenuItem
        '
        Me.HeatherNovaArtworkToolStripMenuItem.Name = "HeatherNovaArtworkToolStripMenuItem"
        Me.HeatherNovaArtworkToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HeatherNovaArtworkToolStripMenuItem.Text = "Heather Nova artwork"
        '
        'HeatherNovaAlbumsToolStripMenuItem
        '
        Me.HeatherNovaAlbumsToolStripMenuItem.Name = "HeatherNovaAlbumsToolStripMenuItem"
        Me.HeatherNovaAlbumsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HeatherNovaAlbumsToolStripMenuItem.Text = "Heather Nova albums"
        '
        'HeatherNovaFunnyCardsToolStripMenuItem
        '
        Me.HeatherNovaFunnyCardsToolStripMenuItem.Name = "HeatherNovaFunnyCardsToolStripMenuItem"
        Me.HeatherNovaFunnyCardsToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.HeatherNovaFunnyCardsToolStripMenuItem.Text = "Heather Nova funny cards"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem1.Text = "Heather Nova New Year cards"
        '
        'TwitterToolStripMenuItem
        '
        Me.TwitterToolStripMenuItem.Name = "TwitterToolStripMenuItem"
        Me.TwitterToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.TwitterToolStripMenuItem.Text = "&Twitter"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClustycomToolStripMenuItem, Me.DogpilecomToolStripMenuItem, Me.DuckduckgocomToolStripMenuItem, Me.GooglecomToolStripMenuItem1, Me.YahoocomToolStripMenuItem1, Me.BingcomToolStripMenuItem1})
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ClustycomToolStripMenuItem
        '
        Me.ClustycomToolStripMenuItem.Name = "ClustycomToolStripMenuItem"
        Me.ClustycomToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ClustycomToolStripMenuItem.Text = "Clusty.com"
        '
        'DogpilecomToolStripMenuItem
        '
        Me.DogpilecomToolStripMenuItem.Name = "DogpilecomToolStripMenuItem"
        Me.DogpilecomToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DogpilecomToolStripMenuItem.Text = "Dogpile.com"
        '
        'DuckduckgocomToolStripMenuItem
        '
        Me.DuckduckgocomToolStripMenuItem.Name = "DuckduckgocomToolStripMenuItem"
        Me.DuckduckgocomToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DuckduckgocomToolStripMenuItem.Text = "Duckduckgo.com"
        '
        'GooglecomToolStripMenuItem1
        '
        Me.GooglecomToolStripMenuItem1.Name = "GooglecomToolStripMenuItem1"
        Me.GooglecomToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.GooglecomToolStripMenuItem1.Text = "Google.com"
        '
        'YahoocomToolStripMenuItem1
        '
        Me.YahoocomToolStripMenuItem1.Name = "YahoocomToolStripMenuItem1"
        Me.YahoocomToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.YahoocomToolStripMenuItem1.Text = "Yahoo.com"
        '
        'BingcomToolStripMenuItem1
        '
        Me.BingcomToolStripMenuItem1.Name = "BingcomToolStripMenuItem1"
        Me.BingcomToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.BingcomToolStripMenuItem1.Text = "Bing.com"
        '
        'GuitartabsToolStripMenuItem
        '
        Me.GuitartabsToolStripMenuItem.Name = "GuitartabsToolStripMenuItem"
        Me.GuitartabsToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.GuitartabsToolStripMenuItem.Text = "Guitartabs"
        '
        'ToolsToolStripMenuItem1
        '
        Me.ToolsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterURLToolStripMenuItem1, Me.ViewURLHistoryToolStripMenuItem1, Me.ClearURLHistoryToolStripMenuItem1, Me.EditURLHistoryToolStripMenuItem1, Me.ScreenToolStripMenuItem, Me.MSIEToolStripMenuItem, Me.EmailToolStripMenuItem, Me.EssayHelperToolStripMenuItem, Me.DisableCompatibleModeToolStripMenuItem, Me.EnableCompatibleModeToolStripMenuItem, Me.ClearURLToolStripMenuItem})
        Me.ToolsToolStripMenuItem1.Name = "ToolsToolStripMenuItem1"
        Me.ToolsToolStripMenuItem1.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem1.Text = "Tools"
        '
        'EnterURLToolStripMenuItem1
        '
        Me.EnterURLToolStripMenuItem1.Name = "EnterURLToolStripMenuItem1"
        Me.EnterURLToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.EnterURLToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.EnterURLToolStripMenuItem1.Text = "Enter URL"
        '
        'ViewURLHistoryToolStripMenuItem1
        '
        Me.ViewURLHistoryToolStripMenuItem1.Name = "ViewURLHistoryToolStripMenuItem1"
        Me.ViewURLHistoryToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ViewURLHistoryToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.ViewURLHistoryToolStripMenuItem1.Text = "View URL history"
        '
        'ClearURLHistoryToolStripMenuItem1
        '
        Me.ClearURLHistoryToolStripMenuItem1.Name = "ClearURLHistoryToolStripMenuItem1"
        Me.ClearURLHistoryToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ClearURLHistoryToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.ClearURLHistoryToolStripMenuItem1.Text = "Clear URL history"
        '
        'EditURLHistoryToolStripMenuItem1
        '
        Me.EditURLHistoryToolStripMenuItem1.Name = "EditURLHistoryToolStripMenuItem1"
        Me.EditURLHistoryToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.EditURLHistoryToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.EditURLHistoryToolStripMenuItem1.Text = "Edit URL history"
        '
        'ScreenToolStripMenuItem
        '
        Me.ScreenToolStripMenuItem.Name = "ScreenToolStripMenuItem"
        Me.ScreenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ScreenToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ScreenToolStripMenuItem.Text = "Screen capture"
        '
        'MSIEToolStripMenuItem
        '
        Me.MSIEToolStripMenuItem.Name = "MSIEToolStripMenuItem"
        Me.MSIEToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MSIEToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.MSIEToolStripMenuItem.Text = "Offline"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EmailToolStripMenuItem.Text = "Send an email about this site"
        '
        'EssayHelperToolStripMenuItem
        '
        Me.EssayHelperToolStripMenuItem.Name = "EssayHelperToolStripMenuItem"
        Me.EssayHelperToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.EssayHelperToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EssayHelperToolStripMenuItem.Text = "Create an essay "
        '
        'DisableCompatibleModeToolStripMenuItem
        '
        Me.DisableCompatibleModeToolStripMenuItem.Name = "DisableCompatibleModeToolStripMenuItem"
        Me.DisableCompatibleModeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.DisableCompatibleModeToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.DisableCompatibleModeToolStripMenuItem.Text = "Disable Compatible Mode"
        '
        'EnableCompatibleModeToolStripMenuItem
        '
        Me.EnableCompatibleModeToolStripMenuItem.Name = "EnableCompatibleModeToolStripMenuItem"
        Me.EnableCompatibleModeToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.EnableCompatibleModeToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EnableCompatibleModeToolStripMenuItem.Text = "Enable Compatible Mode"
        '
        'AboutToolStripMenuItem2
        '
        Me.AboutToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem3, Me.HelpToolStripMenuItem1})
        Me.AboutToolStripMenuItem2.Name = "AboutToolStripMenuItem2"
        Me.AboutToolStripMenuItem2.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AboutToolStripMenuItem2.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem2.Text = "About"
        '
        'AboutToolStripMenuItem3
        '
        Me.AboutToolStripMenuItem3.Name = "AboutToolStripMenuItem3"
        Me.AboutToolStripMenuItem3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem3.Size = New System.Drawing.Size(149, 22)
        Me.AboutToolStripMenuItem3.Text = "About"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'UrlToolStripMenuItem1
        '
        Me.UrlToolStripMenuItem1.Name = "UrlToolStripMenuItem1"
        Me.UrlToolStripMenuItem1.Size = New System.Drawing.Size(34, 20)
        Me.UrlToolStripMenuItem1.Text = "Url"
        '
        'MySpaceToolStripMenuItem
        '
        Me.MySpaceToolStripMenuItem.Name = "MySpaceToolStripMenuItem"
        Me.MySpaceToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.MySpaceToolStripMenuItem.Text = "Ofline"
        '
        'HeatherNovaUSToolStripMenuItem
        '
        Me.HeatherNovaUSToolStripMenuItem.Name = "HeatherNovaUSToolStripMenuItem"
        Me.HeatherNovaUSToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.HeatherNovaUSToolStripMenuItem.Text = "&HeatherNova.COM"
        '
        'HeatherNovaCOMToolStripMenuItem
        '
        Me.HeatherNovaCOMToolStripMenuItem.Name = "HeatherNovaCOMToolStripMenuItem"
        Me.HeatherNovaCOMToolStripMenuItem.Size = New System.Drawing.Size(106, 20)
        Me.HeatherNovaCOMToolStripMenuItem.Text = "Fan&Portal.example"
        '
        'HeatherNovaOnWikiPediaToolStripMenuItem
        '
        Me.HeatherNovaOnWikiPediaToolStripMenuItem.Name = "HeatherNovaOnWikiPediaToolStripMenuItem"
        Me.HeatherNovaOnWikiPediaToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.HeatherNovaOnWikiPediaToolStripMenuItem.Text = "&WikiPedia"
        '
        'HeatherNovaOnYoutubeToolStripMenuItem
        '
        Me.HeatherNovaOnYoutubeToolStripMenuItem.Name = "HeatherNovaOnYoutubeToolStripMenuItem"
        Me.HeatherNovaOnYoutubeToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.HeatherNovaOnYoutubeToolStripMenuItem.Text = "&Youtube"
        '
        'HeatherNovaPostcardsToolStripMenuItem
        '
        Me.HeatherNovaPostcardsToolStripMenuItem.Name = "HeatherNovaPostcardsToolStripMenuItem"
        Me.HeatherNovaPostcardsToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.HeatherNovaPostcardsToolStripMenuItem.Text = "&Postcards"
        '
        'HeatherNovaOnTwitterToolStripMenuItem
        '
        Me.HeatherNovaOnTwitterToolStripMenuItem.Name = "HeatherNovaOnTwitterToolStripMenuItem"
        Me.HeatherNovaOnTwitterToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.HeatherNovaOnTwitterToolStripMenuItem.Text = "&Twitter"
        '
        'HeatherNovaSearchEnginesToolStripMenuItem
        '
        Me.HeatherNovaSearchEnginesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnClustyToolStripMenuItem, Me.DogToolStripMenuItem, Me.DuckduckToolStripMenuItem, Me.GooglecomToolStripMenuItem, Me.YahoocomToolStripMenuItem, Me.BingcomToolStripMenuItem})
        Me.HeatherNovaSearchEnginesToolStripMenuItem.Name = "HeatherNovaSearchEnginesToolStripMenuItem"
        Me.HeatherNovaSearchEnginesToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.HeatherNovaSearchEnginesToolStripMenuItem.Text = "&Search"
        '
        'OnClustyToolStripMenuItem
        '
        Me.OnClustyToolStripMenuItem.Name = "OnClustyToolStripMenuItem"
        Me.OnClustyToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.OnClustyToolStripMenuItem.Text = "Clusty.com"
        '
        'DogToolStripMenuItem
        '
        Me.DogToolStripMenuItem.Name = "DogToolStripMenuItem"
        Me.DogToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DogToolStripMenuItem.Text = "Dogpile.com"
        '
        'DuckduckToolStripMenuItem
        '
        Me.DuckduckToolStripMenuItem.Name = "DuckduckToolStripMenuItem"
        Me.DuckduckToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DuckduckToolStripMenuItem.Text = "Duckduckgo.com"
        '
        'GooglecomToolStripMenuItem
        '
        Me.GooglecomToolStripMenuItem.Name = "GooglecomToolStripMenuItem"
        Me.GooglecomToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.GooglecomToolStripMenuItem.Text = "Google.com"
        '
        'YahoocomToolStripMenuItem
        '
        Me.YahoocomToolStripMenuItem.Name = "YahoocomToolStripMenuItem"
        Me.YahoocomToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.YahoocomToolStripMenuItem.Text = "Yahoo.com"
        '
        'BingcomToolStripMenuItem
        '
        Me.BingcomToolStripMenuItem.Name = "BingcomToolStripMenuItem"
        Me.BingcomToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.BingcomToolStripMenuItem.Text = "Bing.com"
        '
        'HeatherNovaGuitartabsToolStripMenuItem
        '
        Me.HeatherNovaGuitartabsToolStripMenuItem.Name = "HeatherNovaGuitartabsToolStripMenuItem"
        Me.HeatherNovaGuitartabsToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.HeatherNovaGuitartabsToolStripMenuItem.Text = "&Guitartabs"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterURLToolStripMenuItem, Me.ViewURLHistoryToolStripMenuItem, Me.ClearURLHistoryToolStripMenuItem, Me.EditURLHistoryToolStripMenuItem, Me.ScreenCaptureToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'EnterURLToolStripMenuItem
        '
        Me.EnterURLToolStripMenuItem.Name = "EnterURLToolStripMenuItem"
        Me.EnterURLToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.EnterURLToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.EnterURLToolStripMenuItem.Text = "Enter URL"
        '
        'ViewURLHistoryToolStripMenuItem
        '
        Me.ViewURLHistoryToolStripMenuItem.Name = "ViewURLHistoryToolStripMenuItem"
        Me.ViewURLHistoryToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ViewURLHistoryToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ViewURLHistoryToolStripMenuItem.Text = "View URL history"
        '
        'ClearURLHistoryToolStripMenuItem
        '
        Me.ClearURLHistoryToolStripMenuItem.Name = "ClearURLHistoryToolStripMenuItem"
        Me.ClearURLHistoryToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ClearURLHistoryToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ClearURLHistoryToolStripMenuItem.Text = "Clear URL history"
        '
        'EditURLHistoryToolStripMenuItem
        '
        Me.EditURLHistoryToolStripMenuItem.Name = "EditURLHistoryToolStripMenuItem"
        Me.EditURLHistoryToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.EditURLHistoryToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.EditURLHistoryToolStripMenuItem.Text = "Edit URL history"
        '
        'ScreenCaptureToolStripMenuItem
        '
        Me.ScreenCaptureToolStripMenuItem.Name = "ScreenCaptureToolStripMenuItem"
        Me.ScreenCaptureToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ScreenCaptureToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.ScreenCaptureToolStripMenuItem.Text = "Screen capture"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem1, Me.HelpToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.AboutToolStripMenuItem1.Text = "&About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'UrlToolStripMenuItem
        '
        Me.UrlToolStripMenuItem.Name = "UrlToolStripMenuItem"
        Me.UrlToolStripMenuItem.Size = New System.Drawing.Size(34, 20)
        Me.UrlToolStripMenuItem.Text = "Url"
        '
        'url_histrory
        '
        Me.url_histrory.BackColor = System.Drawing.Color.GhostWhite
        Me.url_histrory.FormattingEnabled = True
        Me.url_histrory.Location = New System.Drawing.Point(129, 59)
        Me.url_histrory.Name = "url_histrory"
        Me.url_histrory.Size = New System.Drawing.Size(623, 394)
        Me.url_histrory.TabIndex = 2
        Me.url_histrory.Visible = False
        '
        'WebBrowser2
        '
        Me.WebBrowser2.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.Location = New System.Drawing.Point(0, 24)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.ScriptErrorsSuppressed = True
        Me.WebBrowser2.Size = New System.Drawing.Size(1218, 441)
        Me.WebBrowser2.TabIndex = 0
        Me.WebBrowser2.Url = New System.Uri("http://user.fanportal.example/users.html", System.UriKind.Absolute)
        Me.WebBrowser2.WebBrowserShortcutsEnabled = False
        '
        'SaveCapture
        '
        Me.SaveCapture.Location = New System.Drawing.Point(1160, 3)
        Me.SaveCapture.Name = "SaveCapture"
        Me.SaveCapture.Size = New System.Drawing.Size(75, 20)
        Me.SaveCapture.TabIndex = 4
        Me.SaveCapture.Text = "save"
        Me.SaveCapture.UseVisualStyleBackColor = True
        Me.SaveCapture.Visible = False
        '
        'txtCapture
        '
        Me.txtCapture.Location = New System.Drawing.Point(934, 4)
        Me.txtCapture.Name = "txtCapture"
        Me.txtCapture.Size = New System.Drawing.Size(272, 20)
        Me.txtCapture.TabIndex = 3
        Me.txtCapture.Visible = False
        Me.txtCapture.WordWrap = False
        '
        'ClearURLToolStripMenuItem
        '
        Me.ClearURLToolStripMenuItem.Name = "ClearURLToolStripMenuItem"
        Me.ClearURLToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ClearURLToolStripMenuItem.Text = "Clear URL"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(1218, 465)
        Me.Controls.Add(Me.SaveCapture)
        Me.Controls.Add(Me.txtCapture)
        Me.Controls.Add(Me.url_histrory)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Heather Nova WebBrowser"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HeatherNovaUSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaCOMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaOnWikiPediaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaOnYoutubeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaPostcardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaOnTwitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaSearchEnginesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnClustyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuckduckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaGuitartabsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterURLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewURLHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents url_histrory As System.Windows.Forms.ListBox
    Friend WithEvents ClearURLHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GooglecomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YahoocomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BingcomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UrlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditURLHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScreenCaptureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents HeatherNovaCOMToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaUSToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WikipediaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YoutubeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PostcardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TwitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClustycomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DogpilecomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuckduckgocomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GooglecomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YahoocomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BingcomToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GuitartabsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterURLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewURLHistoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearURLHistoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditURLHistoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UrlToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaCardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaArtworkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaAlbumsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HeatherNovaFunnyCardsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MySpaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCapture As System.Windows.Forms.Button
    Friend WithEvents txtCapture As System.Windows.Forms.TextBox
    Friend WithEvents MSIEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NovaForumsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EssayHelperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableCompatibleModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableCompatibleModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearURLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
