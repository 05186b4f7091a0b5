Public Class frmIset

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim d_news As String = ""
    Dim d_email As String = ""
    Dim d_search As String = ""
    Private plugins_list As Object
    Private plugins_version As Object
    'loads a file into a string variable and returns the contents.
    Function GetFile(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Try
            Dim strContents As String
            Dim objReader As System.IO.StreamReader
            objReader = New IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ' Handle exception.
            ErrInfo = Ex.Message
        End Try
    End Function

    'save a string variable to disk and overwrites any file already at that location
    Function SaveTextToFile(ByVal strData As String, _
        ByVal FullPath As String, _
        Optional ByRef ErrInfo As String = "") As Boolean
        ' Stays False unless the writer is opened, written and closed without an exception; on a
        ' failure ErrInfo takes the exception's message.
        Dim bAns As Boolean = False
        Try
            Dim objWriter As System.IO.StreamWriter
            objWriter = New System.IO.StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ' Handle exception.
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'save contents of textboxes to setting config files and close form; a failed save says why and keeps the form open
        Dim errInfo As String = ""
        If SaveTextToFile(txtSearch.Text, "C:\TALLANIX\AE\cfg\d_search.mapae", errInfo) And SaveTextToFile(txtNews.Text, "C:\TALLANIX\AE\cfg\d_news.mapae", errInfo) Then
            Me.Close()
        Else
            MsgBox(errInfo, MsgBoxStyle.Exclamation, "Ayurveda Explorer")
        End If
    End Sub

    Private Sub lnkSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearch.LinkClicked
        'open AE reader window and load the help page
        Dim objFrmReader As New frmReader
        objFrmReader.Show()
        objFrmReader.lblDisplay.Visible = False
        objFrmReader.brw.Visible = True
        'call help page
        objFrmReader.brw.Navigate("http://www.aesite.example/AE/help/")
    End Sub

    ''' <summary>
    ''' Each read is independent, so a missing file leaves only its own field as Nothing. The
    ''' paths are the ones btnOK writes.
    ''' </summary>
    Private Sub refreshDefaults()
        '    read existing defaults cfg
        Me.d_search = GetFile("C:\TALLANIX\AE\cfg\d_search.mapae")
        Me.d_email = GetFile("C:\TALLANIX\AE\cfg\d_email.mapae")
        Me.d_news = GetFile("C:\TALLANIX\AE\cfg\d_news.mapae")
        Me.plugins_list = GetFile("C:\TALLANIX\AE\cfg\plugins\plugins_list.mapae")
        Me.plugins_version = GetFile("C:\TALLANIX\AE\cfg\plugins\plugins_version.mapae")
    End Sub

    Private Sub frmIset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' refresh settings and show cfg values for news site and search site
        refreshDefaults()
        ' A field left as Nothing by GetFile shows as an empty box, because a TextBox turns a
        ' Nothing Text into an empty string.
        txtNews.Text = d_news
        txtSearch.Text = d_search
    End Sub

    ''' <summary>
    ''' This opens the same help page as lnkSearch.
    ''' </summary>
    Private Sub lnkNews_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNews.LinkClicked
        'call AE navigator and browse to the help page
        Dim objFrmReader As New frmReader
        objFrmReader.Show()
        objFrmReader.lblDisplay.Visible = False
        objFrmReader.brw.Visible = True
        'call help page
        objFrmReader.brw.Navigate("http://www.aesite.example/AE/help/")
    End Sub

    ''' <summary>
    ''' btnCancel is the form's CancelButton, so pressing Escape also closes the form without
    ''' saving.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'close without saving
        Me.Close()
    End Sub
End Class
