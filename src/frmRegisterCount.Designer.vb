<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegisterCount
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
        Me.cmdRegLu = New System.Windows.Forms.Button
        Me.txtCurBal = New System.Windows.Forms.TextBox
        Me.lblCurBalance = New System.Windows.Forms.Label
        Me.txtRegisterType = New System.Windows.Forms.TextBox
        Me.lblType = New System.Windows.Forms.Label
        Me.txtRegisterDesc = New System.Windows.Forms.TextBox
        Me.txtRegisterId = New System.Windows.Forms.TextBox
        Me.lblRegister = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraBalances = New System.Windows.Forms.GroupBox
        Me.txtDifference = New System.Windows.Forms.TextBox
        Me.lblDifference = New System.Windows.Forms.Label
        Me.txtActualBal = New System.Windows.Forms.TextBox
        Me.lblActualBal = New System.Windows.Forms.Label
        Me.fraReason = New System.Windows.Forms.GroupBox
        Me.txtNarration = New System.Windows.Forms.TextBox
        Me.lblNarration = New System.Windows.Forms.Label
        Me.txtReasonDesc = New System.Windows.Forms.TextBox
        Me.cmdReasonLu = New System.Windows.Forms.Button
        Me.txtReasonCode = New System.Windows.Forms.TextBox
        Me.lblReason = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraRegister = New System.Windows.Forms.GroupBox
        Me.ssInfo.SuspendLayout()
        Me.fraBalances.SuspendLayout()
        Me.fraReason.SuspendLayout()
        Me.fraRegister.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 390)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(727, 22)
        Me.ssInfo.TabIndex = 6
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(93, 17)
        Me.tssInfo.Text = "Register Counting"
        '
        'cmdRegLu
        '
        Me.cmdRegLu.Location = New System.Drawing.Point(243, 21)
        Me.cmdRegLu.Name = "cmdRegLu"
        Me.cmdRegLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdRegLu.TabIndex = 2
        Me.cmdRegLu.Text = "..."
        Me.cmdRegLu.UseVisualStyleBackColor = True
        '
        'txtCurBal
        '
        Me.txtCurBal.Location = New System.Drawing.Point(129, 28)
        Me.txtCurBal.Name = "txtCurBal"
        Me.txtCurBal.ReadOnly = True
        Me.txtCurBal.Size = New System.Drawing.Size(100, 20)
        Me.txtCurBal.TabIndex = 1
        Me.txtCurBal.TabStop = False
        Me.txtCurBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCurBalance
        '
        Me.lblCurBalance.AutoSize = True
        Me.lblCurBalance.Location = New System.Drawing.Point(32, 31)
        Me.lblCurBalance.Name = "lblCurBalance"
        Me.lblCurBalance.Size = New System.Drawing.Size(68, 13)
        Me.lblCurBalance.TabIndex = 0
        Me.lblCurBalance.Text = "Cur. Balance"
        '
        'txtRegisterType
        '
        Me.txtRegisterType.Location = New System.Drawing.Point(518, 23)
        Me.txtRegisterType.Name = "txtRegisterType"
        Me.txtRegisterType.ReadOnly = True
        Me.txtRegisterType.Size = New System.Drawing.Size(100, 20)
        Me.txtRegisterType.TabIndex = 5
        Me.txtRegisterType.TabStop = False
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(468, 26)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 4
        Me.lblType.Text = "Type"
        '
        'txtRegisterDesc
        '
        Me.txtRegisterDesc.Location = New System.Drawing.Point(277, 23)
        Me.txtRegisterDesc.Name = "txtRegisterDesc"
        Me.txtRegisterDesc.ReadOnly = True
        Me.txtRegisterDesc.Size = New System.Drawing.Size(178, 20)
        Me.txtRegisterDesc.TabIndex = 3
        Me.txtRegisterDesc.TabStop = False
        '
        'txtRegisterId
        '
        Me.txtRegisterId.Location = New System.Drawing.Point(129, 23)
        Me.txtRegisterId.Name = "txtRegisterId"
        Me.txtRegisterId.Size = New System.Drawing.Size(100, 20)
        Me.txtRegisterId.TabIndex = 1
        Me.txtRegisterId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRegister
        '
        Me.lblRegister.AutoSize = True
        Me.lblRegister.Location = New System.Drawing.Point(42, 26)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(46, 13)
        Me.lblRegister.TabIndex = 0
        Me.lblRegister.Text = "Register"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(273, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(171, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Register Counting"
        '
        'fraBalances
        '
        Me.fraBalances.Controls.Add(Me.txtDifference)
        Me.fraBalances.Controls.Add(Me.lblDifference)
        Me.fraBalances.Controls.Add(Me.txtActualBal)
        Me.fraBalances.Controls.Add(Me.lblActualBal)
        Me.fraBalances.Controls.Add(Me.txtCurBal)
        Me.fraBalances.Controls.Add(Me.lblCurBalance)
        Me.fraBalances.Location = New System.Drawing.Point(34, 142)
        Me.fraBalances.Name = "fraBalances"
        Me.fraBalances.Size = New System.Drawing.Size(268, 152)
        Me.fraBalances.TabIndex = 2
        Me.fraBalances.TabStop = False
        Me.fraBalances.Text = "Balances"
        '
        'txtDifference
        '
        Me.txtDifference.Location = New System.Drawing.Point(129, 108)
        Me.txtDifference.Name = "txtDifference"
        Me.txtDifference.ReadOnly = True
        Me.txtDifference.Size = New System.Drawing.Size(100, 20)
        Me.txtDifference.TabIndex = 5
        Me.txtDifference.TabStop = False
        Me.txtDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDifference
        '
        Me.lblDifference.AutoSize = True
        Me.lblDifference.Location = New System.Drawing.Point(32, 111)
        Me.lblDifference.Name = "lblDifference"
        Me.lblDifference.Size = New System.Drawing.Size(56, 13)
        Me.lblDifference.TabIndex = 4
        Me.lblDifference.Text = "Difference"
        '
        'txtActualBal
        '
        Me.txtActualBal.Location = New System.Drawing.Point(129, 68)
        Me.txtActualBal.Name = "txtActualBal"
        Me.txtActualBal.Size = New System.Drawing.Size(100, 20)
        Me.txtActualBal.TabIndex = 3
        Me.txtActualBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblActualBal
        '
        Me.lblActualBal.AutoSize = True
        Me.lblActualBal.Location = New System.Drawing.Point(32, 71)
        Me.lblActualBal.Name = "lblActualBal"
        Me.lblActualBal.Size = New System.Drawing.Size(79, 13)
        Me.lblActualBal.TabIndex = 2
        Me.lblActualBal.Text = "Actual Balance"
        '
        'fraReason
        '
        Me.fraReason.Controls.Add(Me.txtNarration)
        Me.fraReason.Controls.Add(Me.lblNarration)
        Me.fraReason.Controls.Add(Me.txtReasonDesc)
        Me.fraReason.Controls.Add(Me.cmdReasonLu)
        Me.fraReason.Controls.Add(Me.txtReasonCode)
        Me.fraReason.Controls.Add(Me.lblReason)
        Me.fraReason.Location = New System.Drawing.Point(331, 142)
        Me.fraReason.Name = "fraReason"
        Me.fraReason.Size = New System.Drawing.Size(359, 152)
        Me.fraReason.TabIndex = 3
        Me.fraReason.TabStop = False
        Me.fraReason.Text = "Reason"
        '
        'txtNarration
        '
        Me.txtNarration.Location = New System.Drawing.Point(68, 60)
        Me.txtNarration.Multiline = True
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(274, 86)
        Me.txtNarration.TabIndex = 5
        '
        'lblNarration
        '
        Me.lblNarration.AutoSize = True
        Me.lblNarration.Location = New System.Drawing.Point(12, 63)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(50, 13)
        Me.lblNarration.TabIndex = 4
        Me.lblNarration.Text = "Narration"
        '
        'txtReasonDesc
        '
        Me.txtReasonDesc.Location = New System.Drawing.Point(164, 25)
        Me.txtReasonDesc.Name = "txtReasonDesc"
        Me.txtReasonDesc.ReadOnly = True
        Me.txtReasonDesc.Size = New System.Drawing.Size(178, 20)
        Me.txtReasonDesc.TabIndex = 3
        Me.txtReasonDesc.TabStop = False
        '
        'cmdReasonLu
        '
        Me.cmdReasonLu.Location = New System.Drawing.Point(133, 23)
        Me.cmdReasonLu.Name = "cmdReasonLu"
        Me.cmdReasonLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdReasonLu.TabIndex = 2
        Me.cmdReasonLu.Text = "..."
        Me.cmdReasonLu.UseVisualStyleBackColor = True
        '
        'txtReasonCode
        '
        Me.txtReasonCode.Location = New System.Drawing.Point(67, 25)
        Me.txtReasonCode.Name = "txtReasonCode"
        Me.txtReasonCode.Size = New System.Drawing.Size(60, 20)
        Me.txtReasonCode.TabIndex = 1
        Me.txtReasonCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(12, 28)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 0
        Me.lblReason.Text = "Reason"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(570, 322)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(434, 322)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save"
        '
        'fraRegister
        '
        Me.fraRegister.Controls.Add(Me.lblRegister)
        Me.fraRegister.Controls.Add(Me.txtRegisterId)
        Me.fraRegister.Controls.Add(Me.txtRegisterDesc)
        Me.fraRegister.Controls.Add(Me.lblType)
        Me.fraRegister.Controls.Add(Me.txtRegisterType)
        Me.fraRegister.Controls.Add(Me.cmdRegLu)
        Me.fraRegister.Location = New System.Drawing.Point(34, 63)
        Me.fraRegister.Name = "fraRegister"
        Me.fraRegister.Size = New System.Drawing.Size(656, 61)
        Me.fraRegister.TabIndex = 1
        Me.fraRegister.TabStop = False
        Me.fraRegister.Text = "Register"
        '
        'frmRegisterCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 412)
        Me.Controls.Add(Me.fraRegister)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraReason)
        Me.Controls.Add(Me.fraBalances)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmRegisterCount"
        Me.Text = "Register Counting"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraBalances.ResumeLayout(False)
        Me.fraBalances.PerformLayout()
        Me.fraReason.ResumeLayout(False)
        Me.fraReason.PerformLayout()
        Me.fraRegister.ResumeLayout(False)
        Me.fraRegister.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdRegLu As System.Windows.Forms.Button
    Friend WithEvents txtCurBal As System.Windows.Forms.TextBox
    Friend WithEvents lblCurBalance As System.Windows.Forms.Label
    Friend WithEvents txtRegisterType As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtRegisterDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtRegisterId As System.Windows.Forms.TextBox
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraBalances As System.Windows.Forms.GroupBox
    Friend WithEvents txtActualBal As System.Windows.Forms.TextBox
    Friend WithEvents lblActualBal As System.Windows.Forms.Label
    Friend WithEvents txtDifference As System.Windows.Forms.TextBox
    Friend WithEvents lblDifference As System.Windows.Forms.Label
    Friend WithEvents fraReason As System.Windows.Forms.GroupBox
    Friend WithEvents txtReasonCode As System.Windows.Forms.TextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents txtReasonDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdReasonLu As System.Windows.Forms.Button
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraRegister As System.Windows.Forms.GroupBox
End Class
