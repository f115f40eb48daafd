<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenReport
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdFetch = New System.Windows.Forms.Button
        Me.msAction = New System.Windows.Forms.MenuStrip
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintFormattedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiStartAfresh = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFetch = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiZoomIn = New System.Windows.Forms.ToolStripMenuItem
        Me.grdResult = New System.Windows.Forms.DataGridView
        Me.txtSkuDesc = New System.Windows.Forms.TextBox
        Me.cmdSkuLu = New System.Windows.Forms.Button
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.lblAcctCode = New System.Windows.Forms.Label
        Me.txtAcctCode = New System.Windows.Forms.TextBox
        Me.txtAcctDesc = New System.Windows.Forms.TextBox
        Me.cmdAcctCodeLookup = New System.Windows.Forms.Button
        Me.txtReasonDesc = New System.Windows.Forms.TextBox
        Me.cmdReasonLu = New System.Windows.Forms.Button
        Me.txtReason = New System.Windows.Forms.TextBox
        Me.lblReason = New System.Windows.Forms.Label
        Me.cmdDeptLu = New System.Windows.Forms.Button
        Me.txtDeptDesc = New System.Windows.Forms.TextBox
        Me.txtDept = New System.Windows.Forms.TextBox
        Me.lblDept = New System.Windows.Forms.Label
        Me.txtDiscountDesc = New System.Windows.Forms.TextBox
        Me.cmdDiscountLu = New System.Windows.Forms.Button
        Me.txtDiscountId = New System.Windows.Forms.TextBox
        Me.lblDiscountId = New System.Windows.Forms.Label
        Me.txtPromoDesc = New System.Windows.Forms.TextBox
        Me.cmdPromoLookup = New System.Windows.Forms.Button
        Me.txtPromoId = New System.Windows.Forms.TextBox
        Me.lblPromotion = New System.Windows.Forms.Label
        Me.lblRegister = New System.Windows.Forms.Label
        Me.txtRegisterId = New System.Windows.Forms.TextBox
        Me.txtRegisterDesc = New System.Windows.Forms.TextBox
        Me.cmdRegLu = New System.Windows.Forms.Button
        Me.fraPartyLookup = New System.Windows.Forms.Panel
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.lblPartyId = New System.Windows.Forms.Label
        Me.txtPartyId = New System.Windows.Forms.TextBox
        Me.cmdPartyLookup = New System.Windows.Forms.Button
        Me.fraSkuLookup = New System.Windows.Forms.Panel
        Me.fraAcctCodeLu = New System.Windows.Forms.Panel
        Me.fraReasonLu = New System.Windows.Forms.Panel
        Me.fraDeptLu = New System.Windows.Forms.Panel
        Me.fraDiscountLu = New System.Windows.Forms.Panel
        Me.fraPromotionLu = New System.Windows.Forms.Panel
        Me.fraRegisterLookup = New System.Windows.Forms.Panel
        Me.fraInvTran = New System.Windows.Forms.Panel
        Me.lblInvTranNo = New System.Windows.Forms.Label
        Me.txtInvTranDesc = New System.Windows.Forms.TextBox
        Me.txtInvTran = New System.Windows.Forms.TextBox
        Me.cmdInvtranLu = New System.Windows.Forms.Button
        Me.fraSortKeys = New System.Windows.Forms.GroupBox
        Me.ssInfo.SuspendLayout()
        Me.msAction.SuspendLayout()
        CType(Me.grdResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPartyLookup.SuspendLayout()
        Me.fraSkuLookup.SuspendLayout()
        Me.fraAcctCodeLu.SuspendLayout()
        Me.fraReasonLu.SuspendLayout()
        Me.fraDeptLu.SuspendLayout()
        Me.fraDiscountLu.SuspendLayout()
        Me.fraPromotionLu.SuspendLayout()
        Me.fraRegisterLookup.SuspendLayout()
        Me.fraInvTran.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 607)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(909, 22)
        Me.ssInfo.TabIndex = 12
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(80, 17)
        Me.tssInfo.Text = "General Report"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(372, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(148, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "General Report"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancel.Location = New System.Drawing.Point(759, 554)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 40)
        Me.cmdCancel.TabIndex = 102
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdFetch
        '
        Me.cmdFetch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdFetch.Location = New System.Drawing.Point(621, 554)
        Me.cmdFetch.Name = "cmdFetch"
        Me.cmdFetch.Size = New System.Drawing.Size(109, 40)
        Me.cmdFetch.TabIndex = 101
        Me.cmdFetch.Text = "&Fetch"
        '
        'msAction
        '
        Me.msAction.AllowMerge = False
        Me.msAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionToolStripMenuItem})
        Me.msAction.Location = New System.Drawing.Point(0, 0)
        Me.msAction.Name = "msAction"
        Me.msAction.Size = New System.Drawing.Size(909, 24)
        Me.msAction.Stretch = False
        Me.msAction.TabIndex = 13
        Me.msAction.Text = "Action Menu Strip"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.PrintFormattedToolStripMenuItem, Me.PrintToolStripMenuItem, Me.tsmiStartAfresh, Me.tsmiFetch, Me.tsmiZoomIn})
        Me.ActionToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionToolStripMenuItem.Name = "ActionToolStripMenuItem"
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ActionToolStripMenuItem.Text = "&Action"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To &Excel"
        '
        'PrintFormattedToolStripMenuItem
        '
        Me.PrintFormattedToolStripMenuItem.Name = "PrintFormattedToolStripMenuItem"
        Me.PrintFormattedToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PrintFormattedToolStripMenuItem.Text = "Print &Formatted"
        Me.PrintFormattedToolStripMenuItem.Visible = False
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PrintToolStripMenuItem.Text = "Print &Text"
        '
        'tsmiStartAfresh
        '
        Me.tsmiStartAfresh.Name = "tsmiStartAfresh"
        Me.tsmiStartAfresh.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.tsmiStartAfresh.Size = New System.Drawing.Size(170, 22)
        Me.tsmiStartAfresh.Text = "Start Afresh"
        '
        'tsmiFetch
        '
        Me.tsmiFetch.Name = "tsmiFetch"
        Me.tsmiFetch.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.tsmiFetch.Size = New System.Drawing.Size(170, 22)
        Me.tsmiFetch.Text = "Fetch"
        '
        'tsmiZoomIn
        '
        Me.tsmiZoomIn.Name = "tsmiZoomIn"
        Me.tsmiZoomIn.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.tsmiZoomIn.Size = New System.Drawing.Size(170, 22)
        Me.tsmiZoomIn.Text = "Zoom In"
        '
        'grdResult
        '
        Me.grdResult.AllowUserToAddRows = False
        Me.grdResult.AllowUserToDeleteRows = False
        Me.grdResult.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResult.Location = New System.Drawing.Point(47, 270)
        Me.grdResult.MultiSelect = False
        Me.grdResult.Name = "grdResult"
        Me.grdResult.ReadOnly = True
        Me.grdResult.RowHeadersVisible = False
        Me.grdResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdResult.Size = New System.Drawing.Size(821, 253)
        Me.grdResult.StandardTab = True
        Me.grdResult.TabIndex = 100
        '
        'txtSkuDesc
        '
        Me.txtSkuDesc.AcceptsReturn = True
        Me.txtSkuDesc.Enabled = False
        Me.txtSkuDesc.Location = New System.Drawing.Point(192, 4)
        Me.txtSkuDesc.Name = "txtSkuDesc"
        Me.txtSkuDesc.ReadOnly = True
        Me.txtSkuDesc.Size = New System.Drawing.Size(199, 20)
        Me.txtSkuDesc.TabIndex = 3
        Me.txtSkuDesc.TabStop = False
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(154, 3)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(69, 4)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(76, 20)
        Me.txtSku.TabIndex = 1
        Me.txtSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(8, 8)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'lblAcctCode
        '
        Me.lblAcctCode.AutoSize = True
        Me.lblAcctCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcctCode.Location = New System.Drawing.Point(8, 8)
        Me.lblAcctCode.Name = "lblAcctCode"
        Me.lblAcctCode.Size = New System.Drawing.Size(47, 13)
        Me.lblAcctCode.TabIndex = 0
        Me.lblAcctCode.Text = "&Account"
        '
        'txtAcctCode
        '
        Me.txtAcctCode.Location = New System.Drawing.Point(69, 4)
        Me.txtAcctCode.Name = "txtAcctCode"
        Me.txtAcctCode.Size = New System.Drawing.Size(76, 20)
        Me.txtAcctCode.TabIndex = 1
        Me.txtAcctCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAcctDesc
        '
        Me.txtAcctDesc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtAcctDesc.Location = New System.Drawing.Point(191, 4)
        Me.txtAcctDesc.Name = "txtAcctDesc"
        Me.txtAcctDesc.ReadOnly = True
        Me.txtAcctDesc.Size = New System.Drawing.Size(199, 20)
        Me.txtAcctDesc.TabIndex = 3
        Me.txtAcctDesc.TabStop = False
        '
        'cmdAcctCodeLookup
        '
        Me.cmdAcctCodeLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAcctCodeLookup.Location = New System.Drawing.Point(154, 3)
        Me.cmdAcctCodeLookup.Name = "cmdAcctCodeLookup"
        Me.cmdAcctCodeLookup.Size = New System.Drawing.Size(24, 23)
        Me.cmdAcctCodeLookup.TabIndex = 2
        Me.cmdAcctCodeLookup.Text = "..."
        '
        'txtReasonDesc
        '
        Me.txtReasonDesc.Enabled = False
        Me.txtReasonDesc.Location = New System.Drawing.Point(193, 4)
        Me.txtReasonDesc.Name = "txtReasonDesc"
        Me.txtReasonDesc.ReadOnly = True
        Me.txtReasonDesc.Size = New System.Drawing.Size(199, 20)
        Me.txtReasonDesc.TabIndex = 3
        Me.txtReasonDesc.TabStop = False
        '
        'cmdReasonLu
        '
        Me.cmdReasonLu.Location = New System.Drawing.Point(154, 3)
        Me.cmdReasonLu.Name = "cmdReasonLu"
        Me.cmdReasonLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdReasonLu.TabIndex = 2
        Me.cmdReasonLu.Text = "..."
        Me.cmdReasonLu.UseVisualStyleBackColor = True
        '
        'txtReason
        '
        Me.txtReason.Location = New System.Drawing.Point(69, 5)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(76, 20)
        Me.txtReason.TabIndex = 1
        Me.txtReason.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(8, 8)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 0
        Me.lblReason.Text = "Reason"
        '
        'cmdDeptLu
        '
        Me.cmdDeptLu.Location = New System.Drawing.Point(152, 2)
        Me.cmdDeptLu.Name = "cmdDeptLu"
        Me.cmdDeptLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdDeptLu.TabIndex = 2
        Me.cmdDeptLu.Text = "..."
        Me.cmdDeptLu.UseVisualStyleBackColor = True
        '
        'txtDeptDesc
        '
        Me.txtDeptDesc.Enabled = False
        Me.txtDeptDesc.Location = New System.Drawing.Point(188, 3)
        Me.txtDeptDesc.Name = "txtDeptDesc"
        Me.txtDeptDesc.ReadOnly = True
        Me.txtDeptDesc.Size = New System.Drawing.Size(201, 20)
        Me.txtDeptDesc.TabIndex = 3
        '
        'txtDept
        '
        Me.txtDept.Location = New System.Drawing.Point(68, 4)
        Me.txtDept.Name = "txtDept"
        Me.txtDept.Size = New System.Drawing.Size(76, 20)
        Me.txtDept.TabIndex = 1
        Me.txtDept.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDept
        '
        Me.lblDept.AutoSize = True
        Me.lblDept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDept.Location = New System.Drawing.Point(4, 7)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.Size = New System.Drawing.Size(30, 13)
        Me.lblDept.TabIndex = 0
        Me.lblDept.Text = "&Dept"
        '
        'txtDiscountDesc
        '
        Me.txtDiscountDesc.BackColor = System.Drawing.SystemColors.Control
        Me.txtDiscountDesc.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscountDesc.Location = New System.Drawing.Point(188, 2)
        Me.txtDiscountDesc.Name = "txtDiscountDesc"
        Me.txtDiscountDesc.ReadOnly = True
        Me.txtDiscountDesc.Size = New System.Drawing.Size(201, 21)
        Me.txtDiscountDesc.TabIndex = 3
        Me.txtDiscountDesc.TabStop = False
        '
        'cmdDiscountLu
        '
        Me.cmdDiscountLu.Location = New System.Drawing.Point(152, 2)
        Me.cmdDiscountLu.Name = "cmdDiscountLu"
        Me.cmdDiscountLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdDiscountLu.TabIndex = 2
        Me.cmdDiscountLu.Text = "..."
        '
        'txtDiscountId
        '
        Me.txtDiscountId.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscountId.Location = New System.Drawing.Point(68, 3)
        Me.txtDiscountId.Name = "txtDiscountId"
        Me.txtDiscountId.Size = New System.Drawing.Size(76, 21)
        Me.txtDiscountId.TabIndex = 1
        '
        'lblDiscountId
        '
        Me.lblDiscountId.AutoSize = True
        Me.lblDiscountId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDiscountId.Location = New System.Drawing.Point(4, 7)
        Me.lblDiscountId.Name = "lblDiscountId"
        Me.lblDiscountId.Size = New System.Drawing.Size(49, 13)
        Me.lblDiscountId.TabIndex = 0
        Me.lblDiscountId.Text = "Discount"
        '
        'txtPromoDesc
        '
        Me.txtPromoDesc.Location = New System.Drawing.Point(188, 4)
        Me.txtPromoDesc.Name = "txtPromoDesc"
        Me.txtPromoDesc.ReadOnly = True
        Me.txtPromoDesc.Size = New System.Drawing.Size(201, 20)
        Me.txtPromoDesc.TabIndex = 3
        '
        'cmdPromoLookup
        '
        Me.cmdPromoLookup.Location = New System.Drawing.Point(152, 1)
        Me.cmdPromoLookup.Name = "cmdPromoLookup"
        Me.cmdPromoLookup.Size = New System.Drawing.Size(25, 23)
        Me.cmdPromoLookup.TabIndex = 2
        Me.cmdPromoLookup.Text = "..."
        Me.cmdPromoLookup.UseVisualStyleBackColor = True
        '
        'txtPromoId
        '
        Me.txtPromoId.Location = New System.Drawing.Point(68, 3)
        Me.txtPromoId.Name = "txtPromoId"
        Me.txtPromoId.Size = New System.Drawing.Size(76, 20)
        Me.txtPromoId.TabIndex = 1
        Me.txtPromoId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPromotion
        '
        Me.lblPromotion.AutoSize = True
        Me.lblPromotion.Location = New System.Drawing.Point(4, 7)
        Me.lblPromotion.Name = "lblPromotion"
        Me.lblPromotion.Size = New System.Drawing.Size(54, 13)
        Me.lblPromotion.TabIndex = 0
        Me.lblPromotion.Text = "Promotion"
        '
        'lblRegister
        '
        Me.lblRegister.AutoSize = True
        Me.lblRegister.Location = New System.Drawing.Point(4, 7)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(46, 13)
        Me.lblRegister.TabIndex = 0
        Me.lblRegister.Text = "Register"
        '
        'txtRegisterId
        '
        Me.txtRegisterId.Location = New System.Drawing.Point(68, 3)
        Me.txtRegisterId.Name = "txtRegisterId"
        Me.txtRegisterId.Size = New System.Drawing.Size(76, 20)
        Me.txtRegisterId.TabIndex = 1
        Me.txtRegisterId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRegisterDesc
        '
        Me.txtRegisterDesc.Location = New System.Drawing.Point(188, 3)
        Me.txtRegisterDesc.Name = "txtRegisterDesc"
        Me.txtRegisterDesc.ReadOnly = True
        Me.txtRegisterDesc.Size = New System.Drawing.Size(202, 20)
        Me.txtRegisterDesc.TabIndex = 3
        Me.txtRegisterDesc.TabStop = False
        '
        'cmdRegLu
        '
        Me.cmdRegLu.Location = New System.Drawing.Point(152, 2)
        Me.cmdRegLu.Name = "cmdRegLu"
        Me.cmdRegLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdRegLu.TabIndex = 2
        Me.cmdRegLu.Text = "..."
        Me.cmdRegLu.UseVisualStyleBackColor = True
        '
        'fraPartyLookup
        '
        Me.fraPartyLookup.AutoSize = True
        Me.fraPartyLookup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraPartyLookup.Controls.Add(Me.txtPartyName)
        Me.fraPartyLookup.Controls.Add(Me.lblPartyId)
        Me.fraPartyLookup.Controls.Add(Me.txtPartyId)
        Me.fraPartyLookup.Controls.Add(Me.cmdPartyLookup)
        Me.fraPartyLookup.Location = New System.Drawing.Point(47, 78)
        Me.fraPartyLookup.Name = "fraPartyLookup"
        Me.fraPartyLookup.Size = New System.Drawing.Size(393, 28)
        Me.fraPartyLookup.TabIndex = 1
        '
        'txtPartyName
        '
        Me.txtPartyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPartyName.Location = New System.Drawing.Point(191, 3)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.ReadOnly = True
        Me.txtPartyName.Size = New System.Drawing.Size(199, 20)
        Me.txtPartyName.TabIndex = 3
        Me.txtPartyName.TabStop = False
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPartyId.Location = New System.Drawing.Point(8, 6)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(43, 13)
        Me.lblPartyId.TabIndex = 0
        Me.lblPartyId.Text = "&Party Id"
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(69, 3)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(76, 20)
        Me.txtPartyId.TabIndex = 1
        Me.txtPartyId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPartyLookup
        '
        Me.cmdPartyLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPartyLookup.Location = New System.Drawing.Point(154, 2)
        Me.cmdPartyLookup.Name = "cmdPartyLookup"
        Me.cmdPartyLookup.Size = New System.Drawing.Size(24, 23)
        Me.cmdPartyLookup.TabIndex = 2
        Me.cmdPartyLookup.Text = "..."
        '
        'fraSkuLookup
        '
        Me.fraSkuLookup.AutoSize = True
        Me.fraSkuLookup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraSkuLookup.Controls.Add(Me.txtSkuDesc)
        Me.fraSkuLookup.Controls.Add(Me.cmdSkuLu)
        Me.fraSkuLookup.Controls.Add(Me.lblSku)
        Me.fraSkuLookup.Controls.Add(Me.txtSku)
        Me.fraSkuLookup.Location = New System.Drawing.Point(47, 112)
        Me.fraSkuLookup.Name = "fraSkuLookup"
        Me.fraSkuLookup.Size = New System.Drawing.Size(394, 29)
        Me.fraSkuLookup.TabIndex = 2
        '
        'fraAcctCodeLu
        '
        Me.fraAcctCodeLu.AutoSize = True
        Me.fraAcctCodeLu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraAcctCodeLu.Controls.Add(Me.lblAcctCode)
        Me.fraAcctCodeLu.Controls.Add(Me.txtAcctDesc)
        Me.fraAcctCodeLu.Controls.Add(Me.txtAcctCode)
        Me.fraAcctCodeLu.Controls.Add(Me.cmdAcctCodeLookup)
        Me.fraAcctCodeLu.Location = New System.Drawing.Point(47, 147)
        Me.fraAcctCodeLu.Name = "fraAcctCodeLu"
        Me.fraAcctCodeLu.Size = New System.Drawing.Size(393, 29)
        Me.fraAcctCodeLu.TabIndex = 3
        '
        'fraReasonLu
        '
        Me.fraReasonLu.AutoSize = True
        Me.fraReasonLu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraReasonLu.Controls.Add(Me.txtReasonDesc)
        Me.fraReasonLu.Controls.Add(Me.cmdReasonLu)
        Me.fraReasonLu.Controls.Add(Me.lblReason)
        Me.fraReasonLu.Controls.Add(Me.txtReason)
        Me.fraReasonLu.Location = New System.Drawing.Point(47, 179)
        Me.fraReasonLu.Name = "fraReasonLu"
        Me.fraReasonLu.Size = New System.Drawing.Size(395, 29)
        Me.fraReasonLu.TabIndex = 4
        '
        'fraDeptLu
        '
        Me.fraDeptLu.AutoSize = True
        Me.fraDeptLu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraDeptLu.Controls.Add(Me.cmdDeptLu)
        Me.fraDeptLu.Controls.Add(Me.txtDeptDesc)
        Me.fraDeptLu.Controls.Add(Me.lblDept)
        Me.fraDeptLu.Controls.Add(Me.txtDept)
        Me.fraDeptLu.Location = New System.Drawing.Point(487, 51)
        Me.fraDeptLu.Name = "fraDeptLu"
        Me.fraDeptLu.Size = New System.Drawing.Size(392, 28)
        Me.fraDeptLu.TabIndex = 5
        '
        'fraDiscountLu
        '
        Me.fraDiscountLu.AutoSize = True
        Me.fraDiscountLu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraDiscountLu.Controls.Add(Me.txtDiscountDesc)
        Me.fraDiscountLu.Controls.Add(Me.cmdDiscountLu)
        Me.fraDiscountLu.Controls.Add(Me.lblDiscountId)
        Me.fraDiscountLu.Controls.Add(Me.txtDiscountId)
        Me.fraDiscountLu.Location = New System.Drawing.Point(487, 81)
        Me.fraDiscountLu.Name = "fraDiscountLu"
        Me.fraDiscountLu.Size = New System.Drawing.Size(392, 28)
        Me.fraDiscountLu.TabIndex = 6
        '
        'fraPromotionLu
        '
        Me.fraPromotionLu.AutoSize = True
        Me.fraPromotionLu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraPromotionLu.Controls.Add(Me.txtPromoId)
        Me.fraPromotionLu.Controls.Add(Me.txtPromoDesc)
        Me.fraPromotionLu.Controls.Add(Me.cmdPromoLookup)
        Me.fraPromotionLu.Controls.Add(Me.lblPromotion)
        Me.fraPromotionLu.Location = New System.Drawing.Point(487, 115)
        Me.fraPromotionLu.Name = "fraPromotionLu"
        Me.fraPromotionLu.Size = New System.Drawing.Size(392, 27)
        Me.fraPromotionLu.TabIndex = 7
        '
        'fraRegisterLookup
        '
        Me.fraRegisterLookup.AutoSize = True
        Me.fraRegisterLookup.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraRegisterLookup.Controls.Add(Me.lblRegister)
        Me.fraRegisterLookup.Controls.Add(Me.txtRegisterDesc)
        Me.fraRegisterLookup.Controls.Add(Me.txtRegisterId)
        Me.fraRegisterLookup.Controls.Add(Me.cmdRegLu)
        Me.fraRegisterLookup.Location = New System.Drawing.Point(487, 148)
        Me.fraRegisterLookup.Name = "fraRegisterLookup"
        Me.fraRegisterLookup.Size = New System.Drawing.Size(393, 28)
        Me.fraRegisterLookup.TabIndex = 8
        '
        'fraInvTran
        '
        Me.fraInvTran.AutoSize = True
        Me.fraInvTran.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.fraInvTran.Controls.Add(Me.lblInvTranNo)
        Me.fraInvTran.Controls.Add(Me.txtInvTranDesc)
        Me.fraInvTran.Controls.Add(Me.txtInvTran)
        Me.fraInvTran.Controls.Add(Me.cmdInvtranLu)
        Me.fraInvTran.Location = New System.Drawing.Point(487, 180)
        Me.fraInvTran.Name = "fraInvTran"
        Me.fraInvTran.Size = New System.Drawing.Size(393, 28)
        Me.fraInvTran.TabIndex = 9
        '
        'lblInvTranNo
        '
        Me.lblInvTranNo.AutoSize = True
        Me.lblInvTranNo.Location = New System.Drawing.Point(4, 7)
        Me.lblInvTranNo.Name = "lblInvTranNo"
        Me.lblInvTranNo.Size = New System.Drawing.Size(47, 13)
        Me.lblInvTranNo.TabIndex = 0
        Me.lblInvTranNo.Text = "Inv.Tran"
        '
        'txtInvTranDesc
        '
        Me.txtInvTranDesc.Location = New System.Drawing.Point(188, 3)
        Me.txtInvTranDesc.Name = "txtInvTranDesc"
        Me.txtInvTranDesc.ReadOnly = True
        Me.txtInvTranDesc.Size = New System.Drawing.Size(202, 20)
        Me.txtInvTranDesc.TabIndex = 3
        Me.txtInvTranDesc.TabStop = False
        '
        'txtInvTran
        '
        Me.txtInvTran.Location = New System.Drawing.Point(68, 3)
        Me.txtInvTran.Name = "txtInvTran"
        Me.txtInvTran.Size = New System.Drawing.Size(76, 20)
        Me.txtInvTran.TabIndex = 1
        Me.txtInvTran.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdInvtranLu
        '
        Me.cmdInvtranLu.Location = New System.Drawing.Point(152, 2)
        Me.cmdInvtranLu.Name = "cmdInvtranLu"
        Me.cmdInvtranLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdInvtranLu.TabIndex = 2
        Me.cmdInvtranLu.Text = "..."
        Me.cmdInvtranLu.UseVisualStyleBackColor = True
        '
        'fraSortKeys
        '
        Me.fraSortKeys.Location = New System.Drawing.Point(47, 220)
        Me.fraSortKeys.Name = "fraSortKeys"
        Me.fraSortKeys.Size = New System.Drawing.Size(833, 44)
        Me.fraSortKeys.TabIndex = 103
        Me.fraSortKeys.TabStop = False
        Me.fraSortKeys.Text = "Sort Results"
        '
        'frmGenReport
        '
        Me.AcceptButton = Me.cmdFetch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(909, 629)
        Me.Controls.Add(Me.fraSortKeys)
        Me.Controls.Add(Me.fraInvTran)
        Me.Controls.Add(Me.fraRegisterLookup)
        Me.Controls.Add(Me.fraPromotionLu)
        Me.Controls.Add(Me.fraDiscountLu)
        Me.Controls.Add(Me.fraDeptLu)
        Me.Controls.Add(Me.fraReasonLu)
        Me.Controls.Add(Me.fraAcctCodeLu)
        Me.Controls.Add(Me.fraSkuLookup)
        Me.Controls.Add(Me.fraPartyLookup)
        Me.Controls.Add(Me.grdResult)
        Me.Controls.Add(Me.msAction)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdFetch)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmGenReport"
        Me.Text = "General Report"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.msAction.ResumeLayout(False)
        Me.msAction.PerformLayout()
        CType(Me.grdResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPartyLookup.ResumeLayout(False)
        Me.fraPartyLookup.PerformLayout()
        Me.fraSkuLookup.ResumeLayout(False)
        Me.fraSkuLookup.PerformLayout()
        Me.fraAcctCodeLu.ResumeLayout(False)
        Me.fraAcctCodeLu.PerformLayout()
        Me.fraReasonLu.ResumeLayout(False)
        Me.fraReasonLu.PerformLayout()
        Me.fraDeptLu.ResumeLayout(False)
        Me.fraDeptLu.PerformLayout()
        Me.fraDiscountLu.ResumeLayout(False)
        Me.fraDiscountLu.PerformLayout()
        Me.fraPromotionLu.ResumeLayout(False)
        Me.fraPromotionLu.PerformLayout()
        Me.fraRegisterLookup.ResumeLayout(False)
        Me.fraRegisterLookup.PerformLayout()
        Me.fraInvTran.ResumeLayout(False)
        Me.fraInvTran.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdFetch As System.Windows.Forms.Button
    Friend WithEvents msAction As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintFormattedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdResult As System.Windows.Forms.DataGridView
    Friend WithEvents txtSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents lblAcctCode As System.Windows.Forms.Label
    Friend WithEvents txtAcctCode As System.Windows.Forms.TextBox
    Friend WithEvents txtAcctDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdAcctCodeLookup As System.Windows.Forms.Button
    Friend WithEvents txtReasonDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdReasonLu As System.Windows.Forms.Button
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents cmdDeptLu As System.Windows.Forms.Button
    Friend WithEvents txtDeptDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtDept As System.Windows.Forms.TextBox
    Friend WithEvents lblDept As System.Windows.Forms.Label
    Friend WithEvents txtDiscountDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdDiscountLu As System.Windows.Forms.Button
    Friend WithEvents txtDiscountId As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscountId As System.Windows.Forms.Label
    Friend WithEvents txtPromoDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdPromoLookup As System.Windows.Forms.Button
    Friend WithEvents txtPromoId As System.Windows.Forms.TextBox
    Friend WithEvents lblPromotion As System.Windows.Forms.Label
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents txtRegisterId As System.Windows.Forms.TextBox
    Friend WithEvents txtRegisterDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdRegLu As System.Windows.Forms.Button
    Friend WithEvents fraPartyLookup As System.Windows.Forms.Panel
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents cmdPartyLookup As System.Windows.Forms.Button
    Friend WithEvents fraSkuLookup As System.Windows.Forms.Panel
    Friend WithEvents fraAcctCodeLu As System.Windows.Forms.Panel
    Friend WithEvents fraReasonLu As System.Windows.Forms.Panel
    Friend WithEvents fraDeptLu As System.Windows.Forms.Panel
    Friend WithEvents fraDiscountLu As System.Windows.Forms.Panel
    Friend WithEvents fraPromotionLu As System.Windows.Forms.Panel
    Friend WithEvents fraRegisterLookup As System.Windows.Forms.Panel
    Friend WithEvents fraInvTran As System.Windows.Forms.Panel
    Friend WithEvents lblInvTranNo As System.Windows.Forms.Label
    Friend WithEvents txtInvTranDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtInvTran As System.Windows.Forms.TextBox
    Friend WithEvents cmdInvtranLu As System.Windows.Forms.Button
    Friend WithEvents fraSortKeys As System.Windows.Forms.GroupBox
    Friend WithEvents tsmiStartAfresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFetch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiZoomIn As System.Windows.Forms.ToolStripMenuItem
End Class
