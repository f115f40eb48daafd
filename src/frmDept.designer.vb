<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDept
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
        Me.cmdDeptLu = New System.Windows.Forms.Button
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtDeptId = New System.Windows.Forms.TextBox
        Me.lblDepartment = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraAction = New System.Windows.Forms.GroupBox
        Me.lblAction = New System.Windows.Forms.Label
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.cboUOM = New System.Windows.Forms.ComboBox
        Me.lblUOM = New System.Windows.Forms.Label
        Me.cboQtyFormat = New System.Windows.Forms.ComboBox
        Me.lblQtyFormat = New System.Windows.Forms.Label
        Me.lblVatPercent = New System.Windows.Forms.Label
        Me.fraDiscount = New System.Windows.Forms.GroupBox
        Me.chkOtherDiscount = New System.Windows.Forms.CheckBox
        Me.chkDiscountPreferred = New System.Windows.Forms.CheckBox
        Me.chkDiscountRange = New System.Windows.Forms.CheckBox
        Me.chkDiscountEmpl = New System.Windows.Forms.CheckBox
        Me.chkFoodItem = New System.Windows.Forms.CheckBox
        Me.chkApplyVAT = New System.Windows.Forms.CheckBox
        Me.chkApplyDiscount = New System.Windows.Forms.CheckBox
        Me.chkApplyFoodItem = New System.Windows.Forms.CheckBox
        Me.cboVatPercent = New System.Windows.Forms.ComboBox
        Me.fraAction.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.fraDiscount.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDeptLu
        '
        Me.cmdDeptLu.Location = New System.Drawing.Point(216, 105)
        Me.cmdDeptLu.Name = "cmdDeptLu"
        Me.cmdDeptLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdDeptLu.TabIndex = 4
        Me.cmdDeptLu.Text = "..."
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(249, 106)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(224, 20)
        Me.txtDescription.TabIndex = 5
        '
        'txtDeptId
        '
        Me.txtDeptId.Location = New System.Drawing.Point(120, 106)
        Me.txtDeptId.Name = "txtDeptId"
        Me.txtDeptId.Size = New System.Drawing.Size(90, 20)
        Me.txtDeptId.TabIndex = 3
        Me.txtDeptId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDepartment
        '
        Me.lblDepartment.AutoSize = True
        Me.lblDepartment.Location = New System.Drawing.Point(47, 110)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(62, 13)
        Me.lblDepartment.TabIndex = 2
        Me.lblDepartment.Text = "Department"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(353, 396)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(217, 394)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 17
        Me.cmdSave.Text = "&Save"
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Location = New System.Drawing.Point(93, 45)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(313, 41)
        Me.fraAction.TabIndex = 1
        Me.fraAction.TabStop = False
        Me.fraAction.Text = "Action"
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(60, 17)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(37, 13)
        Me.lblAction.TabIndex = 0
        Me.lblAction.Text = "Action"
        '
        'cboAction
        '
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(124, 14)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(121, 21)
        Me.cboAction.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(177, 18)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(185, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Department Master"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 460)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(528, 22)
        Me.ssInfo.TabIndex = 19
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(109, 17)
        Me.tssInfo.Text = "Department Master"
        '
        'cboUOM
        '
        Me.cboUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOM.FormattingEnabled = True
        Me.cboUOM.Location = New System.Drawing.Point(372, 144)
        Me.cboUOM.Name = "cboUOM"
        Me.cboUOM.Size = New System.Drawing.Size(101, 21)
        Me.cboUOM.TabIndex = 9
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(330, 148)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(26, 13)
        Me.lblUOM.TabIndex = 8
        Me.lblUOM.Text = "Unit"
        '
        'cboQtyFormat
        '
        Me.cboQtyFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQtyFormat.FormattingEnabled = True
        Me.cboQtyFormat.Location = New System.Drawing.Point(120, 144)
        Me.cboQtyFormat.Name = "cboQtyFormat"
        Me.cboQtyFormat.Size = New System.Drawing.Size(90, 21)
        Me.cboQtyFormat.TabIndex = 7
        '
        'lblQtyFormat
        '
        Me.lblQtyFormat.AutoSize = True
        Me.lblQtyFormat.Location = New System.Drawing.Point(47, 148)
        Me.lblQtyFormat.Name = "lblQtyFormat"
        Me.lblQtyFormat.Size = New System.Drawing.Size(58, 13)
        Me.lblQtyFormat.TabIndex = 6
        Me.lblQtyFormat.Text = "Qty Format"
        '
        'lblVatPercent
        '
        Me.lblVatPercent.AutoSize = True
        Me.lblVatPercent.Location = New System.Drawing.Point(47, 188)
        Me.lblVatPercent.Name = "lblVatPercent"
        Me.lblVatPercent.Size = New System.Drawing.Size(39, 13)
        Me.lblVatPercent.TabIndex = 10
        Me.lblVatPercent.Text = "VAT %"
        '
        'fraDiscount
        '
        Me.fraDiscount.Controls.Add(Me.chkOtherDiscount)
        Me.fraDiscount.Controls.Add(Me.chkDiscountPreferred)
        Me.fraDiscount.Controls.Add(Me.chkDiscountRange)
        Me.fraDiscount.Controls.Add(Me.chkDiscountEmpl)
        Me.fraDiscount.Location = New System.Drawing.Point(50, 231)
        Me.fraDiscount.Name = "fraDiscount"
        Me.fraDiscount.Size = New System.Drawing.Size(299, 95)
        Me.fraDiscount.TabIndex = 13
        Me.fraDiscount.TabStop = False
        Me.fraDiscount.Text = "Applicable Discounts "
        '
        'chkOtherDiscount
        '
        Me.chkOtherDiscount.AutoSize = True
        Me.chkOtherDiscount.Location = New System.Drawing.Point(185, 58)
        Me.chkOtherDiscount.Name = "chkOtherDiscount"
        Me.chkOtherDiscount.Size = New System.Drawing.Size(97, 17)
        Me.chkOtherDiscount.TabIndex = 3
        Me.chkOtherDiscount.Text = "Other Discount"
        Me.chkOtherDiscount.UseVisualStyleBackColor = True
        '
        'chkDiscountPreferred
        '
        Me.chkDiscountPreferred.AutoSize = True
        Me.chkDiscountPreferred.Location = New System.Drawing.Point(37, 58)
        Me.chkDiscountPreferred.Name = "chkDiscountPreferred"
        Me.chkDiscountPreferred.Size = New System.Drawing.Size(90, 17)
        Me.chkDiscountPreferred.TabIndex = 2
        Me.chkDiscountPreferred.Text = "Pref Discount"
        Me.chkDiscountPreferred.UseVisualStyleBackColor = True
        '
        'chkDiscountRange
        '
        Me.chkDiscountRange.AutoSize = True
        Me.chkDiscountRange.Location = New System.Drawing.Point(185, 22)
        Me.chkDiscountRange.Name = "chkDiscountRange"
        Me.chkDiscountRange.Size = New System.Drawing.Size(103, 17)
        Me.chkDiscountRange.TabIndex = 1
        Me.chkDiscountRange.Text = "Range Discount"
        Me.chkDiscountRange.UseVisualStyleBackColor = True
        '
        'chkDiscountEmpl
        '
        Me.chkDiscountEmpl.AutoSize = True
        Me.chkDiscountEmpl.Location = New System.Drawing.Point(37, 22)
        Me.chkDiscountEmpl.Name = "chkDiscountEmpl"
        Me.chkDiscountEmpl.Size = New System.Drawing.Size(117, 17)
        Me.chkDiscountEmpl.TabIndex = 0
        Me.chkDiscountEmpl.Text = "Employee Discount"
        Me.chkDiscountEmpl.UseVisualStyleBackColor = True
        '
        'chkFoodItem
        '
        Me.chkFoodItem.AutoSize = True
        Me.chkFoodItem.Location = New System.Drawing.Point(50, 349)
        Me.chkFoodItem.Name = "chkFoodItem"
        Me.chkFoodItem.Size = New System.Drawing.Size(202, 17)
        Me.chkFoodItem.TabIndex = 15
        Me.chkFoodItem.Text = "Food Item (Food Coupons applicable)"
        Me.chkFoodItem.UseVisualStyleBackColor = True
        '
        'chkApplyVAT
        '
        Me.chkApplyVAT.AutoSize = True
        Me.chkApplyVAT.Checked = True
        Me.chkApplyVAT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyVAT.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkApplyVAT.Location = New System.Drawing.Point(273, 180)
        Me.chkApplyVAT.Name = "chkApplyVAT"
        Me.chkApplyVAT.Size = New System.Drawing.Size(112, 30)
        Me.chkApplyVAT.TabIndex = 12
        Me.chkApplyVAT.Text = "Apply to All Items " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of this Department"
        Me.chkApplyVAT.UseVisualStyleBackColor = True
        '
        'chkApplyDiscount
        '
        Me.chkApplyDiscount.AutoSize = True
        Me.chkApplyDiscount.Checked = True
        Me.chkApplyDiscount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyDiscount.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkApplyDiscount.Location = New System.Drawing.Point(361, 266)
        Me.chkApplyDiscount.Name = "chkApplyDiscount"
        Me.chkApplyDiscount.Size = New System.Drawing.Size(112, 30)
        Me.chkApplyDiscount.TabIndex = 14
        Me.chkApplyDiscount.Text = "Apply to All Items " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of this Department"
        Me.chkApplyDiscount.UseVisualStyleBackColor = True
        '
        'chkApplyFoodItem
        '
        Me.chkApplyFoodItem.AutoSize = True
        Me.chkApplyFoodItem.Checked = True
        Me.chkApplyFoodItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyFoodItem.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkApplyFoodItem.Location = New System.Drawing.Point(267, 342)
        Me.chkApplyFoodItem.Name = "chkApplyFoodItem"
        Me.chkApplyFoodItem.Size = New System.Drawing.Size(112, 30)
        Me.chkApplyFoodItem.TabIndex = 16
        Me.chkApplyFoodItem.Text = "Apply to All Items " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of this Department"
        Me.chkApplyFoodItem.UseVisualStyleBackColor = True
        '
        'cboVatPercent
        '
        Me.cboVatPercent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVatPercent.FormattingEnabled = True
        Me.cboVatPercent.Location = New System.Drawing.Point(120, 185)
        Me.cboVatPercent.Name = "cboVatPercent"
        Me.cboVatPercent.Size = New System.Drawing.Size(90, 21)
        Me.cboVatPercent.TabIndex = 11
        '
        'frmDept
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(528, 482)
        Me.Controls.Add(Me.cboVatPercent)
        Me.Controls.Add(Me.chkApplyFoodItem)
        Me.Controls.Add(Me.chkApplyDiscount)
        Me.Controls.Add(Me.chkApplyVAT)
        Me.Controls.Add(Me.chkFoodItem)
        Me.Controls.Add(Me.fraDiscount)
        Me.Controls.Add(Me.lblVatPercent)
        Me.Controls.Add(Me.cboUOM)
        Me.Controls.Add(Me.lblUOM)
        Me.Controls.Add(Me.cboQtyFormat)
        Me.Controls.Add(Me.lblQtyFormat)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdDeptLu)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtDeptId)
        Me.Controls.Add(Me.lblDepartment)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmDept"
        Me.Text = "Department Master"
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraDiscount.ResumeLayout(False)
        Me.fraDiscount.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdDeptLu As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtDeptId As System.Windows.Forms.TextBox
    Friend WithEvents lblDepartment As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cboUOM As System.Windows.Forms.ComboBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents cboQtyFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblQtyFormat As System.Windows.Forms.Label
    Friend WithEvents lblVatPercent As System.Windows.Forms.Label
    Friend WithEvents fraDiscount As System.Windows.Forms.GroupBox
    Friend WithEvents chkOtherDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountRange As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountEmpl As System.Windows.Forms.CheckBox
    Friend WithEvents chkFoodItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyVAT As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkApplyFoodItem As System.Windows.Forms.CheckBox
    Friend WithEvents cboVatPercent As System.Windows.Forms.ComboBox
End Class
