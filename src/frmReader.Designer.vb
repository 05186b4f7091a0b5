Imports System
Imports System.Threading
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.IO
Imports AxSHDocVw
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class frmReader
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReader))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenURL = New System.Windows.Forms.MenuItem
        Me.mnuFileOpenLocal = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuWindow = New System.Windows.Forms.MenuItem
        Me.mnuWindowNew = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuWindowMax = New System.Windows.Forms.MenuItem
        Me.mnuWindowMin = New System.Windows.Forms.MenuItem
        Me.mnuWindowRestore = New System.Windows.Forms.MenuItem
        Me.mnuFavourites = New System.Windows.Forms.MenuItem
        Me.mnuFavouritesShowHide = New System.Windows.Forms.MenuItem
        Me.mnuFavouritesAdd = New System.Windows.Forms.MenuItem
        Me.mnuFavouritesOrganize = New System.Windows.Forms.MenuItem
        Me.mnuFavouritesCookies = New System.Windows.Forms.MenuItem
        Me.mnuTools = New System.Windows.Forms.MenuItem
        Me.mnuToolsPlugins = New System.Windows.Forms.MenuItem
        Me.mnuToolsPluginsThis = New System.Windows.Forms.MenuItem
        Me.mnuToolsPluginsNew = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuToolsUpdate = New System.Windows.Forms.MenuItem
        Me.mnuToolsInternetSet = New System.Windows.Forms.MenuItem
        Me.mnuToolsMailSet = New System.Windows.Forms.MenuItem
        Me.mnuToolsInternetOptions = New System.Windows.Forms.MenuItem
        Me.mnuToolsClearCookies = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpIndex = New System.Windows.Forms.MenuItem
        Me.mnuHelpTipOfDay = New System.Windows.Forms.MenuItem
        Me.mnuHelpSendFeedback = New System.Windows.Forms.MenuItem
        Me.mnuHelpContactTALLANIX = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.ctxForm = New System.Windows.Forms.ContextMenu
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.brw = New AxSHDocVw.AxWebBrowser
        Me.tlbTop = New System.Windows.Forms.ToolBar
        Me.tlbTopHome = New System.Windows.Forms.ToolBarButton
        Me.tlbTopAE = New System.Windows.Forms.ToolBarButton
        Me.tlbTopShop = New System.Windows.Forms.ToolBarButton
        Me.tlbTopProducts = New System.Windows.Forms.ToolBarButton
        Me.tlbTopProductCatalogue = New System.Windows.Forms.ToolBarButton
        Me.tlbTopLinks = New System.Windows.Forms.ToolBarButton
        Me.tlbTopContact = New System.Windows.Forms.ToolBarButton
        Me.ctxContact = New System.Windows.Forms.ContextMenu
        Me.ctxContactGeneral = New System.Windows.Forms.MenuItem
        Me.ctxContactSales = New System.Windows.Forms.MenuItem
        Me.ctxContactTALLANIX = New System.Windows.Forms.MenuItem
        Me.tlbTopGetPlugin = New System.Windows.Forms.ToolBarButton
        Me.tlbTopTALLANIX = New System.Windows.Forms.ToolBarButton
        Me.tlbTopSeperator = New System.Windows.Forms.ToolBarButton
        Me.imlTlbIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.lblDisplay = New System.Windows.Forms.LinkLabel
        Me.brwBanner = New AxSHDocVw.AxWebBrowser
        Me.tmrBanner = New System.Windows.Forms.Timer(Me.components)
        Me.tlbLeft = New System.Windows.Forms.ToolBar
        Me.tlbLeftOpen = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftBack = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftFoward = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftSearch = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftEmail = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftNews = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftUpdate = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftSeperator = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftRefreshStop = New System.Windows.Forms.ToolBarButton
        Me.tlbLeftStop = New System.Windows.Forms.ToolBarButton
        Me.pgrStatus = New System.Windows.Forms.ProgressBar
        Me.imlSmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.sts = New System.Windows.Forms.StatusBar
        Me.sbStatus = New System.Windows.Forms.StatusBarPanel
        Me.sbFind = New System.Windows.Forms.StatusBarPanel
        Me.sbVS = New System.Windows.Forms.StatusBarPanel
        Me.sbSecure = New System.Windows.Forms.StatusBarPanel
        Me.sbPBar = New System.Windows.Forms.StatusBarPanel
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.tabSidebar = New System.Windows.Forms.TabControl
        Me.tabFavorites = New System.Windows.Forms.TabPage
        Me.tvFavorites = New System.Windows.Forms.TreeView
        Me.tabCookies = New System.Windows.Forms.TabPage
        Me.tvCookies = New System.Windows.Forms.TreeView
        Me.tlbFavourites = New System.Windows.Forms.ToolBar
        Me.tlbFavouritesAdd = New System.Windows.Forms.ToolBarButton
        Me.tlbFavouritesOrganize = New System.Windows.Forms.ToolBarButton
        Me.tlbFavouritesSeparator = New System.Windows.Forms.ToolBarButton
        Me.tlbFavouritesClose = New System.Windows.Forms.ToolBarButton
        Me.help = New System.Windows.Forms.HelpProvider
        Me.nti = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ntiCookie = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.brw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brwBanner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbFind, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbVS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbSecure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLeft.SuspendLayout()
        Me.tabSidebar.SuspendLayout()
        Me.tabFavorites.SuspendLayout()
        Me.tabCookies.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuWindow, Me.mnuFavourites, Me.mnuTools, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.MenuItem2, Me.mnuFileOpenURL, Me.mnuFileOpenLocal, Me.MenuItem5, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New Window"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'mnuFileOpenURL
        '
        Me.mnuFileOpenURL.Index = 2
        Me.mnuFileOpenURL.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuFileOpenURL.Text = "&Open URL"
        '
        'mnuFileOpenLocal
        '
        Me.mnuFileOpenLocal.Index = 3
        Me.mnuFileOpenLocal.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftL
        Me.mnuFileOpenLocal.Text = "Open &Local Location"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 5
        Me.mnuFileExit.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuWindow
        '
        Me.mnuWindow.Index = 1
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowNew, Me.MenuItem1, Me.mnuWindowMax, Me.mnuWindowMin, Me.mnuWindowRestore})
        Me.mnuWindow.Text = "&Window"
        '
        'mnuWindowNew
        '
        Me.mnuWindowNew.Index = 0
        Me.mnuWindowNew.Text = "&New Window"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'mnuWindowMax
        '
        Me.mnuWindowMax.Index = 2
        Me.mnuWindowMax.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftM
        Me.mnuWindowMax.Text = "&Maximise"
        '
        'mnuWindowMin
        '
        Me.mnuWindowMin.Index = 3
        Me.mnuWindowMin.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftI
        Me.mnuWindowMin.Text = "M&inimize"
        '
        'mnuWindowRestore
        '
        Me.mnuWindowRestore.Index = 4
        Me.mnuWindowRestore.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftR
        Me.mnuWindowRestore.Text = "&Restore"
        '
        'mnuFavourites
        '
        Me.mnuFavourites.Index = 2
        Me.mnuFavourites.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFavouritesShowHide, Me.mnuFavouritesAdd, Me.mnuFavouritesOrganize, Me.mnuFavouritesCookies})
        Me.mnuFavourites.Text = "&Favourites"
        '
        'mnuFavouritesShowHide
        '
        Me.mnuFavouritesShowHide.Index = 0
        Me.mnuFavouritesShowHide.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF
        Me.mnuFavouritesShowHide.Text = "&Show/Hide Favourites"
        '
        'mnuFavouritesAdd
        '
        Me.mnuFavouritesAdd.Index = 1
        Me.mnuFavouritesAdd.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftA
        Me.mnuFavouritesAdd.Text = "&Add to Favourites"
        '
        'mnuFavouritesOrganize
        '
        Me.mnuFavouritesOrganize.Index = 2
        Me.mnuFavouritesOrganize.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftO
        Me.mnuFavouritesOrganize.Text = "&Organize Favourites"
        '
        'mnuFavouritesCookies
        '
        Me.mnuFavouritesCookies.Index = 3
        Me.mnuFavouritesCookies.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.mnuFavouritesCookies.Text = "View &Cookies"
        '
        'mnuTools
        '
        Me.mnuTools.Index = 3
        Me.mnuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsPlugins, Me.MenuItem11, Me.mnuToolsUpdate, Me.mnuToolsInternetSet, Me.mnuToolsMailSet, Me.mnuToolsInternetOptions, Me.mnuToolsClearCookies})
        Me.mnuTools.Text = "&Tools"
        '
        'mnuToolsPlugins
        '
        Me.mnuToolsPlugins.Index = 0
        Me.mnuToolsPlugins.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToolsPluginsThis, Me.mnuToolsPluginsNew})
        Me.mnuToolsPlugins.Text = "&Plugins"
        '
        'mnuToolsPluginsThis
        '
        Me.mnuToolsPluginsThis.DefaultItem = True
        Me.mnuToolsPluginsThis.Index = 0
        Me.mnuToolsPluginsThis.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP
        Me.mnuToolsPluginsThis.Text = "&Start in this window"
        '
        'mnuToolsPluginsNew
        '
        Me.mnuToolsPluginsNew.Index = 1
        Me.mnuToolsPluginsNew.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftQ
        Me.mnuToolsPluginsNew.Text = "Start in a new window"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 1
        Me.MenuItem11.Text = "-"
        '
        'mnuToolsUpdate
        '
        Me.mnuToolsUpdate.Index = 2
        Me.mnuToolsUpdate.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.mnuToolsUpdate.Text = "&Update"
        '
        'mnuToolsInternetSet
        '
        Me.mnuToolsInternetSet.Index = 3
        Me.mnuToolsInternetSet.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.mnuToolsInternetSet.Text = "&Internet Settings"
        '
        'mnuToolsMailSet
        '
        Me.mnuToolsMailSet.Index = 4
        Me.mnuToolsMailSet.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.mnuToolsMailSet.Text = "&Mail Settings"
        '
        'mnuToolsInternetOptions
        '
        Me.mnuToolsInternetOptions.Index = 5
        Me.mnuToolsInternetOptions.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftW
        Me.mnuToolsInternetOptions.Text = "&Windows Internet Options"
        '
        'mnuToolsClearCookies
        '
        Me.mnuToolsClearCookies.Index = 6
        Me.mnuToolsClearCookies.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftK
        Me.mnuToolsClearCookies.Text = "&Clear all Cookies"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpIndex, Me.mnuHelpTipOfDay, Me.mnuHelpSendFeedback, Me.mnuHelpContactTALLANIX, Me.MenuItem8, Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpIndex
        '
        Me.mnuHelpIndex.Index = 0
        Me.mnuHelpIndex.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpIndex.Text = "&Index"
        '
        'mnuHelpTipOfDay
        '
        Me.mnuHelpTipOfDay.Index = 1
        Me.mnuHelpTipOfDay.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.mnuHelpTipOfDay.Text = "&Tip of the Day"
        '
        'mnuHelpSendFeedback
        '
        Me.mnuHelpSendFeedback.Index = 2
        Me.mnuHelpSendFeedback.Shortcut = System.Windows.Forms.Shortcut.ShiftF1
        Me.mnuHelpSendFeedback.Text = "&Send Feedback"
        '
        'mnuHelpContactTALLANIX
        '
        Me.mnuHelpContactTALLANIX.Index = 3
        Me.mnuHelpContactTALLANIX.Shortcut = System.Windows.Forms.Shortcut.CtrlF1
        Me.mnuHelpContactTALLANIX.Text = "&Contact Contoso Tech"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 4
        Me.MenuItem8.Text = "-"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 5
        Me.mnuHelpAbout.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftA
        Me.mnuHelpAbout.Text = "&About"
        '
        'dlgOpen
        '
        Me.dlgOpen.DefaultExt = "map"
        Me.dlgOpen.Filter = "Norrifen Ayurveda Product Files|*.map|All Files|*.*"
        Me.dlgOpen.InitialDirectory = "C:\Contoso Tech\Product Database\"
        Me.dlgOpen.Title = "Open Product File"
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "Backorder Form"
        '
        'brw
        '
        Me.brw.Enabled = True
        Me.help.SetHelpString(Me.brw, "Main Browser Pane: Diplays the file your wish to view")
        Me.brw.Location = New System.Drawing.Point(40, 64)
        Me.brw.OcxState = CType(resources.GetObject("brw.OcxState"), System.Windows.Forms.AxHost.State)
        Me.help.SetShowHelp(Me.brw, True)
        Me.brw.Size = New System.Drawing.Size(928, 464)
        Me.brw.TabIndex = 0
        Me.brw.Visible = False
        '
        'tlbTop
        '
        Me.tlbTop.AllowDrop = True
        Me.tlbTop.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbTop.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbTopHome, Me.tlbTopAE, Me.tlbTopShop, Me.tlbTopProducts, Me.tlbTopProductCatalogue, Me.tlbTopLinks, Me.tlbTopContact, Me.tlbTopGetPlugin, Me.tlbTopTALLANIX, Me.tlbTopSeperator})
        Me.tlbTop.ContextMenu = Me.ctxForm
        Me.tlbTop.DropDownArrows = True
        Me.help.SetHelpString(Me.tlbTop, "Top Toolbar: Displays optionsfor avigating to Contoso Tech web pages")
        Me.tlbTop.ImageList = Me.imlTlbIcons
        Me.tlbTop.Location = New System.Drawing.Point(0, 0)
        Me.tlbTop.Name = "tlbTop"
        Me.help.SetShowHelp(Me.tlbTop, True)
        Me.tlbTop.ShowToolTips = True
        Me.tlbTop.Size = New System.Drawing.Size(976, 58)
        Me.tlbTop.TabIndex = 1
        '
        'tlbTopHome
        '
        Me.tlbTopHome.ImageIndex = 0
        Me.tlbTopHome.Text = "Home"
        Me.tlbTopHome.ToolTipText = "Norrifen Ayurveda Products Home Page"
        '
        'tlbTopAE
        '
        Me.tlbTopAE.ImageIndex = 0
        Me.tlbTopAE.Text = "AE"
        Me.tlbTopAE.ToolTipText = "Ayurveda Explorer Home Page"
        '
        'tlbTopShop
        '
        Me.tlbTopShop.ImageIndex = 0
        Me.tlbTopShop.Text = "Web Shop"
        Me.tlbTopShop.ToolTipText = "Norrifen Ayurveda Products Web Shop"
        '
        'tlbTopProducts
        '
        Me.tlbTopProducts.ImageIndex = 0
        Me.tlbTopProducts.Text = "Products"
        Me.tlbTopProducts.ToolTipText = "Norrifen Ayurveda Product Database"
        '
        'tlbTopProductCatalogue
        '
        Me.tlbTopProductCatalogue.ImageIndex = 0
        Me.tlbTopProductCatalogue.Text = "Catalogue"
        Me.tlbTopProductCatalogue.ToolTipText = "Norrifen Ayurveda Product Catalogue"
        '
        'tlbTopLinks
        '
        Me.tlbTopLinks.ImageIndex = 0
        Me.tlbTopLinks.Text = "Links"
        Me.tlbTopLinks.ToolTipText = "Norrifen Ayurveda Links Page"
        '
        'tlbTopContact
        '
        Me.tlbTopContact.DropDownMenu = Me.ctxContact
        Me.tlbTopContact.ImageIndex = 0
        Me.tlbTopContact.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.tlbTopContact.Text = "Contact"
        Me.tlbTopContact.ToolTipText = "Contact Norrifen Ayurveda Products"
        '
        'ctxContact
        '
        Me.ctxContact.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ctxContactGeneral, Me.ctxContactSales, Me.ctxContactTALLANIX})
        '
        'ctxContactGeneral
        '
        Me.ctxContactGeneral.Index = 0
        Me.ctxContactGeneral.Text = "General Enquiries"
        '
        'ctxContactSales
        '
        Me.ctxContactSales.Index = 1
        Me.ctxContactSales.Text = "Sales"
        '
        'ctxContactTALLANIX
        '
        Me.ctxContactTALLANIX.Index = 2
        Me.ctxContactTALLANIX.Text = "Contoso Tech"
        '
        'tlbTopGetPlugin
        '
        Me.tlbTopGetPlugin.ImageIndex = 0
        Me.tlbTopGetPlugin.Text = "Get Plugins"
        Me.tlbTopGetPlugin.ToolTipText = "Get AE plugins from the AE website"
        '
        'tlbTopTALLANIX
        '
        Me.tlbTopTALLANIX.ImageIndex = 0
        Me.tlbTopTALLANIX.Text = "Contoso Tech"
        Me.tlbTopTALLANIX.ToolTipText = "Contoso Tech home page"
        '
        'tlbTopSeperator
        '
        Me.tlbTopSeperator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'imlTlbIcons
        '
        Me.imlTlbIcons.ImageSize = New System.Drawing.Size(25, 32)
        Me.imlTlbIcons.ImageStream = CType(resources.GetObject("imlTlbIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTlbIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblDisplay
        '
        Me.lblDisplay.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.lblDisplay.AutoSize = True
        Me.lblDisplay.DisabledLinkColor = System.Drawing.Color.NavajoWhite
        Me.help.SetHelpString(Me.lblDisplay, "Open Ayurveda Explorer Key: Displays the Ayurveda Explorer browser pane")
        Me.lblDisplay.LinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.lblDisplay.Location = New System.Drawing.Point(432, 232)
        Me.lblDisplay.Name = "lblDisplay"
        Me.help.SetShowHelp(Me.lblDisplay, True)
        Me.lblDisplay.Size = New System.Drawing.Size(135, 17)
        Me.lblDisplay.TabIndex = 2
        Me.lblDisplay.TabStop = True
        Me.lblDisplay.Text = "Open Ayurveda Explorer"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDisplay.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(61, Byte), Integer))
        '
        'brwBanner
        '
        Me.brwBanner.Enabled = True
        Me.brwBanner.Location = New System.Drawing.Point(576, 8)
        Me.brwBanner.OcxState = CType(resources.GetObject("brwBanner.OcxState"), System.Windows.Forms.AxHost.State)
        Me.brwBanner.Size = New System.Drawing.Size(400, 45)
        Me.brwBanner.TabIndex = 3
        '
        'tmrBanner
        '
        Me.tmrBanner.Enabled = True
        Me.tmrBanner.Interval = 300000
        '
        'tlbLeft
        '
        Me.tlbLeft.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbLeft.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbLeftOpen, Me.tlbLeftBack, Me.tlbLeftFoward, Me.tlbLeftSearch, Me.tlbLeftEmail, Me.tlbLeftNews, Me.tlbLeftUpdate, Me.tlbLeftSeperator, Me.tlbLeftRefreshStop, Me.tlbLeftStop})
        Me.tlbLeft.Divider = False
        Me.tlbLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.tlbLeft.DropDownArrows = True
        Me.help.SetHelpString(Me.tlbLeft, "Left Toolbar: Displays options for browser functionality")
        Me.tlbLeft.ImageList = Me.imlTlbIcons
        Me.tlbLeft.Location = New System.Drawing.Point(0, 58)
        Me.tlbLeft.Name = "tlbLeft"
        Me.help.SetShowHelp(Me.tlbLeft, True)
        Me.tlbLeft.ShowToolTips = True
        Me.tlbLeft.Size = New System.Drawing.Size(33, 495)
        Me.tlbLeft.TabIndex = 4
        '
        'tlbLeftOpen
        '
        Me.tlbLeftOpen.ImageIndex = 1
        Me.tlbLeftOpen.ToolTipText = "Open a URL"
        '
        'tlbLeftBack
        '
        Me.tlbLeftBack.ImageIndex = 23
        Me.tlbLeftBack.ToolTipText = "Previous page"
        '
        'tlbLeftFoward
        '
        Me.tlbLeftFoward.ImageIndex = 2
        Me.tlbLeftFoward.ToolTipText = "Next page"
        '
        'tlbLeftSearch
        '
        Me.tlbLeftSearch.ImageIndex = 17
        Me.tlbLeftSearch.ToolTipText = "Open your default search page"
        '
        'tlbLeftEmail
        '
        Me.tlbLeftEmail.ImageIndex = 9
        Me.tlbLeftEmail.ToolTipText = "Open your default webmail page"
        '
        'tlbLeftNews
        '
        Me.tlbLeftNews.ImageIndex = 18
        Me.tlbLeftNews.ToolTipText = "Open your default news page"
        '
        'tlbLeftUpdate
        '
        Me.tlbLeftUpdate.ImageIndex = 22
        Me.tlbLeftUpdate.ToolTipText = "Update AE"
        '
        'tlbLeftSeperator
        '
        Me.tlbLeftSeperator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbLeftRefreshStop
        '
        Me.tlbLeftRefreshStop.ImageIndex = 24
        Me.tlbLeftRefreshStop.ToolTipText = "Refresh the current page"
        '
        'tlbLeftStop
        '
        Me.tlbLeftStop.ImageIndex = 25
        Me.tlbLeftStop.ToolTipText = "Stop loading the current document"
        '
        'pgrStatus
        '
        Me.pgrStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.help.SetHelpString(Me.pgrStatus, "Document Progress Bar: Displays the progress of the download of the current docu" & _
                "ment")
        Me.pgrStatus.Location = New System.Drawing.Point(784, 536)
        Me.pgrStatus.Name = "pgrStatus"
        Me.help.SetShowHelp(Me.pgrStatus, True)
        Me.pgrStatus.Size = New System.Drawing.Size(232, 8)
        Me.pgrStatus.TabIndex = 8
        '
        'imlSmallIcons
        '
        Me.imlSmallIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlSmallIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlSmallIcons.ImageStream = CType(resources.GetObject("imlSmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlSmallIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'sts
        '
        Me.sts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.help.SetHelpString(Me.sts, "Status Bar: Displays information about the current document")
        Me.sts.Location = New System.Drawing.Point(33, 529)
        Me.sts.Name = "sts"
        Me.sts.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbStatus, Me.sbFind, Me.sbVS, Me.sbSecure, Me.sbPBar})
        Me.help.SetShowHelp(Me.sts, True)
        Me.sts.ShowPanels = True
        Me.sts.Size = New System.Drawing.Size(943, 24)
        Me.sts.SizingGrip = False
        Me.sts.TabIndex = 9
        Me.sts.Text = "Ayurveda Explorer"
        '
        'sbStatus
        '
        Me.sbStatus.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbStatus.Text = "Loading Ayurveda Explorer . . ."
        Me.sbStatus.Width = 644
        '
        'sbFind
        '
        Me.sbFind.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbFind.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbFind.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.sbFind.Text = "Find"
        Me.sbFind.ToolTipText = "Find in the current document ..."
        Me.sbFind.Width = 35
        '
        'sbVS
        '
        Me.sbVS.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbVS.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbVS.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.Raised
        Me.sbVS.Text = "Source"
        Me.sbVS.ToolTipText = "View the page source code"
        Me.sbVS.Width = 48
        '
        'sbSecure
        '
        Me.sbSecure.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbSecure.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbSecure.MinWidth = 16
        Me.sbSecure.Width = 16
        '
        'sbPBar
        '
        Me.sbPBar.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbPBar.Width = 200
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.tabSidebar)
        Me.PanelLeft.Controls.Add(Me.tlbFavourites)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.help.SetHelpString(Me.PanelLeft, "Favourites/Cookies Panel: Displays options for your favourite web pages and cook" & _
                "ies")
        Me.PanelLeft.Location = New System.Drawing.Point(33, 58)
        Me.PanelLeft.Name = "PanelLeft"
        Me.help.SetShowHelp(Me.PanelLeft, True)
        Me.PanelLeft.Size = New System.Drawing.Size(160, 471)
        Me.PanelLeft.TabIndex = 25
        '
        'tabSidebar
        '
        Me.tabSidebar.Controls.Add(Me.tabFavorites)
        Me.tabSidebar.Controls.Add(Me.tabCookies)
        Me.tabSidebar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSidebar.Font = New System.Drawing.Font("Garamond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSidebar.Location = New System.Drawing.Point(0, 28)
        Me.tabSidebar.Name = "tabSidebar"
        Me.tabSidebar.SelectedIndex = 0
        Me.tabSidebar.Size = New System.Drawing.Size(160, 443)
        Me.tabSidebar.TabIndex = 1
        '
        'tabFavorites
        '
        Me.tabFavorites.BackColor = System.Drawing.Color.LightYellow
        Me.tabFavorites.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabFavorites.Controls.Add(Me.tvFavorites)
        Me.tabFavorites.ForeColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.tabFavorites.Location = New System.Drawing.Point(4, 23)
        Me.tabFavorites.Name = "tabFavorites"
        Me.tabFavorites.Size = New System.Drawing.Size(152, 416)
        Me.tabFavorites.TabIndex = 0
        Me.tabFavorites.Text = "Favorites"
        '
        'tvFavorites
        '
        Me.tvFavorites.BackColor = System.Drawing.Color.LightYellow
        Me.tvFavorites.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tvFavorites.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvFavorites.ForeColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.help.SetHelpString(Me.tvFavorites, "Favourites Pane: Shows your favourite web pages")
        Me.tvFavorites.HotTracking = True
        Me.tvFavorites.ImageIndex = 10
        Me.tvFavorites.ImageList = Me.imlSmallIcons
        Me.tvFavorites.Location = New System.Drawing.Point(0, 0)
        Me.tvFavorites.Name = "tvFavorites"
        Me.tvFavorites.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Favorites", 10, 10)})
        Me.tvFavorites.SelectedImageIndex = 10
        Me.help.SetShowHelp(Me.tvFavorites, True)
        Me.tvFavorites.Size = New System.Drawing.Size(150, 414)
        Me.tvFavorites.TabIndex = 0
        '
        'tabCookies
        '
        Me.tabCookies.BackColor = System.Drawing.Color.LightYellow
        Me.tabCookies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tabCookies.Controls.Add(Me.tvCookies)
        Me.tabCookies.ForeColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.tabCookies.Location = New System.Drawing.Point(4, 23)
        Me.tabCookies.Name = "tabCookies"
        Me.tabCookies.Size = New System.Drawing.Size(152, 416)
        Me.tabCookies.TabIndex = 1
        Me.tabCookies.Text = "Cookies"
        Me.tabCookies.Visible = False
        '
        'tvCookies
        '
        Me.tvCookies.BackColor = System.Drawing.Color.LightYellow
        Me.tvCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCookies.ForeColor = System.Drawing.Color.FromArgb(CType(CType(152, Byte), Integer), CType(CType(58, Byte), Integer), CType(CType(61, Byte), Integer))
        Me.help.SetHelpString(Me.tvCookies, "Cookies Pane: Shows all the cookies saved on your computer")
        Me.tvCookies.ImageIndex = 20
        Me.tvCookies.ImageList = Me.imlSmallIcons
        Me.tvCookies.Location = New System.Drawing.Point(0, 0)
        Me.tvCookies.Name = "tvCookies"
        Me.tvCookies.SelectedImageIndex = 20
        Me.help.SetShowHelp(Me.tvCookies, True)
        Me.tvCookies.Size = New System.Drawing.Size(150, 414)
        Me.tvCookies.TabIndex = 0
        '
        'tlbFavourites
        '
        Me.tlbFavourites.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbFavourites.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbFavouritesAdd, Me.tlbFavouritesOrganize, Me.tlbFavouritesSeparator, Me.tlbFavouritesClose})
        Me.tlbFavourites.DropDownArrows = True
        Me.help.SetHelpString(Me.tlbFavourites, "Favourites Toolbar: Displays options for adding and organising your favourite web" & _
                " pages, and closing the favourites/cookies pane")
        Me.tlbFavourites.ImageList = Me.imlSmallIcons
        Me.tlbFavourites.Location = New System.Drawing.Point(0, 0)
        Me.tlbFavourites.Name = "tlbFavourites"
        Me.help.SetShowHelp(Me.tlbFavourites, True)
        Me.tlbFavourites.ShowToolTips = True
        Me.tlbFavourites.Size = New System.Drawing.Size(160, 28)
        Me.tlbFavourites.TabIndex = 0
        Me.tlbFavourites.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tlbFavouritesAdd
        '
        Me.tlbFavouritesAdd.ImageIndex = 15
        Me.tlbFavouritesAdd.Tag = "Add"
        Me.tlbFavouritesAdd.Text = "Add"
        Me.tlbFavouritesAdd.ToolTipText = "Add a favorite"
        '
        'tlbFavouritesOrganize
        '
        Me.tlbFavouritesOrganize.ImageIndex = 17
        Me.tlbFavouritesOrganize.Tag = "Manage"
        Me.tlbFavouritesOrganize.Text = "Organize"
        Me.tlbFavouritesOrganize.ToolTipText = "Organize Favorites"
        '
        'tlbFavouritesSeparator
        '
        Me.tlbFavouritesSeparator.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlbFavouritesClose
        '
        Me.tlbFavouritesClose.ImageIndex = 5
        Me.tlbFavouritesClose.Tag = "Close"
        Me.tlbFavouritesClose.ToolTipText = "Close Sidebar"
        '
        'nti
        '
        Me.nti.Icon = CType(resources.GetObject("nti.Icon"), System.Drawing.Icon)
        Me.nti.Text = "Ayurveda Explorer"
        Me.nti.Visible = True
        '
        'ntiCookie
        '
        Me.ntiCookie.Icon = CType(resources.GetObject("ntiCookie.Icon"), System.Drawing.Icon)
        Me.ntiCookie.Text = "Ayurveda Explorer - Anti-Spyware Utility: Tracking Cookie Found"
        '
        'frmReader
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(976, 553)
        Me.ContextMenu = Me.ctxForm
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.pgrStatus)
        Me.Controls.Add(Me.sts)
        Me.Controls.Add(Me.brwBanner)
        Me.Controls.Add(Me.tlbLeft)
        Me.Controls.Add(Me.lblDisplay)
        Me.Controls.Add(Me.brw)
        Me.Controls.Add(Me.tlbTop)
        Me.Font = New System.Drawing.Font("Garamond", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.help.SetHelpString(Me, "Ayurveda Explorer: The web browser from Norrifen Ayurveda Products IT")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmReader"
        Me.help.SetShowHelp(Me, True)
        Me.Text = "Ayurveda Explorer"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.brw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brwBanner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbFind, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbVS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbSecure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLeft.ResumeLayout(False)
        Me.tabSidebar.ResumeLayout(False)
        Me.tabFavorites.ResumeLayout(False)
        Me.tabCookies.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
