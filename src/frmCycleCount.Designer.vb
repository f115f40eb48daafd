<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCycleCount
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraCountMain = New System.Windows.Forms.GroupBox
        Me.cmdEndDateLu = New System.Windows.Forms.Button
        Me.cmdStartDateLu = New System.Windows.Forms.Button
        Me.txtEndDate = New System.Windows.Forms.TextBox
        Me.lblEndDate = New System.Windows.Forms.Label
        Me.txtStartDate = New System.Windows.Forms.TextBox
        Me.lblStartDate = New System.Windows.Forms.Label
        Me.txtWh = New System.Windows.Forms.TextBox
        Me.lblWh = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtCycleId = New System.Windows.Forms.TextBox
        Me.lblCycleId = New System.Windows.Forms.Label
        Me.grdCount = New System.Windows.Forms.DataGridView
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSystemQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colActualQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDelta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCountDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraFooter = New System.Windows.Forms.GroupBox
        Me.txtSubTotal = New System.Windows.Forms.TextBox
        Me.lblSubTotal = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.msAction = New System.Windows.Forms.MenuStrip
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintWorksheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompleteCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.fraEditframe = New System.Windows.Forms.GroupBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.txtActualQty = New System.Windows.Forms.TextBox
        Me.lblActualQty = New System.Windows.Forms.Label
        Me.txtSystemQty = New System.Windows.Forms.TextBox
        Me.lblSystemQty = New System.Windows.Forms.Label
        Me.cmdSkuLu = New System.Windows.Forms.Button
        Me.txtSkuDesc = New System.Windows.Forms.TextBox
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.fraCountMain.SuspendLayout()
        CType(Me.grdCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFooter.SuspendLayout()
        Me.msAction.SuspendLayout()
        Me.fraEditframe.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 569)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(765, 22)
        Me.ssInfo.TabIndex = 7
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(116, 17)
        Me.tssInfo.Text = "Inventory Cycle Count"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(277, 22)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(211, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Inventory Cycle Count"
        '
        'fraCountMain
        '
        Me.fraCountMain.Controls.Add(Me.cmdEndDateLu)
        Me.fraCountMain.Controls.Add(Me.cmdStartDateLu)
        Me.fraCountMain.Controls.Add(Me.txtEndDate)
        Me.fraCountMain.Controls.Add(Me.lblEndDate)
        Me.fraCountMain.Controls.Add(Me.txtStartDate)
        Me.fraCountMain.Controls.Add(Me.lblStartDate)
        Me.fraCountMain.Controls.Add(Me.txtWh)
        Me.fraCountMain.Controls.Add(Me.lblWh)
        Me.fraCountMain.Controls.Add(Me.txtDescription)
        Me.fraCountMain.Controls.Add(Me.lblDescription)
        Me.fraCountMain.Controls.Add(Me.txtCycleId)
        Me.fraCountMain.Controls.Add(Me.lblCycleId)
        Me.fraCountMain.Location = New System.Drawing.Point(45, 47)
        Me.fraCountMain.Name = "fraCountMain"
        Me.fraCountMain.Size = New System.Drawing.Size(678, 84)
        Me.fraCountMain.TabIndex = 1
        Me.fraCountMain.TabStop = False
        Me.fraCountMain.Text = "Cycle Count Details"
        '
        'cmdEndDateLu
        '
        Me.cmdEndDateLu.Location = New System.Drawing.Point(623, 50)
        Me.cmdEndDateLu.Name = "cmdEndDateLu"
        Me.cmdEndDateLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdEndDateLu.TabIndex = 11
        Me.cmdEndDateLu.Text = "..."
        '
        'cmdStartDateLu
        '
        Me.cmdStartDateLu.Location = New System.Drawing.Point(401, 50)
        Me.cmdStartDateLu.Name = "cmdStartDateLu"
        Me.cmdStartDateLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdStartDateLu.TabIndex = 8
        Me.cmdStartDateLu.Text = "..."
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(525, 50)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(92, 20)
        Me.txtEndDate.TabIndex = 10
        Me.txtEndDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Location = New System.Drawing.Point(467, 54)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(52, 13)
        Me.lblEndDate.TabIndex = 9
        Me.lblEndDate.Text = "End Date"
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(289, 51)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(106, 20)
        Me.txtStartDate.TabIndex = 7
        Me.txtStartDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(223, 55)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(55, 13)
        Me.lblStartDate.TabIndex = 6
        Me.lblStartDate.Text = "Start Date"
        '
        'txtWh
        '
        Me.txtWh.Location = New System.Drawing.Point(68, 51)
        Me.txtWh.Name = "txtWh"
        Me.txtWh.ReadOnly = True
        Me.txtWh.Size = New System.Drawing.Size(100, 20)
        Me.txtWh.TabIndex = 5
        Me.txtWh.TabStop = False
        Me.txtWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWh
        '
        Me.lblWh.AutoSize = True
        Me.lblWh.Location = New System.Drawing.Point(17, 55)
        Me.lblWh.Name = "lblWh"
        Me.lblWh.Size = New System.Drawing.Size(24, 13)
        Me.lblWh.TabIndex = 4
        Me.lblWh.Text = "Wh"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(289, 23)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(361, 20)
        Me.txtDescription.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(223, 26)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 2
        Me.lblDescription.Text = "Description"
        '
        'txtCycleId
        '
        Me.txtCycleId.Enabled = False
        Me.txtCycleId.Location = New System.Drawing.Point(68, 22)
        Me.txtCycleId.Name = "txtCycleId"
        Me.txtCycleId.Size = New System.Drawing.Size(100, 20)
        Me.txtCycleId.TabIndex = 1
        Me.txtCycleId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCycleId
        '
        Me.lblCycleId.AutoSize = True
        Me.lblCycleId.Location = New System.Drawing.Point(17, 26)
        Me.lblCycleId.Name = "lblCycleId"
        Me.lblCycleId.Size = New System.Drawing.Size(47, 13)
        Me.lblCycleId.TabIndex = 0
        Me.lblCycleId.Text = "Cycle ID"
        '
        'grdCount
        '
        Me.grdCount.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCount.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdCount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDescription, Me.colSystemQty, Me.colActualQty, Me.colDelta, Me.colCost, Me.colCountDate})
        Me.grdCount.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdCount.Location = New System.Drawing.Point(45, 152)
        Me.grdCount.MultiSelect = False
        Me.grdCount.Name = "grdCount"
        Me.grdCount.RowHeadersVisible = False
        Me.grdCount.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCount.Size = New System.Drawing.Size(678, 237)
        Me.grdCount.TabIndex = 2
        '
        'colSku
        '
        Me.colSku.HeaderText = "Sku"
        Me.colSku.Name = "colSku"
        Me.colSku.Width = 80
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        '
        'colSystemQty
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colSystemQty.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSystemQty.HeaderText = "Qty (System)"
        Me.colSystemQty.Name = "colSystemQty"
        Me.colSystemQty.Width = 80
        '
        'colActualQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colActualQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colActualQty.HeaderText = "Qty (Actual)"
        Me.colActualQty.Name = "colActualQty"
        Me.colActualQty.Width = 80
        '
        'colDelta
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDelta.DefaultCellStyle = DataGridViewCellStyle4
        Me.colDelta.HeaderText = "Delta"
        Me.colDelta.Name = "colDelta"
        Me.colDelta.Width = 80
        '
        'colCost
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0.00"
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle5
        Me.colCost.HeaderText = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.Width = 80
        '
        'colCountDate
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colCountDate.DefaultCellStyle = DataGridViewCellStyle6
        Me.colCountDate.HeaderText = "Count Date"
        Me.colCountDate.Name = "colCountDate"
        Me.colCountDate.Width = 80
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(603, 506)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(467, 504)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "&Save"
        '
        'fraFooter
        '
        Me.fraFooter.Controls.Add(Me.txtSubTotal)
        Me.fraFooter.Controls.Add(Me.lblSubTotal)
        Me.fraFooter.Controls.Add(Me.txtStatus)
        Me.fraFooter.Controls.Add(Me.lblStatus)
        Me.fraFooter.Location = New System.Drawing.Point(45, 466)
        Me.fraFooter.Name = "fraFooter"
        Me.fraFooter.Size = New System.Drawing.Size(406, 49)
        Me.fraFooter.TabIndex = 4
        Me.fraFooter.TabStop = False
        Me.fraFooter.Text = "Summary"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Enabled = False
        Me.txtSubTotal.Location = New System.Drawing.Point(289, 17)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(106, 20)
        Me.txtSubTotal.TabIndex = 3
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Location = New System.Drawing.Point(223, 14)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(49, 26)
        Me.lblSubTotal.TabIndex = 2
        Me.lblSubTotal.Text = "Financial" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Impact"
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Location = New System.Drawing.Point(79, 17)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(106, 20)
        Me.txtStatus.TabIndex = 1
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(18, 21)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = "Status"
        '
        'msAction
        '
        Me.msAction.AllowMerge = False
        Me.msAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionToolStripMenuItem})
        Me.msAction.Location = New System.Drawing.Point(0, 0)
        Me.msAction.Name = "msAction"
        Me.msAction.Size = New System.Drawing.Size(765, 24)
        Me.msAction.TabIndex = 8
        Me.msAction.Text = "Action Menu Strip"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintWorksheetToolStripMenuItem, Me.CancelCountToolStripMenuItem, Me.CompleteCountToolStripMenuItem})
        Me.ActionToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionToolStripMenuItem.Name = "ActionToolStripMenuItem"
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ActionToolStripMenuItem.Text = "&Action"
        '
        'PrintWorksheetToolStripMenuItem
        '
        Me.PrintWorksheetToolStripMenuItem.Name = "PrintWorksheetToolStripMenuItem"
        Me.PrintWorksheetToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.PrintWorksheetToolStripMenuItem.Text = "Print Worksheet"
        '
        'CancelCountToolStripMenuItem
        '
        Me.CancelCountToolStripMenuItem.Name = "CancelCountToolStripMenuItem"
        Me.CancelCountToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CancelCountToolStripMenuItem.Text = "Cancel Count"
        '
        'CompleteCountToolStripMenuItem
        '
        Me.CompleteCountToolStripMenuItem.Name = "CompleteCountToolStripMenuItem"
        Me.CompleteCountToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CompleteCountToolStripMenuItem.Text = "Complete Count"
        '
        'fraEditframe
        '
        Me.fraEditframe.Controls.Add(Me.cmdAdd)
        Me.fraEditframe.Controls.Add(Me.txtActualQty)
        Me.fraEditframe.Controls.Add(Me.lblActualQty)
        Me.fraEditframe.Controls.Add(Me.txtSystemQty)
        Me.fraEditframe.Controls.Add(Me.lblSystemQty)
        Me.fraEditframe.Controls.Add(Me.cmdSkuLu)
        Me.fraEditframe.Controls.Add(Me.txtSkuDesc)
        Me.fraEditframe.Controls.Add(Me.txtSku)
        Me.fraEditframe.Controls.Add(Me.lblSku)
        Me.fraEditframe.Location = New System.Drawing.Point(45, 410)
        Me.fraEditframe.Name = "fraEditframe"
        Me.fraEditframe.Size = New System.Drawing.Size(678, 50)
        Me.fraEditframe.TabIndex = 3
        Me.fraEditframe.TabStop = False
        Me.fraEditframe.Text = "Actual Count"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(623, 18)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(44, 23)
        Me.cmdAdd.TabIndex = 8
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'txtActualQty
        '
        Me.txtActualQty.Location = New System.Drawing.Point(532, 19)
        Me.txtActualQty.Name = "txtActualQty"
        Me.txtActualQty.Size = New System.Drawing.Size(79, 20)
        Me.txtActualQty.TabIndex = 7
        Me.txtActualQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblActualQty
        '
        Me.lblActualQty.AutoSize = True
        Me.lblActualQty.Location = New System.Drawing.Point(477, 23)
        Me.lblActualQty.Name = "lblActualQty"
        Me.lblActualQty.Size = New System.Drawing.Size(48, 13)
        Me.lblActualQty.TabIndex = 6
        Me.lblActualQty.Text = "Qty (Act)"
        '
        'txtSystemQty
        '
        Me.txtSystemQty.Enabled = False
        Me.txtSystemQty.Location = New System.Drawing.Point(381, 19)
        Me.txtSystemQty.Name = "txtSystemQty"
        Me.txtSystemQty.Size = New System.Drawing.Size(81, 20)
        Me.txtSystemQty.TabIndex = 5
        Me.txtSystemQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSystemQty
        '
        Me.lblSystemQty.AutoSize = True
        Me.lblSystemQty.Location = New System.Drawing.Point(326, 23)
        Me.lblSystemQty.Name = "lblSystemQty"
        Me.lblSystemQty.Size = New System.Drawing.Size(49, 13)
        Me.lblSystemQty.TabIndex = 4
        Me.lblSystemQty.Text = "Qty (Sys)"
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(141, 17)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        '
        'txtSkuDesc
        '
        Me.txtSkuDesc.Enabled = False
        Me.txtSkuDesc.Location = New System.Drawing.Point(174, 18)
        Me.txtSkuDesc.Name = "txtSkuDesc"
        Me.txtSkuDesc.Size = New System.Drawing.Size(139, 20)
        Me.txtSkuDesc.TabIndex = 3
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(59, 18)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(74, 20)
        Me.txtSku.TabIndex = 1
        Me.txtSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(9, 22)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'frmCycleCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 591)
        Me.Controls.Add(Me.fraEditframe)
        Me.Controls.Add(Me.msAction)
        Me.Controls.Add(Me.fraFooter)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.grdCount)
        Me.Controls.Add(Me.fraCountMain)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Name = "frmCycleCount"
        Me.Text = "Inventory Cycle Count"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraCountMain.ResumeLayout(False)
        Me.fraCountMain.PerformLayout()
        CType(Me.grdCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFooter.ResumeLayout(False)
        Me.fraFooter.PerformLayout()
        Me.msAction.ResumeLayout(False)
        Me.msAction.PerformLayout()
        Me.fraEditframe.ResumeLayout(False)
        Me.fraEditframe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraCountMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtWh As System.Windows.Forms.TextBox
    Friend WithEvents lblWh As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtCycleId As System.Windows.Forms.TextBox
    Friend WithEvents lblCycleId As System.Windows.Forms.Label
    Friend WithEvents cmdEndDateLu As System.Windows.Forms.Button
    Friend WithEvents cmdStartDateLu As System.Windows.Forms.Button
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents grdCount As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraFooter As System.Windows.Forms.GroupBox
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents msAction As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintWorksheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompleteCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fraEditframe As System.Windows.Forms.GroupBox
    Friend WithEvents txtSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtSystemQty As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemQty As System.Windows.Forms.Label
    Friend WithEvents txtActualQty As System.Windows.Forms.TextBox
    Friend WithEvents lblActualQty As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSystemQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActualQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDelta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCountDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
