<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoRecv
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
        Me.lblStatus = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblWhId = New System.Windows.Forms.Label
        Me.txtVendorName = New System.Windows.Forms.TextBox
        Me.txtVendorNo = New System.Windows.Forms.TextBox
        Me.lblVendorNo = New System.Windows.Forms.Label
        Me.txtOrderNo = New System.Windows.Forms.TextBox
        Me.lblOrderNo = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.grdRecvItems = New System.Windows.Forms.DataGridView
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOrdQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRecvQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbEdit = New System.Windows.Forms.GroupBox
        Me.txtItemVat = New System.Windows.Forms.TextBox
        Me.lblItemVAT = New System.Windows.Forms.Label
        Me.cmdUpdateGrid = New System.Windows.Forms.Button
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.txtRecvQty = New System.Windows.Forms.TextBox
        Me.lblRecvQty = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.cmdSkuLu = New System.Windows.Forms.Button
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.lblInvoice = New System.Windows.Forms.Label
        Me.txtInvoice = New System.Windows.Forms.TextBox
        Me.fraTotal = New System.Windows.Forms.GroupBox
        Me.txtVAT = New System.Windows.Forms.TextBox
        Me.lblVAT = New System.Windows.Forms.Label
        Me.txtDiscount = New System.Windows.Forms.TextBox
        Me.lblDiscount = New System.Windows.Forms.Label
        Me.txtGrandTotal = New System.Windows.Forms.TextBox
        Me.lblGrandTotal = New System.Windows.Forms.Label
        Me.txtMiscAmt = New System.Windows.Forms.TextBox
        Me.lblMiscAmt = New System.Windows.Forms.Label
        Me.txtItemTotal = New System.Windows.Forms.TextBox
        Me.lblItemTotal = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblReceiptNo = New System.Windows.Forms.Label
        Me.txtReceiptNo = New System.Windows.Forms.TextBox
        Me.cmdVendorLu = New System.Windows.Forms.Button
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.menuAction = New System.Windows.Forms.MenuStrip
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReceivingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CancelledToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompletedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PostVoidToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblGrid = New System.Windows.Forms.Label
        Me.cmdOrderLu = New System.Windows.Forms.Button
        Me.chkManualVAT = New System.Windows.Forms.CheckBox
        CType(Me.grdRecvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEdit.SuspendLayout()
        Me.fraTotal.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.menuAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(613, 90)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 14
        Me.lblStatus.Text = "Status"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(108, 122)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(464, 20)
        Me.txtComment.TabIndex = 17
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(39, 126)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 16
        Me.lblComment.Text = "&Comment"
        '
        'txtWhId
        '
        Me.txtWhId.Enabled = False
        Me.txtWhId.Location = New System.Drawing.Point(115, 87)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.Size = New System.Drawing.Size(100, 20)
        Me.txtWhId.TabIndex = 11
        '
        'lblWhId
        '
        Me.lblWhId.AutoSize = True
        Me.lblWhId.Location = New System.Drawing.Point(39, 91)
        Me.lblWhId.Name = "lblWhId"
        Me.lblWhId.Size = New System.Drawing.Size(62, 13)
        Me.lblWhId.TabIndex = 10
        Me.lblWhId.Text = "Warehouse"
        '
        'txtVendorName
        '
        Me.txtVendorName.Enabled = False
        Me.txtVendorName.Location = New System.Drawing.Point(616, 53)
        Me.txtVendorName.Name = "txtVendorName"
        Me.txtVendorName.Size = New System.Drawing.Size(167, 20)
        Me.txtVendorName.TabIndex = 9
        Me.txtVendorName.TabStop = False
        '
        'txtVendorNo
        '
        Me.txtVendorNo.Enabled = False
        Me.txtVendorNo.Location = New System.Drawing.Point(497, 53)
        Me.txtVendorNo.Name = "txtVendorNo"
        Me.txtVendorNo.Size = New System.Drawing.Size(83, 20)
        Me.txtVendorNo.TabIndex = 7
        '
        'lblVendorNo
        '
        Me.lblVendorNo.AutoSize = True
        Me.lblVendorNo.Location = New System.Drawing.Point(455, 57)
        Me.lblVendorNo.Name = "lblVendorNo"
        Me.lblVendorNo.Size = New System.Drawing.Size(41, 13)
        Me.lblVendorNo.TabIndex = 6
        Me.lblVendorNo.Text = "&Vendor"
        '
        'txtOrderNo
        '
        Me.txtOrderNo.Location = New System.Drawing.Point(319, 53)
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.Size = New System.Drawing.Size(100, 20)
        Me.txtOrderNo.TabIndex = 4
        Me.txtOrderNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Location = New System.Drawing.Point(250, 57)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(50, 13)
        Me.lblOrderNo.TabIndex = 3
        Me.lblOrderNo.Text = "&Order No"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(345, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(133, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "PO Receiving"
        '
        'grdRecvItems
        '
        Me.grdRecvItems.AllowUserToAddRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRecvItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdRecvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDesc, Me.colOrdQty, Me.colRecvQty, Me.colCost, Me.colTotal, Me.colVat})
        Me.grdRecvItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.grdRecvItems.Location = New System.Drawing.Point(40, 159)
        Me.grdRecvItems.MultiSelect = False
        Me.grdRecvItems.Name = "grdRecvItems"
        Me.grdRecvItems.RowHeadersVisible = False
        Me.grdRecvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRecvItems.Size = New System.Drawing.Size(743, 260)
        Me.grdRecvItems.StandardTab = True
        Me.grdRecvItems.TabIndex = 20
        Me.grdRecvItems.TabStop = False
        Me.grdRecvItems.Text = "DataGridView1"
        '
        'colSku
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.ReadOnly = True
        '
        'colDesc
        '
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.ReadOnly = True
        Me.colDesc.Width = 170
        '
        'colOrdQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle3.NullValue = Nothing
        Me.colOrdQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colOrdQty.HeaderText = "Ordered Qty"
        Me.colOrdQty.Name = "colOrdQty"
        Me.colOrdQty.ReadOnly = True
        '
        'colRecvQty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle4.NullValue = Nothing
        Me.colRecvQty.DefaultCellStyle = DataGridViewCellStyle4
        Me.colRecvQty.HeaderText = "Recv Qty"
        Me.colRecvQty.Name = "colRecvQty"
        Me.colRecvQty.ReadOnly = True
        '
        'colCost
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle5.NullValue = Nothing
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle5
        Me.colCost.HeaderText = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.ReadOnly = True
        '
        'colTotal
        '
        Me.colTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle6.NullValue = Nothing
        Me.colTotal.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.colVat.Width = 70
        '
        'gbEdit
        '
        Me.gbEdit.Controls.Add(Me.txtItemVat)
        Me.gbEdit.Controls.Add(Me.lblItemVAT)
        Me.gbEdit.Controls.Add(Me.cmdUpdateGrid)
        Me.gbEdit.Controls.Add(Me.txtCost)
        Me.gbEdit.Controls.Add(Me.lblCost)
        Me.gbEdit.Controls.Add(Me.txtRecvQty)
        Me.gbEdit.Controls.Add(Me.lblRecvQty)
        Me.gbEdit.Controls.Add(Me.txtDescription)
        Me.gbEdit.Controls.Add(Me.cmdSkuLu)
        Me.gbEdit.Controls.Add(Me.txtSku)
        Me.gbEdit.Controls.Add(Me.lblSku)
        Me.gbEdit.Location = New System.Drawing.Point(40, 435)
        Me.gbEdit.Name = "gbEdit"
        Me.gbEdit.Size = New System.Drawing.Size(743, 71)
        Me.gbEdit.TabIndex = 21
        Me.gbEdit.TabStop = False
        Me.gbEdit.Text = "Item &Edit"
        '
        'txtItemVat
        '
        Me.txtItemVat.Location = New System.Drawing.Point(506, 45)
        Me.txtItemVat.Name = "txtItemVat"
        Me.txtItemVat.Size = New System.Drawing.Size(100, 20)
        Me.txtItemVat.TabIndex = 9
        Me.txtItemVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblItemVAT
        '
        Me.lblItemVAT.AutoSize = True
        Me.lblItemVAT.Location = New System.Drawing.Point(447, 48)
        Me.lblItemVAT.Name = "lblItemVAT"
        Me.lblItemVAT.Size = New System.Drawing.Size(28, 13)
        Me.lblItemVAT.TabIndex = 8
        Me.lblItemVAT.Text = "VAT"
        '
        'cmdUpdateGrid
        '
        Me.cmdUpdateGrid.Location = New System.Drawing.Point(643, 14)
        Me.cmdUpdateGrid.Name = "cmdUpdateGrid"
        Me.cmdUpdateGrid.Size = New System.Drawing.Size(77, 48)
        Me.cmdUpdateGrid.TabIndex = 10
        Me.cmdUpdateGrid.Text = "Update"
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(202, 44)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(100, 20)
        Me.txtCost.TabIndex = 7
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Location = New System.Drawing.Point(162, 49)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(28, 13)
        Me.lblCost.TabIndex = 6
        Me.lblCost.Text = "Cost"
        '
        'txtRecvQty
        '
        Me.txtRecvQty.Location = New System.Drawing.Point(506, 18)
        Me.txtRecvQty.Name = "txtRecvQty"
        Me.txtRecvQty.Size = New System.Drawing.Size(100, 20)
        Me.txtRecvQty.TabIndex = 5
        Me.txtRecvQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRecvQty
        '
        Me.lblRecvQty.AutoSize = True
        Me.lblRecvQty.Location = New System.Drawing.Point(447, 21)
        Me.lblRecvQty.Name = "lblRecvQty"
        Me.lblRecvQty.Size = New System.Drawing.Size(52, 13)
        Me.lblRecvQty.TabIndex = 4
        Me.lblRecvQty.Text = "Recv Qty"
        '
        'txtDescription
        '
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(202, 18)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(203, 20)
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.TabStop = False
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(164, 16)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(26, 23)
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
        'lblInvoice
        '
        Me.lblInvoice.AutoSize = True
        Me.lblInvoice.Location = New System.Drawing.Point(250, 91)
        Me.lblInvoice.Name = "lblInvoice"
        Me.lblInvoice.Size = New System.Drawing.Size(42, 13)
        Me.lblInvoice.TabIndex = 12
        Me.lblInvoice.Text = "Invoice"
        '
        'txtInvoice
        '
        Me.txtInvoice.Location = New System.Drawing.Point(319, 87)
        Me.txtInvoice.Name = "txtInvoice"
        Me.txtInvoice.Size = New System.Drawing.Size(130, 20)
        Me.txtInvoice.TabIndex = 13
        '
        'fraTotal
        '
        Me.fraTotal.Controls.Add(Me.txtVAT)
        Me.fraTotal.Controls.Add(Me.lblVAT)
        Me.fraTotal.Controls.Add(Me.txtDiscount)
        Me.fraTotal.Controls.Add(Me.lblDiscount)
        Me.fraTotal.Controls.Add(Me.txtGrandTotal)
        Me.fraTotal.Controls.Add(Me.lblGrandTotal)
        Me.fraTotal.Controls.Add(Me.txtMiscAmt)
        Me.fraTotal.Controls.Add(Me.lblMiscAmt)
        Me.fraTotal.Controls.Add(Me.txtItemTotal)
        Me.fraTotal.Controls.Add(Me.lblItemTotal)
        Me.fraTotal.Location = New System.Drawing.Point(42, 512)
        Me.fraTotal.Name = "fraTotal"
        Me.fraTotal.Size = New System.Drawing.Size(743, 75)
        Me.fraTotal.TabIndex = 22
        Me.fraTotal.TabStop = False
        Me.fraTotal.Text = "&Totals"
        '
        'txtVAT
        '
        Me.txtVAT.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtVAT.Location = New System.Drawing.Point(107, 47)
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.ReadOnly = True
        Me.txtVAT.Size = New System.Drawing.Size(100, 20)
        Me.txtVAT.TabIndex = 7
        Me.txtVAT.TabStop = False
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVAT
        '
        Me.lblVAT.AutoSize = True
        Me.lblVAT.Location = New System.Drawing.Point(28, 50)
        Me.lblVAT.Name = "lblVAT"
        Me.lblVAT.Size = New System.Drawing.Size(28, 13)
        Me.lblVAT.TabIndex = 6
        Me.lblVAT.Text = "VAT"
        '
        'txtDiscount
        '
        Me.txtDiscount.Location = New System.Drawing.Point(363, 15)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(100, 20)
        Me.txtDiscount.TabIndex = 3
        Me.txtDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = True
        Me.lblDiscount.Location = New System.Drawing.Point(300, 19)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(49, 13)
        Me.lblDiscount.TabIndex = 2
        Me.lblDiscount.Text = "Discount"
        '
        'txtGrandTotal
        '
        Me.txtGrandTotal.Enabled = False
        Me.txtGrandTotal.Location = New System.Drawing.Point(614, 47)
        Me.txtGrandTotal.Name = "txtGrandTotal"
        Me.txtGrandTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtGrandTotal.TabIndex = 9
        Me.txtGrandTotal.TabStop = False
        Me.txtGrandTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGrandTotal
        '
        Me.lblGrandTotal.AutoSize = True
        Me.lblGrandTotal.Location = New System.Drawing.Point(535, 50)
        Me.lblGrandTotal.Name = "lblGrandTotal"
        Me.lblGrandTotal.Size = New System.Drawing.Size(63, 13)
        Me.lblGrandTotal.TabIndex = 8
        Me.lblGrandTotal.Text = "Grand Total"
        '
        'txtMiscAmt
        '
        Me.txtMiscAmt.Location = New System.Drawing.Point(614, 15)
        Me.txtMiscAmt.Name = "txtMiscAmt"
        Me.txtMiscAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtMiscAmt.TabIndex = 5
        Me.txtMiscAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMiscAmt
        '
        Me.lblMiscAmt.AutoSize = True
        Me.lblMiscAmt.Location = New System.Drawing.Point(535, 19)
        Me.lblMiscAmt.Name = "lblMiscAmt"
        Me.lblMiscAmt.Size = New System.Drawing.Size(68, 13)
        Me.lblMiscAmt.TabIndex = 4
        Me.lblMiscAmt.Text = "Misc Amount"
        '
        'txtItemTotal
        '
        Me.txtItemTotal.Enabled = False
        Me.txtItemTotal.Location = New System.Drawing.Point(107, 15)
        Me.txtItemTotal.Name = "txtItemTotal"
        Me.txtItemTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtItemTotal.TabIndex = 1
        Me.txtItemTotal.TabStop = False
        Me.txtItemTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblItemTotal
        '
        Me.lblItemTotal.AutoSize = True
        Me.lblItemTotal.Location = New System.Drawing.Point(28, 19)
        Me.lblItemTotal.Name = "lblItemTotal"
        Me.lblItemTotal.Size = New System.Drawing.Size(54, 13)
        Me.lblItemTotal.TabIndex = 0
        Me.lblItemTotal.Text = "Item Total"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(663, 598)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 24
        Me.cmdCancel.Text = "Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(527, 598)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 23
        Me.cmdSave.Text = "&Save"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 654)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(822, 22)
        Me.ssInfo.TabIndex = 25
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(77, 17)
        Me.tssInfo.Text = "PO Receiving"
        '
        'lblReceiptNo
        '
        Me.lblReceiptNo.AutoSize = True
        Me.lblReceiptNo.Location = New System.Drawing.Point(39, 57)
        Me.lblReceiptNo.Name = "lblReceiptNo"
        Me.lblReceiptNo.Size = New System.Drawing.Size(61, 13)
        Me.lblReceiptNo.TabIndex = 1
        Me.lblReceiptNo.Text = "Receipt No"
        '
        'txtReceiptNo
        '
        Me.txtReceiptNo.Enabled = False
        Me.txtReceiptNo.Location = New System.Drawing.Point(115, 53)
        Me.txtReceiptNo.Name = "txtReceiptNo"
        Me.txtReceiptNo.Size = New System.Drawing.Size(100, 20)
        Me.txtReceiptNo.TabIndex = 2
        Me.txtReceiptNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdVendorLu
        '
        Me.cmdVendorLu.Location = New System.Drawing.Point(586, 52)
        Me.cmdVendorLu.Name = "cmdVendorLu"
        Me.cmdVendorLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdVendorLu.TabIndex = 8
        Me.cmdVendorLu.Text = "..."
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Location = New System.Drawing.Point(683, 87)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(100, 20)
        Me.txtStatus.TabIndex = 15
        '
        'menuAction
        '
        Me.menuAction.AllowMerge = False
        Me.menuAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionToolStripMenuItem})
        Me.menuAction.Location = New System.Drawing.Point(0, 0)
        Me.menuAction.Name = "menuAction"
        Me.menuAction.Size = New System.Drawing.Size(822, 24)
        Me.menuAction.TabIndex = 24
        Me.menuAction.Text = "MenuStrip1"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReceivingToolStripMenuItem, Me.CancelledToolStripMenuItem, Me.CompletedToolStripMenuItem, Me.PostVoidToolStripMenuItem})
        Me.ActionToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionToolStripMenuItem.Name = "ActionToolStripMenuItem"
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ActionToolStripMenuItem.Text = "&Action"
        '
        'ReceivingToolStripMenuItem
        '
        Me.ReceivingToolStripMenuItem.Name = "ReceivingToolStripMenuItem"
        Me.ReceivingToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ReceivingToolStripMenuItem.Text = "Receiving"
        '
        'CancelledToolStripMenuItem
        '
        Me.CancelledToolStripMenuItem.Name = "CancelledToolStripMenuItem"
        Me.CancelledToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.CancelledToolStripMenuItem.Text = "Cancel"
        '
        'CompletedToolStripMenuItem
        '
        Me.CompletedToolStripMenuItem.Name = "CompletedToolStripMenuItem"
        Me.CompletedToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.CompletedToolStripMenuItem.Text = "Complete"
        '
        'PostVoidToolStripMenuItem
        '
        Me.PostVoidToolStripMenuItem.Name = "PostVoidToolStripMenuItem"
        Me.PostVoidToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.PostVoidToolStripMenuItem.Text = "Post Void"
        '
        'lblGrid
        '
        Me.lblGrid.AutoSize = True
        Me.lblGrid.Location = New System.Drawing.Point(192, 270)
        Me.lblGrid.Name = "lblGrid"
        Me.lblGrid.Size = New System.Drawing.Size(13, 13)
        Me.lblGrid.TabIndex = 19
        Me.lblGrid.Text = "&g"
        '
        'cmdOrderLu
        '
        Me.cmdOrderLu.Location = New System.Drawing.Point(425, 51)
        Me.cmdOrderLu.Name = "cmdOrderLu"
        Me.cmdOrderLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdOrderLu.TabIndex = 5
        Me.cmdOrderLu.Text = "..."
        '
        'chkManualVAT
        '
        Me.chkManualVAT.AutoSize = True
        Me.chkManualVAT.Location = New System.Drawing.Point(616, 126)
        Me.chkManualVAT.Name = "chkManualVAT"
        Me.chkManualVAT.Size = New System.Drawing.Size(114, 17)
        Me.chkManualVAT.TabIndex = 18
        Me.chkManualVAT.Text = "Manually Add VAT"
        Me.chkManualVAT.UseVisualStyleBackColor = True
        '
        'frmPoRecv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 676)
        Me.Controls.Add(Me.chkManualVAT)
        Me.Controls.Add(Me.cmdOrderLu)
        Me.Controls.Add(Me.grdRecvItems)
        Me.Controls.Add(Me.lblGrid)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.cmdVendorLu)
        Me.Controls.Add(Me.txtReceiptNo)
        Me.Controls.Add(Me.lblReceiptNo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraTotal)
        Me.Controls.Add(Me.txtInvoice)
        Me.Controls.Add(Me.lblInvoice)
        Me.Controls.Add(Me.gbEdit)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.txtWhId)
        Me.Controls.Add(Me.lblWhId)
        Me.Controls.Add(Me.txtVendorName)
        Me.Controls.Add(Me.txtVendorNo)
        Me.Controls.Add(Me.lblVendorNo)
        Me.Controls.Add(Me.txtOrderNo)
        Me.Controls.Add(Me.lblOrderNo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.menuAction)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.menuAction
        Me.MaximizeBox = False
        Me.Name = "frmPoRecv"
        Me.Text = "Merchandise Receiving"
        CType(Me.grdRecvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEdit.ResumeLayout(False)
        Me.gbEdit.PerformLayout()
        Me.fraTotal.ResumeLayout(False)
        Me.fraTotal.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.menuAction.ResumeLayout(False)
        Me.menuAction.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblWhId As System.Windows.Forms.Label
    Friend WithEvents txtVendorName As System.Windows.Forms.TextBox
    Friend WithEvents txtVendorNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVendorNo As System.Windows.Forms.Label
    Friend WithEvents txtOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents lblOrderNo As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grdRecvItems As System.Windows.Forms.DataGridView
    Friend WithEvents gbEdit As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUpdateGrid As System.Windows.Forms.Button
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtRecvQty As System.Windows.Forms.TextBox
    Friend WithEvents lblRecvQty As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents lblInvoice As System.Windows.Forms.Label
    Friend WithEvents txtInvoice As System.Windows.Forms.TextBox
    Friend WithEvents fraTotal As System.Windows.Forms.GroupBox
    Friend WithEvents lblItemTotal As System.Windows.Forms.Label
    Friend WithEvents txtItemTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblMiscAmt As System.Windows.Forms.Label
    Friend WithEvents txtMiscAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblGrandTotal As System.Windows.Forms.Label
    Friend WithEvents txtGrandTotal As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblReceiptNo As System.Windows.Forms.Label
    Friend WithEvents txtReceiptNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdVendorLu As System.Windows.Forms.Button
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents txtVAT As System.Windows.Forms.TextBox
    Friend WithEvents lblVAT As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents menuAction As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceivingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelledToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CompletedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblGrid As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrdQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRecvQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PostVoidToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdOrderLu As System.Windows.Forms.Button
    Friend WithEvents chkManualVAT As System.Windows.Forms.CheckBox
    Friend WithEvents txtItemVat As System.Windows.Forms.TextBox
    Friend WithEvents lblItemVAT As System.Windows.Forms.Label
End Class
