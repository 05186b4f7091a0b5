' Stand-in for the Internet Explorer shell helper (SHDocVw.ShellUIHelper): adds a favourite as
' a .url file and shows a plain dialog to organise the favourites. Where Mono has no Favorites
' folder, it is <ApplicationData>/Favorites, as the program takes it.
Imports System.IO

Namespace SHDocVw

    Public Class ShellUIHelper

        Private Shared Function Favorites() As String
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
            If folder = "" Then folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Favorites")
            Directory.CreateDirectory(folder)
            Return folder
        End Function

        ''' <summary>
        ''' The real AddFavorite shows the browser's Add Favorite dialog; this stub writes the .url
        ''' file at once, with no prompt.
        ''' </summary>
        Public Sub AddFavorite(ByVal URL As String, Optional ByRef Title As Object = Nothing)
            Dim name As String = CStr(Title)
            For Each c As Char In Path.GetInvalidFileNameChars()
                name = name.Replace(c, "_"c)
            Next
            File.WriteAllText(Path.Combine(Favorites(), name & ".url"), "[InternetShortcut]" & vbCrLf & "URL=" & URL & vbCrLf)
        End Sub

        Public Sub ShowBrowserUI(ByVal bstrName As String, ByRef pvarIn As Object)
            ' Names other than OrganizeFavorites do nothing here, unlike the real helper.
            If bstrName <> "OrganizeFavorites" Then Return
            Dim dialog As New Form With {.Text = "Organize Favorites", .Width = 360, .Height = 300}
            Dim list As New ListBox With {.Dock = DockStyle.Fill}
            Dim delete As New Button With {.Text = "&Delete", .Dock = DockStyle.Bottom}
            Dim close As New Button With {.Text = "&Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            list.Items.AddRange(Directory.GetFiles(Favorites(), "*.url").Select(AddressOf Path.GetFileName).ToArray)
            AddHandler delete.Click, Sub()
                                         If list.SelectedItem Is Nothing Then Return
                                         File.Delete(Path.Combine(Favorites(), CStr(list.SelectedItem)))
                                         list.Items.Remove(list.SelectedItem)
                                     End Sub
            dialog.Controls.AddRange(New Control() {list, delete, close})
            dialog.CancelButton = close
            dialog.ShowDialog()
        End Sub

    End Class

End Namespace
