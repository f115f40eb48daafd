<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiscountMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiscountMaster))
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.fraAction = New System.Windows.Forms.GroupBox()
        Me.cboAction = New System.Windows.Forms.ComboBox()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.fraDiscountMain = New System.Windows.Forms.GroupBox()
        Me.chkIsEnabled = New System.Windows.Forms.CheckBox()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.lblPriority = New System.Windows.Forms.Label()
        Me.cmdDiscountLu = New System.Windows.Forms.Button()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtDiscountId = New System.Windows.Forms.TextBox()
        Me.lblDiscountId = New System.Windows.Forms.Label()
        Me.fraDiscountDetails = New System.Windows.Forms.GroupBox()
        Me.txtDiscountPercent = New System.Windows.Forms.TextBox()
        Me.lblDiscountPercent = New System.Windows.Forms.Label()
        Me.txtFixedAmount = New System.Windows.Forms.TextBox()
        Me.lblFixedAmount = New System.Windows.Forms.Label()
        Me.txtApplRangeHigh = New System.Windows.Forms.TextBox()
        Me.lblApplRangeHigh = New System.Windows.Forms.Label()
        Me.txtApplRangeLow = New System.Windows.Forms.TextBox()
        Me.lblApplRangeLow = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblNote0 = New System.Windows.Forms.Label()
        Me.ssInfo.SuspendLayout()
        Me.fraAction.SuspendLayout()
        Me.fraDiscountMain.SuspendLayout()
        Me.fraDiscountDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 387)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(716, 22)
        Me.ssInfo.TabIndex = 8
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(84, 17)
        Me.tssInfo.Text = "Discount Master"
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(201, 42)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(313, 41)
        Me.fraAction.TabIndex = 1
        Me.fraAction.TabStop = False
        Me.fraAction.Text = "Action"
        '
        'cboAction
        '
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(112, 14)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(121, 21)
        Me.cboAction.TabIndex = 1
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(45, 18)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(37, 13)
        Me.lblAction.TabIndex = 0
        Me.lblAction.Text = "Action"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(278, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(156, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Discount Master"
        '
        'fraDiscountMain
        '
        Me.fraDiscountMain.Controls.Add(Me.chkIsEnabled)
        Me.fraDiscountMain.Controls.Add(Me.cboPriority)
        Me.fraDiscountMain.Controls.Add(Me.lblPriority)
        Me.fraDiscountMain.Controls.Add(Me.cmdDiscountLu)
        Me.fraDiscountMain.Controls.Add(Me.cboType)
        Me.fraDiscountMain.Controls.Add(Me.lblType)
        Me.fraDiscountMain.Controls.Add(Me.txtDescription)
        Me.fraDiscountMain.Controls.Add(Me.lblDescription)
        Me.fraDiscountMain.Controls.Add(Me.txtDiscountId)
        Me.fraDiscountMain.Controls.Add(Me.lblDiscountId)
        Me.fraDiscountMain.Location = New System.Drawing.Point(36, 88)
        Me.fraDiscountMain.Name = "fraDiscountMain"
        Me.fraDiscountMain.Size = New System.Drawing.Size(645, 78)
        Me.fraDiscountMain.TabIndex = 2
        Me.fraDiscountMain.TabStop = False
        Me.fraDiscountMain.Text = "Discount Details"
        '
        'chkIsEnabled
        '
        Me.chkIsEnabled.AutoSize = True
        Me.chkIsEnabled.Checked = True
        Me.chkIsEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsEnabled.Location = New System.Drawing.Point(239, 52)
        Me.chkIsEnabled.Name = "chkIsEnabled"
        Me.chkIsEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkIsEnabled.TabIndex = 9
        Me.chkIsEnabled.Text = "Enabled"
        Me.chkIsEnabled.UseVisualStyleBackColor = True
        '
        'cboPriority
        '
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.FormattingEnabled = True
        Me.cboPriority.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cboPriority.Location = New System.Drawing.Point(81, 48)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(100, 21)
        Me.cboPriority.TabIndex = 8
        '
        'lblPriority
        '
        Me.lblPriority.AutoSize = True
        Me.lblPriority.Location = New System.Drawing.Point(6, 51)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.Size = New System.Drawing.Size(38, 13)
        Me.lblPriority.TabIndex = 7
        Me.lblPriority.Text = "Priority"
        '
        'cmdDiscountLu
        '
        Me.cmdDiscountLu.Location = New System.Drawing.Point(192, 17)
        Me.cmdDiscountLu.Name = "cmdDiscountLu"
        Me.cmdDiscountLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdDiscountLu.TabIndex = 2
        Me.cmdDiscountLu.Text = "..."
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(532, 18)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(92, 21)
        Me.cboType.TabIndex = 6
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(486, 22)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(31, 13)
        Me.lblType.TabIndex = 5
        Me.lblType.Text = "Type"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(277, 18)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(186, 20)
        Me.txtDescription.TabIndex = 4
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(236, 22)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(35, 13)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Desc."
        '
        'txtDiscountId
        '
        Me.txtDiscountId.Location = New System.Drawing.Point(81, 18)
        Me.txtDiscountId.Name = "txtDiscountId"
        Me.txtDiscountId.Size = New System.Drawing.Size(100, 20)
        Me.txtDiscountId.TabIndex = 1
        Me.txtDiscountId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscountId
        '
        Me.lblDiscountId.AutoSize = True
        Me.lblDiscountId.Location = New System.Drawing.Point(6, 22)
        Me.lblDiscountId.Name = "lblDiscountId"
        Me.lblDiscountId.Size = New System.Drawing.Size(63, 13)
        Me.lblDiscountId.TabIndex = 0
        Me.lblDiscountId.Text = "Discount ID"
        '
        'fraDiscountDetails
        '
        Me.fraDiscountDetails.Controls.Add(Me.txtDiscountPercent)
        Me.fraDiscountDetails.Controls.Add(Me.lblDiscountPercent)
        Me.fraDiscountDetails.Controls.Add(Me.txtFixedAmount)
        Me.fraDiscountDetails.Controls.Add(Me.lblFixedAmount)
        Me.fraDiscountDetails.Controls.Add(Me.txtApplRangeHigh)
        Me.fraDiscountDetails.Controls.Add(Me.lblApplRangeHigh)
        Me.fraDiscountDetails.Controls.Add(Me.txtApplRangeLow)
        Me.fraDiscountDetails.Controls.Add(Me.lblApplRangeLow)
        Me.fraDiscountDetails.Location = New System.Drawing.Point(36, 174)
        Me.fraDiscountDetails.Name = "fraDiscountDetails"
        Me.fraDiscountDetails.Size = New System.Drawing.Size(463, 81)
        Me.fraDiscountDetails.TabIndex = 3
        Me.fraDiscountDetails.TabStop = False
        Me.fraDiscountDetails.Text = "Discount Details"
        '
        'txtDiscountPercent
        '
        Me.txtDiscountPercent.Location = New System.Drawing.Point(331, 46)
        Me.txtDiscountPercent.Name = "txtDiscountPercent"
        Me.txtDiscountPercent.Size = New System.Drawing.Size(100, 20)
        Me.txtDiscountPercent.TabIndex = 7
        Me.txtDiscountPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscountPercent
        '
        Me.lblDiscountPercent.AutoSize = True
        Me.lblDiscountPercent.Location = New System.Drawing.Point(236, 49)
        Me.lblDiscountPercent.Name = "lblDiscountPercent"
        Me.lblDiscountPercent.Size = New System.Drawing.Size(89, 13)
        Me.lblDiscountPercent.TabIndex = 6
        Me.lblDiscountPercent.Text = "Discount Percent"
        '
        'txtFixedAmount
        '
        Me.txtFixedAmount.Location = New System.Drawing.Point(114, 46)
        Me.txtFixedAmount.Name = "txtFixedAmount"
        Me.txtFixedAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtFixedAmount.TabIndex = 5
        Me.txtFixedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFixedAmount
        '
        Me.lblFixedAmount.AutoSize = True
        Me.lblFixedAmount.Location = New System.Drawing.Point(17, 49)
        Me.lblFixedAmount.Name = "lblFixedAmount"
        Me.lblFixedAmount.Size = New System.Drawing.Size(71, 13)
        Me.lblFixedAmount.TabIndex = 4
        Me.lblFixedAmount.Text = "Fixed Amount"
        '
        'txtApplRangeHigh
        '
        Me.txtApplRangeHigh.Location = New System.Drawing.Point(331, 20)
        Me.txtApplRangeHigh.Name = "txtApplRangeHigh"
        Me.txtApplRangeHigh.Size = New System.Drawing.Size(100, 20)
        Me.txtApplRangeHigh.TabIndex = 3
        Me.txtApplRangeHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblApplRangeHigh
        '
        Me.lblApplRangeHigh.AutoSize = True
        Me.lblApplRangeHigh.Location = New System.Drawing.Point(274, 23)
        Me.lblApplRangeHigh.Name = "lblApplRangeHigh"
        Me.lblApplRangeHigh.Size = New System.Drawing.Size(20, 13)
        Me.lblApplRangeHigh.TabIndex = 2
        Me.lblApplRangeHigh.Text = "To"
        '
        'txtApplRangeLow
        '
        Me.txtApplRangeLow.Location = New System.Drawing.Point(114, 20)
        Me.txtApplRangeLow.Name = "txtApplRangeLow"
        Me.txtApplRangeLow.Size = New System.Drawing.Size(100, 20)
        Me.txtApplRangeLow.TabIndex = 1
        Me.txtApplRangeLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblApplRangeLow
        '
        Me.lblApplRangeLow.AutoSize = True
        Me.lblApplRangeLow.Location = New System.Drawing.Point(17, 23)
        Me.lblApplRangeLow.Name = "lblApplRangeLow"
        Me.lblApplRangeLow.Size = New System.Drawing.Size(91, 13)
        Me.lblApplRangeLow.TabIndex = 0
        Me.lblApplRangeLow.Text = "Applicable Range"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(561, 316)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(425, 314)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(48, 291)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(358, 65)
        Me.lblNote.TabIndex = 5
        Me.lblNote.Text = resources.GetString("lblNote.Text")
        '
        'lblNote0
        '
        Me.lblNote0.AutoSize = True
        Me.lblNote0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote0.Location = New System.Drawing.Point(33, 268)
        Me.lblNote0.Name = "lblNote0"
        Me.lblNote0.Size = New System.Drawing.Size(61, 16)
        Me.lblNote0.TabIndex = 4
        Me.lblNote0.Text = "Notes : "
        '
        'frmDiscountMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 409)
        Me.Controls.Add(Me.lblNote0)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraDiscountDetails)
        Me.Controls.Add(Me.fraDiscountMain)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmDiscountMaster"
        Me.Text = "Discount Master"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.fraDiscountMain.ResumeLayout(False)
        Me.fraDiscountMain.PerformLayout()
        Me.fraDiscountDetails.ResumeLayout(False)
        Me.fraDiscountDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraDiscountMain As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDiscountLu As System.Windows.Forms.Button
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDiscountId As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscountId As System.Windows.Forms.Label
    Friend WithEvents fraDiscountDetails As System.Windows.Forms.GroupBox
    Friend WithEvents txtApplRangeHigh As System.Windows.Forms.TextBox
    Friend WithEvents lblApplRangeHigh As System.Windows.Forms.Label
    Friend WithEvents txtApplRangeLow As System.Windows.Forms.TextBox
    Friend WithEvents lblApplRangeLow As System.Windows.Forms.Label
    Friend WithEvents txtDiscountPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscountPercent As System.Windows.Forms.Label
    Friend WithEvents txtFixedAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblFixedAmount As System.Windows.Forms.Label
    Friend WithEvents lblPriority As System.Windows.Forms.Label
    Friend WithEvents chkIsEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblNote0 As System.Windows.Forms.Label

End Class
