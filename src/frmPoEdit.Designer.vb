<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoEdit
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblOrderNo = New System.Windows.Forms.Label
        Me.txtOrderNo = New System.Windows.Forms.TextBox
        Me.lblVendorNo = New System.Windows.Forms.Label
        Me.txtVendorNo = New System.Windows.Forms.TextBox
        Me.cmdVendorLu = New System.Windows.Forms.Button
        Me.txtVendorName = New System.Windows.Forms.TextBox
        Me.lblDeliveryDate = New System.Windows.Forms.Label
        Me.txtDeliveryDate = New System.Windows.Forms.TextBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.grdOrderDetails = New System.Windows.Forms.DataGridView
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRcvdQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbEdit = New System.Windows.Forms.GroupBox
        Me.cmdUpdateGrid = New System.Windows.Forms.Button
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.txtOrderQty = New System.Windows.Forms.TextBox
        Me.lblOrdQty = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.cmdSkuLu = New System.Windows.Forms.Button
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblApproveDate = New System.Windows.Forms.Label
        Me.txtApproveDate = New System.Windows.Forms.TextBox
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblWhId = New System.Windows.Forms.Label
        Me.cmdDeliveryDateLu = New System.Windows.Forms.Button
        Me.msAction = New System.Windows.Forms.MenuStrip
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorksheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApproveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.fraTotals = New System.Windows.Forms.GroupBox
        Me.txtSubTotal = New System.Windows.Forms.TextBox
        Me.lblSubTotal = New System.Windows.Forms.Label
        Me.txtVat = New System.Windows.Forms.TextBox
        Me.lblVat = New System.Windows.Forms.Label
        Me.txtGrandTotal = New System.Windows.Forms.TextBox
        Me.lblGrandTotal = New System.Windows.Forms.Label
        Me.pdBill = New System.Drawing.Printing.PrintDocument
        Me.pDialog = New System.Windows.Forms.PrintDialog
        CType(Me.grdOrderDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEdit.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.msAction.SuspendLayout()
        Me.fraTotals.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(349, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(193, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Purchase Order Edit"
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Location = New System.Drawing.Point(77, 69)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(50, 13)
        Me.lblOrderNo.TabIndex = 1
        Me.lblOrderNo.Text = "&Order No"
        '
        'txtOrderNo
        '
        Me.txtOrderNo.Enabled = False
        Me.txtOrderNo.Location = New System.Drawing.Point(153, 65)
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(100, 20)
        Me.txtOrderNo.TabIndex = 2
        Me.txtOrderNo.TabStop = False
        Me.txtOrderNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Location = New System.Drawing.Point(311, 69)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(58, 13)
        Me.lblVendorNo.TabIndex = 3
        Me.lblVendorNo.Text = "&Vendor No"
        '
        'txtVendorNo
        '
        Me.txtVendorNo.Location = New System.Drawing.Point(386, 65)
        Me.txtVendorNo.Name = "txtVendorNo"
        Me.txtVendorNo.Size = New System.Drawing.Size(100, 20)
        Me.txtVendorNo.TabIndex = 4
        '
        'cmdVendorLu
        '
        Me.cmdVendorLu.Location = New System.Drawing.Point(497, 64)
        Me.cmdVendorLu.Name = "cmdVendorLu"
        Me.cmdVendorLu.Size = New System.Drawing.Size(22, 23)
        Me.cmdVendorLu.TabIndex = 5
        Me.cmdVendorLu.Text = "..."
        '
        'txtVendorName
        '
        Me.txtVendorName.Enabled = False
        Me.txtVendorName.Location = New System.Drawing.Point(539, 65)
        Me.txtVendorName.Name = "txtVendorName"
        Me.txtVendorName.Size = New System.Drawing.Size(282, 20)
        Me.txtVendorName.TabIndex = 6
        Me.txtVendorName.TabStop = False
        '
        'lblDeliveryDate
        '
        Me.lblDeliveryDate.AutoSize = True
        Me.lblDeliveryDate.Location = New System.Drawing.Point(311, 107)
        Me.lblDeliveryDate.Name = "lblDeliveryDate"
        Me.lblDeliveryDate.Size = New System.Drawing.Size(71, 13)
        Me.lblDeliveryDate.TabIndex = 9
        Me.lblDeliveryDate.Text = "Delivery Date"
        '
        'txtDeliveryDate
        '
        Me.txtDeliveryDate.Location = New System.Drawing.Point(386, 104)
        Me.txtDeliveryDate.Name = "txtDeliveryDate"
        Me.txtDeliveryDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDeliveryDate.TabIndex = 10
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(311, 145)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 16
        Me.lblComment.Text = "&Comment"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(386, 141)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(434, 20)
        Me.txtComment.TabIndex = 17
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(77, 144)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 14
        Me.lblStatus.Text = "&Status"
        '
        'grdOrderDetails
        '
        Me.grdOrderDetails.AllowUserToAddRows = False
        Me.grdOrderDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdOrderDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdOrderDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDescription, Me.colQty, Me.colRcvdQty, Me.colUOM, Me.colCost, Me.colTotal, Me.colVat})
        Me.grdOrderDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdOrderDetails.Location = New System.Drawing.Point(77, 188)
        Me.grdOrderDetails.MultiSelect = False
        Me.grdOrderDetails.Name = "grdOrderDetails"
        Me.grdOrderDetails.RowHeadersVisible = False
        Me.grdOrderDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdOrderDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOrderDetails.Size = New System.Drawing.Size(743, 322)
        Me.grdOrderDetails.StandardTab = True
        Me.grdOrderDetails.TabIndex = 18
        Me.grdOrderDetails.TabStop = False
        Me.grdOrderDetails.Text = "DataGridView1"
        '
        'colSku
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.ReadOnly = True
        Me.colSku.Width = 75
        '
        'colDescription
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Width = 190
        '
        'colQty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colQty.DefaultCellStyle = DataGridViewCellStyle4
        Me.colQty.HeaderText = "Order Qty"
        Me.colQty.Name = "colQty"
        Me.colQty.ReadOnly = True
        Me.colQty.Width = 90
        '
        'colRcvdQty
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colRcvdQty.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRcvdQty.HeaderText = "Rcvd. Qty"
        Me.colRcvdQty.Name = "colRcvdQty"
        Me.colRcvdQty.Width = 75
        '
        'colUOM
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colUOM.DefaultCellStyle = DataGridViewCellStyle6
        Me.colUOM.HeaderText = "UOM"
        Me.colUOM.Name = "colUOM"
        Me.colUOM.ReadOnly = True
        Me.colUOM.Width = 90
        '
        'colCost
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.00"
        DataGridViewCellStyle7.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle7
        Me.colCost.HeaderText = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.ReadOnly = True
        Me.colCost.Width = 90
        '
        'colTotal
        '
        Me.colTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "0.00"
        DataGridViewCellStyle8.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colTotal.DefaultCellStyle = DataGridViewCellStyle8
        Me.colTotal.HeaderText = "Total"
        Me.colTotal.Name = "colTotal"
        Me.colTotal.ReadOnly = True
        '
        'colVat
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.00"
        Me.colVat.DefaultCellStyle = DataGridViewCellStyle9
        Me.colVat.HeaderText = "VAT"
        Me.colVat.Name = "colVat"
        Me.colVat.Width = 80
        '
        'gbEdit
        '
        Me.gbEdit.Controls.Add(Me.cmdUpdateGrid)
        Me.gbEdit.Controls.Add(Me.txtCost)
        Me.gbEdit.Controls.Add(Me.lblCost)
        Me.gbEdit.Controls.Add(Me.txtOrderQty)
        Me.gbEdit.Controls.Add(Me.lblOrdQty)
        Me.gbEdit.Controls.Add(Me.txtDescription)
        Me.gbEdit.Controls.Add(Me.cmdSkuLu)
        Me.gbEdit.Controls.Add(Me.txtSku)
        Me.gbEdit.Controls.Add(Me.lblSku)
        Me.gbEdit.Location = New System.Drawing.Point(78, 525)
        Me.gbEdit.Name = "gbEdit"
        Me.gbEdit.Size = New System.Drawing.Size(743, 52)
        Me.gbEdit.TabIndex = 19
        Me.gbEdit.TabStop = False
        Me.gbEdit.Text = "Item Edit"
        '
        'cmdUpdateGrid
        '
        Me.cmdUpdateGrid.Location = New System.Drawing.Point(643, 13)
        Me.cmdUpdateGrid.Name = "cmdUpdateGrid"
        Me.cmdUpdateGrid.Size = New System.Drawing.Size(77, 28)
        Me.cmdUpdateGrid.TabIndex = 8
        Me.cmdUpdateGrid.Text = "Update"
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(532, 18)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(100, 20)
        Me.txtCost.TabIndex = 7
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Location = New System.Drawing.Point(497, 21)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(28, 13)
        Me.lblCost.TabIndex = 6
        Me.lblCost.Text = "Cost"
        '
        'txtOrderQty
        '
        Me.txtOrderQty.Location = New System.Drawing.Point(411, 18)
        Me.txtOrderQty.Name = "txtOrderQty"
        Me.txtOrderQty.Size = New System.Drawing.Size(75, 20)
        Me.txtOrderQty.TabIndex = 5
        Me.txtOrderQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrdQty
        '
        Me.lblOrdQty.AutoSize = True
        Me.lblOrdQty.Location = New System.Drawing.Point(352, 21)
        Me.lblOrdQty.Name = "lblOrdQty"
        Me.lblOrdQty.Size = New System.Drawing.Size(52, 13)
        Me.lblOrdQty.TabIndex = 4
        Me.lblOrdQty.Text = "Order Qty"
        '
        'txtDescription
        '
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(197, 18)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(144, 20)
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.TabStop = False
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(160, 18)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(53, 18)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 1
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(20, 21)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(564, 665)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(700, 667)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "Cancel"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 724)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(898, 22)
        Me.ssInfo.TabIndex = 19
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(111, 17)
        Me.tssInfo.Text = "Purchase Order Edit"
        '
        'lblApproveDate
        '
        Me.lblApproveDate.AutoSize = True
        Me.lblApproveDate.Location = New System.Drawing.Point(538, 109)
        Me.lblApproveDate.Name = "lblApproveDate"
        Me.lblApproveDate.Size = New System.Drawing.Size(73, 13)
        Me.lblApproveDate.TabIndex = 12
        Me.lblApproveDate.Text = "Approve Date"
        '
        'txtApproveDate
        '
        Me.txtApproveDate.Enabled = False
        Me.txtApproveDate.Location = New System.Drawing.Point(610, 105)
        Me.txtApproveDate.Name = "txtApproveDate"
        Me.txtApproveDate.Size = New System.Drawing.Size(100, 20)
        Me.txtApproveDate.TabIndex = 13
        '
        'txtWhId
        '
        Me.txtWhId.Location = New System.Drawing.Point(153, 105)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.Size = New System.Drawing.Size(100, 20)
        Me.txtWhId.TabIndex = 8
        '
        'lblWhId
        '
        Me.lblWhId.AutoSize = True
        Me.lblWhId.Location = New System.Drawing.Point(77, 109)
        Me.lblWhId.Name = "lblWhId"
        Me.lblWhId.Size = New System.Drawing.Size(62, 13)
        Me.lblWhId.TabIndex = 7
        Me.lblWhId.Text = "Warehouse"
        '
        'cmdDeliveryDateLu
        '
        Me.cmdDeliveryDateLu.Location = New System.Drawing.Point(497, 103)
        Me.cmdDeliveryDateLu.Name = "cmdDeliveryDateLu"
        Me.cmdDeliveryDateLu.Size = New System.Drawing.Size(22, 23)
        Me.cmdDeliveryDateLu.TabIndex = 11
        Me.cmdDeliveryDateLu.Text = "..."
        '
        'msAction
        '
        Me.msAction.AllowMerge = False
        Me.msAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionToolStripMenuItem})
        Me.msAction.Location = New System.Drawing.Point(0, 0)
        Me.msAction.Name = "msAction"
        Me.msAction.Size = New System.Drawing.Size(898, 24)
        Me.msAction.TabIndex = 23
        Me.msAction.Text = "Action Menu Strip"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorksheetToolStripMenuItem, Me.ApproveToolStripMenuItem, Me.CancelToolStripMenuItem, Me.CompleteToolStripMenuItem, Me.PrintToolStripMenuItem})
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
        'ApproveToolStripMenuItem
        '
        Me.ApproveToolStripMenuItem.Name = "ApproveToolStripMenuItem"
        Me.ApproveToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ApproveToolStripMenuItem.Text = "Approve"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'CompleteToolStripMenuItem
        '
        Me.CompleteToolStripMenuItem.Name = "CompleteToolStripMenuItem"
        Me.CompleteToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CompleteToolStripMenuItem.Text = "Complete"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(153, 141)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(100, 22)
        Me.txtStatus.TabIndex = 15
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraTotals
        '
        Me.fraTotals.Controls.Add(Me.txtSubTotal)
        Me.fraTotals.Controls.Add(Me.lblSubTotal)
        Me.fraTotals.Controls.Add(Me.txtVat)
        Me.fraTotals.Controls.Add(Me.lblVat)
        Me.fraTotals.Controls.Add(Me.txtGrandTotal)
        Me.fraTotals.Controls.Add(Me.lblGrandTotal)
        Me.fraTotals.Location = New System.Drawing.Point(80, 594)
        Me.fraTotals.Name = "fraTotals"
        Me.fraTotals.Size = New System.Drawing.Size(740, 50)
        Me.fraTotals.TabIndex = 24
        Me.fraTotals.TabStop = False
        Me.fraTotals.Text = "Totals"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Enabled = False
        Me.txtSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(133, 15)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(121, 26)
        Me.txtSubTotal.TabIndex = 14
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Location = New System.Drawing.Point(34, 18)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(77, 20)
        Me.lblSubTotal.TabIndex = 13
        Me.lblSubTotal.Text = "Sub Total"
        '
        'txtVat
        '
        Me.txtVat.Enabled = False
        Me.txtVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVat.Location = New System.Drawing.Point(351, 15)
        Me.txtVat.Name = "txtVat"
        Me.txtVat.Size = New System.Drawing.Size(121, 26)
        Me.txtVat.TabIndex = 12
        Me.txtVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVat
        '
        Me.lblVat.AutoSize = True
        Me.lblVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVat.Location = New System.Drawing.Point(278, 18)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(40, 20)
        Me.lblVat.TabIndex = 11
        Me.lblVat.Text = "VAT"
        '
        'txtGrandTotal
        '
        Me.txtGrandTotal.Enabled = False
        Me.txtGrandTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGrandTotal.Location = New System.Drawing.Point(589, 15)
        Me.txtGrandTotal.Name = "txtGrandTotal"
        Me.txtGrandTotal.Size = New System.Drawing.Size(121, 26)
        Me.txtGrandTotal.TabIndex = 10
        Me.txtGrandTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrandTotal
        '
        Me.lblGrandTotal.AutoSize = True
        Me.lblGrandTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrandTotal.Location = New System.Drawing.Point(490, 18)
        Me.lblGrandTotal.Name = "lblGrandTotal"
        Me.lblGrandTotal.Size = New System.Drawing.Size(93, 20)
        Me.lblGrandTotal.TabIndex = 9
        Me.lblGrandTotal.Text = "Grand Total"
        '
        'pdBill
        '
        '
        'pDialog
        '
        Me.pDialog.UseEXDialog = True
        '
        'frmPoEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(898, 746)
        Me.Controls.Add(Me.fraTotals)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.cmdDeliveryDateLu)
        Me.Controls.Add(Me.txtWhId)
        Me.Controls.Add(Me.lblWhId)
        Me.Controls.Add(Me.txtApproveDate)
        Me.Controls.Add(Me.lblApproveDate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gbEdit)
        Me.Controls.Add(Me.grdOrderDetails)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.txtDeliveryDate)
        Me.Controls.Add(Me.lblDeliveryDate)
        Me.Controls.Add(Me.txtVendorName)
        Me.Controls.Add(Me.cmdVendorLu)
        Me.Controls.Add(Me.txtVendorNo)
        Me.Controls.Add(Me.lblVendorNo)
        Me.Controls.Add(Me.txtOrderNo)
        Me.Controls.Add(Me.lblOrderNo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.msAction)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.msAction
        Me.MaximizeBox = False
        Me.Name = "frmPoEdit"
        Me.Text = "Purchase Order Edit"
        CType(Me.grdOrderDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEdit.ResumeLayout(False)
        Me.gbEdit.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.msAction.ResumeLayout(False)
        Me.msAction.PerformLayout()
        Me.fraTotals.ResumeLayout(False)
        Me.fraTotals.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents txtOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents txtVendorNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdVendorLu As System.Windows.Forms.Button
    Friend WithEvents txtVendorName As System.Windows.Forms.TextBox
    Friend WithEvents lblDeliveryDate As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryDate As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents grdOrderDetails As System.Windows.Forms.DataGridView
    Friend WithEvents gbEdit As System.Windows.Forms.GroupBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblOrdQty As System.Windows.Forms.Label
    Friend WithEvents txtOrderQty As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdUpdateGrid As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblApproveDate As System.Windows.Forms.Label
    Friend WithEvents txtApproveDate As System.Windows.Forms.TextBox
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblWhId As System.Windows.Forms.Label
    Friend WithEvents cmdDeliveryDateLu As System.Windows.Forms.Button
    Friend WithEvents msAction As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApproveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents WorksheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fraTotals As System.Windows.Forms.GroupBox
    Friend WithEvents txtGrandTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblGrandTotal As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents txtVat As System.Windows.Forms.TextBox
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRcvdQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pdBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents pDialog As System.Windows.Forms.PrintDialog
End Class
