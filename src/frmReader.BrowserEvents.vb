Imports System.Runtime.InteropServices

Partial Public Class frmReader
    Inherits System.Windows.Forms.Form

#Region "Command target"

    ''' <summary>
    ''' For an InterfaceIsIUnknown import, the GUID and the order of the methods must match the COM
    ''' interface. Reordering or inserting members changes which slot each call reaches.
    ''' </summary>
    <ComImport(), Guid("b722bccb-4e68-101b-a2bc-00aa00404770"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
    Public Interface IOleCommandTarget
        Sub QueryStatus(ByRef pguidCmdGroup As Guid, ByVal cCmds As UInt32, <MarshalAs(UnmanagedType.LPArray, SizeParamIndex:=1)> ByVal prgCmds As OLECMD, ByRef pCmdText As OLECMDTEXT)
        Sub Exec(ByRef pguidCmdGroup As Guid, ByVal nCmdId As Long, ByVal nCmdExecOpt As Long, ByRef pvaIn As Object, ByRef pvaOut As Object)
    End Interface

    Private Enum MiscCommandTarget
        Find = 1
        ViewSource = 2
        Options = 3
    End Enum

    Public Structure OLECMD
        Public cmdID As Long
        Public cmdf As UInt64
    End Structure

    Public Structure OLECMDTEXT
        Public cmdtextf As UInt32
        Public cwActual As UInt32
        Public cwBuf As UInt32
        Public rgwz As Char
    End Structure

#End Region

    Private Sub brw_NavigateError(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateErrorEvent) Handles brw.NavigateError


        'show the error condition page for the specific error condtion
        Select Case e.statusCode
            Case 404 'The requested page cannot be found.
                Me.brw.Navigate("http://ae.reader-host.example/AE/error/404.html")
            Case 403 'The requested page is forbidden
                Me.brw.Navigate("http://ae.reader-host.example/AE/error/403.html")
            Case 500 'And internal server error has occured
                Me.brw.Navigate("http://ae.reader-host.example/AE/error/500.html")
            Case 410 'The requested page is gone and a forwarding address is unknown
                Me.brw.Navigate("http://ae.reader-host.example/AE/error/410.html")
            Case 504 'The gateway timeed out
                Me.brw.Navigate("http://ae.reader-host.example/AE/error/504.html")
            ' Status codes not listed above, including non-HTTP failures, fall here. They get a
            ' local page and a retitled window.
            Case Else 'Any other errors
                Me.brw.Navigate("C:\MAP IT\AE\cfg\no_display.html")
                Me.Text = "Ayurveda Explorer - Critical Error"
        End Select

        ' The entry is joined to the existing text with vbCr only when that text is not empty, so
        ' the first entry has no leading separator.
        Dim source As String = GetFile("C:\MAP IT\AE\cfg\log.mapae", "")
        If source <> "" Then
            source = source & vbCr & Now.ToString & " Main_Browser_Navigate_Error " & e.statusCode & " " & e.uRL
        Else
            source = source & Now.ToString & " Main_Browser_Navigate_Error " & e.statusCode & " " & e.uRL
        End If
        SaveTextToFile(source, "C:\MAP IT\AE\cfg\log.mapae", "")

    End Sub    'handles navigation error by switching to the appropriate error page

    Private Sub brwBanner_NavigateError(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateErrorEvent) Handles brwBanner.NavigateError

        'hides the banner if the navigation encounters an error
        Me.brwBanner.Visible = False

    End Sub    'handles navigation errors by the banner by hiding it

    Private Sub brw_NewWindow2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event) Handles brw.NewWindow2

        'asks the user whether they want to open in a new window, and if yes, redirects the request to a seperate instance of the browser
        Dim newWin As frmReader
        ' The prompt and the new window use navigatingTo, which holds the URL from the most recent
        ' BeforeNavigate2.
        If MsgBox("Do you wish to open a new window at: " & vbCr & navigatingTo & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "New Window - Ayurveda Exlorer") = MsgBoxResult.Yes Then
            newWin = New frmReader
            newWin.Show()
            newWin.lblDisplay.Visible = False
            newWin.brw.Visible = True
            newWin.brw.Navigate(navigatingTo)
            ' Cancel is set in both branches, so the control never opens its own window. A Yes
            ' answer goes to a new frmReader instead.
            e.cancel = True
            Beep()
        Else
            e.cancel = True
            Beep()
        End If

    End Sub    'handles for opening a page in a new window requisted with a target = _blank 

    Private Sub brw_NewWindow3(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow3Event) Handles brw.NewWindow3

        'asks the user whether they want to open in a new window, and if yes, redirects the request to a seperate instance of the browser
        Dim newWin As frmReader
        If MsgBox("Do you wish to open a new window at: " & vbCr & e.bstrUrl & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "New Window - Ayurveda Exlorer") = MsgBoxResult.Yes Then
            newWin = New frmReader
            newWin.Show()
            newWin.lblDisplay.Visible = False
            newWin.brw.Visible = True
            ' Unlike NewWindow2, this uses the URL carried by the event itself.
            newWin.brw.Navigate(e.bstrUrl)
            e.cancel = True
            Beep()
        Else
            e.cancel = True
            Beep()
        End If

    End Sub    'handles for opening a page in a new window requisted with a target = _blank 

    Private Sub brw_TitleChange(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_TitleChangeEvent) Handles brw.TitleChange

        'changes the title of the form to the name of the currently loaded document
        Me.Text = brw.LocationName & " - Ayurveda Explorer"

    End Sub    'changes the title of the form to that of the document loaded by the webbrowser

    Private Sub brwBanner_BeforeNavigate2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles brwBanner.BeforeNavigate2

        'does not allow the banner to be navigated away from
        If InStr(e.uRL, "http://ae.reader-host.example/AE/cfg/banner/") = 0 Then
            Me.brw.Navigate(e.uRL)
            Beep()
            e.cancel = True
        End If

    End Sub    'handles banner beforenavigation

    Private Sub brw_DocumentComplete(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles brw.DocumentComplete

        'changes the title of the form to that of the document loaded by the webbrowser
        Me.Text = brw.LocationName & " - Ayurveda Explorer"
        LoadCookies()

    End Sub    'changes the document name and reloads the cookies

#Region "beforenavigate2"

    Private Sub brw_BeforeNavigate2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_BeforeNavigate2Event) Handles brw.BeforeNavigate2

        '
        'carries out tasks that need to occur before a page is navigated to by the browser
        '

        'assigns the target url to the global public variable
        navigatingTo = e.uRL

        'checks to see if the browser enocunters a blank page request
        If InStr(e.uRL, "about:blank", CompareMethod.Text) <> 0 Then
            e.cancel = True
            Beep()
            Dim source As String = GetFile("C:\MAP IT\AE\cfg\log.mapae", "")
            If source <> "" Then
                source = source & vbCr & Now.ToString & " Main_Browser_About_Blank " & e.uRL
            Else
                source = source & Now.ToString & " Main_Browser_About_Blank " & e.uRL
            End If

            SaveTextToFile(source, "C:\MAP IT\AE\cfg\log.mapae", "")
            Exit Sub
        End If

        'asks the user whether they want to open in a new window
        If InStr(e.uRL, "javascript:window.open(", CompareMethod.Text) <> 0 Then

            'if the navigation request is issues by javascript's window.open, asks the user
            If MsgBox("Do you wish to open a new window at: " & vbCr & navigatingTo & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "New Window - Ayurveda Exlorer") = MsgBoxResult.Yes Then

                'the uRL is not returned in a tidy way by brw.BeforeNavigate2 so must be cleaned up
                If navigatingTo.IndexOf(ControlChars.Quote) > -1 Then
                    ' Both quote forms are searched, and double quotes are checked first. A URL
                    ' that has both uses the double-quote branch.
                    navigatingTo = navigatingTo.Substring(navigatingTo.IndexOf(ControlChars.Quote) + 1, navigatingTo.IndexOf(ControlChars.Quote, navigatingTo.IndexOf(ControlChars.Quote) + 1) - navigatingTo.IndexOf(ControlChars.Quote) - 1)
                ElseIf navigatingTo.IndexOf("'") > -1 Then
                    navigatingTo = navigatingTo.Substring(navigatingTo.IndexOf("'") + 1, navigatingTo.IndexOf("'", navigatingTo.IndexOf("'") + 1) - navigatingTo.IndexOf("'") - 1)
                End If

            Else
                e.cancel = True
                Beep()
                Dim source As String = GetFile("C:\MAP IT\AE\cfg\log.mapae", "")
                If source <> "" Then
                    source = source & vbCr & Now.ToString & " Main_Browser_Window_Open " & e.uRL
                Else
                    source = source & Now.ToString & " Main_Browser_Window_Open " & e.uRL
                End If
                SaveTextToFile(source, "C:\MAP IT\AE\cfg\log.mapae", "")

            End If
        End If

        'asks if the user wants to close the window if requested by JavaScript
        If InStr(e.uRL, "javascript:window.close()", CompareMethod.Text) <> 0 Then
            ' Close runs in the middle of the handler, and the suffix check below still runs.
            If MsgBox(Me.brw.LocationURL & vbCr & "is attempting to close the window. Do you wish to allow this?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Close Window - Ayurveda Explorer") = MsgBoxResult.Yes Then Me.Close()
        End If

        'checks and adds a suffix to a user's uRL for advertisement tracking if the uRL points to the content server
        If InStr(navigatingTo, "ae.reader-host.example", CompareMethod.Text) <> 0 Then
            ' Navigate here raises BeforeNavigate2 again for the new URL. It is not redirected a
            ' second time only if the new URL contains "?" or the newsletter path, so whatever
            ' ae_header adds decides whether this repeats.
            If navigatingTo.IndexOf("ae.reader-host.example/newsletter/") = -1 Then                  'disabled for newsletters
                If navigatingTo.IndexOf("?") = -1 Then
                    navigatingTo = navigatingTo & ae_header

                    Me.brw.Navigate(navigatingTo)
                End If
            End If
        End If

    End Sub    'handles for template and javascript related tasks that run when a page is ready to be navigated to

