' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser), which Mono
' lacks. It is no renderer: it fetches a page (http and https through WebRequest, so the proxy
' setting applies; a local path or file: URL from disk), shows the page's text with a clickable
' list of its links, keeps a history, and raises the events the form handles in the real
' control's order. Of script, only javascript:window.open('url') is followed.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Public Event BeforeNavigate2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)
        Public Event NavigateComplete2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateComplete2Event)
        Public Event DocumentComplete(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)
        Public Event NavigateError(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NavigateErrorEvent)
        Public Event NewWindow2(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NewWindow2Event)
        Public Event NewWindow3(ByVal sender As Object, ByVal e As DWebBrowserEvents2_NewWindow3Event)
        Public Event TitleChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_TitleChangeEvent)
        Public Event StatusTextChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_StatusTextChangeEvent)
        Public Event ProgressChange(ByVal sender As Object, ByVal e As DWebBrowserEvents2_ProgressChangeEvent)
        Public Event SetSecureLockIcon(ByVal sender As Object, ByVal e As DWebBrowserEvents2_SetSecureLockIconEvent)
        Public Event WindowClosing(ByVal sender As Object, ByVal e As DWebBrowserEvents2_WindowClosingEvent)

        ' The codes the real control reports for a failed connection and a missing file.
        Private Const INET_E_RESOURCE_NOT_FOUND As Integer = &H800C0005
        Private Const INET_E_OBJECT_NOT_FOUND As Integer = &H800C0006

        Private ReadOnly pageText As New TextBox
        Private ReadOnly pageLinks As New ListBox
        Private ReadOnly linksHeight As Integer = pageLinks.Height
        Private ReadOnly history As New List(Of String)
        Private place As Integer = -1
        Private navigation As Integer
        Private pageSource As String
        Private pageDocument As Object

        Private pageURL As String = ""
        Private pageName As String = ""

        ''' <summary>
        ''' OcxState is a plain stored value here that nothing reads back, unlike AxHost, whose
        ''' OcxState carries the persisted state it applies to the ActiveX control.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public ReadOnly Property LocationURL As String
            Get
                Return pageURL
            End Get
        End Property

        Public ReadOnly Property LocationName As String
            Get
                Return pageName
            End Get
        End Property

        Public Sub New()
            pageText.Multiline = True
            pageText.ReadOnly = True
            pageText.ScrollBars = ScrollBars.Vertical
            pageText.Dock = DockStyle.Fill
            pageLinks.Dock = DockStyle.Bottom
            AddHandler pageLinks.Click, AddressOf FollowLink
            Controls.Add(pageText)
            Controls.Add(pageLinks)
        End Sub

        ' A wide, short control (the banner) has the links beside the text; any other has them
        ' below it, in at most half of the height.
        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            If Width > 4 * Height Then
                pageLinks.Dock = DockStyle.Right
                pageLinks.Width = Width \ 2
            Else
                pageLinks.Dock = DockStyle.Bottom
                pageLinks.Height = Math.Min(linksHeight, Height \ 2)
            End If
            MyBase.OnResize(e)
        End Sub

        ' Nothing until a page has loaded; after, an object that a cast to IOleCommandTarget
        ' accepts.
        Public ReadOnly Property Document As Object
            Get
                Return pageDocument
            End Get
        End Property

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, unlike AxHost, whose EndInit finishes
        ''' setting up the ActiveX control.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Navigate takes only the address, and the whole load runs before it returns, so every
        ''' event for the page is raised inside this call. The real control also takes optional
        ''' flags, target frame, post data and headers, returns at once and raises the events later.
        ''' </summary>
        Public Sub Navigate(ByVal url As String)
            Load(url, True)
        End Sub

        ''' <summary>
        ''' With no earlier page, GoBack does nothing here, and GoForward likewise at the end of the
        ''' history; the real control's GoBack and GoForward throw in those cases.
        ''' </summary>
        Public Sub GoBack()
            If place > 0 Then
                place -= 1
                Load(history(place), False)
            End If
        End Sub

        Public Sub GoForward()
            If place < history.Count - 1 Then
                place += 1
                Load(history(place), False)
            End If
        End Sub

        ''' <summary>
        ''' Refresh2 takes no refresh level and reloads through the same path as Navigate, so
        ''' BeforeNavigate2 and NavigateComplete2 are raised as for a new page, which the real
        ''' control does not do on a refresh.
        ''' </summary>
        Public Sub Refresh2()
            If LocationURL <> "" Then Load(LocationURL, False)
        End Sub

        Public Sub [Stop]()
            navigation += 1
            Status("")
        End Sub

        Private Sub Load(ByVal url As String, ByVal record As Boolean)
            ' A Navigate from inside an event handler raises the counter and so supersedes this one.
            navigation += 1
            Dim mine As Integer = navigation
            Dim before As New DWebBrowserEvents2_BeforeNavigate2Event(url)
            RaiseEvent BeforeNavigate2(Me, before)
            If before.cancel OrElse mine <> navigation Then Return
            If url.StartsWith("javascript:", StringComparison.OrdinalIgnoreCase) Then
                Dim target As Match = Regex.Match(url, "window\.open\(\s*['""]([^'""]*)")
                If target.Success Then OpenWindow(target.Groups(1).Value)
                Return
            End If

            Dim source As String
            Dim web As Boolean = url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse url.StartsWith("https://", StringComparison.OrdinalIgnoreCase)
            Try
                If web Then
                    source = Fetch(url)
                Else
                    source = File.ReadAllText(If(url.StartsWith("file:", StringComparison.OrdinalIgnoreCase), New Uri(url).LocalPath, url))
                End If
            Catch ex As WebException When TypeOf ex.Response Is HttpWebResponse
                RaiseEvent NavigateError(Me, New DWebBrowserEvents2_NavigateErrorEvent(url, CInt(CType(ex.Response, HttpWebResponse).StatusCode)))
                Return
            Catch ex As WebException
                RaiseEvent NavigateError(Me, New DWebBrowserEvents2_NavigateErrorEvent(url, INET_E_RESOURCE_NOT_FOUND))
                Return
            Catch ex As IOException
                RaiseEvent NavigateError(Me, New DWebBrowserEvents2_NavigateErrorEvent(url, INET_E_OBJECT_NOT_FOUND))
                Return
            End Try
            If mine <> navigation Then Return

            Status("Opening page " & url & "...")
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent(source.Length, source.Length))
            RaiseEvent SetSecureLockIcon(Me, New DWebBrowserEvents2_SetSecureLockIconEvent(If(url.StartsWith("https:", StringComparison.OrdinalIgnoreCase), 6, 0)))
            If record Then
                history.RemoveRange(place + 1, history.Count - place - 1)
                history.Add(url)
                place = history.Count - 1
            End If
            ShowPage(url, source)
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event(url))
            If mine <> navigation Then Return
            RaiseEvent TitleChange(Me, New DWebBrowserEvents2_TitleChangeEvent(LocationName))
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(url))
            If mine <> navigation Then Return
            Status("Done")
            RaiseEvent ProgressChange(Me, New DWebBrowserEvents2_ProgressChangeEvent(0, source.Length))
            Status("")
        End Sub

        Private Function Fetch(ByVal url As String) As String
            Dim site As Uri = WebRequest.DefaultWebProxy.GetProxy(New Uri(url))
            Dim address As String = site.Host
            Try
                address = Dns.GetHostAddresses(site.Host)(0).ToString
            Catch ex As Exception
            End Try
            Status("Connecting to site " & address)
            Using response As WebResponse = WebRequest.Create(url).GetResponse()
                Status("Web site found. Waiting for reply...")
                Status("Start downloading from site: " & url)
                Using reader As New StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            End Using
        End Function

        Private Sub Status(ByVal text As String)
            RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent(text))
        End Sub

        ' Shows the page's text and its links, and takes its title and address.
        Private Sub ShowPage(ByVal url As String, ByVal source As String)
            Dim title As Match = Regex.Match(source, "<title[^>]*>(.*?)</title>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            pageURL = url
            pageName = If(title.Success, WebUtility.HtmlDecode(title.Groups(1).Value.Trim), url)
            pageSource = source
            pageDocument = New PageDocument(Me).GetTransparentProxy()
            Dim text As String = Regex.Replace(source, "<(script|style|title)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            text = Regex.Replace(Regex.Replace(text, "\s+", " "), "<(br|/p|/div|/h\d|/li|/tr)[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
            text = WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", ""))
            pageText.Text = Regex.Replace(text, "( *\r\n *)+", vbCrLf).Trim
            pageLinks.Items.Clear()
            For Each link As Match In Regex.Matches(source, "<a\s([^>]*?)href\s*=\s*[""']([^""']*)[""']([^>]*)>(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim address As String = link.Groups(2).Value
                Try
                    address = New Uri(New Uri(url), address).ToString
                Catch ex As UriFormatException
                End Try
                pageLinks.Items.Add(New PageLink With {
                    .Text = Regex.Replace(link.Groups(4).Value, "<[^>]*>", "").Trim,
                    .Address = address,
                    .Blank = Regex.IsMatch(link.Groups(1).Value & link.Groups(3).Value, "target\s*=\s*[""']?_blank", RegexOptions.IgnoreCase)})
            Next
        End Sub

        Private Sub FollowLink(ByVal sender As Object, ByVal e As EventArgs)
            Dim link As PageLink = TryCast(pageLinks.SelectedItem, PageLink)
            If link Is Nothing Then Return
            If link.Blank Then
                OpenWindow(link.Address)
            Else
                Navigate(link.Address)
            End If
        End Sub

        ' A target="_blank" link or window.open asks the host for a new window.
        Private Sub OpenWindow(ByVal url As String)
            Dim third As New DWebBrowserEvents2_NewWindow3Event(url)
            RaiseEvent NewWindow3(Me, third)
            ' Nothing the handlers set on the NewWindow2 event is read, and no window opens here;
            ' the real control, left uncancelled, opens the page in a new browser window or in the
            ' one the handler supplies.
            If Not third.cancel Then RaiseEvent NewWindow2(Me, New DWebBrowserEvents2_NewWindow2Event)
        End Sub

        ' The document's commands: 1 Find, 2 View Source, 3 Internet Options.
        Friend Sub Exec(ByVal command As Integer)
            Select Case command
                Case 1
                    Dim what As String = InputBox("Find what:", "Find")
                    Dim at As Integer = If(what = "", -1, pageText.Text.IndexOf(what, StringComparison.OrdinalIgnoreCase))
                    If at >= 0 Then
                        pageText.Focus()
                        pageText.Select(at, what.Length)
                    End If
                Case 2
                    ShowWindow("Source of " & LocationURL, pageSource)
                Case 3
                    ShowWindow("Internet Options", "Internet Options belong to Internet Explorer, which this machine lacks.")
            End Select
        End Sub

        Private Sub ShowWindow(ByVal title As String, ByVal text As String)
            Dim window As New Form With {.Text = title, .Width = 600, .Height = 400}
            window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = text.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf)})
            window.Show()
        End Sub

        Private Class PageLink
            Public Text As String
            Public Address As String
            Public Blank As Boolean
            Public Overrides Function ToString() As String
                Return Text & "  <" & Address & ">" & If(Blank, "  (new window)", "")
            End Function
        End Class

    End Class

End Namespace
