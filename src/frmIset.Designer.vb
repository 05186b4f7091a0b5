Partial Class frmIset
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lnkSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtNews As System.Windows.Forms.TextBox
    Friend WithEvents lnkNews As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ttpSearch As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmIset))
        Me.lnkSearch = New System.Windows.Forms.LinkLabel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.txtNews = New System.Windows.Forms.TextBox
        Me.lnkNews = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ttpSearch = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lnkSearch
        '
        Me.lnkSearch.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.lnkSearch.AutoSize = True
        Me.lnkSearch.LinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.lnkSearch.Location = New System.Drawing.Point(8, 16)
        Me.lnkSearch.Name = "lnkSearch"
        Me.lnkSearch.Size = New System.Drawing.Size(62, 17)
        Me.lnkSearch.TabIndex = 0
        Me.lnkSearch.TabStop = True
        Me.lnkSearch.Text = "Search Site"
        Me.ttpSearch.SetToolTip(Me.lnkSearch, "The website you wish to use as your default AE search engine. Click to open the A" & _
                "E help page.")
        Me.lnkSearch.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.LightYellow
        Me.txtSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.txtSearch.Location = New System.Drawing.Point(8, 40)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(272, 21)
        Me.txtSearch.TabIndex = 1
        Me.txtSearch.Text = ""
        '
        'txtNews
        '
        Me.txtNews.BackColor = System.Drawing.Color.LightYellow
        Me.txtNews.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtNews.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.txtNews.Location = New System.Drawing.Point(8, 104)
        Me.txtNews.Name = "txtNews"
        Me.txtNews.Size = New System.Drawing.Size(272, 21)
        Me.txtNews.TabIndex = 3
        Me.txtNews.Text = ""
        '
        'lnkNews
        '
        Me.lnkNews.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.lnkNews.AutoSize = True
        Me.lnkNews.LinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.lnkNews.Location = New System.Drawing.Point(8, 80)
        Me.lnkNews.Name = "lnkNews"
        Me.lnkNews.Size = New System.Drawing.Size(57, 17)
        Me.lnkNews.TabIndex = 2
        Me.lnkNews.TabStop = True
        Me.lnkNews.Text = "News Site"
        Me.ttpSearch.SetToolTip(Me.lnkNews, "The website you wish to use as your default AE news site. Click to open the AE he" & _
                "lp page.")
        Me.lnkNews.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(112, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(200, 144)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        '
        'frmIset
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(288, 181)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtNews)
        Me.Controls.Add(Me.lnkNews)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lnkSearch)
        Me.Font = New System.Drawing.Font("Garamond", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(1, Byte), Integer), CType(CType(89, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIset"
        Me.Text = "AE Internet Settings"
        Me.ResumeLayout(False)

    End Sub

End Class
