Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class frmMset

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim d_news As String = "", d_email As String = "", d_search As String = ""
    Dim plugins_list, plugins_version

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' This is the file refreshDefaults reads into d_email, so the saved address shows next
        ' time the dialog loads. A failed save says why and keeps the dialog open.
        Dim errInfo As String = ""
        If SaveTextToFile(txtMail.Text, "C:\Fabrikam\AE\cfg\d_email.mapae", errInfo) Then
            Me.Close()
        Else
            MsgBox(errInfo, MsgBoxStyle.Exclamation, "Ayurveda Explorer")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub lnkMail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMail.LinkClicked
        ' The help page opens in a separate reader window, leaving this dialog and its unsaved
        ' text open.
        Dim frm As New frmReader
        frm.Show()
        frm.lblDisplay.Visible = False
        frm.brw.Visible = True
        frm.brw.Navigate("http://help.fabrikam.example/AE/help/")
    End Sub

    Private Sub refreshDefaults()
        d_search = GetFile("C:\Fabrikam\AE\cfg\d_search.mapae")
        ' A missing or unreadable file leaves the field Nothing, which shows as an empty box.
        d_email = GetFile("C:\Fabrikam\AE\cfg\d_email.mapae")
        d_news = GetFile("C:\Fabrikam\AE\cfg\d_news.mapae")
        plugins_list = GetFile("C:\Fabrikam\AE\cfg\plugins\plugins_list.mapae")
        plugins_version = GetFile("C:\Fabrikam\AE\cfg\plugins\plugins_version.mapae")
    End Sub

    Private Sub frmMset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        refreshDefaults()
        txtMail.Text = d_email
    End Sub

End Class

' The settings files' reader and writer, shared by frmMset and frmReader.
Module ConfigFiles

    ''' <summary>
    ''' On any failure this returns Nothing and puts the exception message in ErrInfo.
    ''' </summary>
    Public Function GetFile(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As StreamReader
        Try
            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
    End Function

    'Saves the text File.
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As StreamWriter
        Try
            ' This replaces any existing file, so it holds only the last saved text.
            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function

End Module
