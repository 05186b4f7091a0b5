Public Class ReaderTests
    Inherits Program

    <Fact>
    Public Sub StartArgument_OpensThatPageInTheBrowserPane()
        ' The checks that follow Open rely on the navigation having finished by the time Show
        ' returns.
        Dim reader As frmReader = Open("http://portal.vendor.example/AE/news/")
        Assert.Equal("http://portal.vendor.example/AE/news/", reader.brw.LocationURL)
        Assert.True(reader.brw.Visible)
        Assert.False(reader.lblDisplay.Visible)
        ' The window title ends in " - Ayurveda Explorer", as in every other title check below.
        Assert.Equal("AE News - Ayurveda Explorer", reader.Text)
        Assert.Equal("Document transfer complete.", reader.sbStatus.Text)
    End Sub

    <Fact>
    Public Sub OpenLink_ShowsThePortalHome()
        Dim reader As frmReader = Open()
        Assert.False(reader.brw.Visible)
        ' Event args with no link are enough: the test expects the portal home whichever link was
        ' clicked.
        Raise(reader.lblDisplay, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
        Assert.True(reader.brw.Visible)
        Assert.False(reader.lblDisplay.Visible)
        Assert.Equal("http://portal.vendor.example/AE/", reader.brw.LocationURL)
    End Sub

    <Fact>
    Public Sub LeftToolbar_SearchEmailNews_OpenTheSavedSites_ElseThePortals()
        Dim reader As frmReader = Open()
        ' With no saved-site files, because the base constructor deletes them, each left button
        ' falls back to its portal section.
        Click(reader.tlbLeftSearch)
        Assert.Equal("http://portal.vendor.example/AE/search/", reader.brw.LocationURL)
        Click(reader.tlbLeftEmail)
        Assert.Equal("http://portal.vendor.example/AE/email/", reader.brw.LocationURL)
        Click(reader.tlbLeftNews)
        Assert.Equal("http://portal.vendor.example/AE/news/", reader.brw.LocationURL)

        ' These files are written after the form has loaded, yet they still change the targets, so
        ' the buttons must read the saved sites on each click.
        File.WriteAllText(SavedSearch, "http://www.vendor.example/links/")
        File.WriteAllText(SavedEmail, "http://shop.vendor.example/")
        File.WriteAllText(SavedNews, "http://products.vendor.example/")
        Click(reader.tlbLeftSearch)
        Assert.Equal("http://www.vendor.example/links/", reader.brw.LocationURL)
        Click(reader.tlbLeftEmail)
        Assert.Equal("http://shop.vendor.example/", reader.brw.LocationURL)
        Click(reader.tlbLeftNews)
        Assert.Equal("http://products.vendor.example/", reader.brw.LocationURL)
    End Sub

    <Fact>
    Public Sub LeftToolbar_BackAndForward_MoveThroughTheHistory()
        Dim reader As frmReader = Open("http://www.vendor.example/")
        ' Navigating directly builds a two-entry history, www then shop, for Back and Forward to
        ' move through.
        reader.brw.Navigate("http://shop.vendor.example/")
        Click(reader.tlbLeftBack)
        Assert.Equal("http://www.vendor.example/", reader.brw.LocationURL)
        Assert.True(reader.tlbLeftBack.Pushed)
        Click(reader.tlbLeftFoward)
        Assert.Equal("http://shop.vendor.example/", reader.brw.LocationURL)
    End Sub

    <Fact>
    Public Sub MissingPage_OpensTheErrorPage_ForTheContentServer()
        Dim reader As frmReader = Open("http://portal.vendor.example/AE/missing.html")
        Assert.Equal("http://ae.reader-host.example/AE/error/404.html?nav=ae", reader.brw.LocationURL)
        Assert.Equal("404 Page Not Found - Ayurveda Explorer", reader.Text)
        Assert.Equal("Document transfer complete.", reader.sbStatus.Text)
        ' The log line gives the handler name, the status code and the address that failed.
        Assert.Contains("Main_Browser_Navigate_Error 404 http://portal.vendor.example/AE/missing.html", File.ReadAllText("C:\MAP IT\AE\cfg\log.mapae"))
    End Sub

    <Fact>
    Public Sub StatusAndProgress_ItemCountsAndHoveredLinks_TheBarHidesOnceDone()
        Dim reader As frmReader = Open("http://shop.vendor.example/")
        Fire(reader, "brw_StatusTextChange", New AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent("(3 items remaining) Downloading picture x.gif"))
        Assert.Equal("Downloading item 3 -   x.gif", reader.sbStatus.Text)
        Fire(reader, "brw_StatusTextChange", New AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent("http://shop.vendor.example/items.html"))
        Assert.Equal("http://shop.vendor.example/items.html", reader.sbStatus.Text)
        ' A progress of 50 of 100 shows the bar; a progress of -1, which the control sends once a
        ' download is done, hides it.
        Fire(reader, "brw_ProgressChange", New AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent(50, 100))
        Assert.True(reader.pgrStatus.Visible)
        Fire(reader, "brw_ProgressChange", New AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent(-1, 100))
        Assert.False(reader.pgrStatus.Visible)
    End Sub

    <Fact>
    Public Sub BadUrl_GivesThePortalForErrorPages_CutsTheHeader_KeepsOthers()
        ' The form is built but never shown, which is enough for badURL.
        Dim reader As New frmReader
        ' Error pages and the local no_display page map to the portal home, a trailing ?nav=ae is
        ' cut off, and any other address comes back as given.
        Assert.Equal("http://portal.vendor.example/AE/", reader.badURL("http://portal.vendor.example/AE/error/404.html"))
        Assert.Equal("http://portal.vendor.example/AE/", reader.badURL("C:\MAP IT\AE\cfg\no_display.html"))
        Assert.Equal("http://ae.reader-host.example/AE/", reader.badURL("http://ae.reader-host.example/AE/?nav=ae"))
        Assert.Equal("http://shop.vendor.example/", reader.badURL("http://shop.vendor.example/"))
    End Sub

    <Fact>
    Public Sub Cookies_AListedSiteIsFlagged_AnUnlistedOneIsLeftAlone()
        File.WriteAllText(Path.Combine(Cookies, "user@plain.example[1].txt"), "id")
        File.WriteAllText(Path.Combine(Cookies, "user@tracker.example[1].txt"), "id")
        ' A clean cookie is the last one checked, whatever order the folder lists them in.
        Dim clean As Integer = 1
        ' Plain cookies [2], [3] and so on are added until a plain file sorts last, and clean
        ' counts them; with two plain files written, the tree expects 3 nodes, the plain ones plus
        ' the tracker.
        Do Until Directory.GetFiles(Cookies).Last.Contains("@plain")
            clean += 1
            File.WriteAllText(Path.Combine(Cookies, "user@plain.example[" & clean & "].txt"), "id")
        Loop
        Dim reader As frmReader = Open()
        Assert.Equal(clean + 1, reader.tvCookies.Nodes(0).Nodes.Count)
        ' Field reads the private ntiAction, which must hold this exact value once a flagged
        ' cookie is found.
        Assert.Equal("remaove_all", Field(reader, "ntiAction"))
        Assert.True(reader.ntiCookie.Visible)
        Assert.Equal("Tracking Cookies Detected, Click here to Remove", reader.ntiCookie.BalloonTipTitle)
        ' The balloon lists each flagged cookie by its file name without .txt, each followed by
        ' two carriage returns.
        Assert.Equal("user@tracker.example[1]" & vbCr & vbCr, reader.ntiCookie.BalloonTipText)
        ' SpywareCookie takes the full path and the bare file name, and gives False for a site
        ' that is not in the definitions.
        Assert.False(reader.mySpy.SpywareCookie(Path.Combine(Cookies, "user@plain.example[1].txt"), "user@plain.example[1].txt"))
        Assert.True(reader.mySpy.GetCookieDefinitions())
    End Sub

    <Fact>
    Public Sub Cookies_WithoutTheDefinitions_AreListed_NoneFlagged()
        File.WriteAllText(Path.Combine(Cookies, "user@tracker.example[1].txt"), "id")
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://localhost:1/")
        Dim reader As frmReader
        Try
            reader = Open()
            Assert.False(reader.mySpy.GetCookieDefinitions())
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        ' Without definitions the cookie is still listed, but nothing is flagged, so the cookie
        ' tray icon stays hidden.
        Assert.Equal(1, reader.tvCookies.Nodes(0).Nodes.Count)
        Assert.False(reader.ntiCookie.Visible)
    End Sub

    <Fact>
    Public Sub CookieTray_RemovesOnlyTheFlaggedCookies_AndClearsThem()
        File.WriteAllText(Path.Combine(Cookies, "user@ads.example[1].txt"), "id")
        File.WriteAllText(Path.Combine(Cookies, "user@plain.example[1].txt"), "id")
        Dim reader As frmReader = Open()
        ' The click must delete only the flagged ads cookie, empty BadCookies, hide the icon and
        ' rebuild the tree down to the one cookie left.
        Raise(reader.ntiCookie, "OnClick", EventArgs.Empty)
        Assert.False(File.Exists(Path.Combine(Cookies, "user@ads.example[1].txt")))
        Assert.True(File.Exists(Path.Combine(Cookies, "user@plain.example[1].txt")))
        ' Joining the strings lets both an empty array and an array of empty strings pass.
        Assert.Equal("", String.Join("", CType(reader.mySpy.BadCookies, String())))
        Assert.False(reader.ntiCookie.Visible)
        Assert.Equal(1, reader.tvCookies.Nodes(0).Nodes.Count)
    End Sub

    <Fact>
    Public Sub TopToolbar_EachButtonOpensItsSite_AndShowsPushed()
        Dim reader As frmReader = Open()
        For i As Integer = 0 To 8
            Click(reader.tlbTop.Buttons(i))
            Assert.True(reader.tlbTop.Buttons(i).Pushed, reader.brw.LocationURL)
            Assert.DoesNotContain("/AE/error/", reader.brw.LocationURL)
        Next
        ' The Contact Sales context item is checked by the title of the page it loads.
        Raise(reader.ctxContactSales, "OnClick", EventArgs.Empty)
        Assert.Equal("Sales - Ayurveda Explorer", reader.Text)
    End Sub

    <Fact>
    Public Sub FavouritesPane_ShowHide_Add_AndTheCookiesTab()
        Dim reader As frmReader = Open("http://shop.vendor.example/")
        ' Show/Hide toggles the left panel between width 0 and width 160.
        reader.mnuFavouritesShowHide.PerformClick()
        Assert.Equal(0, reader.PanelLeft.Width)
        reader.mnuFavouritesShowHide.PerformClick()
        Assert.Equal(160, reader.PanelLeft.Width)

        reader.mnuFavouritesAdd.PerformClick()
        Assert.Equal("[InternetShortcut]" & vbCrLf & "URL=http://shop.vendor.example/" & vbCrLf, File.ReadAllText(Path.Combine(Favorites, "Web Shop.url")))
        ' The favourites tree is refreshed at once: the new shortcut is the first child of the
        ' root node.
        Dim favourite As TreeNode = reader.tvFavorites.Nodes(0).Nodes(0)
        Assert.Equal("Web Shop", favourite.Text)
        reader.tvFavorites.SelectedNode = favourite
        ' Navigating away first shows that the double-click really reopens the saved address.
        reader.brw.Navigate("http://www.vendor.example/")
        Raise(reader.tvFavorites, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("http://shop.vendor.example/", reader.brw.LocationURL)

        ' A shortcut with a section before its URL line, and a secure address.
        File.WriteAllText(Path.Combine(Favorites, "Secure.url"), "[{000214A0-0000-0000-C000-000000000046}]" & vbCrLf & "Prop3=19,2" & vbCrLf & "[InternetShortcut]" & vbCrLf & "URL=https://shop.vendor.example/" & vbCrLf)
        ' Secure.url was written after the tree was filled; clicking the sidebar tabs must reload
        ' the tree, or the lookup below finds no "Secure" node.
        Raise(reader.tabSidebar, "OnClick", EventArgs.Empty)
        Dim opened As String = Nothing
        ' Only the first BeforeNavigate2 address is kept, so any later navigation cannot hide what
        ' the double-click asked for.
        AddHandler reader.brw.BeforeNavigate2, Sub(sender, e) If opened Is Nothing Then opened = e.uRL
        reader.tvFavorites.SelectedNode = reader.tvFavorites.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(node) node.Text = "Secure")
        Raise(reader.tvFavorites, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("https://shop.vendor.example/", opened)

        reader.mnuFavouritesCookies.PerformClick()
        Assert.Same(reader.tabCookies, reader.tabSidebar.SelectedTab)
    End Sub

    <Fact>
    Public Sub SettingsMenuItems_HandTheSavedSitesToTheLeftToolbar()
        Dim reader As frmReader = Open()
        ' WithDialog fills in and accepts each modal settings dialog from the Idle handler once it
        ' is visible, which lets PerformClick return.
        WithDialog(Of frmIset)(Sub(dialog)
                                   dialog.txtSearch.Text = "http://www.vendor.example/links/"
                                   dialog.btnOK.PerformClick()
                               End Sub, AddressOf reader.mnuToolsInternetSet.PerformClick)
        WithDialog(Of frmMset)(Sub(dialog)
                                   dialog.txtMail.Text = "http://shop.vendor.example/"
                                   dialog.btnOK.PerformClick()
                               End Sub, AddressOf reader.mnuToolsMailSet.PerformClick)
        ' The left toolbar then uses the sites that the dialogs saved, without the reader being
        ' reopened.
        Click(reader.tlbLeftSearch)
        Assert.Equal("http://www.vendor.example/links/", reader.brw.LocationURL)
        Click(reader.tlbLeftEmail)
        Assert.Equal("http://shop.vendor.example/", reader.brw.LocationURL)
    End Sub

    <Fact>
    Public Sub NewWindow_OpensASecondReader_AndTheTrayIconBringsTheWindowBack()
        Dim reader As frmReader = Open()
        ' New Window must add a second frmReader to the open forms.
        reader.mnuFileNew.PerformClick()
        Assert.Equal(2, Application.OpenForms.OfType(Of frmReader).Count)
        reader.Hide()
        ' After Hide, a click on the main tray icon nti must show the window again.
        Raise(reader.nti, "OnClick", EventArgs.Empty)
        Assert.True(reader.Visible)
    End Sub

    <Fact>
    Public Sub ToolsAndHelp_OpenTheirPages_AndInternetOptions()
        Dim reader As frmReader = Open()
        reader.mnuToolsUpdate.PerformClick()
        ' The update page's address carries ?nav=ae; the plugin page's address does not.
        Assert.Equal("http://portal.vendor.example/AE/update/?nav=ae", reader.brw.LocationURL)
        reader.mnuToolsPluginsThis.PerformClick()
        Assert.Equal("http://portal.vendor.example/AE/plugins/", reader.brw.LocationURL)
        reader.mnuHelpIndex.PerformClick()
        Assert.Equal("AE Help - Ayurveda Explorer", reader.Text)
        reader.mnuToolsInternetOptions.PerformClick()
        ' Internet Options is only found by the title of the window it opens.
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) f.Text = "Internet Options")
    End Sub

    <Fact>
    Public Sub BannerLink_OpensInTheMainPane_AndTheBannerStaysOnItsPage()
        Dim reader As frmReader = Open()
        ' A navigation started in the banner must land in brw, while brwBanner stays on the banner
        ' page.
        reader.brwBanner.Navigate("http://shop.vendor.example/")
        Assert.Equal("http://shop.vendor.example/", reader.brw.LocationURL)
        Assert.Equal("http://ae.reader-host.example/AE/cfg/banner/", reader.brwBanner.LocationURL)
    End Sub

    <Fact>
    Public Sub SourcePanel_OpensTheSourceOfThePageShown()
        Dim reader As frmReader = Open("http://shop.vendor.example/")
        ' A click on the sbVS panel of the status bar sts must open a window titled "Source of"
        ' followed by the address shown.
        Raise(reader.sts, "OnPanelClick", New StatusBarPanelClickEventArgs(reader.sbVS, MouseButtons.Left, 1, 0, 0))
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) f.Text = "Source of http://shop.vendor.example/")
    End Sub

End Class
