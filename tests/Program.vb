Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives the program's forms as a user would: the tests run in the working folder that
' stubs/sites/with-sites.sh lays out, with the site stand-in as the proxy.
Public MustInherit Class Program
    Implements IDisposable

    Protected Const SavedSearch As String = "C:\TALLANIX\AE\cfg\d_search.mapae"
    Protected Const SavedNews As String = "C:\TALLANIX\AE\cfg\d_news.mapae"
    Protected Const SavedEmail As String = "C:\Fabrikam\AE\cfg\d_email.mapae"

    Protected ReadOnly Cookies As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Cookies")
    Protected ReadOnly Favorites As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Favorites")

    Shared Sub New()
        ' The runner starts in the tests' own folder; the program's C:\ paths lie under the
        ' working folder that the script started in.
        Environment.CurrentDirectory = Environment.GetEnvironmentVariable("PWD")
    End Sub

    Protected Sub New()
        For Each folder As String In {Cookies, Favorites}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
            Directory.CreateDirectory(folder)
        Next
        For Each saved As String In {SavedSearch, SavedNews, SavedEmail}
            ' A test may take a settings folder away; the next finds it there again.
            Directory.CreateDirectory(Path.GetDirectoryName(saved.Replace("\", "/")))
            File.Delete(saved.Replace("\", "/"))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono's NotifyIcon finalizer talks to the display; run it while the display is there.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray
            form.Dispose()
        Next
    End Sub

    ' A main window as Module1 makes it, shown so that it loads.
    Protected Shared Function Open(Optional ByVal url As String = Nothing) As frmReader
        Dim reader As New frmReader
        If url IsNot Nothing Then reader.commandLine(url)
        reader.Show()
        Return reader
    End Function

    Protected Shared Sub Click(ByVal button As ToolBarButton)
        Raise(button.Parent, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    ' Raises an event that the control raises only from user input.
    Protected Shared Sub Raise(ByVal control As Object, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

    ' Calls a handler of brw's events with values that the stand-in's pages do not give.
    Protected Shared Sub Fire(ByVal reader As frmReader, ByVal handler As String, ByVal e As Object)
        GetType(frmReader).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(reader, {reader.brw, e})
    End Sub

    Protected Shared Function Field(ByVal reader As frmReader, ByVal name As String) As Object
        Return GetType(frmReader).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(reader)
    End Function

    ' Runs answer on the newest dialog of type T once a modal call shows it, then that call.
    Protected Shared Sub WithDialog(Of T As Form)(ByVal answer As Action(Of T), ByVal modal As Action)
        Dim handler As EventHandler = Sub()
                                          Dim dialog As T = Application.OpenForms.OfType(Of T).LastOrDefault
                                          If dialog IsNot Nothing AndAlso dialog.Visible Then
                                              RemoveHandler Application.Idle, handler
                                              answer(dialog)
                                          End If
                                      End Sub
        AddHandler Application.Idle, handler
        modal()
    End Sub

End Class