#End Region

    Private Sub brwBanner_NewWindow2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event) Handles brwBanner.NewWindow2

        'redirects the request to a seperate instance of the browser
        e.cancel = True
        Beep()
        Dim newWin As New frmReader
        newWin.Show()
        newWin.lblDisplay.Visible = False
        newWin.brw.Visible = True
        newWin.brw.Navigate(navigatingTo)

    End Sub    'handles banner related new windows

    Private Sub brwBanner_NewWindow3(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow3Event) Handles brwBanner.NewWindow3

        'redirects the request to a seperate instance of the browser
        e.cancel = True
        Beep()
        Dim newWin As New frmReader
        newWin.Show()
        newWin.lblDisplay.Visible = False
        newWin.brw.Visible = True
        newWin.brw.Navigate(e.bstrUrl)

    End Sub    'handles banner related new windows

    Private Sub brw_ProgressChange(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_ProgressChangeEvent) Handles brw.ProgressChange

        'progress of the transfer of information from the webserver to the browser
        Me.pgrStatus.Maximum = e.progressMax
        ' A zero value hides the bar, so the bar shows only while a transfer is under way.
        ' The -1 of a finished transfer, or a value past the maximum, is held within the bar's range.
        Me.pgrStatus.Value = Math.Max(0, Math.Min(e.progress, e.progressMax))  'if the progress is 0, hide it
        If Me.pgrStatus.Value = 0 Then
            Me.pgrStatus.Visible = False
        Else
            Me.pgrStatus.Visible = True
        End If

    End Sub    'displays and hides a progress bar to show the status of a current transfer

    Private Sub brw_StatusTextChange(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent) Handles brw.StatusTextChange

        'changes the status text according to the information that is received form the webserver

        Dim decodedStr As String = e.text
        Dim ctr1, ctr2 As Integer

        'shows the status bar if there is status text
        If decodedStr <> "" Then Me.sts.Visible = True

        'displays status output and may display a progress bar based on the tasks the webserver is executing
        If InStr(decodedStr, "Connecting to site") <> 0 Then

            decodedStr = Replace(decodedStr, "Connecting to site", "")
            decodedStr = Replace(decodedStr, " ", "")
            siteIP = decodedStr
            Me.sts.Panels(0).Text = "Connecting to IP address " & (siteIP) & "."
        ElseIf InStr(decodedStr, "Web site found") <> 0 Then
            Me.sts.Panels(0).Text = "Sent request to site."
        ElseIf InStr(decodedStr, "Start downloading from site") <> 0 Then

            decodedStr = Replace(decodedStr, "Start downloading from site:", "")
            Me.sts.Panels(0).Text = "Commenced data transfer from " & siteIP & " - " & decodedStr
        ElseIf InStr(decodedStr, "Opening page") <> 0 Then

            Me.sts.Panels(0).Text = "Parsing data in " & Me.brw.LocationURL

            'removes the bracket
        ElseIf InStr(decodedStr, "item") <> 0 And Replace(decodedStr, "(", "") Like "#*" Then

            ' Worked example: "(3 items remaining) Downloading picture x.gif" becomes "3
            ' Downloading picture x.gif", so ctr2 is 1 and remainingItems is 3.
            decodedStr = Replace(decodedStr, "(", "")
            decodedStr = Replace(decodedStr, ")", "")
            decodedStr = Replace(decodedStr, "items remaining", "")
            decodedStr = Replace(decodedStr, "item remaining", "")

            'traces the numeric value from the begining of the decodedString() variable until it reaches a character other than a number
            ctr2 = 0

            ' The loop counts the leading digits of the status text; ctr2 ends as that count and
            ' is used below to split the number from the item name.
            For ctr1 = 0 To decodedStr.Length - 1

                'on each iteration the counter is incremented if the next character is an integer, also it should not encounter a space before it encounters a numeric character
                If decodedStr.Chars(ctr1) = "0" Or decodedStr.Chars(ctr1) = "1" Or decodedStr.Chars(ctr1) = "2" Or decodedStr.Chars(ctr1) = "3" Or decodedStr.Chars(ctr1) = "4" Or decodedStr.Chars(ctr1) = "5" Or decodedStr.Chars(ctr1) = "6" Or decodedStr.Chars(ctr1) = "7" Or decodedStr.Chars(ctr1) = "8" Or decodedStr.Chars(ctr1) = "9" Then

                Else
                    Exit For
                End If
                ctr2 = ctr2 + 1
            Next

            'sets a variable to equal the leading digits of the string which contain the number of remaining items to be downloaded
            Dim remainingItems As Integer = CInt(Strings.Left(decodedStr, ctr2))

            'removes the items up to the item name from the string
            decodedStr = decodedStr.Remove(0, ctr2)
            ' After the count is removed, the leading spaces stay in front of the item name.
            decodedStr = Replace(decodedStr, "Downloading picture ", "")

            'displays the output
            Me.sts.Panels(0).Text = "Downloading item " & remainingItems & " - " & decodedStr

        ElseIf InStr(decodedStr, "Done") <> 0 Then
            Me.sts.Panels(0).Text = "Document transfer complete."
            documentComplete = True
        ElseIf decodedStr = "" Then

            ' documentComplete is only set by the "Done" branch. Once it is set, empty status text
            ' shows the completion message instead of hiding the bar.
            If documentComplete Then
                Me.sts.Panels(0).Text = "Document transfer complete."
            Else
                Me.sts.Visible = False
            End If
        Else
            Me.sts.Panels(0).Text = decodedStr
        End If

    End Sub    'changes the statusbar element to display the transfer information as it is received form the webserver

    Private Sub brw_SetSecureLockIcon(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_SetSecureLockIconEvent) Handles brw.SetSecureLockIcon

        'displays the security level of the request
        Dim bmpImage As Bitmap
        Dim bmpIcon As Icon
        Try
            ' Values 3 to 6 share image 9 and differ only in the tooltip. Values outside 0 to 6
            ' leave the panel unchanged.
            Select Case e.secureLockIcon
                Case 0
                    bmpImage = New Bitmap(imlSmallIcons.Images(8))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "Insecure"
                Case 1
                    bmpImage = New Bitmap(imlSmallIcons.Images(13))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "Mixed Security Level"
                Case 2
                    bmpImage = New Bitmap(imlSmallIcons.Images(14))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "Unknown Security Level"
                Case 3
                    bmpImage = New Bitmap(imlSmallIcons.Images(9))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "40 Bit Security Level"
                Case 4
                    bmpImage = New Bitmap(imlSmallIcons.Images(9))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "56 Bit Security Level"
                Case 5
                    bmpImage = New Bitmap(imlSmallIcons.Images(9))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "Fortezza Security Level"
                Case 6
                    bmpImage = New Bitmap(imlSmallIcons.Images(9))
                    bmpIcon = Icon.FromHandle(bmpImage.GetHicon)
                    Me.sts.Panels(3).Icon = bmpIcon
                    Me.sts.Panels(3).ToolTipText = "128 Bit Security Level"
            End Select
        Catch Ex As Exception
            'dead block used when the status of the connection cannot be ascertained
        End Try
    End Sub    'displays the security level of the request

    Private Sub brwBanner_NavigateComplete2(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles brwBanner.NavigateComplete2

        'log the navigation complete atttempt
        Dim source As String = GetFile("C:\MAP IT\AE\cfg\log.mapae", "")
        If source <> "" Then
            source = source & vbCr & Now.ToString & " Notification_Window_Navigate_Complete " & e.uRL
        Else
            source = source & Now.ToString & " Notification_Window_Navigate_Complete " & e.uRL
        End If
        SaveTextToFile(source, "C:\MAP IT\AE\cfg\log.mapae", "")
        ' Cookies and favorites are reloaded after every banner navigation, after the log entry is
        ' written.
        LoadCookies()
        LoadFavorites()

    End Sub    'logs the banner navigation and reloads the cookies and favorites

    Private Sub brwBanner_DocumentComplete(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles brwBanner.DocumentComplete

        'reloads the cookies to ensure complete compatibility
        LoadCookies()

    End Sub    'reloads the cookies when the banner has loaded

    Private Sub brw_WindowClosing(ByVal sender As System.Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_WindowClosingEvent) Handles brw.WindowClosing

        'closes the form in case a webpage requests with javascript that it be closed
        Me.Close()

    End Sub    'handles the closing instruction from a webpage

End Class
