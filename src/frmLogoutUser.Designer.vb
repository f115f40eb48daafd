<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogoutUser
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
        Me.grdRegisters = New System.Windows.Forms.DataGridView
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colRegister = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUser = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLoginTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdLogout = New System.Windows.Forms.Button
        Me.cmdRefresh = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.grdRegisters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdRegisters
        '
        Me.grdRegisters.AllowUserToAddRows = False
        Me.grdRegisters.AllowUserToDeleteRows = False
        Me.grdRegisters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelect, Me.colRegister, Me.colDescription, Me.colUser, Me.colLoginTime})
        Me.grdRegisters.Location = New System.Drawing.Point(12, 12)
        Me.grdRegisters.Name = "grdRegisters"
        Me.grdRegisters.RowHeadersVisible = False
        Me.grdRegisters.Size = New System.Drawing.Size(520, 250)
        Me.grdRegisters.TabIndex = 0
        '
        'colSelect
        '
        Me.colSelect.HeaderText = "Logout"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Width = 50
        '
        'colRegister
        '
        Me.colRegister.HeaderText = "Register"
        Me.colRegister.Name = "colRegister"
        Me.colRegister.ReadOnly = True
        Me.colRegister.Width = 70
        '
        'colDescription
        '
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Width = 160
        '
        'colUser
        '
        Me.colUser.HeaderText = "User"
        Me.colUser.Name = "colUser"
        Me.colUser.ReadOnly = True
        Me.colUser.Width = 90
        '
        'colLoginTime
        '
        Me.colLoginTime.HeaderText = "Login Time"
        Me.colLoginTime.Name = "colLoginTime"
        Me.colLoginTime.ReadOnly = True
        Me.colLoginTime.Width = 130
        '
        'cmdLogout
        '
        Me.cmdLogout.Location = New System.Drawing.Point(112, 275)
        Me.cmdLogout.Name = "cmdLogout"
        Me.cmdLogout.Size = New System.Drawing.Size(100, 35)
        Me.cmdLogout.TabIndex = 1
        Me.cmdLogout.Text = "&Logout"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(222, 275)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(100, 35)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = "&Refresh"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(332, 275)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 35)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "&Close"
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
        'frmLogoutUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 345)
        Me.Controls.Add(Me.grdRegisters)
        Me.Controls.Add(Me.cmdLogout)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.ssInfo)
        Me.Name = "frmLogoutUser"
        Me.Text = "Logout Other User"
        CType(Me.grdRegisters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdRegisters As System.Windows.Forms.DataGridView
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colRegister As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLoginTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdLogout As System.Windows.Forms.Button
    Friend WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
End Class
