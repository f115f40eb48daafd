Partial Class frmPOS
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdDiscount = New System.Windows.Forms.Button
        Me.cmdReturn = New System.Windows.Forms.Button
        Me.cmdSale = New System.Windows.Forms.Button
        Me.cmdTender = New System.Windows.Forms.Button
        Me.grdSales = New System.Windows.Forms.DataGridView
        Me.colSeqNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLineItem = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colActualPrice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colUOM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdPrintBill = New System.Windows.Forms.Button
        Me.fraLineItem = New System.Windows.Forms.GroupBox
        Me.lblUOM = New System.Windows.Forms.Label
        Me.txtActualPrice = New System.Windows.Forms.TextBox
        Me.lblActualPrice = New System.Windows.Forms.Label
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.txtSellPrice = New System.Windows.Forms.TextBox
        Me.lblSellingPrice = New System.Windows.Forms.Label
        Me.txtItemDesc = New System.Windows.Forms.TextBox
        Me.cmdSkuLookup = New System.Windows.Forms.Button
        Me.txtLineItem = New System.Windows.Forms.TextBox
        Me.lblLineItem = New System.Windows.Forms.Label
        Me.grpPay = New System.Windows.Forms.GroupBox
        Me.txtTaxAmt = New System.Windows.Forms.TextBox
        Me.lblTaxAmt = New System.Windows.Forms.Label
        Me.txtPreferDiscount = New System.Windows.Forms.TextBox
        Me.lblPreferredDiscount = New System.Windows.Forms.Label
        Me.txtDueAmt = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.txtRangeDiscount = New System.Windows.Forms.TextBox
        Me.lblRangeDiscount = New System.Windows.Forms.Label
        Me.txtSubTotal = New System.Windows.Forms.TextBox
        Me.lblPaid = New System.Windows.Forms.Label
        Me.txtTotalAmt = New System.Windows.Forms.TextBox
        Me.lblDue = New System.Windows.Forms.Label
        Me.fraPurchaseDetails = New System.Windows.Forms.GroupBox
        Me.cmdDone = New System.Windows.Forms.Button
        Me.cmdLastBill = New System.Windows.Forms.Button
        Me.fraPayment = New System.Windows.Forms.GroupBox
        Me.txtPaidAmt = New System.Windows.Forms.TextBox
        Me.lblPaidAmt = New System.Windows.Forms.Label
        Me.txtReturnAmt = New System.Windows.Forms.TextBox
        Me.lblReturnAmt = New System.Windows.Forms.Label
        Me.txtCustomerName = New System.Windows.Forms.TextBox
        Me.cmdCustLookup = New System.Windows.Forms.Button
        Me.lblCreditType = New System.Windows.Forms.Label
        Me.txtCustomerNo = New System.Windows.Forms.TextBox
        Me.txtCreditFlag = New System.Windows.Forms.TextBox
        Me.lblCustomerNo = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSale = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmReturn = New System.Windows.Forms.ToolStripMenuItem
        Me.DiscountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LastBillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintBillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReturnAmountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblF12 = New System.Windows.Forms.Label
        Me.lblSalesPerson = New System.Windows.Forms.Label
        Me.txtSalesPerson = New System.Windows.Forms.TextBox
        Me.fraFood = New System.Windows.Forms.GroupBox
        Me.txtAllTotal = New System.Windows.Forms.TextBox
        Me.lblAllTotal = New System.Windows.Forms.Label
        Me.txtFoodTotal = New System.Windows.Forms.TextBox
        Me.lblFood = New System.Windows.Forms.Label
        Me.lblBillNo = New System.Windows.Forms.Label
        Me.txtBillNo = New System.Windows.Forms.TextBox
        Me.pdBill = New System.Drawing.Printing.PrintDocument
        Me.pDialog = New System.Windows.Forms.PrintDialog
        Me.cmdReprintBill = New System.Windows.Forms.Button
        Me.cmdPostVoid = New System.Windows.Forms.Button
        Me.lblPrinter = New System.Windows.Forms.LinkLabel
        Me.lblPageSetup = New System.Windows.Forms.LinkLabel
        Me.ssInfo.SuspendLayout()
        CType(Me.grdSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraLineItem.SuspendLayout()
        Me.grpPay.SuspendLayout()
        Me.fraPurchaseDetails.SuspendLayout()
        Me.fraPayment.SuspendLayout()
        Me.cmsMain.SuspendLayout()
        Me.fraFood.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 618)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(974, 22)
        Me.ssInfo.TabIndex = 19
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(73, 17)
        Me.tssInfo.Text = "Point of Sale"
        '
        'cmdDiscount
        '
        Me.cmdDiscount.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdDiscount.Location = New System.Drawing.Point(832, 133)
        Me.cmdDiscount.Name = "cmdDiscount"
        Me.cmdDiscount.Size = New System.Drawing.Size(82, 38)
        Me.cmdDiscount.TabIndex = 3
        Me.cmdDiscount.TabStop = False
        Me.cmdDiscount.Text = "F7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Discount"
        '
        'cmdReturn
        '
        Me.cmdReturn.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdReturn.Location = New System.Drawing.Point(832, 77)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(82, 38)
        Me.cmdReturn.TabIndex = 2
        Me.cmdReturn.TabStop = False
        Me.cmdReturn.Text = "F6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Return"
        '
        'cmdSale
        '
        Me.cmdSale.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdSale.Location = New System.Drawing.Point(832, 22)
        Me.cmdSale.Name = "cmdSale"
        Me.cmdSale.Size = New System.Drawing.Size(82, 38)
        Me.cmdSale.TabIndex = 1
        Me.cmdSale.TabStop = False
        Me.cmdSale.Text = "F5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sale"
        '
        'cmdTender
        '
        Me.cmdTender.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTender.Location = New System.Drawing.Point(200, 28)
        Me.cmdTender.Name = "cmdTender"
        Me.cmdTender.Size = New System.Drawing.Size(82, 44)
        Me.cmdTender.TabIndex = 4
        Me.cmdTender.TabStop = False
        Me.cmdTender.Text = "F2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tender"
        '
        'grdSales
        '
        Me.grdSales.AllowUserToAddRows = False
        Me.grdSales.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSales.ColumnHeadersHeight = 30
        Me.grdSales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSeqNo, Me.colLineItem, Me.colDesc, Me.colRetail, Me.colActualPrice, Me.colQty, Me.colUOM, Me.colAmount, Me.colTax, Me.colType})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSales.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdSales.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSales.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.grdSales.Location = New System.Drawing.Point(12, 26)
        Me.grdSales.MultiSelect = False
        Me.grdSales.Name = "grdSales"
        Me.grdSales.RowHeadersVisible = False
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.grdSales.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.grdSales.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSales.RowTemplate.Height = 23
        Me.grdSales.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSales.Size = New System.Drawing.Size(803, 279)
        Me.grdSales.TabIndex = 0
        Me.grdSales.TabStop = False
        Me.grdSales.Text = "DataGridView1"
        '
        'colSeqNo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSeqNo.DefaultCellStyle = DataGridViewCellStyle4
        Me.colSeqNo.HeaderText = "Seq#"
        Me.colSeqNo.Name = "colSeqNo"
        Me.colSeqNo.Width = 40
        '
        'colLineItem
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colLineItem.DefaultCellStyle = DataGridViewCellStyle5
        Me.colLineItem.HeaderText = "Item"
        Me.colLineItem.Name = "colLineItem"
        Me.colLineItem.Width = 75
        '
        'colDesc
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDesc.DefaultCellStyle = DataGridViewCellStyle6
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.Width = 180
        '
        'colRetail
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colRetail.DefaultCellStyle = DataGridViewCellStyle7
        Me.colRetail.HeaderText = "Sell. Retail"
        Me.colRetail.Name = "colRetail"
        '
        'colActualPrice
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle8.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colActualPrice.DefaultCellStyle = DataGridViewCellStyle8
        Me.colActualPrice.HeaderText = "Actual Price"
        Me.colActualPrice.Name = "colActualPrice"
        '
        'colQty
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colQty.DefaultCellStyle = DataGridViewCellStyle9
        Me.colQty.HeaderText = "Qty"
        Me.colQty.Name = "colQty"
        '
        'colUOM
        '
        Me.colUOM.HeaderText = "Unit"
        Me.colUOM.Name = "colUOM"
        Me.colUOM.Width = 35
        '
        'colAmount
        '
        Me.colAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle10
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        '
        'colTax
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTax.DefaultCellStyle = DataGridViewCellStyle11
        Me.colTax.HeaderText = "Tax"
        Me.colTax.Name = "colTax"
        Me.colTax.Width = 70
        '
        'colType
        '
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        Me.colType.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdCancel.Location = New System.Drawing.Point(810, 568)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(138, 38)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdPrintBill
        '
        Me.cmdPrintBill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPrintBill.Location = New System.Drawing.Point(655, 568)
        Me.cmdPrintBill.Name = "cmdPrintBill"
        Me.cmdPrintBill.Size = New System.Drawing.Size(138, 38)
        Me.cmdPrintBill.TabIndex = 16
        Me.cmdPrintBill.Text = "Print &Bill      "
        '
        'fraLineItem
        '
        Me.fraLineItem.Controls.Add(Me.lblUOM)
        Me.fraLineItem.Controls.Add(Me.txtActualPrice)
        Me.fraLineItem.Controls.Add(Me.lblActualPrice)
        Me.fraLineItem.Controls.Add(Me.cmdAdd)
        Me.fraLineItem.Controls.Add(Me.txtQty)
        Me.fraLineItem.Controls.Add(Me.lblQty)
        Me.fraLineItem.Controls.Add(Me.txtSellPrice)
        Me.fraLineItem.Controls.Add(Me.lblSellingPrice)
        Me.fraLineItem.Controls.Add(Me.txtItemDesc)
        Me.fraLineItem.Controls.Add(Me.cmdSkuLookup)
        Me.fraLineItem.Controls.Add(Me.txtLineItem)
        Me.fraLineItem.Controls.Add(Me.lblLineItem)
        Me.fraLineItem.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLineItem.Location = New System.Drawing.Point(7, 414)
        Me.fraLineItem.Name = "fraLineItem"
        Me.fraLineItem.Size = New System.Drawing.Size(944, 51)
        Me.fraLineItem.TabIndex = 13
        Me.fraLineItem.TabStop = False
        Me.fraLineItem.Text = "&Line Items"
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUOM.Location = New System.Drawing.Point(776, 23)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(29, 19)
        Me.lblUOM.TabIndex = 10
        Me.lblUOM.Text = "EA"
        '
        'txtActualPrice
        '
        Me.txtActualPrice.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActualPrice.Location = New System.Drawing.Point(575, 19)
        Me.txtActualPrice.Name = "txtActualPrice"
        Me.txtActualPrice.Size = New System.Drawing.Size(68, 26)
        Me.txtActualPrice.TabIndex = 7
        Me.txtActualPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblActualPrice
        '
        Me.lblActualPrice.AutoSize = True
        Me.lblActualPrice.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualPrice.Location = New System.Drawing.Point(501, 23)
        Me.lblActualPrice.Name = "lblActualPrice"
        Me.lblActualPrice.Size = New System.Drawing.Size(70, 19)
        Me.lblActualPrice.TabIndex = 6
        Me.lblActualPrice.Text = "Act. Price"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(822, 16)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(107, 32)
        Me.cmdAdd.TabIndex = 11
        Me.cmdAdd.Text = "Add"
        '
        'txtQty
        '
        Me.txtQty.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.Location = New System.Drawing.Point(706, 19)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(68, 26)
        Me.txtQty.TabIndex = 9
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.Location = New System.Drawing.Point(665, 23)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(32, 19)
        Me.lblQty.TabIndex = 8
        Me.lblQty.Text = "Qty"
        '
        'txtSellPrice
        '
        Me.txtSellPrice.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSellPrice.Location = New System.Drawing.Point(422, 19)
        Me.txtSellPrice.Name = "txtSellPrice"
        Me.txtSellPrice.ReadOnly = True
        Me.txtSellPrice.Size = New System.Drawing.Size(68, 26)
        Me.txtSellPrice.TabIndex = 5
        Me.txtSellPrice.TabStop = False
        Me.txtSellPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSellingPrice
        '
        Me.lblSellingPrice.AutoSize = True
        Me.lblSellingPrice.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSellingPrice.Location = New System.Drawing.Point(343, 23)
        Me.lblSellingPrice.Name = "lblSellingPrice"
        Me.lblSellingPrice.Size = New System.Drawing.Size(73, 19)
        Me.lblSellingPrice.TabIndex = 4
        Me.lblSellingPrice.Text = "Sell. Retail"
        '
        'txtItemDesc
        '
        Me.txtItemDesc.BackColor = System.Drawing.SystemColors.Control
        Me.txtItemDesc.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemDesc.Location = New System.Drawing.Point(170, 19)
        Me.txtItemDesc.Name = "txtItemDesc"
        Me.txtItemDesc.ReadOnly = True
        Me.txtItemDesc.Size = New System.Drawing.Size(167, 26)
        Me.txtItemDesc.TabIndex = 3
        Me.txtItemDesc.TabStop = False
        '
        'cmdSkuLookup
        '
        Me.cmdSkuLookup.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSkuLookup.Location = New System.Drawing.Point(131, 21)
        Me.cmdSkuLookup.Name = "cmdSkuLookup"
        Me.cmdSkuLookup.Size = New System.Drawing.Size(32, 23)
        Me.cmdSkuLookup.TabIndex = 2
        Me.cmdSkuLookup.Text = "..."
        '
        'txtLineItem
        '
        Me.txtLineItem.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLineItem.Location = New System.Drawing.Point(45, 19)
        Me.txtLineItem.Name = "txtLineItem"
        Me.txtLineItem.Size = New System.Drawing.Size(80, 26)
        Me.txtLineItem.TabIndex = 1
        '
        'lblLineItem
        '
        Me.lblLineItem.AutoSize = True
        Me.lblLineItem.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLineItem.Location = New System.Drawing.Point(8, 23)
        Me.lblLineItem.Name = "lblLineItem"
        Me.lblLineItem.Size = New System.Drawing.Size(36, 19)
        Me.lblLineItem.TabIndex = 0
        Me.lblLineItem.Text = "Item"
        '
        'grpPay
        '
        Me.grpPay.Controls.Add(Me.txtTaxAmt)
        Me.grpPay.Controls.Add(Me.lblTaxAmt)
        Me.grpPay.Controls.Add(Me.txtPreferDiscount)
        Me.grpPay.Controls.Add(Me.lblPreferredDiscount)
        Me.grpPay.Controls.Add(Me.txtDueAmt)
        Me.grpPay.Controls.Add(Me.lblTotal)
        Me.grpPay.Controls.Add(Me.txtRangeDiscount)
        Me.grpPay.Controls.Add(Me.lblRangeDiscount)
        Me.grpPay.Controls.Add(Me.txtSubTotal)
        Me.grpPay.Controls.Add(Me.lblPaid)
        Me.grpPay.Controls.Add(Me.txtTotalAmt)
        Me.grpPay.Controls.Add(Me.lblDue)
        Me.grpPay.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPay.Location = New System.Drawing.Point(7, 468)
        Me.grpPay.Name = "grpPay"
        Me.grpPay.Size = New System.Drawing.Size(645, 90)
        Me.grpPay.TabIndex = 14
        Me.grpPay.TabStop = False
        Me.grpPay.Text = "&Bill Details"
        '
        'txtTaxAmt
        '
        Me.txtTaxAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxAmt.Location = New System.Drawing.Point(332, 21)
        Me.txtTaxAmt.Name = "txtTaxAmt"
        Me.txtTaxAmt.ReadOnly = True
        Me.txtTaxAmt.Size = New System.Drawing.Size(87, 26)
        Me.txtTaxAmt.TabIndex = 3
        Me.txtTaxAmt.TabStop = False
        Me.txtTaxAmt.Text = "0.00"
        Me.txtTaxAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTaxAmt
        '
        Me.lblTaxAmt.AutoSize = True
        Me.lblTaxAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxAmt.Location = New System.Drawing.Point(231, 24)
        Me.lblTaxAmt.Name = "lblTaxAmt"
        Me.lblTaxAmt.Size = New System.Drawing.Size(84, 19)
        Me.lblTaxAmt.TabIndex = 2
        Me.lblTaxAmt.Text = "Tax Amount"
        '
        'txtPreferDiscount
        '
        Me.txtPreferDiscount.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreferDiscount.Location = New System.Drawing.Point(332, 55)
        Me.txtPreferDiscount.Name = "txtPreferDiscount"
        Me.txtPreferDiscount.ReadOnly = True
        Me.txtPreferDiscount.Size = New System.Drawing.Size(87, 26)
        Me.txtPreferDiscount.TabIndex = 7
        Me.txtPreferDiscount.TabStop = False
        Me.txtPreferDiscount.Text = "0.00"
        Me.txtPreferDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPreferredDiscount
        '
        Me.lblPreferredDiscount.AutoSize = True
        Me.lblPreferredDiscount.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreferredDiscount.Location = New System.Drawing.Point(231, 58)
        Me.lblPreferredDiscount.Name = "lblPreferredDiscount"
        Me.lblPreferredDiscount.Size = New System.Drawing.Size(95, 19)
        Me.lblPreferredDiscount.TabIndex = 6
        Me.lblPreferredDiscount.Text = "Pref. Discount"
        '
        'txtDueAmt
        '
        Me.txtDueAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDueAmt.Location = New System.Drawing.Point(542, 21)
        Me.txtDueAmt.Name = "txtDueAmt"
        Me.txtDueAmt.ReadOnly = True
        Me.txtDueAmt.Size = New System.Drawing.Size(90, 26)
        Me.txtDueAmt.TabIndex = 5
        Me.txtDueAmt.TabStop = False
        Me.txtDueAmt.Text = "0.00"
        Me.txtDueAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(444, 58)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(92, 19)
        Me.lblTotal.TabIndex = 10
        Me.lblTotal.Text = "Total Amount"
        '
        'txtRangeDiscount
        '
        Me.txtRangeDiscount.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRangeDiscount.Location = New System.Drawing.Point(116, 55)
        Me.txtRangeDiscount.Name = "txtRangeDiscount"
        Me.txtRangeDiscount.ReadOnly = True
        Me.txtRangeDiscount.Size = New System.Drawing.Size(90, 26)
        Me.txtRangeDiscount.TabIndex = 9
        Me.txtRangeDiscount.TabStop = False
        Me.txtRangeDiscount.Text = "0.00"
        Me.txtRangeDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRangeDiscount
        '
        Me.lblRangeDiscount.AutoSize = True
        Me.lblRangeDiscount.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRangeDiscount.Location = New System.Drawing.Point(6, 58)
        Me.lblRangeDiscount.Name = "lblRangeDiscount"
        Me.lblRangeDiscount.Size = New System.Drawing.Size(104, 19)
        Me.lblRangeDiscount.TabIndex = 8
        Me.lblRangeDiscount.Text = "Range Discount"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(116, 21)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.ReadOnly = True
        Me.txtSubTotal.Size = New System.Drawing.Size(90, 26)
        Me.txtSubTotal.TabIndex = 1
        Me.txtSubTotal.TabStop = False
        Me.txtSubTotal.Text = "0.00"
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaid
        '
        Me.lblPaid.AutoSize = True
        Me.lblPaid.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaid.Location = New System.Drawing.Point(6, 24)
        Me.lblPaid.Name = "lblPaid"
        Me.lblPaid.Size = New System.Drawing.Size(70, 19)
        Me.lblPaid.TabIndex = 0
        Me.lblPaid.Text = "Sub-Total"
        '
        'txtTotalAmt
        '
        Me.txtTotalAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmt.Location = New System.Drawing.Point(542, 55)
        Me.txtTotalAmt.Name = "txtTotalAmt"
        Me.txtTotalAmt.ReadOnly = True
        Me.txtTotalAmt.Size = New System.Drawing.Size(90, 26)
        Me.txtTotalAmt.TabIndex = 11
        Me.txtTotalAmt.TabStop = False
        Me.txtTotalAmt.Text = "0.00"
        Me.txtTotalAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDue
        '
        Me.lblDue.AutoSize = True
        Me.lblDue.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDue.Location = New System.Drawing.Point(445, 24)
        Me.lblDue.Name = "lblDue"
        Me.lblDue.Size = New System.Drawing.Size(64, 19)
        Me.lblDue.TabIndex = 4
        Me.lblDue.Text = "Past Due"
        '
        'fraPurchaseDetails
        '
        Me.fraPurchaseDetails.Controls.Add(Me.cmdDone)
        Me.fraPurchaseDetails.Controls.Add(Me.cmdLastBill)
        Me.fraPurchaseDetails.Controls.Add(Me.cmdDiscount)
        Me.fraPurchaseDetails.Controls.Add(Me.cmdReturn)
        Me.fraPurchaseDetails.Controls.Add(Me.cmdSale)
        Me.fraPurchaseDetails.Controls.Add(Me.grdSales)
        Me.fraPurchaseDetails.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPurchaseDetails.Location = New System.Drawing.Point(7, 96)
        Me.fraPurchaseDetails.Name = "fraPurchaseDetails"
        Me.fraPurchaseDetails.Size = New System.Drawing.Size(944, 313)
        Me.fraPurchaseDetails.TabIndex = 12
        Me.fraPurchaseDetails.TabStop = False
        Me.fraPurchaseDetails.Text = "&Purchase Details"
        '
        'cmdDone
        '
        Me.cmdDone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdDone.Location = New System.Drawing.Point(832, 254)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(82, 38)
        Me.cmdDone.TabIndex = 5
        Me.cmdDone.TabStop = False
        Me.cmdDone.Text = "F10" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Done"
        '
        'cmdLastBill
        '
        Me.cmdLastBill.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdLastBill.Location = New System.Drawing.Point(832, 196)
        Me.cmdLastBill.Name = "cmdLastBill"
        Me.cmdLastBill.Size = New System.Drawing.Size(82, 38)
        Me.cmdLastBill.TabIndex = 4
        Me.cmdLastBill.TabStop = False
        Me.cmdLastBill.Text = "F8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Last Bill"
        '
        'fraPayment
        '
        Me.fraPayment.Controls.Add(Me.txtPaidAmt)
        Me.fraPayment.Controls.Add(Me.cmdTender)
        Me.fraPayment.Controls.Add(Me.lblPaidAmt)
        Me.fraPayment.Controls.Add(Me.txtReturnAmt)
        Me.fraPayment.Controls.Add(Me.lblReturnAmt)
        Me.fraPayment.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPayment.Location = New System.Drawing.Point(658, 468)
        Me.fraPayment.Name = "fraPayment"
        Me.fraPayment.Size = New System.Drawing.Size(293, 90)
        Me.fraPayment.TabIndex = 15
        Me.fraPayment.TabStop = False
        Me.fraPayment.Text = "&Payment Information"
        '
        'txtPaidAmt
        '
        Me.txtPaidAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaidAmt.Location = New System.Drawing.Point(109, 21)
        Me.txtPaidAmt.Name = "txtPaidAmt"
        Me.txtPaidAmt.Size = New System.Drawing.Size(74, 26)
        Me.txtPaidAmt.TabIndex = 1
        Me.txtPaidAmt.Text = "0.00"
        Me.txtPaidAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPaidAmt.WordWrap = False
        '
        'lblPaidAmt
        '
        Me.lblPaidAmt.AutoSize = True
        Me.lblPaidAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaidAmt.Location = New System.Drawing.Point(6, 24)
        Me.lblPaidAmt.Name = "lblPaidAmt"
        Me.lblPaidAmt.Size = New System.Drawing.Size(88, 19)
        Me.lblPaidAmt.TabIndex = 0
        Me.lblPaidAmt.Text = "&Paid Amount"
        '
        'txtReturnAmt
        '
        Me.txtReturnAmt.Enabled = False
        Me.txtReturnAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReturnAmt.Location = New System.Drawing.Point(111, 55)
        Me.txtReturnAmt.Name = "txtReturnAmt"
        Me.txtReturnAmt.Size = New System.Drawing.Size(72, 26)
        Me.txtReturnAmt.TabIndex = 3
        Me.txtReturnAmt.Text = "0.00"
        Me.txtReturnAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtReturnAmt.WordWrap = False
        '
        'lblReturnAmt
        '
        Me.lblReturnAmt.AutoSize = True
        Me.lblReturnAmt.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturnAmt.Location = New System.Drawing.Point(6, 58)
        Me.lblReturnAmt.Name = "lblReturnAmt"
        Me.lblReturnAmt.Size = New System.Drawing.Size(101, 19)
        Me.lblReturnAmt.TabIndex = 2
        Me.lblReturnAmt.Text = "Return Amount"
        '
        'txtCustomerName
        '
        Me.txtCustomerName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerName.Location = New System.Drawing.Point(220, 60)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(206, 26)
        Me.txtCustomerName.TabIndex = 6
        Me.txtCustomerName.Text = "The General Customer"
        '
        'cmdCustLookup
        '
        Me.cmdCustLookup.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCustLookup.Location = New System.Drawing.Point(180, 62)
        Me.cmdCustLookup.Name = "cmdCustLookup"
        Me.cmdCustLookup.Size = New System.Drawing.Size(30, 23)
        Me.cmdCustLookup.TabIndex = 5
        Me.cmdCustLookup.Text = "..."
        '
        'lblCreditType
        '
        Me.lblCreditType.AutoSize = True
        Me.lblCreditType.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditType.Location = New System.Drawing.Point(444, 64)
        Me.lblCreditType.Name = "lblCreditType"
        Me.lblCreditType.Size = New System.Drawing.Size(47, 19)
        Me.lblCreditType.TabIndex = 7
        Me.lblCreditType.Text = "Credit"
        '
        'txtCustomerNo
        '
        Me.txtCustomerNo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerNo.Location = New System.Drawing.Point(89, 60)
        Me.txtCustomerNo.Name = "txtCustomerNo"
        Me.txtCustomerNo.Size = New System.Drawing.Size(81, 26)
        Me.txtCustomerNo.TabIndex = 4
        Me.txtCustomerNo.Text = "0"
        Me.txtCustomerNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCreditFlag
        '
        Me.txtCreditFlag.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCreditFlag.Location = New System.Drawing.Point(503, 60)
        Me.txtCreditFlag.Name = "txtCreditFlag"
        Me.txtCreditFlag.ReadOnly = True
        Me.txtCreditFlag.Size = New System.Drawing.Size(84, 26)
        Me.txtCreditFlag.TabIndex = 8
        Me.txtCreditFlag.TabStop = False
        Me.txtCreditFlag.Text = "No"
        Me.txtCreditFlag.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCustomerNo
        '
        Me.lblCustomerNo.AutoSize = True
        Me.lblCustomerNo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerNo.Location = New System.Drawing.Point(15, 64)
        Me.lblCustomerNo.Name = "lblCustomerNo"
        Me.lblCustomerNo.Size = New System.Drawing.Size(68, 19)
        Me.lblCustomerNo.TabIndex = 3
        Me.lblCustomerNo.Text = "Customer"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(402, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(170, 31)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Point Of Sale"
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSale, Me.tsmReturn, Me.DiscountToolStripMenuItem, Me.LastBillToolStripMenuItem, Me.DoneToolStripMenuItem, Me.TenderToolStripMenuItem, Me.PrintBillToolStripMenuItem, Me.ReturnAmountToolStripMenuItem})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cmsMain.Size = New System.Drawing.Size(176, 180)
        '
        'tsmSale
        '
        Me.tsmSale.Name = "tsmSale"
        Me.tsmSale.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.tsmSale.Size = New System.Drawing.Size(175, 22)
        Me.tsmSale.Text = "Sales"
        '
        'tsmReturn
        '
        Me.tsmReturn.Name = "tsmReturn"
        Me.tsmReturn.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.tsmReturn.Size = New System.Drawing.Size(175, 22)
        Me.tsmReturn.Text = "Returns"
        '
        'DiscountToolStripMenuItem
        '
        Me.DiscountToolStripMenuItem.Name = "DiscountToolStripMenuItem"
        Me.DiscountToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.DiscountToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.DiscountToolStripMenuItem.Text = "Discount"
        '
        'LastBillToolStripMenuItem
        '
        Me.LastBillToolStripMenuItem.Name = "LastBillToolStripMenuItem"
        Me.LastBillToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.LastBillToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.LastBillToolStripMenuItem.Text = "Last Bill"
        '
        'DoneToolStripMenuItem
        '
        Me.DoneToolStripMenuItem.Name = "DoneToolStripMenuItem"
        Me.DoneToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.DoneToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.DoneToolStripMenuItem.Text = "Done"
        '
        'TenderToolStripMenuItem
        '
        Me.TenderToolStripMenuItem.Name = "TenderToolStripMenuItem"
        Me.TenderToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.TenderToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TenderToolStripMenuItem.Text = "Tender"
        '
        'PrintBillToolStripMenuItem
        '
        Me.PrintBillToolStripMenuItem.Name = "PrintBillToolStripMenuItem"
        Me.PrintBillToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.PrintBillToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.PrintBillToolStripMenuItem.Text = "Print Bill"
        '
        'ReturnAmountToolStripMenuItem
        '
        Me.ReturnAmountToolStripMenuItem.Name = "ReturnAmountToolStripMenuItem"
        Me.ReturnAmountToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ReturnAmountToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ReturnAmountToolStripMenuItem.Text = "Return Amount"
        '
        'lblF12
        '
        Me.lblF12.AutoSize = True
        Me.lblF12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF12.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblF12.Location = New System.Drawing.Point(748, 580)
        Me.lblF12.Name = "lblF12"
        Me.lblF12.Size = New System.Drawing.Size(28, 13)
        Me.lblF12.TabIndex = 17
        Me.lblF12.Text = "F12"
        '
        'lblSalesPerson
        '
        Me.lblSalesPerson.AutoSize = True
        Me.lblSalesPerson.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesPerson.Location = New System.Drawing.Point(604, 64)
        Me.lblSalesPerson.Name = "lblSalesPerson"
        Me.lblSalesPerson.Size = New System.Drawing.Size(66, 19)
        Me.lblSalesPerson.TabIndex = 9
        Me.lblSalesPerson.Text = "Salesman"
        '
        'txtSalesPerson
        '
        Me.txtSalesPerson.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesPerson.Location = New System.Drawing.Point(676, 60)
        Me.txtSalesPerson.Name = "txtSalesPerson"
        Me.txtSalesPerson.Size = New System.Drawing.Size(100, 26)
        Me.txtSalesPerson.TabIndex = 10
        '
        'fraFood
        '
        Me.fraFood.Controls.Add(Me.txtAllTotal)
        Me.fraFood.Controls.Add(Me.lblAllTotal)
        Me.fraFood.Controls.Add(Me.txtFoodTotal)
        Me.fraFood.Controls.Add(Me.lblFood)
        Me.fraFood.Location = New System.Drawing.Point(782, 13)
        Me.fraFood.Name = "fraFood"
        Me.fraFood.Size = New System.Drawing.Size(168, 83)
        Me.fraFood.TabIndex = 11
        Me.fraFood.TabStop = False
        Me.fraFood.Text = "Food && All Total"
        '
        'txtAllTotal
        '
        Me.txtAllTotal.BackColor = System.Drawing.SystemColors.Menu
        Me.txtAllTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAllTotal.ForeColor = System.Drawing.Color.Black
        Me.txtAllTotal.Location = New System.Drawing.Point(65, 48)
        Me.txtAllTotal.Name = "txtAllTotal"
        Me.txtAllTotal.ReadOnly = True
        Me.txtAllTotal.Size = New System.Drawing.Size(94, 24)
        Me.txtAllTotal.TabIndex = 3
        Me.txtAllTotal.TabStop = False
        Me.txtAllTotal.Text = "0.00"
        Me.txtAllTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAllTotal
        '
        Me.lblAllTotal.AutoSize = True
        Me.lblAllTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllTotal.Location = New System.Drawing.Point(9, 51)
        Me.lblAllTotal.Name = "lblAllTotal"
        Me.lblAllTotal.Size = New System.Drawing.Size(46, 18)
        Me.lblAllTotal.TabIndex = 2
        Me.lblAllTotal.Text = "Total"
        '
        'txtFoodTotal
        '
        Me.txtFoodTotal.BackColor = System.Drawing.SystemColors.Menu
        Me.txtFoodTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFoodTotal.ForeColor = System.Drawing.Color.Black
        Me.txtFoodTotal.Location = New System.Drawing.Point(65, 19)
        Me.txtFoodTotal.Name = "txtFoodTotal"
        Me.txtFoodTotal.ReadOnly = True
        Me.txtFoodTotal.Size = New System.Drawing.Size(94, 24)
        Me.txtFoodTotal.TabIndex = 1
        Me.txtFoodTotal.TabStop = False
        Me.txtFoodTotal.Text = "0.00"
        Me.txtFoodTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFood
        '
        Me.lblFood.AutoSize = True
        Me.lblFood.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFood.Location = New System.Drawing.Point(9, 22)
        Me.lblFood.Name = "lblFood"
        Me.lblFood.Size = New System.Drawing.Size(47, 18)
        Me.lblFood.TabIndex = 0
        Me.lblFood.Text = "Food"
        '
        'lblBillNo
        '
        Me.lblBillNo.AutoSize = True
        Me.lblBillNo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillNo.Location = New System.Drawing.Point(15, 24)
        Me.lblBillNo.Name = "lblBillNo"
        Me.lblBillNo.Size = New System.Drawing.Size(52, 19)
        Me.lblBillNo.TabIndex = 1
        Me.lblBillNo.Text = "Bill No"
        '
        'txtBillNo
        '
        Me.txtBillNo.Enabled = False
        Me.txtBillNo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillNo.Location = New System.Drawing.Point(89, 20)
        Me.txtBillNo.Name = "txtBillNo"
        Me.txtBillNo.Size = New System.Drawing.Size(124, 26)
        Me.txtBillNo.TabIndex = 2
        Me.txtBillNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pDialog
        '
        Me.pDialog.UseEXDialog = True
        '
        'cmdReprintBill
        '
        Me.cmdReprintBill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdReprintBill.Location = New System.Drawing.Point(653, 568)
        Me.cmdReprintBill.Name = "cmdReprintBill"
        Me.cmdReprintBill.Size = New System.Drawing.Size(138, 38)
        Me.cmdReprintBill.TabIndex = 20
        Me.cmdReprintBill.Text = "&RePrint Bill       "
        Me.cmdReprintBill.Visible = False
        '
        'cmdPostVoid
        '
        Me.cmdPostVoid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdPostVoid.Location = New System.Drawing.Point(509, 568)
        Me.cmdPostVoid.Name = "cmdPostVoid"
        Me.cmdPostVoid.Size = New System.Drawing.Size(138, 38)
        Me.cmdPostVoid.TabIndex = 21
        Me.cmdPostVoid.Text = "Post &Void"
        Me.cmdPostVoid.Visible = False
        '
        'lblPrinter
        '
        Me.lblPrinter.AutoSize = True
        Me.lblPrinter.Location = New System.Drawing.Point(12, 568)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(78, 13)
        Me.lblPrinter.TabIndex = 22
        Me.lblPrinter.TabStop = True
        Me.lblPrinter.Text = "Printer Settings"
        '
        'lblPageSetup
        '
        Me.lblPageSetup.AutoSize = True
        Me.lblPageSetup.Location = New System.Drawing.Point(12, 586)
        Me.lblPageSetup.Name = "lblPageSetup"
        Me.lblPageSetup.Size = New System.Drawing.Size(63, 13)
        Me.lblPageSetup.TabIndex = 23
        Me.lblPageSetup.TabStop = True
        Me.lblPageSetup.Text = "Page Setup"
        '
        'frmPOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(974, 640)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Controls.Add(Me.lblPageSetup)
        Me.Controls.Add(Me.lblBillNo)
        Me.Controls.Add(Me.lblPrinter)
        Me.Controls.Add(Me.cmdPostVoid)
        Me.Controls.Add(Me.txtBillNo)
        Me.Controls.Add(Me.fraFood)
        Me.Controls.Add(Me.lblF12)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.fraPayment)
        Me.Controls.Add(Me.txtSalesPerson)
        Me.Controls.Add(Me.lblSalesPerson)
        Me.Controls.Add(Me.lblCustomerNo)
        Me.Controls.Add(Me.fraPurchaseDetails)
        Me.Controls.Add(Me.grpPay)
        Me.Controls.Add(Me.fraLineItem)
        Me.Controls.Add(Me.txtCustomerNo)
        Me.Controls.Add(Me.cmdCustLookup)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtCreditFlag)
        Me.Controls.Add(Me.txtCustomerName)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.lblCreditType)
        Me.Controls.Add(Me.cmdPrintBill)
        Me.Controls.Add(Me.cmdReprintBill)
        Me.Name = "frmPOS"
        Me.Text = "Point of Sale"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        CType(Me.grdSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraLineItem.ResumeLayout(False)
        Me.fraLineItem.PerformLayout()
        Me.grpPay.ResumeLayout(False)
        Me.grpPay.PerformLayout()
        Me.fraPurchaseDetails.ResumeLayout(False)
        Me.fraPayment.ResumeLayout(False)
        Me.fraPayment.PerformLayout()
        Me.cmsMain.ResumeLayout(False)
        Me.fraFood.ResumeLayout(False)
        Me.fraFood.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
