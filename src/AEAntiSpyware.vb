' Flags cookie files whose site appears in a downloaded cookie-site list. GetCookieDefinitions
' must run first: it fetches the list through Request, which puts the ae_version value in its user
' agent, and fills the array that SpywareCookie scans. Each match is appended to two
' carriage-return-separated strings, read back through BadCookies and BadCookieTitles. Matches
' keep adding up across calls until ClearBadCookies resets them.
Imports System.IO, System.Net, System.Text

Public Class AEAntiSpyware

    Private version As String = "No version supplied"
    Private pCookieSites As String 'URL cookie site list
    Private pCookieArray() As String = {} 'array of cookie site names
    Private strBadCookies As String 'string containing Anti Spyware-determined 'bad cookies'....
    Private strBadCookieTitles As String
    Private pBad As Boolean = False 'indicates there are bad cookies.....
    Private found As Boolean = False

    Public Property ae_version() As String
        Get
            Return version
        End Get
        Set(ByVal Value As String)
            version = Value
        End Set
    End Property

    Public ReadOnly Property CookieSites()
        Get
            Return pCookieArray
        End Get
    End Property
    Public ReadOnly Property BadCookies()
        Get
            ' Each entry is appended with a trailing vbCr, so the split array ends with an empty
            ' element; two flagged cookies give three elements.
            Return Split(strBadCookies, vbCr)
        End Get
    End Property
    Public ReadOnly Property BadCookieTitles()
        Get
            Return Split(strBadCookieTitles, vbCr)
        End Get
    End Property
    Public Function GetCookieDefinitions() As Boolean
        'Gets latest cookie information from the AE Definitions...
        Try
            pCookieSites = Request("http://www.aesite.example/AE/cfg/anti-spy/cookie_sites.mapae")
            ' Splitting on vbCr alone leaves a leading line feed on entries of a CRLF list; the
            ' containment test in SpywareCookie still matches them.
            pCookieArray = Split(pCookieSites, vbCr)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub ClearBadCookies()
        strBadCookies = ""
        strBadCookieTitles = ""
    End Sub

    Public Property bad() As Boolean
        Get
            Return pBad
        End Get
        Set(ByVal Value As Boolean)
            pBad = Value
        End Set
    End Property
    Public Function SpywareCookie(ByVal CookieName As String, ByVal CookieTitle As String)
        CookieTitle = CookieTitle.Substring(0, CookieTitle.LastIndexOf("."))
        Dim s As Object, URL As String
        found = False
        ' Until GetCookieDefinitions has fetched the list, it is empty and no cookie is flagged.
        For Each s In pCookieArray
            URL = ""
            If CookieTitle.IndexOf("@") <> -1 Then
                If CookieTitle.IndexOf("[") > 0 Then
                    ' Takes the text between @ and [, giving "ads.example" for the example above.
                    URL = Trim(CookieTitle.Substring(CookieTitle.IndexOf("@") + 1, CookieTitle.IndexOf("[") - CookieTitle.IndexOf("@") - 1))
                Else
                    URL = Trim(CookieTitle.Substring(CookieTitle.IndexOf("@") + 1))
                End If
            End If
            ' Case-insensitive containment, so an entry "x.ads.example" matches "ads.example"; a
            ' title without @ leaves URL empty, InStr then returns 1, and the first entry matches.
            If InStr(CStr(s), URL, vbTextCompare) Then
                found = True
                strBadCookies = strBadCookies & CookieName & vbCr
                strBadCookieTitles = strBadCookieTitles & CookieTitle & vbCr
                Exit For
            End If
            ' Pumps window messages between entries so the UI keeps responding.
            Application.DoEvents()
        Next
        If found = False Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function Request(ByVal path As String)
        Dim fs As Stream
        Dim webReq As WebRequest
        webReq = WebRequest.Create(path)
        If (TypeOf (webReq) Is HttpWebRequest) Then
            CType(webReq, HttpWebRequest).UserAgent = "AE (" & version & ", Anti-Spyware Utility)"
        End If
        Dim response As WebResponse = webReq.GetResponse()
        fs = response.GetResponseStream()
        Dim file As New StreamReader(fs, System.Text.Encoding.Default)
        Request = file.ReadToEnd 'write the information to the output stream.....
        response.Close()
    End Function

End Class
