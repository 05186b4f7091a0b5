''' <summary>
''' Both tests drive the two settings dialogs directly: frmIset keeps the search and news sites,
''' frmMset the mail site, and OK writes them to the saved files under the two cfg folders. The
''' first test checks that a reopened dialog shows what OK saved and that Cancel writes nothing. The
''' second test removes both cfg folders so the save fails, and expects a message box titled
''' "Ayurveda Explorer" while the dialog stays open.
''' </summary>
Public Class SettingsTests
    Inherits Program

    <Fact>
    Public Sub InternetAndMailSettings_SaveOnOk_ShowOnReopen_CancelSavesNothing()
        Dim internet As New frmIset
        internet.Show()
        internet.txtSearch.Text = "http://www.vendor.example/links/"
        internet.txtNews.Text = "http://portal.vendor.example/AE/tip/"
        internet.btnOK.PerformClick()
        Dim mail As New frmMset
        mail.Show()
        mail.txtMail.Text = "http://shop.vendor.example/"
        mail.btnOK.PerformClick()

        internet = New frmIset
        internet.Show()
        Assert.Equal("http://www.vendor.example/links/", internet.txtSearch.Text)
        Assert.Equal("http://portal.vendor.example/AE/tip/", internet.txtNews.Text)
        internet.txtSearch.Text = "http://unsaved.example/"
        internet.btnCancel.PerformClick()
        mail = New frmMset
        mail.Show()
        Assert.Equal("http://shop.vendor.example/", mail.txtMail.Text)

        internet = New frmIset
        internet.Show()
        Assert.Equal("http://www.vendor.example/links/", internet.txtSearch.Text)
    End Sub

    <Fact>
    Public Sub Settings_AFailedSave_SaysWhy_AndKeepsTheDialogOpen()
        Directory.Delete("C:/TALLANIX/AE/cfg", True)
        Directory.Delete("C:/Fabrikam/AE/cfg", True)
        For Each dialog As Form In {New frmIset, New frmMset}
            dialog.Show()
            Dim box As Form = Nothing
            ' The newest visible form after OK is taken as the error box and closed, so that the
            ' click can return.
            WithDialog(Of Form)(Sub(shown)
                                    box = shown
                                    shown.Close()
                                End Sub, AddressOf dialog.AcceptButton.PerformClick)
            Assert.Equal("Ayurveda Explorer", box.Text)
            Assert.True(dialog.Visible)
        Next
    End Sub

End Class
