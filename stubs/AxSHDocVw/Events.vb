' Stand-in for the event classes of the Internet Explorer control (AxSHDocVw): each carries
' the fields that the form reads or sets.
Namespace AxSHDocVw

    ''' <summary>
    ''' The interop class also carries pDisp, flags, targetFrameName, postData and headers; this
    ''' stub keeps only uRL and cancel.
    ''' </summary>
    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public uRL As Object
        Public cancel As Boolean
        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NavigateComplete2Event
        Public uRL As Object
        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public uRL As Object
        Public Sub New(ByVal uRL As Object)
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NavigateErrorEvent
        Public uRL As Object
        Public statusCode As Object
        Public cancel As Boolean
        Public Sub New(ByVal uRL As Object, ByVal statusCode As Object)
            Me.uRL = uRL
            Me.statusCode = statusCode
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NewWindow2Event
        Public cancel As Boolean
    End Class

    Public Class DWebBrowserEvents2_NewWindow3Event
        Public bstrUrl As String
        Public cancel As Boolean
        Public Sub New(ByVal bstrUrl As String)
            Me.bstrUrl = bstrUrl
        End Sub
    End Class

    Public Class DWebBrowserEvents2_TitleChangeEvent
        Public text As String
        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub
    End Class

    Public Class DWebBrowserEvents2_StatusTextChangeEvent
        Public text As String
        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub
    End Class

    Public Class DWebBrowserEvents2_ProgressChangeEvent
        Public progress As Integer
        Public progressMax As Integer
        Public Sub New(ByVal progress As Integer, ByVal progressMax As Integer)
            Me.progress = progress
            Me.progressMax = progressMax
        End Sub
    End Class

    Public Class DWebBrowserEvents2_SetSecureLockIconEvent
        Public secureLockIcon As Integer
        Public Sub New(ByVal secureLockIcon As Integer)
            Me.secureLockIcon = secureLockIcon
        End Sub
    End Class

    Public Class DWebBrowserEvents2_WindowClosingEvent
        Public cancel As Boolean
    End Class

End Namespace
