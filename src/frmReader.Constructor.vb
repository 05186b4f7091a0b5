#Region "Options"
Option Explicit On 
Option Strict On
#End Region

#Region "Imports"
Imports System.ComponentModel
#End Region

Partial Public Class frmReader
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region


End Class
