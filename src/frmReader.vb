' Declares the fields of a Windows Forms reader window: designer-created controls held WithEvents,
' a component container, public string and flag fields that other code can read or overwrite, and
' private state for popups, cookies, favorites, printing and site lists. Dispose is the only
' method here. It releases the component container before handing control to the base Form. No
' field has an initializer, so each starts at its language default (Nothing for references and
' strings, False for Booleans) until other code assigns it.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices 
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Web.Mail
Partial Public Class frmReader
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Receives disposing True from an explicit Dispose or Close and False from the finalizer.
    ''' Managed children are only released in the True case, because during finalization they may
    ''' already have been collected.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when the form owns no container-registered components, so
            ' this check avoids a NullReferenceException on disposal.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs whatever the value of disposing, so the base Form always releases its window
        ' handle. It comes last so the container is emptied before the form itself goes.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Holds components that need disposal along with the form; Dispose above is the only place it
    ''' is released.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are public fields rather than properties, so any holder of the form can overwrite them
    ''' with no validation. Each is Nothing until assigned.
    ''' </summary>
    Public d_search As String
    Public d_email As String
    Public d_news As String
    ''' <summary>
    ''' Has no As clause, so it is typed Object. Member calls on it are late-bound, which Option
    ''' Strict Off permits, and they fail only at run time.
    ''' </summary>
    Public plugins_list
    Public plugins_version As String
    Public c As Boolean
    Public commandLineURL As String
    Public navigatingTo As String
    Public siteIP As String
    Public documentComplete As Boolean
    ''' <summary>
    ''' version and build_version are plain strings with no parsing or comparison here; any ordering
    ''' of versions must be done by the code that reads them.
    ''' </summary>
    Public version As String
    Public build_version As String

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ctxForm As System.Windows.Forms.ContextMenu
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    ''' <summary>
    ''' WithEvents means handlers declared with Handles brw attach whenever this field is assigned
    ''' and move to any new instance placed in it.
    ''' </summary>
    Friend WithEvents brw As AxSHDocVw.AxWebBrowser

    Friend WithEvents tlbTop As System.Windows.Forms.ToolBar
    Friend WithEvents tlbTopHome As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbTopLinks As System.Windows.Forms.ToolBarButton
    Friend WithEvents imlTlbIcons As System.Windows.Forms.ImageList
    Friend WithEvents lblDisplay As System.Windows.Forms.LinkLabel
    Friend WithEvents tlbTopAE As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbTopShop As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbTopProducts As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbTopProductCatalogue As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbTopContact As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents ctxContact As System.Windows.Forms.ContextMenu
    Friend WithEvents ctxContactGeneral As System.Windows.Forms.MenuItem
    Friend WithEvents ctxContactSales As System.Windows.Forms.MenuItem
    Friend WithEvents tlbTopGetPlugin As System.Windows.Forms.ToolBarButton

    Friend WithEvents tlbLeftSearch As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFavouritesOrganize As System.Windows.Forms.MenuItem
    Friend WithEvents tlbLeftFoward As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbLeftOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbLeft As System.Windows.Forms.ToolBar
    Friend WithEvents tmrBanner As System.Windows.Forms.Timer
    ''' <summary>
    ''' A second browser control, separate from brw, so its navigation and events do not affect the
    ''' main one.
    ''' </summary>
    Friend WithEvents brwBanner As AxSHDocVw.AxWebBrowser
    Friend WithEvents tlbLeftEmail As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbLeftNews As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuFavouritesCookies As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFavouritesAdd As System.Windows.Forms.MenuItem
    Friend WithEvents tlbLeftUpdate As System.Windows.Forms.ToolBarButton
    Friend WithEvents ctxContactTALLANIX As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFavouritesShowHide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsInternetOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenURL As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpenLocal As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Friend WithEvents sbFind As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuWindowNew As System.Windows.Forms.MenuItem
    Friend WithEvents help As System.Windows.Forms.HelpProvider
    Friend WithEvents mnuWindowMax As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowMin As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindowRestore As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFavourites As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsUpdate As System.Windows.Forms.MenuItem
    Friend WithEvents tlbFavouritesClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuToolsInternetSet As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsMailSet As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' nti and ntiCookie are separate tray icons, each with its own events and visibility.
    ''' </summary>
    Friend WithEvents nti As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuToolsPlugins As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsPluginsThis As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToolsPluginsNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpIndex As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpTipOfDay As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSendFeedback As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents tlbFavouritesSeparator As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuHelpContactTALLANIX As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents tlbTopTALLANIX As System.Windows.Forms.ToolBarButton
    Friend WithEvents mnuToolsClearCookies As System.Windows.Forms.MenuItem
    Friend WithEvents tlbLeftRefreshStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbLeftSeperator As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbTopSeperator As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbLeftStop As System.Windows.Forms.ToolBarButton
    Friend WithEvents pgrStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents imlSmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents sbStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPBar As System.Windows.Forms.StatusBarPanel
    Friend WithEvents tlbFavouritesOrganize As System.Windows.Forms.ToolBarButton
    Friend WithEvents sbSecure As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sts As System.Windows.Forms.StatusBar
    Friend WithEvents sbVS As System.Windows.Forms.StatusBarPanel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents ntiCookie As System.Windows.Forms.NotifyIcon
    Friend WithEvents tabSidebar As System.Windows.Forms.TabControl
    Friend WithEvents tabFavorites As System.Windows.Forms.TabPage
    Friend WithEvents tvFavorites As System.Windows.Forms.TreeView
    Friend WithEvents tlbLeftBack As System.Windows.Forms.ToolBarButton
    Friend WithEvents tabCookies As System.Windows.Forms.TabPage
    Friend WithEvents tvCookies As System.Windows.Forms.TreeView
    Friend WithEvents tlbFavourites As System.Windows.Forms.ToolBar
    Friend WithEvents tlbFavouritesAdd As System.Windows.Forms.ToolBarButton
