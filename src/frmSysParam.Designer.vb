<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysParam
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
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.tvParameters = New System.Windows.Forms.TreeView
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraParameter = New System.Windows.Forms.GroupBox
        Me.cboValue = New System.Windows.Forms.ComboBox
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.lblValue = New System.Windows.Forms.Label
        Me.txtParameter = New System.Windows.Forms.TextBox
        Me.lblParameter = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.fraParameter.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 441)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(671, 22)
        Me.ssInfo.TabIndex = 15
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(100, 17)
        Me.tssInfo.Text = "System Parameters"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(244, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(183, 24)
        Me.lblTitle.TabIndex = 16
        Me.lblTitle.Text = "System Parameters"
        '
        'tvParameters
        '
        Me.tvParameters.Location = New System.Drawing.Point(59, 58)
        Me.tvParameters.Name = "tvParameters"
        Me.tvParameters.Size = New System.Drawing.Size(315, 306)
        Me.tvParameters.TabIndex = 17
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(524, 374)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(388, 374)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 18
        Me.cmdSave.Text = "&Save"
        '
        'fraParameter
        '
        Me.fraParameter.Controls.Add(Me.cboValue)
        Me.fraParameter.Controls.Add(Me.txtValue)
        Me.fraParameter.Controls.Add(Me.lblValue)
        Me.fraParameter.Controls.Add(Me.txtParameter)
        Me.fraParameter.Controls.Add(Me.lblParameter)
        Me.fraParameter.Location = New System.Drawing.Point(388, 147)
        Me.fraParameter.Name = "fraParameter"
        Me.fraParameter.Size = New System.Drawing.Size(243, 133)
        Me.fraParameter.TabIndex = 20
        Me.fraParameter.TabStop = False
        Me.fraParameter.Text = "Parameter Value"
        '
        'cboValue
        '
        Me.cboValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValue.FormattingEnabled = True
        Me.cboValue.Location = New System.Drawing.Point(25, 89)
        Me.cboValue.Name = "cboValue"
        Me.cboValue.Size = New System.Drawing.Size(121, 21)
        Me.cboValue.TabIndex = 4
        '
        'txtValue
        '
        Me.txtValue.Location = New System.Drawing.Point(25, 90)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(204, 20)
        Me.txtValue.TabIndex = 3
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.Location = New System.Drawing.Point(9, 69)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(34, 13)
        Me.lblValue.TabIndex = 2
        Me.lblValue.Text = "Value"
        '
        'txtParameter
        '
        Me.txtParameter.BackColor = System.Drawing.Color.White
        Me.txtParameter.ForeColor = System.Drawing.Color.Black
        Me.txtParameter.Location = New System.Drawing.Point(25, 40)
        Me.txtParameter.Name = "txtParameter"
        Me.txtParameter.ReadOnly = True
        Me.txtParameter.Size = New System.Drawing.Size(204, 20)
        Me.txtParameter.TabIndex = 1
        Me.txtParameter.TabStop = False
        '
        'lblParameter
        '
        Me.lblParameter.AutoSize = True
        Me.lblParameter.Location = New System.Drawing.Point(9, 20)
        Me.lblParameter.Name = "lblParameter"
        Me.lblParameter.Size = New System.Drawing.Size(55, 13)
        Me.lblParameter.TabIndex = 0
        Me.lblParameter.Text = "Parameter"
        '
        'frmSysParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 463)
        Me.Controls.Add(Me.fraParameter)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.tvParameters)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Name = "frmSysParam"
        Me.Text = "System Parameters"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraParameter.ResumeLayout(False)
        Me.fraParameter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tvParameters As System.Windows.Forms.TreeView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraParameter As System.Windows.Forms.GroupBox
    Friend WithEvents txtParameter As System.Windows.Forms.TextBox
    Friend WithEvents lblParameter As System.Windows.Forms.Label
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents lblValue As System.Windows.Forms.Label
    Friend WithEvents cboValue As System.Windows.Forms.ComboBox
End Class
