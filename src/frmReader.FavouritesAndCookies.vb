' Runs the browser form's side panels: the left navigation toolbar, a favourites tree built from
' the user's Favorites folder, and a cookie tree built from the Cookies folder, with tracking
' cookies flagged through mySpy. Left-toolbar clicks navigate brw and call locationChange to mark
' a button pushed. Every NavigateComplete2 then clears all pushed states, appends a line to a log
' file and rebuilds the cookie tree. Favourite nodes carry their target URL in Tag, which GetUrl
' reads from the .url file. A double-click navigates to the node that AfterSelect last stored in
' CurFavoriteNode, and deleting cookies always ends by rebuilding the cookie tree.
Imports System.IO

Partial Public Class frmReader
    Inherits System.Windows.Forms.Form

#Region "Left toolbar and favourites"

    ''' <summary>
    ''' Dispatches on the clicked button's position in tlbLeft, so reordering the toolbar buttons
    ''' changes which action runs. Index 7, and any index not listed, does nothing, and any
    ''' exception from the browser calls is swallowed by the empty Catch.
    ''' </summary>
    Private Sub tlbLeft_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbLeft.ButtonClick
        ' refreshDefaults runs before any case reads d_search, d_email or d_news.
        refreshDefaults()
        Try
            Select Case tlbLeft.Buttons.IndexOf(e.Button)
                Case 0
                    ' open URL 
                    Dim sURL As String
                    ' The prompt is prefilled with badURL of the current address. A known error
                    ' page therefore shows the portal root, and an address carrying nav=ae shows
                    ' only the part before its ?.
                    sURL = InputBox("Please enter the URL to navigate to:", "Open URL", badURL(brw.LocationURL))
                    ' InputBox returns an empty string on Cancel as well as on empty input, so
                    ' both skip navigation.
                    If sURL <> "" Then
                        brw.Navigate(sURL)
                        ' The Pushed state set here lasts only until the next NavigateComplete2,
                        ' which resets every left and top button.
                        locationChange("left_open")
                    End If
                Case 1
                    ' back
                    brw.GoBack()
                    locationChange("left_back")
                Case 2
                    ' next
                    brw.GoForward()
                    locationChange("left_next")
                Case 3
                    ' search
                    If d_search <> "" Then
                        ' A non-empty d_search overrides the built-in search address; the email
                        ' and news cases below follow the same pattern.
                        brw.Navigate(d_search)
                    Else
                        brw.Navigate("http://portal.vendor.example/AE/search/")
                    End If
                    locationChange("left_search")
                Case 4
                    ' email
                    If d_email <> "" Then
                        brw.Navigate(d_email)
                    Else
                        brw.Navigate("http://portal.vendor.example/AE/email/")
                    End If
                    locationChange("left_email")
                Case 5
                    ' news
                    If d_news <> "" Then
                        brw.Navigate(d_news)
                    Else
                        brw.Navigate("http://portal.vendor.example/AE/news/")
                    End If
                    locationChange("left_news")
                Case 6
                    ' updates
                    brw.Navigate("http://portal.vendor.example/AE/update/" & ae_header)
                Case 8
                    ' refresh
                    brw.Refresh2()
                Case 9
                    ' stop
                    brw.Stop()
            End Select
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the favourites tree from scratch: it clears the tree, adds one root, then adds
    ''' every top-level folder (with its direct children via LoadSubFolders) before the top-level
    ''' files.
    ''' </summary>
    Private Sub LoadFavorites()
        Me.tvFavorites.Nodes.Clear()
        Me.tvFavorites.Nodes.Add("Favorites")
        Me.tvFavorites.Nodes(0).ImageIndex = 10
        Me.tvFavorites.Nodes(0).SelectedImageIndex = 10
        Dim t As System.Windows.Forms.TreeNode
        Try

            Dim StrDirs(), StrDir As String
            Dim sp() As String
            Dim LastPart As Int16
            Dim oFile As System.IO.FileInfo
            'get each folder
            StrDirs = Directory.GetDirectories(FolderPath(System.Environment.SpecialFolder.Favorites))
            For Each StrDir In StrDirs
                t = New System.Windows.Forms.TreeNode
                ' Splitting the full path on the separator and taking the last element gives the
                ' folder's own name, e.g. a path ending in \Favorites\News gives News.
                sp = Split(StrDir, Path.DirectorySeparatorChar, -1, CompareMethod.Text)
                LastPart = UBound(sp)
                t.ImageIndex = 18
                t.SelectedImageIndex = 19
                t.Text = sp(LastPart)
                ' Top-level folder nodes keep their full path in Tag; it holds no http, so a
                ' double-click on them does nothing.
                t.Tag = StrDir
                tvFavorites.Nodes(0).Nodes.Add(t)
                LoadSubFolders(t, StrDir)
            Next
            'get each file that is not an .ini file
            StrDirs = Directory.GetFiles(FolderPath(System.Environment.SpecialFolder.Favorites))
            For Each StrDir In StrDirs
                ' The .ini test is a case-insensitive search of the whole path, not just the
                ' extension, so any file whose path contains .ini is skipped.
                If InStr(StrDir, ".ini", CompareMethod.Text) = 0 Then
                    t = New System.Windows.Forms.TreeNode
                    oFile = New System.IO.FileInfo(StrDir)
                    ' The display name is the text before the first .url, matched
                    ' case-insensitively: News.url gives News, and a name with no .url is shown
                    ' whole.
                    sp = Split(oFile.Name, ".url", -1, CompareMethod.Text)
                    t.Text = sp(0)
                    t.ImageIndex = 16
                    t.SelectedImageIndex = 16
                    ' GetUrl returns Nothing when it cannot find a URL= line, which leaves the
                    ' node with no Tag.
                    t.Tag = GetUrl(StrDir)
                    tvFavorites.Nodes(0).Nodes.Add(t)

                End If
            Next

        Catch e As System.Exception
            'just catch... don't care
        End Try
        t = Nothing
    End Sub

    ''' <summary>
    ''' Adds mNode's direct subfolders and files as children. It does not call itself, so folders
    ''' deeper than one level under a top-level folder appear as empty nodes, and these subfolder
    ''' nodes get no Tag.
    ''' </summary>
    Private Sub LoadSubFolders(ByVal mNode As System.Windows.Forms.TreeNode, ByVal mPath As String)
        Dim t As System.Windows.Forms.TreeNode
        Try
            'populates with subfolders
            Dim StrDirs(), StrDir As String
            Dim sp() As String
            Dim LastPart As Int16
            Dim oFile As System.IO.FileInfo
            'get each folder
            StrDirs = Directory.GetDirectories(mPath)
            For Each StrDir In StrDirs
                t = New System.Windows.Forms.TreeNode
                sp = Split(StrDir, Path.DirectorySeparatorChar, -1, CompareMethod.Text)
                LastPart = UBound(sp)
                t.ImageIndex = 18
                t.SelectedImageIndex = 19
                t.Text = sp(LastPart)
                mNode.Nodes.Add(t)
            Next
            'get each file that is not an .ini file
            StrDirs = Directory.GetFiles(mPath)
            For Each StrDir In StrDirs
                ' Uses the same whole-path .ini test and .url trimming as LoadFavorites, but files
                ' here get a different image index.
                If InStr(StrDir, ".ini", CompareMethod.Text) = 0 Then
                    t = New System.Windows.Forms.TreeNode
                    oFile = New System.IO.FileInfo(StrDir)
                    sp = Split(oFile.Name, ".url", -1, CompareMethod.Text)
                    t.Text = sp(0)
                    t.ImageIndex = 21
                    t.SelectedImageIndex = 21
                    t.Tag = GetUrl(StrDir)
                    mNode.Nodes.Add(t)

                End If
            Next

        Catch e As System.Exception
            'just catch... don't care
        End Try
        t = Nothing
    End Sub

    ''' <summary>
    ''' Reads the whole file line by line into a throwaway ListBox. ListBox.FindString, a
    ''' case-insensitive prefix search, then picks the first line starting with URL=.
    ''' </summary>
    Private Function GetUrl(ByVal mPath As String) As String
        Dim fs As System.IO.FileStream
        Dim sr As System.IO.StreamReader
        Dim sItem As String
        Dim sl As System.Windows.Forms.ListBox
        Dim sSplit() As String
        Try
            fs = New FileStream(mPath, FileMode.Open)
            sr = New StreamReader(fs)
            sl = New ListBox
            sl.Items.Clear()
            Do
                sItem = sr.ReadLine()
                If Not sItem Is Nothing Then
                    sl.Items.Add(sItem)
                End If
            Loop Until sItem Is Nothing

            sSplit = Split(sl.Items(sl.FindString("URL=")), "URL=", -1, CompareMethod.Text)
            Return sSplit(1)

        Catch oEx As Exception
            ' Only error numbers 5, 57 and 9 reach the status-bar message below; any other error
            ' exits the Try at once. In every failure case the function returns Nothing.
            If Err.Number = 5 Then
                'attempt to download bad file
            ElseIf Err.Number = 57 Then
                'classD Add-on Device Communication Err
            ElseIf Err.Number = 9 Then
                'subscript out of range
                'search error... too many favourites
            Else
                'i don't care.
                Exit Try
            End If
            sts.Panels(0).Text = "Favourites Overload: You have too many favourites!"
        Finally
            ' The reader and stream are closed here whether or not reading succeeded, and the
            ' Nothing checks cover a failure in opening the file.
            If Not sr Is Nothing Then sr.Close()
            If Not fs Is Nothing Then fs.Close()
            fs = Nothing
            sr = Nothing
            sl = Nothing
        End Try

    End Function

    Private Sub tvFavorites_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvFavorites.AfterSelect
        'remember the selected node for a simple double click
        CurFavoriteNode = e.Node
    End Sub


    Private Sub tvFavorites_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvFavorites.DoubleClick
        ' simple double-click navigates to link
        If InStr(CurFavoriteNode.Tag, "http://", CompareMethod.Text) Or InStr(CurFavoriteNode.Tag, "https://", CompareMethod.Text) Then
            brw.Navigate(CurFavoriteNode.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Dispatch is on each button's Tag string, so button order does not matter; a Tag other than
    ''' Add, Manage or Close does nothing.
    ''' </summary>
    Private Sub tlbFavourites_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbFavourites.ButtonClick
        ' favourites processing
        Select Case e.Button.Tag
            ' button is partof favorites
            Case "Add"
                Dim x As New SHDocVw.ShellUIHelper
                Try
                    ' AddFavorite shows the shell's add-favourite dialog for the current page. An
                    ' error is shown in a message box, and the tree is reloaded either way.
                    x.AddFavorite(brw.LocationURL, brw.LocationName)
                Catch eX As Exception
                    MsgBox(eX.Message)
                End Try
                x = Nothing
                LoadFavorites()
            Case "Manage"
                Dim x As New SHDocVw.ShellUIHelper
                Dim vArg As Object
                Try
                    ' vArg is never assigned and is passed as the empty optional argument.
                    x.ShowBrowserUI("OrganizeFavorites", vArg)
                Catch eX As Exception
                    MsgBox(eX.Message)
                End Try
                x = Nothing
                LoadFavorites()
            Case "Close"
                ' Setting the width to zero hides the panel without changing its contents.
                Me.PanelLeft.Width = 0
        End Select
    End Sub

    Private Sub tvFavorites_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvFavorites.BeforeExpand

    End Sub

#End Region

#Region "Cookies"


    ''' <summary>
    ''' Unlike LoadFavorites, nothing here is in a Try, so an error listing the Cookies folder or
    ''' from mySpy propagates to the caller. Callers include NavigateComplete2 and the delete
    ''' routines.
    ''' </summary>
    Private Sub LoadCookies()
        'loads the cookie files into the cookie pane
        Me.tvCookies.Nodes.Clear()
        Me.tvCookies.Nodes.Add("Cookies")
        Me.tvCookies.Nodes(0).ImageIndex = 20
        Me.tvCookies.Nodes(0).SelectedImageIndex = 20
        'get each file that ends with ".txt"
        Dim bSpywareTracking As Boolean
        Dim StrDirs(), StrDir As String

        StrDirs = Directory.GetFiles(FolderPath(System.Environment.SpecialFolder.Cookies))
        Dim t As System.Windows.Forms.TreeNode
        Dim sp() As String
        Dim LastPart As Int16

        ' Each pass flags the cookies afresh, so a cookie is named once however often the list loads.
        mySpy.ClearBadCookies()
        For Each StrDir In StrDirs
            ' Any file whose full path contains .txt, matched case-insensitively, is treated as a
            ' cookie.
            If InStr(StrDir, ".txt", CompareMethod.Text) Then
                t = New System.Windows.Forms.TreeNode
                sp = Split(StrDir, Path.DirectorySeparatorChar, -1, CompareMethod.Text)
                LastPart = UBound(sp)
                t.ImageIndex = 20
                t.SelectedImageIndex = 20
                t.Tag = StrDir
                t.Text = sp(LastPart)
                tvCookies.Nodes(0).Nodes.Add(t)
                ' ae_version is set again before every SpywareCookie call. bSpywareTracking
                ' becomes True as soon as any one call returns True and never resets within the
                ' pass.
                mySpy.ae_version = version
                If mySpy.SpywareCookie(StrDir, t.Text) Then bSpywareTracking = True
            End If
        Next

        ' The lists are copied from mySpy only after the loop, so with ClearBadCookies above they
        ' reflect this pass alone.
        badCookies = mySpy.BadCookies
        badCookieTitles = mySpy.BadCookieTitles
        If bSpywareTracking Then
            ' ntiAction is set before the balloon appears and stays set even when the balloon is
            ' skipped below.
            ntiAction = "remaove_all"
            Dim bcText As String = ""
            Dim c As String
            For Each c In badCookieTitles
                ' Each title is followed by vbCr, e.g. {"a","b"} gives "a" & vbCr & "b" & vbCr.
                bcText = bcText & c & vbCr
            Next
            ' The balloon is skipped only when the titles join to a lone vbCr, that is, a
            ' single empty title.
            If bcText <> vbCr Then
                ntiCookie.Visible = True
                Balloon.NotifyBalloon( _
                    ntiCookie, _
                    "Tracking Cookies Detected, Click here to Remove", _
                    bcText, _
                    Balloon.BalloonMessageType.Info, _
                    2000 _
                )
            End If
        End If
        t = Nothing
        ' Because NavigateComplete2 calls this method, the cookie tree is rebuilt after every
        ' navigation, and the tracking balloon can be shown again each time.
        tvCookies.ExpandAll()
    End Sub

    ''' <summary>
    ''' Sends the options command to the loaded document through IOleCommandTarget, with vIn left
    ''' unset as both input and output.
    ''' </summary>
    Public Sub InternetOptions()
        Dim vIn As Object
        Try
            ' The three dialog functions differ only in the command ID passed to Exec.
            Call CType(brw.Document, IOleCommandTarget).Exec(cmdGUID, MiscCommandTarget.Options, 0, vIn, vIn)
        Catch eX As Exception
            ' Error 91 is Visual Basic's object-not-set error, raised here when brw.Document is
            ' Nothing and the cast yields Nothing. Negative error numbers, which COM failures
            ' often give, match neither branch and are ignored silently.
            If Err.Number = 91 Then
                MsgBox("Please open Ayurveda Explorer before accessing this function.", MsgBoxStyle.Information, "Ayurveda Explorer - Windows Internet Options")
            ElseIf Err.Number >= 0 Then
                MsgBox(eX.Message & Err.Number, MsgBoxStyle.Exclamation, "Ayurveda Explorer Error")
            End If
        End Try
    End Sub

    Public Sub ViewSource()
        Dim vIn As Object
        Try
            ' Uses the same dispatch and error handling as InternetOptions, with the view-source
            ' command ID.
            Call CType(brw.Document, IOleCommandTarget).Exec(cmdGUID, MiscCommandTarget.ViewSource, 0, vIn, vIn)
        Catch eX As Exception
            If Err.Number = 91 Then
                MsgBox("Please open Ayurveda Explorer before accessing this function.", MsgBoxStyle.Information, "Ayurveda Explorer - Windows Internet Options")
            ElseIf Err.Number >= 0 Then
                MsgBox(eX.Message & Err.Number, MsgBoxStyle.Exclamation, "Ayurveda Explorer Error")
            End If
        End Try
    End Sub

    Public Sub Find()
        Dim vIn As Object
        Try
            ' Same again, with the find command ID.
            Call CType(brw.Document, IOleCommandTarget).Exec(cmdGUID, MiscCommandTarget.Find, 0, vIn, vIn)
        Catch eX As Exception
            If Err.Number = 91 Then
                MsgBox("Please open Ayurveda Explorer before accessing this function.", MsgBoxStyle.Information, "Ayurveda Explorer - Windows Internet Options")
            ElseIf Err.Number >= 0 Then
                MsgBox(eX.Message & Err.Number, MsgBoxStyle.Exclamation, "Ayurveda Explorer Error")
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Only a Yes answer deletes; No and Cancel both skip to the reload at the end.
    ''' </summary>
    Private Sub KillAllCookies()
        If MessageBox.Show("Are you sure you want to delete all cookies?", _
        "Ayurveda Explorer Cookie Deleter", _
         MessageBoxButtons.YesNoCancel, _
        MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try


                Dim StrDirs(), StrDir As String

                StrDirs = Directory.GetFiles(FolderPath(System.Environment.SpecialFolder.Cookies))
                For Each StrDir In StrDirs
                    If InStr(StrDir, ".txt", CompareMethod.Text) Then
                        ' The first delete that fails stops the loop, so later files are kept and
                        ' the success message is not shown.
                        File.Delete(StrDir)

                    End If
                Next
                MessageBox.Show("All cookies succesfully deleted.", _
                                "Ayurveda Explorer Cookie Deleter", _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Information)
            Catch e As Exception
                MsgBox(e.Message, MsgBoxStyle.Exclamation, "Ayurveda Explorer")
            End Try
        End If
        ' Runs whatever the user answered, so the tree always matches the folder afterwards.
        LoadCookies()
    End Sub

    ''' <summary>
    ''' oCookie is expected to be a full path, such as a cookie node's Tag. Paths without .txt are
    ''' left alone, and the tree reloads even when nothing was deleted.
    ''' </summary>
    Private Sub KillCookie(ByVal oCookie As String)
        Try
            If InStr(oCookie, ".txt", CompareMethod.Text) Then
                File.Delete(oCookie)
            End If
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Exclamation, "Ayurveda Explorer Cookie Deleter")
        End Try
        LoadCookies()
    End Sub

#End Region

    ' --- routines to identify bas URLS ----
    Public Function badURL(ByVal checkURL As String)
        ' Known error-page addresses, matched exactly, map to the portal root; anything else
        ' passes through unless it contains nav=ae.
        Select Case checkURL
            Case "http://portal.vendor.example/AE/error/404.html"
                Return "http://portal.vendor.example/AE/"
            Case "http://portal.vendor.example/AE/error/403.html"
                Return "http://portal.vendor.example/AE/"
            Case "http://portal.vendor.example/AE/error/402.html"
                Return "http://portal.vendor.example/AE/"
            Case "http://portal.vendor.example/AE/error/500.html"
                Return "http://portal.vendor.example/AE/"
            Case "http://portal.vendor.example/AE/error/no_display.html"
                Return "http://portal.vendor.example/AE/"
            Case "C:\MAP IT\AE\cfg\no_display.html"
                Return "http://portal.vendor.example/AE/"
            Case Else
                If InStr(checkURL, "nav=ae") Then
                    ' Cuts at the first ?, e.g. page.html?nav=ae&x=1 gives page.html. If nav=ae
                    ' appears with no ? at all, IndexOf gives -1 and Substring throws.
                    Return checkURL.Substring(0, checkURL.IndexOf("?"))
                Else
                    Return checkURL
                End If
        End Select
    End Function

    ''' <summary>
    ''' Marks exactly one toolbar button as pushed for a left-toolbar label or an exact URL string.
    ''' The trailing-slash and index.html forms of each page mark the same button, and an unmatched
    ''' value changes nothing. Nothing here un-pushes other buttons; NavigateComplete2 does that.
    ''' </summary>
    Public Sub locationChange(ByVal loc As String)
        Select Case loc
            Case "left_open"
                tlbLeft.Buttons(0).Pushed = True
            Case "left_back"
                tlbLeft.Buttons(1).Pushed = True
            Case "left_next"
                tlbLeft.Buttons(2).Pushed = True
            Case "left_search"
                tlbLeft.Buttons(3).Pushed = True
            Case "left_email"
                tlbLeft.Buttons(4).Pushed = True
            Case "left_news"
                tlbLeft.Buttons(5).Pushed = True
            Case "left_update"
                tlbLeft.Buttons(6).Pushed = True
            Case "http://www.vendor.example/" ' --- home
                tlbTop.Buttons(0).Pushed = True
            Case "http://www.vendor.example/index.html" ' --- home
                tlbTop.Buttons(0).Pushed = True
            Case "http://portal.vendor.example/AE/" ' portal home
                tlbTop.Buttons(1).Pushed = True
            Case "http://portal.vendor.example/AE/index.html" ' portal home
                tlbTop.Buttons(1).Pushed = True
            Case "http://shop.vendor.example/" ' shop
                tlbTop.Buttons(2).Pushed = True
            Case "http://shop.vendor.example/index.html" ' shop
                tlbTop.Buttons(2).Pushed = True
            Case "http://products.vendor.example/" ' products
                tlbTop.Buttons(3).Pushed = True
            Case "http://products.vendor.example/index.html" ' products
                tlbTop.Buttons(3).Pushed = True
            Case "http://www.vendor.example/products/" ' resources
                tlbTop.Buttons(4).Pushed = True
            Case "http://www.vendor.example/products/index.html" ' resources
                tlbTop.Buttons(4).Pushed = True
            Case "http://www.vendor.example/links/" ' links
                tlbTop.Buttons(5).Pushed = True
            Case "http://www.vendor.example/links/index.html" ' links
                tlbTop.Buttons(5).Pushed = True
            Case "http://www.vendor.example/contact/" ' contact
                tlbTop.Buttons(6).Pushed = True
            Case "http://www.vendor.example/contact/index.html" ' contact
                tlbTop.Buttons(6).Pushed = True
            Case "http://portal.vendor.example/AE/plugins/" ' plugins
                tlbTop.Buttons(7).Pushed = True
            Case "http://portal.vendor.example/AE/plugins/index.html" ' plugins
                tlbTop.Buttons(7).Pushed = True
            Case "http://portal.vendor.example/" ' points
                tlbTop.Buttons(8).Pushed = True
        End Select
    End Sub


    ''' <summary>
    ''' Resets every pushed state before anything else, so a button marked by locationChange before
    ''' the navigation finished is cleared once the new page arrives.
    ''' </summary>
    Private Sub brw_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles brw.NavigateComplete2
        tlbTop.Buttons(0).Pushed = False
        tlbTop.Buttons(1).Pushed = False
        tlbTop.Buttons(2).Pushed = False
        tlbTop.Buttons(3).Pushed = False
        tlbTop.Buttons(4).Pushed = False
        tlbTop.Buttons(5).Pushed = False
        tlbTop.Buttons(6).Pushed = False
        tlbTop.Buttons(7).Pushed = False
        tlbTop.Buttons(8).Pushed = False
        tlbLeft.Buttons(0).Pushed = False
        tlbLeft.Buttons(1).Pushed = False
        tlbLeft.Buttons(2).Pushed = False
        tlbLeft.Buttons(3).Pushed = False
        tlbLeft.Buttons(4).Pushed = False
        tlbLeft.Buttons(5).Pushed = False
        tlbLeft.Buttons(6).Pushed = False
        Me.Text = brw.LocationName & " - Ayurveda Explorer"
        ' The full log is read back and rewritten with one more line on every completed
        ' navigation, so each write costs the size of the whole file.
        Dim tX As String = GetFile("C:\VendorApp\AE\cfg\log.mapae", "")
        ' The separator is added only when the log already has text, so the file never starts with
        ' vbCr.
        If tX <> "" Then
            tX = tX & vbCr & Now.ToString & " Main_Browser_Navigate_Complete " & brw.LocationName & " " & brw.LocationURL
        Else
            tX = Now.ToString & " Main_Browser_Navigate_Complete " & brw.LocationName & " " & brw.LocationURL
        End If
        SaveTextToFile(tX, "C:\VendorApp\AE\cfg\log.mapae", "")
        'reload the cookie list
        LoadCookies()

    End Sub
End Class