#End Region

    ''' <summary>
    ''' A class-level Dim is Private, so this flag is reachable only inside frmReader and reads
    ''' False until set.
    ''' </summary>
    Dim AllowPopups As Boolean
    Public CurUrl As String
    ''' <summary>
    ''' Private flag defaulting to False; it can only be changed from within this class.
    ''' </summary>
    Private NewFromMenu As Boolean
    Private tmpURL As String
    ''' <summary>
    ''' Nothing until a node is assigned, so readers must check for Nothing before using its Text or
    ''' Tag.
    ''' </summary>
    Private CurCookieNode As TreeNode
    Dim CurFavoriteNode As TreeNode
    ''' <summary>
    ''' Guid is a value type, so this field is never Nothing, unlike the TreeNode fields above.
    ''' </summary>
    Dim cmdGUID As System.Guid

    ''' <summary>
    ''' The printing fields start as Nothing; a PrintDocument handler that reads them must run after
    ''' they are set.
    ''' </summary>
    Private PrintPageSettings As System.Drawing.Printing.PageSettings
    Private StringToPrint As String
    Private PrintFont As System.Drawing.Font

    'Spyware Removal
    Private badSites() As String
    ''' <summary>
    ''' Public so code outside the form can reach the same instance; it is Nothing until one is
    ''' created.
    ''' </summary>
    Public mySpy As AEAntiSpyware
    ''' <summary>
    ''' Declared without bounds, so these arrays, like badSites, are Nothing until ReDim or
    ''' assignment, and For Each or UBound on them before that throws.
    ''' </summary>
    Private badCookies() As String
    Private badCookieTitles() As String

    ''' <summary>
    ''' Private string, Nothing until assigned, so comparisons against it must allow for Nothing.
    ''' </summary>
    Private ntiAction As String
    Public ae_header As String

End Class
