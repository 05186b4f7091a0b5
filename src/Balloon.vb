' Shows a balloon tip on an existing tray NotifyIcon. When the NotifyIcon type has a private id
' field, NotifyBalloon reads that id and its private window's handle by reflection. It then sends
' NIM_MODIFY with NIF_INFO to Shell_NotifyIconA so the shell attaches the balloon to that icon.
' Otherwise it falls back to the icon's own ShowBalloonTip, and the constants and structure mirror
' the shell32 values and layout that call needs.
Option Explicit On 

Imports System.Runtime.InteropServices

Public Class Balloon
    ''' <summary>
    ''' A Declare without a charset binds as ANSI, so the ByValTStr fields below are marshaled as
    ''' single-byte strings of the stated character counts.
    ''' </summary>
    Private Declare Function Shell_NotifyIconA Lib "shell32" _
         (ByVal dwMessage As Integer, _
         ByRef pnid As NOTIFYICONDATA) As Integer

    ''' <summary>
    ''' The values equal both NIIF_INFO/NIIF_ERROR and ToolTipIcon.Info/Error, so one value serves
    ''' the shell call and the cast in the fallback.
    ''' </summary>
    Public Enum BalloonMessageType As Integer
        None = 0 'dont use
        Info = 1
        [Error] = 3

    End Enum

    Public Const NIM_ADD As Int32 = &H0 'Adds the icon to the status area.
    Public Const NIM_MODIFY As Int32 = &H1 'Modifies the icon in the status area.
    Public Const NIM_DELETE As Int32 = &H2 'Removes the icon from the status area.
    Public Const NIM_SETVERSION As Int32 = &H4


    Public Const NOTIFYICON_VERSION As Integer = 5

    ''' <summary>
    ''' Field order and sizes must follow the native structure, because the shell reads it by offset
    ''' and checks cbSize.
    ''' </summary>
    Public Structure NOTIFYICONDATA
        Public cbSize As Integer
        Public hwnd As IntPtr
        Public uID As Integer
        Public uFlags As Integer
        Public uCallbackMessage As IntPtr
        Public hIcon As IntPtr
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> _
        Public szTip As String
        Public dwState As Integer
        Public dwStateMask As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=256)> _
        Public szInfo As String
        Public uTimeout As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=64)> _
        Public szInfoTitle As String
        Public dwInfoFlags As Integer
    End Structure

    Public Const NIF_MESSAGE As Integer = 1
    Public Const NIF_ICON As Integer = 2
    Public Const NIF_STATE As Integer = 8
    Public Const NIF_INFO As Integer = 16
    Public Const NIF_TIP As Integer = 4

    Public Const NIIF_ERROR As Integer = 3
    Public Const NIIF_INFO As Integer = 1
    Public Const NIIF_NONE As Integer = 0


    Public Const NIM_SETFOCUS As Integer = 3


    Shared Sub NotifyBalloon(ByRef ntfyIcon As NotifyIcon, ByVal Title As String, ByVal Info As String, ByVal Type As BalloonMessageType, ByVal Timeout As Integer)

        Dim ntfyIconT As System.Type = GetType(NotifyIcon)

        ' Where NotifyIcon has no Win32 fields (Mono), the icon shows the balloon itself.
        If ntfyIconT.GetField("id", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) Is Nothing Then
            ntfyIcon.BalloonTipTitle = Title
            ntfyIcon.BalloonTipText = Info
            ntfyIcon.BalloonTipIcon = CType(Type, ToolTipIcon)
            ntfyIcon.ShowBalloonTip(Timeout)
            Exit Sub
        End If

        'Get handle to the main window of this icon instance
        Dim niHwnd As IntPtr = CType(ntfyIconT.GetField("window", _
           Reflection.BindingFlags.Instance Or _
           Reflection.BindingFlags.NonPublic).GetValue(ntfyIcon), NativeWindow).Handle

        'Get internal identifier of this icon instance
        Dim niID As Integer = CInt(ntfyIconT.GetField("id", _
           Reflection.BindingFlags.NonPublic Or _
           Reflection.BindingFlags.Instance).GetValue(ntfyIcon))

        Dim ntfyicondat As New NOTIFYICONDATA
        ntfyicondat.cbSize = 0
        ntfyicondat.dwInfoFlags = 0
        ntfyicondat.dwState = 0
        ntfyicondat.dwStateMask = 0
        ntfyicondat.hIcon = IntPtr.Zero
        ntfyicondat.szTip = ""
        ntfyicondat.uCallbackMessage = New IntPtr(512)
        ntfyicondat.szInfoTitle = Title
        ntfyicondat.uTimeout = Timeout
        ntfyicondat.hwnd = niHwnd
        ntfyicondat.uID = niID
        ntfyicondat.dwInfoFlags = Type
        ' Replaces the earlier assignment, so this path always sends 5 and the Timeout argument
        ' only reaches the fallback.
        ntfyicondat.uTimeout = 5

        'the info to attach

        ntfyicondat.szInfo = Info
        ' With only NIF_INFO set, the shell takes the info text, title, flags and timeout and
        ' leaves the icon, tip and callback unchanged.
        ntfyicondat.uFlags = NIF_INFO
        ntfyicondat.cbSize = Marshal.SizeOf(ntfyicondat)

        Shell_NotifyIconA(NIM_MODIFY, ntfyicondat)

    End Sub


End Class
