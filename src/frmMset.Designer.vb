Partial Public Class frmMset
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ttpSearch As System.Windows.Forms.ToolTip
    Friend WithEvents lnkMail As System.Windows.Forms.LinkLabel
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMset))
        Me.lnkMail = New System.Windows.Forms.LinkLabel
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ttpSearch = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lnkMail
        '
        Me.lnkMail.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(89, Byte), CType(2, Byte))
        Me.lnkMail.AutoSize = True
        Me.lnkMail.LinkColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(89, Byte), CType(2, Byte))
        Me.lnkMail.Location = New System.Drawing.Point(8, 16)
        Me.lnkMail.Name = "lnkMail"
        Me.lnkMail.Size = New System.Drawing.Size(74, 17)
        Me.lnkMail.TabIndex = 0
        Me.lnkMail.TabStop = True
        Me.lnkMail.Text = "Webmail Site"
        Me.ttpSearch.SetToolTip(Me.lnkMail, "The website you wish to use as your default AE webmail site. Click to open the AE" & _
                " help page.")
        Me.lnkMail.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(89, Byte), CType(2, Byte))
        '
        'txtMail
        '
        Me.txtMail.BackColor = System.Drawing.Color.LightYellow
        Me.txtMail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtMail.ForeColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(89, Byte), CType(2, Byte))
        Me.txtMail.Location = New System.Drawing.Point(8, 40)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(272, 21)
        Me.txtMail.TabIndex = 1
        Me.txtMail.Text = ""
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(112, 80)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(200, 80)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "&OK"
        '
        'frmMset
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(288, 109)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtMail)
        Me.Controls.Add(Me.lnkMail)
        Me.Font = New System.Drawing.Font("Garamond", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(1, Byte), CType(89, Byte), CType(2, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMset"
        Me.Text = "AE Mail Settings"
        Me.ResumeLayout(False)

    End Sub

End Class
