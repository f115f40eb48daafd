<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRtv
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.menuAction = New System.Windows.Forms.MenuStrip
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorksheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblTitle = New System.Windows.Forms.Label
        Me.grdReturnItems = New System.Windows.Forms.DataGridView
        Me.lblGrid = New System.Windows.Forms.Label
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.txtReceiptNo = New System.Windows.Forms.TextBox
        Me.lblReceiptNo = New System.Windows.Forms.Label
        Me.fraEdit = New System.Windows.Forms.GroupBox
        Me.cmdUpdateGrid = New System.Windows.Forms.Button
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblReturnQty = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.cmdSkuLu = New System.Windows.Forms.Button
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblWhId = New System.Windows.Forms.Label
        Me.txtVendorName = New System.Windows.Forms.TextBox
        Me.txtVendorNo = New System.Windows.Forms.TextBox
        Me.lblVendorNo = New System.Windows.Forms.Label
        Me.txtRtvNo = New System.Windows.Forms.TextBox
        Me.lblReturnNo = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraTotal = New System.Windows.Forms.GroupBox
        Me.txtVAT = New System.Windows.Forms.TextBox
        Me.lblVAT = New System.Windows.Forms.Label
        Me.txtGrandTotal = New System.Windows.Forms.TextBox
        Me.lblGrandTotal = New System.Windows.Forms.Label
        Me.txtMiscAmt = New System.Windows.Forms.TextBox
        Me.lblMiscAmt = New System.Windows.Forms.Label
        Me.txtItemTotal = New System.Windows.Forms.TextBox
        Me.lblItemTotal = New System.Windows.Forms.Label
        Me.cmdReceiptLu = New System.Windows.Forms.Button
        Me.txtReturnDate = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRcvdQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colReturnQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ssInfo.SuspendLayout()
        Me.menuAction.SuspendLayout()
        CType(Me.grdReturnItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEdit.SuspendLayout()
        Me.fraTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 595)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(837, 22)
        Me.ssInfo.TabIndex = 23
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(92, 17)
        Me.tssInfo.Text = "Return To Vendor"
        '
        'menuAction
        '
        Me.menuAction.AllowMerge = False
        Me.menuAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionToolStripMenuItem})
        Me.menuAction.Location = New System.Drawing.Point(0, 0)
        Me.menuAction.Name = "menuAction"
        Me.menuAction.Size = New System.Drawing.Size(837, 24)
        Me.menuAction.TabIndex = 24
        Me.menuAction.Text = "MenuStrip1"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorksheetToolStripMenuItem, Me.CompletedToolStripMenuItem, Me.CancelledToolStripMenuItem})
        Me.ActionToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionToolStripMenuItem.Name = "ActionToolStripMenuItem"
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ActionToolStripMenuItem.Text = "&Action"
        '
        'WorksheetToolStripMenuItem
        '
        Me.WorksheetToolStripMenuItem.Name = "WorksheetToolStripMenuItem"
        Me.WorksheetToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.WorksheetToolStripMenuItem.Text = "Worksheet"
        '
        'CompletedToolStripMenuItem
        '
        Me.CompletedToolStripMenuItem.Name = "CompletedToolStripMenuItem"
        Me.CompletedToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CompletedToolStripMenuItem.Text = "Complete"
        '
        'CancelledToolStripMenuItem
        '
        Me.CancelledToolStripMenuItem.Name = "CancelledToolStripMenuItem"
        Me.CancelledToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CancelledToolStripMenuItem.Text = "Cancel"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(332, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(172, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Return To Vendor"
        '
        'grdReturnItems
        '
        Me.grdReturnItems.AllowUserToAddRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReturnItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdReturnItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDesc, Me.colRcvdQty, Me.colReturnQty, Me.colCost, Me.colTotal, Me.colVat})
        Me.grdReturnItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdReturnItems.Location = New System.Drawing.Point(49, 156)
        Me.grdReturnItems.MultiSelect = False
        Me.grdReturnItems.Name = "grdReturnItems"
        Me.grdReturnItems.RowHeadersVisible = False
        Me.grdReturnItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdReturnItems.Size = New System.Drawing.Size(743, 289)
        Me.grdReturnItems.StandardTab = True
        Me.grdReturnItems.TabIndex = 18
        Me.grdReturnItems.TabStop = False
        Me.grdReturnItems.Text = "DataGridView1"
        '
        'lblGrid
        '
        Me.lblGrid.AutoSize = True
        Me.lblGrid.Location = New System.Drawing.Point(12, 156)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(13, 13)
        Me.lblGrid.TabIndex = 17
        Me.lblGrid.Text = "&g"
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Location = New System.Drawing.Point(122, 123)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(100, 20)
        Me.txtStatus.TabIndex = 14
        '
        'txtReceiptNo
        '
        Me.txtReceiptNo.Location = New System.Drawing.Point(326, 68)
        Me.txtReceiptNo.Name = "txtReceiptNo"
        Me.txtReceiptNo.Size = New System.Drawing.Size(100, 20)
        Me.txtReceiptNo.TabIndex = 4
        Me.txtReceiptNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReceiptNo
        '
        Me.lblReceiptNo.AutoSize = True
        Me.lblReceiptNo.Location = New System.Drawing.Point(250, 72)
        Me.lblReceiptNo.Name = "lblReceiptNo"
        Me.lblReceiptNo.Size = New System.Drawing.Size(61, 13)
        Me.lblReceiptNo.TabIndex = 3
        Me.lblReceiptNo.Text = "Receipt No"
        '
        'fraEdit
        '
        Me.fraEdit.Controls.Add(Me.cmdUpdateGrid)
        Me.fraEdit.Controls.Add(Me.txtCost)
        Me.fraEdit.Controls.Add(Me.lblCost)
        Me.fraEdit.Controls.Add(Me.txtQty)
        Me.fraEdit.Controls.Add(Me.lblReturnQty)
        Me.fraEdit.Controls.Add(Me.txtDescription)
        Me.fraEdit.Controls.Add(Me.cmdSkuLu)
        Me.fraEdit.Controls.Add(Me.txtSku)
        Me.fraEdit.Controls.Add(Me.lblSku)
        Me.fraEdit.Location = New System.Drawing.Point(49, 450)
        Me.fraEdit.Name = "fraEdit"
        Me.fraEdit.Size = New System.Drawing.Size(743, 47)
        Me.fraEdit.TabIndex = 19
        Me.fraEdit.TabStop = False
        Me.fraEdit.Text = "Item &Edit"
        '
        'cmdUpdateGrid
        '
        Me.cmdUpdateGrid.Location = New System.Drawing.Point(653, 12)
        Me.cmdUpdateGrid.Name = "cmdUpdateGrid"
        Me.cmdUpdateGrid.Size = New System.Drawing.Size(77, 28)
        Me.cmdUpdateGrid.TabIndex = 8
        Me.cmdUpdateGrid.Text = "Add"
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(549, 16)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(88, 20)
        Me.txtCost.TabIndex = 7
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Location = New System.Drawing.Point(514, 20)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(28, 13)
        Me.lblCost.TabIndex = 6
        Me.lblCost.Text = "Cost"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(416, 16)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(75, 20)
        Me.txtQty.TabIndex = 5
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReturnQty
        '
        Me.lblReturnQty.AutoSize = True
        Me.lblReturnQty.Location = New System.Drawing.Point(352, 20)
        Me.lblReturnQty.Name = "lblReturnQty"
        Me.lblReturnQty.Size = New System.Drawing.Size(58, 13)
        Me.lblReturnQty.TabIndex = 4
        Me.lblReturnQty.Text = "Return Qty"
        '
        'txtDescription
        '
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(197, 16)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(144, 20)
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.TabStop = False
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(159, 15)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(53, 16)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 1
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(20, 20)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(46, 127)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(72, 13)
        Me.lblStatus.TabIndex = 13
        Me.lblStatus.Text = "Return &Status"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(326, 123)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(464, 20)
        Me.txtComment.TabIndex = 16
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(250, 127)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 15
        Me.lblComment.Text = "&Comment"
        '
        'txtWhId
        '
        Me.txtWhId.Enabled = False
        Me.txtWhId.Location = New System.Drawing.Point(122, 96)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.Size = New System.Drawing.Size(100, 20)
        Me.txtWhId.TabIndex = 10
        '
        'lblWhId
        '
        Me.lblWhId.AutoSize = True
        Me.lblWhId.Location = New System.Drawing.Point(46, 100)
        Me.lblWhId.Name = "lblWhId"
        Me.lblWhId.Size = New System.Drawing.Size(62, 13)
        Me.lblWhId.TabIndex = 9
        Me.lblWhId.Text = "Warehouse"
        '
        'txtVendorName
        '
        Me.txtVendorName.Enabled = False
        Me.txtVendorName.Location = New System.Drawing.Point(621, 68)
        Me.txtVendorName.Name = "txtVendorName"
        Me.txtVendorName.Size = New System.Drawing.Size(169, 20)
        Me.txtVendorName.TabIndex = 8
        Me.txtVendorName.TabStop = False
        '
        'txtVendorNo
        '
        Me.txtVendorNo.Enabled = False
        Me.txtVendorNo.Location = New System.Drawing.Point(541, 68)
        Me.txtVendorNo.Name = "txtVendorNo"
        Me.txtVendorNo.Size = New System.Drawing.Size(74, 20)
        Me.txtVendorNo.TabIndex = 7
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Location = New System.Drawing.Point(478, 72)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(41, 13)
        Me.lblVendorNo.TabIndex = 6
        Me.lblVendorNo.Text = "&Vendor"
        '
        'txtRtvNo
        '
        Me.txtRtvNo.Enabled = False
        Me.txtRtvNo.Location = New System.Drawing.Point(122, 68)
        Me.txtRtvNo.Name = "txtRtvNo"
        Me.txtRtvNo.Size = New System.Drawing.Size(100, 20)
        Me.txtRtvNo.TabIndex = 2
        Me.txtRtvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReturnNo
        '
        Me.lblReturnNo.AutoSize = True
        Me.lblReturnNo.Location = New System.Drawing.Point(46, 72)
        Me.lblReturnNo.Name = "lblReturnNo"
        Me.lblReturnNo.Size = New System.Drawing.Size(56, 13)
        Me.lblReturnNo.TabIndex = 1
        Me.lblReturnNo.Text = "Return No"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(670, 535)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 22
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(534, 533)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "&Save"
        '
        'fraTotal
        '
        Me.fraTotal.Controls.Add(Me.txtVAT)
        Me.fraTotal.Controls.Add(Me.lblVAT)
        Me.fraTotal.Controls.Add(Me.txtGrandTotal)
        Me.fraTotal.Controls.Add(Me.lblGrandTotal)
        Me.fraTotal.Controls.Add(Me.txtMiscAmt)
        Me.fraTotal.Controls.Add(Me.lblMiscAmt)
        Me.fraTotal.Controls.Add(Me.txtItemTotal)
        Me.fraTotal.Controls.Add(Me.lblItemTotal)
        Me.fraTotal.Location = New System.Drawing.Point(49, 500)
        Me.fraTotal.Name = "fraTotal"
        Me.fraTotal.Size = New System.Drawing.Size(460, 71)
        Me.fraTotal.TabIndex = 20
        Me.fraTotal.TabStop = False
        Me.fraTotal.Text = "&Totals"
        '
        'txtVAT
        '
        Me.txtVAT.Location = New System.Drawing.Point(107, 44)
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.Size = New System.Drawing.Size(100, 20)
        Me.txtVAT.TabIndex = 5
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVAT
        '
        Me.lblVAT.AutoSize = True
        Me.lblVAT.Location = New System.Drawing.Point(28, 47)
        Me.lblVAT.Name = "lblVAT"
        Me.lblVAT.Size = New System.Drawing.Size(28, 13)
        Me.lblVAT.TabIndex = 4
        Me.lblVAT.Text = "VAT"
        '
        'txtGrandTotal
        '
        Me.txtGrandTotal.Enabled = False
        Me.txtGrandTotal.Location = New System.Drawing.Point(328, 44)
        Me.txtGrandTotal.Name = "txtGrandTotal"
        Me.txtGrandTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtGrandTotal.TabIndex = 7
        Me.txtGrandTotal.TabStop = False
        Me.txtGrandTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrandTotal
        '
        Me.lblGrandTotal.AutoSize = True
        Me.lblGrandTotal.Location = New System.Drawing.Point(249, 47)
        Me.lblGrandTotal.Name = "lblGrandTotal"
        Me.lblGrandTotal.Size = New System.Drawing.Size(63, 13)
        Me.lblGrandTotal.TabIndex = 6
        Me.lblGrandTotal.Text = "Grand Total"
        '
        'txtMiscAmt
        '
        Me.txtMiscAmt.Location = New System.Drawing.Point(328, 14)
        Me.txtMiscAmt.Name = "txtMiscAmt"
        Me.txtMiscAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtMiscAmt.TabIndex = 3
        Me.txtMiscAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMiscAmt
        '
        Me.lblMiscAmt.AutoSize = True
        Me.lblMiscAmt.Location = New System.Drawing.Point(249, 18)
        Me.lblMiscAmt.Name = "lblMiscAmt"
        Me.lblMiscAmt.Size = New System.Drawing.Size(68, 13)
        Me.lblMiscAmt.TabIndex = 2
        Me.lblMiscAmt.Text = "Misc Amount"
        '
        'txtItemTotal
        '
        Me.txtItemTotal.Enabled = False
        Me.txtItemTotal.Location = New System.Drawing.Point(107, 14)
        Me.txtItemTotal.Name = "txtItemTotal"
        Me.txtItemTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtItemTotal.TabIndex = 1
        Me.txtItemTotal.TabStop = False
        Me.txtItemTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblItemTotal
        '
        Me.lblItemTotal.AutoSize = True
        Me.lblItemTotal.Location = New System.Drawing.Point(28, 18)
        Me.lblItemTotal.Name = "lblItemTotal"
        Me.lblItemTotal.Size = New System.Drawing.Size(54, 13)
        Me.lblItemTotal.TabIndex = 0
        Me.lblItemTotal.Text = "Item Total"
        '
        'cmdReceiptLu
        '
        Me.cmdReceiptLu.Location = New System.Drawing.Point(432, 67)
        Me.cmdReceiptLu.Name = "cmdReceiptLu"
        Me.cmdReceiptLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdReceiptLu.TabIndex = 5
        Me.cmdReceiptLu.Text = "..."
        '
        'txtReturnDate
        '
        Me.txtReturnDate.Enabled = False
        Me.txtReturnDate.Location = New System.Drawing.Point(326, 96)
        Me.txtReturnDate.Name = "txtReturnDate"
        Me.txtReturnDate.Size = New System.Drawing.Size(100, 20)
        Me.txtReturnDate.TabIndex = 12
        Me.txtReturnDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Return Date"
        '
        'colSku
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.ReadOnly = True
        '
        'colDesc
        '
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.ReadOnly = True
        Me.colDesc.Width = 220
        '
        'colRcvdQty
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colRcvdQty.DefaultCellStyle = DataGridViewCellStyle6
        Me.colRcvdQty.HeaderText = "Received Qty"
        Me.colRcvdQty.Name = "colRcvdQty"
        Me.colRcvdQty.ReadOnly = True
        '
        'colReturnQty
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.NullValue = Nothing
        Me.colReturnQty.DefaultCellStyle = DataGridViewCellStyle1
        Me.colReturnQty.HeaderText = "Return Qty"
        Me.colReturnQty.Name = "colReturnQty"
        Me.colReturnQty.ReadOnly = True
        '
        'colCost
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle2.NullValue = Nothing
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle2
        Me.colCost.HeaderText = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.ReadOnly = True
        '
        'colTotal
        '
        Me.colTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colTotal.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTotal.HeaderText = "Total"
        Me.colTotal.Name = "colTotal"
        Me.colTotal.ReadOnly = True
        '
        'colVat
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.00"
        Me.colVat.DefaultCellStyle = DataGridViewCellStyle7
        Me.colVat.HeaderText = "VAT"
        Me.colVat.Name = "colVat"
        Me.colVat.ReadOnly = True
        Me.colVat.Visible = False
        Me.colVat.Width = 70
        '
        'frmRtv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 617)
        Me.Controls.Add(Me.txtReturnDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdReceiptLu)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraTotal)
        Me.Controls.Add(Me.txtRtvNo)
        Me.Controls.Add(Me.lblReturnNo)
        Me.Controls.Add(Me.grdReturnItems)
        Me.Controls.Add(Me.lblGrid)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.txtReceiptNo)
        Me.Controls.Add(Me.lblReceiptNo)
        Me.Controls.Add(Me.fraEdit)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.txtWhId)
        Me.Controls.Add(Me.lblWhId)
        Me.Controls.Add(Me.txtVendorName)
        Me.Controls.Add(Me.txtVendorNo)
        Me.Controls.Add(Me.lblVendorNo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.menuAction)
        Me.Name = "frmRtv"
        Me.Text = "Return To Vendor"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.menuAction.ResumeLayout(False)
        Me.menuAction.PerformLayout()
        CType(Me.grdReturnItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEdit.ResumeLayout(False)
        Me.fraEdit.PerformLayout()
        Me.fraTotal.ResumeLayout(False)
        Me.fraTotal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuAction As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorksheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grdReturnItems As System.Windows.Forms.DataGridView
    Friend WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents lblReceiptNo As System.Windows.Forms.Label
    Friend WithEvents fraEdit As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUpdateGrid As System.Windows.Forms.Button
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblReturnQty As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblWhId As System.Windows.Forms.Label
    Friend WithEvents txtVendorName As System.Windows.Forms.TextBox
    Friend WithEvents txtVendorNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents txtRtvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblReturnNo As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraTotal As System.Windows.Forms.GroupBox
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents lblVAT As System.Windows.Forms.Label
    Friend WithEvents txtGrandTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblGrandTotal As System.Windows.Forms.Label
    Friend WithEvents txtMiscAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblMiscAmt As System.Windows.Forms.Label
    Friend WithEvents txtItemTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblItemTotal As System.Windows.Forms.Label
    Friend WithEvents cmdReceiptLu As System.Windows.Forms.Button
    Friend WithEvents txtReturnDate As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRcvdQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReturnQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVat As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
