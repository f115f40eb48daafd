<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChangePassword
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblUserId = New System.Windows.Forms.Label
        Me.txtUserId = New System.Windows.Forms.TextBox
        Me.lblOldPasswd = New System.Windows.Forms.Label
        Me.txtOldPasswd = New System.Windows.Forms.TextBox
        Me.lblNewPassword = New System.Windows.Forms.Label
        Me.txtNewPassword = New System.Windows.Forms.TextBox
        Me.lblConfirmPasswd = New System.Windows.Forms.Label
        Me.txtConfirmPasswd = New System.Windows.Forms.TextBox
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserId
        '
        Me.lblUserId.AutoSize = True
        Me.lblUserId.Location = New System.Drawing.Point(24, 24)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Text = "User ID"
        '
        'txtUserId
        '
        Me.txtUserId.Enabled = False
        Me.txtUserId.Location = New System.Drawing.Point(150, 21)
        Me.txtUserId.Name = "txtUserId"
        Me.txtUserId.Size = New System.Drawing.Size(150, 20)
        Me.txtUserId.TabIndex = 0
        '
        'lblOldPasswd
        '
        Me.lblOldPasswd.AutoSize = True
        Me.lblOldPasswd.Location = New System.Drawing.Point(24, 58)
        Me.lblOldPasswd.Name = "lblOldPasswd"
        Me.lblOldPasswd.Text = "Old Password"
        '
        'txtOldPasswd
        '
        Me.txtOldPasswd.Location = New System.Drawing.Point(150, 55)
        Me.txtOldPasswd.Name = "txtOldPasswd"
        Me.txtOldPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPasswd.Size = New System.Drawing.Size(150, 20)
        Me.txtOldPasswd.TabIndex = 1
        '
        'lblNewPassword
        '
        Me.lblNewPassword.AutoSize = True
        Me.lblNewPassword.Location = New System.Drawing.Point(24, 92)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Text = "New Password"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(150, 89)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtNewPassword.TabIndex = 2
        '
        'lblConfirmPasswd
        '
        Me.lblConfirmPasswd.AutoSize = True
        Me.lblConfirmPasswd.Location = New System.Drawing.Point(24, 126)
        Me.lblConfirmPasswd.Name = "lblConfirmPasswd"
        Me.lblConfirmPasswd.Text = "Confirm Password"
        '
        'txtConfirmPasswd
        '
        Me.txtConfirmPasswd.Location = New System.Drawing.Point(150, 123)
        Me.txtConfirmPasswd.Name = "txtConfirmPasswd"
        Me.txtConfirmPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPasswd.Size = New System.Drawing.Size(150, 20)
        Me.txtConfirmPasswd.TabIndex = 3
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(80, 165)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(100, 35)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "O K"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(200, 165)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 35)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Close"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.ssInfo.Name = "ssInfo"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        '
        'frmChangePassword
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(340, 240)
        Me.Controls.Add(Me.lblUserId)
        Me.Controls.Add(Me.txtUserId)
        Me.Controls.Add(Me.lblOldPasswd)
        Me.Controls.Add(Me.txtOldPasswd)
        Me.Controls.Add(Me.lblNewPassword)
        Me.Controls.Add(Me.txtNewPassword)
        Me.Controls.Add(Me.lblConfirmPasswd)
        Me.Controls.Add(Me.txtConfirmPasswd)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmChangePassword"
        Me.Text = "Change Password"
        Me.ssInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblUserId As System.Windows.Forms.Label
    Friend WithEvents txtUserId As System.Windows.Forms.TextBox
    Friend WithEvents lblOldPasswd As System.Windows.Forms.Label
    Friend WithEvents txtOldPasswd As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmPasswd As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPasswd As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
End Class
