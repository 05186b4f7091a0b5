' Builds the reader form, hands it the first command-line argument if there is one, then runs it
' as the main window.
Option Strict Off
Option Explicit On

Module Module1

#Region "Main"
    <STAThread()> _
    Public Sub main()
        Dim arr As Array = Environment.GetCommandLineArgs()
        Dim MainForm As New frmReader()
        ' Element 0 is the program's own path.
        If arr.Length > 1 Then
            MainForm.commandLine(arr(1))
        End If
        Application.Run(MainForm)
    End Sub
#End Region

End Module
