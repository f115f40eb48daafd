<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptDailySummary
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tabSummary = New System.Windows.Forms.TabControl
        Me.tpSummary = New System.Windows.Forms.TabPage
        Me.txtTotalPromotion = New System.Windows.Forms.TextBox
        Me.lblTotalPromotion = New System.Windows.Forms.Label
        Me.txtTotalDiscount = New System.Windows.Forms.TextBox
        Me.lblTotalDiscount = New System.Windows.Forms.Label
        Me.txtTotalTax = New System.Windows.Forms.TextBox
        Me.lblTotalTax = New System.Windows.Forms.Label
        Me.txtSalesMargin = New System.Windows.Forms.TextBox
        Me.lblSalesMargin = New System.Windows.Forms.Label
        Me.txtClosingStockCost = New System.Windows.Forms.TextBox
        Me.lblClosingStockCost = New System.Windows.Forms.Label
        Me.txtClosingStockRetail = New System.Windows.Forms.TextBox
        Me.lblClosingStockRetail = New System.Windows.Forms.Label
        Me.txtOpeningStockCost = New System.Windows.Forms.TextBox
        Me.lblOpeningStockCost = New System.Windows.Forms.Label
        Me.txtOpeningStockRetail = New System.Windows.Forms.TextBox
        Me.lblOpeningStockRetail = New System.Windows.Forms.Label
        Me.txtShrinkageCost = New System.Windows.Forms.TextBox
        Me.lblShrinkageCost = New System.Windows.Forms.Label
        Me.txtShrinkageRetail = New System.Windows.Forms.TextBox
        Me.lblShrinkageRetail = New System.Windows.Forms.Label
        Me.txtRtvCost = New System.Windows.Forms.TextBox
        Me.lblRtvCost = New System.Windows.Forms.Label
        Me.txtRtvRetail = New System.Windows.Forms.TextBox
        Me.lblRtvRetail = New System.Windows.Forms.Label
        Me.txtPurchasesCost = New System.Windows.Forms.TextBox
        Me.lblTotalPurchaseCost = New System.Windows.Forms.Label
        Me.txtPurchasesRetail = New System.Windows.Forms.TextBox
        Me.lblPurchaseRetail = New System.Windows.Forms.Label
        Me.txtNetReturnsCost = New System.Windows.Forms.TextBox
        Me.lblNetReturnsCost = New System.Windows.Forms.Label
        Me.txtNetReturnsRetail = New System.Windows.Forms.TextBox
        Me.txtNetSalesCost = New System.Windows.Forms.TextBox
        Me.lblNetSalesCost = New System.Windows.Forms.Label
        Me.txtNetSalesRetail = New System.Windows.Forms.TextBox
        Me.lblNetReturnsRetail = New System.Windows.Forms.Label
        Me.lblNetSalesRetail = New System.Windows.Forms.Label
        Me.tpSales = New System.Windows.Forms.TabPage
        Me.fraSalesSummary = New System.Windows.Forms.GroupBox
        Me.txtTotalSales = New System.Windows.Forms.TextBox
        Me.lblTotalSales = New System.Windows.Forms.Label
        Me.txtCreditSales = New System.Windows.Forms.TextBox
        Me.lblCreditSales = New System.Windows.Forms.Label
        Me.txtCashSales = New System.Windows.Forms.TextBox
        Me.lblCashSales = New System.Windows.Forms.Label
        Me.grdSales = New System.Windows.Forms.DataGridView
        Me.colSalesSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesSkuDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesRetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesPromotion = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesDiscount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesMargin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesTax = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSalesReturnsRetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpInventory = New System.Windows.Forms.TabPage
        Me.grdInventory = New System.Windows.Forms.DataGridView
        Me.tpAccounts = New System.Windows.Forms.TabPage
        Me.grdAccounts = New System.Windows.Forms.DataGridView
        Me.colAcctCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAcctDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAcctType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAcctTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblWhId = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.grpActivityDate = New System.Windows.Forms.GroupBox
        Me.cmdDateLu = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.txtTranDate = New System.Windows.Forms.TextBox
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.cboAggrLevel = New System.Windows.Forms.ComboBox
        Me.lblAggregateLevel = New System.Windows.Forms.Label
        Me.colInvSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvOnOrderQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvOpeningQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvPurchaseQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvRtvQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvSalesQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvCustRetQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvShrinkageQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvClosingQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvOpeningCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvPurCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvRtvCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvSalesCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvReturnCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvShrinkCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInvClosingCost = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabSummary.SuspendLayout()
        Me.tpSummary.SuspendLayout()
        Me.tpSales.SuspendLayout()
        Me.fraSalesSummary.SuspendLayout()
        CType(Me.grdSales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpInventory.SuspendLayout()
        CType(Me.grdInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAccounts.SuspendLayout()
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpActivityDate.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSummary
        '
        Me.tabSummary.Controls.Add(Me.tpSummary)
        Me.tabSummary.Controls.Add(Me.tpSales)
        Me.tabSummary.Controls.Add(Me.tpInventory)
        Me.tabSummary.Controls.Add(Me.tpAccounts)
        Me.tabSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSummary.Location = New System.Drawing.Point(50, 114)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.SelectedIndex = 0
        Me.tabSummary.Size = New System.Drawing.Size(826, 461)
        Me.tabSummary.TabIndex = 1
        '
        'tpSummary
        '
        Me.tpSummary.Controls.Add(Me.txtTotalPromotion)
        Me.tpSummary.Controls.Add(Me.lblTotalPromotion)
        Me.tpSummary.Controls.Add(Me.txtTotalDiscount)
        Me.tpSummary.Controls.Add(Me.lblTotalDiscount)
        Me.tpSummary.Controls.Add(Me.txtTotalTax)
        Me.tpSummary.Controls.Add(Me.lblTotalTax)
        Me.tpSummary.Controls.Add(Me.txtSalesMargin)
        Me.tpSummary.Controls.Add(Me.lblSalesMargin)
        Me.tpSummary.Controls.Add(Me.txtClosingStockCost)
        Me.tpSummary.Controls.Add(Me.lblClosingStockCost)
        Me.tpSummary.Controls.Add(Me.txtClosingStockRetail)
        Me.tpSummary.Controls.Add(Me.lblClosingStockRetail)
        Me.tpSummary.Controls.Add(Me.txtOpeningStockCost)
        Me.tpSummary.Controls.Add(Me.lblOpeningStockCost)
        Me.tpSummary.Controls.Add(Me.txtOpeningStockRetail)
        Me.tpSummary.Controls.Add(Me.lblOpeningStockRetail)
        Me.tpSummary.Controls.Add(Me.txtShrinkageCost)
        Me.tpSummary.Controls.Add(Me.lblShrinkageCost)
        Me.tpSummary.Controls.Add(Me.txtShrinkageRetail)
        Me.tpSummary.Controls.Add(Me.lblShrinkageRetail)
        Me.tpSummary.Controls.Add(Me.txtRtvCost)
        Me.tpSummary.Controls.Add(Me.lblRtvCost)
        Me.tpSummary.Controls.Add(Me.txtRtvRetail)
        Me.tpSummary.Controls.Add(Me.lblRtvRetail)
        Me.tpSummary.Controls.Add(Me.txtPurchasesCost)
        Me.tpSummary.Controls.Add(Me.lblTotalPurchaseCost)
        Me.tpSummary.Controls.Add(Me.txtPurchasesRetail)
        Me.tpSummary.Controls.Add(Me.lblPurchaseRetail)
        Me.tpSummary.Controls.Add(Me.txtNetReturnsCost)
        Me.tpSummary.Controls.Add(Me.lblNetReturnsCost)
        Me.tpSummary.Controls.Add(Me.txtNetReturnsRetail)
        Me.tpSummary.Controls.Add(Me.txtNetSalesCost)
        Me.tpSummary.Controls.Add(Me.lblNetSalesCost)
        Me.tpSummary.Controls.Add(Me.txtNetSalesRetail)
        Me.tpSummary.Controls.Add(Me.lblNetReturnsRetail)
        Me.tpSummary.Controls.Add(Me.lblNetSalesRetail)
        Me.tpSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpSummary.Location = New System.Drawing.Point(4, 25)
        Me.tpSummary.Name = "tpSummary"
        Me.tpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSummary.Size = New System.Drawing.Size(818, 432)
        Me.tpSummary.TabIndex = 0
        Me.tpSummary.Text = "Summary"
        '
        'txtTotalPromotion
        '
        Me.txtTotalPromotion.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTotalPromotion.Location = New System.Drawing.Point(616, 105)
        Me.txtTotalPromotion.Name = "txtTotalPromotion"
        Me.txtTotalPromotion.ReadOnly = True
        Me.txtTotalPromotion.Size = New System.Drawing.Size(100, 22)
        Me.txtTotalPromotion.TabIndex = 39
        Me.txtTotalPromotion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalPromotion
        '
        Me.lblTotalPromotion.AutoSize = True
        Me.lblTotalPromotion.Location = New System.Drawing.Point(458, 108)
        Me.lblTotalPromotion.Name = "lblTotalPromotion"
        Me.lblTotalPromotion.Size = New System.Drawing.Size(103, 16)
        Me.lblTotalPromotion.TabIndex = 38
        Me.lblTotalPromotion.Text = "Total Promotion"
        '
        'txtTotalDiscount
        '
        Me.txtTotalDiscount.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTotalDiscount.Location = New System.Drawing.Point(223, 105)
        Me.txtTotalDiscount.Name = "txtTotalDiscount"
        Me.txtTotalDiscount.ReadOnly = True
        Me.txtTotalDiscount.Size = New System.Drawing.Size(100, 22)
        Me.txtTotalDiscount.TabIndex = 35
        Me.txtTotalDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalDiscount
        '
        Me.lblTotalDiscount.AutoSize = True
        Me.lblTotalDiscount.Location = New System.Drawing.Point(55, 108)
        Me.lblTotalDiscount.Name = "lblTotalDiscount"
        Me.lblTotalDiscount.Size = New System.Drawing.Size(94, 16)
        Me.lblTotalDiscount.TabIndex = 34
        Me.lblTotalDiscount.Text = "Total Discount"
        '
        'txtTotalTax
        '
        Me.txtTotalTax.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTotalTax.Location = New System.Drawing.Point(223, 148)
        Me.txtTotalTax.Name = "txtTotalTax"
        Me.txtTotalTax.ReadOnly = True
        Me.txtTotalTax.Size = New System.Drawing.Size(100, 22)
        Me.txtTotalTax.TabIndex = 33
        Me.txtTotalTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalTax
        '
        Me.lblTotalTax.AutoSize = True
        Me.lblTotalTax.Location = New System.Drawing.Point(55, 151)
        Me.lblTotalTax.Name = "lblTotalTax"
        Me.lblTotalTax.Size = New System.Drawing.Size(65, 16)
        Me.lblTotalTax.TabIndex = 32
        Me.lblTotalTax.Text = "Total Tax"
        '
        'txtSalesMargin
        '
        Me.txtSalesMargin.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtSalesMargin.Location = New System.Drawing.Point(616, 148)
        Me.txtSalesMargin.Name = "txtSalesMargin"
        Me.txtSalesMargin.ReadOnly = True
        Me.txtSalesMargin.Size = New System.Drawing.Size(100, 22)
        Me.txtSalesMargin.TabIndex = 31
        Me.txtSalesMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSalesMargin
        '
        Me.lblSalesMargin.AutoSize = True
        Me.lblSalesMargin.Location = New System.Drawing.Point(458, 151)
        Me.lblSalesMargin.Name = "lblSalesMargin"
        Me.lblSalesMargin.Size = New System.Drawing.Size(87, 16)
        Me.lblSalesMargin.TabIndex = 30
        Me.lblSalesMargin.Text = "Sales Margin"
        '
        'txtClosingStockCost
        '
        Me.txtClosingStockCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtClosingStockCost.Location = New System.Drawing.Point(616, 363)
        Me.txtClosingStockCost.Name = "txtClosingStockCost"
        Me.txtClosingStockCost.ReadOnly = True
        Me.txtClosingStockCost.Size = New System.Drawing.Size(100, 22)
        Me.txtClosingStockCost.TabIndex = 27
        Me.txtClosingStockCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblClosingStockCost
        '
        Me.lblClosingStockCost.AutoSize = True
        Me.lblClosingStockCost.Location = New System.Drawing.Point(458, 366)
        Me.lblClosingStockCost.Name = "lblClosingStockCost"
        Me.lblClosingStockCost.Size = New System.Drawing.Size(128, 16)
        Me.lblClosingStockCost.TabIndex = 26
        Me.lblClosingStockCost.Text = "Closing Stock (Cost)"
        '
        'txtClosingStockRetail
        '
        Me.txtClosingStockRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtClosingStockRetail.Location = New System.Drawing.Point(223, 363)
        Me.txtClosingStockRetail.Name = "txtClosingStockRetail"
        Me.txtClosingStockRetail.ReadOnly = True
        Me.txtClosingStockRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtClosingStockRetail.TabIndex = 25
        Me.txtClosingStockRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblClosingStockRetail
        '
        Me.lblClosingStockRetail.AutoSize = True
        Me.lblClosingStockRetail.Location = New System.Drawing.Point(55, 366)
        Me.lblClosingStockRetail.Name = "lblClosingStockRetail"
        Me.lblClosingStockRetail.Size = New System.Drawing.Size(136, 16)
        Me.lblClosingStockRetail.TabIndex = 24
        Me.lblClosingStockRetail.Text = "Closing Stock (Retail)"
        '
        'txtOpeningStockCost
        '
        Me.txtOpeningStockCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtOpeningStockCost.Location = New System.Drawing.Point(616, 320)
        Me.txtOpeningStockCost.Name = "txtOpeningStockCost"
        Me.txtOpeningStockCost.ReadOnly = True
        Me.txtOpeningStockCost.Size = New System.Drawing.Size(100, 22)
        Me.txtOpeningStockCost.TabIndex = 23
        Me.txtOpeningStockCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOpeningStockCost
        '
        Me.lblOpeningStockCost.AutoSize = True
        Me.lblOpeningStockCost.Location = New System.Drawing.Point(458, 323)
        Me.lblOpeningStockCost.Name = "lblOpeningStockCost"
        Me.lblOpeningStockCost.Size = New System.Drawing.Size(134, 16)
        Me.lblOpeningStockCost.TabIndex = 22
        Me.lblOpeningStockCost.Text = "Opening Stock (Cost)"
        '
        'txtOpeningStockRetail
        '
        Me.txtOpeningStockRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtOpeningStockRetail.Location = New System.Drawing.Point(223, 320)
        Me.txtOpeningStockRetail.Name = "txtOpeningStockRetail"
        Me.txtOpeningStockRetail.ReadOnly = True
        Me.txtOpeningStockRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtOpeningStockRetail.TabIndex = 21
        Me.txtOpeningStockRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOpeningStockRetail
        '
        Me.lblOpeningStockRetail.AutoSize = True
        Me.lblOpeningStockRetail.Location = New System.Drawing.Point(55, 323)
        Me.lblOpeningStockRetail.Name = "lblOpeningStockRetail"
        Me.lblOpeningStockRetail.Size = New System.Drawing.Size(142, 16)
        Me.lblOpeningStockRetail.TabIndex = 20
        Me.lblOpeningStockRetail.Text = "Opening Stock (Retail)"
        '
        'txtShrinkageCost
        '
        Me.txtShrinkageCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtShrinkageCost.Location = New System.Drawing.Point(616, 277)
        Me.txtShrinkageCost.Name = "txtShrinkageCost"
        Me.txtShrinkageCost.ReadOnly = True
        Me.txtShrinkageCost.Size = New System.Drawing.Size(100, 22)
        Me.txtShrinkageCost.TabIndex = 19
        Me.txtShrinkageCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblShrinkageCost
        '
        Me.lblShrinkageCost.AutoSize = True
        Me.lblShrinkageCost.Location = New System.Drawing.Point(458, 280)
        Me.lblShrinkageCost.Name = "lblShrinkageCost"
        Me.lblShrinkageCost.Size = New System.Drawing.Size(107, 16)
        Me.lblShrinkageCost.TabIndex = 18
        Me.lblShrinkageCost.Text = "Shrinkage (Cost)"
        '
        'txtShrinkageRetail
        '
        Me.txtShrinkageRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtShrinkageRetail.Location = New System.Drawing.Point(223, 277)
        Me.txtShrinkageRetail.Name = "txtShrinkageRetail"
        Me.txtShrinkageRetail.ReadOnly = True
        Me.txtShrinkageRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtShrinkageRetail.TabIndex = 17
        Me.txtShrinkageRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblShrinkageRetail
        '
        Me.lblShrinkageRetail.AutoSize = True
        Me.lblShrinkageRetail.Location = New System.Drawing.Point(55, 280)
        Me.lblShrinkageRetail.Name = "lblShrinkageRetail"
        Me.lblShrinkageRetail.Size = New System.Drawing.Size(115, 16)
        Me.lblShrinkageRetail.TabIndex = 16
        Me.lblShrinkageRetail.Text = "Shrinkage (Retail)"
        '
        'txtRtvCost
        '
        Me.txtRtvCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtRtvCost.Location = New System.Drawing.Point(616, 234)
        Me.txtRtvCost.Name = "txtRtvCost"
        Me.txtRtvCost.ReadOnly = True
        Me.txtRtvCost.Size = New System.Drawing.Size(100, 22)
        Me.txtRtvCost.TabIndex = 15
        Me.txtRtvCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRtvCost
        '
        Me.lblRtvCost.AutoSize = True
        Me.lblRtvCost.Location = New System.Drawing.Point(458, 237)
        Me.lblRtvCost.Name = "lblRtvCost"
        Me.lblRtvCost.Size = New System.Drawing.Size(146, 16)
        Me.lblRtvCost.TabIndex = 14
        Me.lblRtvCost.Text = "Return to Vendor (Cost)"
        '
        'txtRtvRetail
        '
        Me.txtRtvRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtRtvRetail.Location = New System.Drawing.Point(223, 234)
        Me.txtRtvRetail.Name = "txtRtvRetail"
        Me.txtRtvRetail.ReadOnly = True
        Me.txtRtvRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtRtvRetail.TabIndex = 13
        Me.txtRtvRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRtvRetail
        '
        Me.lblRtvRetail.AutoSize = True
        Me.lblRtvRetail.Location = New System.Drawing.Point(55, 237)
        Me.lblRtvRetail.Name = "lblRtvRetail"
        Me.lblRtvRetail.Size = New System.Drawing.Size(157, 16)
        Me.lblRtvRetail.TabIndex = 12
        Me.lblRtvRetail.Text = "Return to Vendor  (Retail)"
        '
        'txtPurchasesCost
        '
        Me.txtPurchasesCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtPurchasesCost.Location = New System.Drawing.Point(616, 191)
        Me.txtPurchasesCost.Name = "txtPurchasesCost"
        Me.txtPurchasesCost.ReadOnly = True
        Me.txtPurchasesCost.Size = New System.Drawing.Size(100, 22)
        Me.txtPurchasesCost.TabIndex = 11
        Me.txtPurchasesCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalPurchaseCost
        '
        Me.lblTotalPurchaseCost.AutoSize = True
        Me.lblTotalPurchaseCost.Location = New System.Drawing.Point(458, 194)
        Me.lblTotalPurchaseCost.Name = "lblTotalPurchaseCost"
        Me.lblTotalPurchaseCost.Size = New System.Drawing.Size(144, 16)
        Me.lblTotalPurchaseCost.TabIndex = 10
        Me.lblTotalPurchaseCost.Text = "Total Purchases (Cost)"
        '
        'txtPurchasesRetail
        '
        Me.txtPurchasesRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtPurchasesRetail.Location = New System.Drawing.Point(223, 191)
        Me.txtPurchasesRetail.Name = "txtPurchasesRetail"
        Me.txtPurchasesRetail.ReadOnly = True
        Me.txtPurchasesRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtPurchasesRetail.TabIndex = 9
        Me.txtPurchasesRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPurchaseRetail
        '
        Me.lblPurchaseRetail.AutoSize = True
        Me.lblPurchaseRetail.Location = New System.Drawing.Point(55, 194)
        Me.lblPurchaseRetail.Name = "lblPurchaseRetail"
        Me.lblPurchaseRetail.Size = New System.Drawing.Size(152, 16)
        Me.lblPurchaseRetail.TabIndex = 8
        Me.lblPurchaseRetail.Text = "Total Purchases (Retail)"
        '
        'txtNetReturnsCost
        '
        Me.txtNetReturnsCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtNetReturnsCost.Location = New System.Drawing.Point(616, 62)
        Me.txtNetReturnsCost.Name = "txtNetReturnsCost"
        Me.txtNetReturnsCost.ReadOnly = True
        Me.txtNetReturnsCost.Size = New System.Drawing.Size(100, 22)
        Me.txtNetReturnsCost.TabIndex = 7
        Me.txtNetReturnsCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNetReturnsCost
        '
        Me.lblNetReturnsCost.AutoSize = True
        Me.lblNetReturnsCost.Location = New System.Drawing.Point(458, 65)
        Me.lblNetReturnsCost.Name = "lblNetReturnsCost"
        Me.lblNetReturnsCost.Size = New System.Drawing.Size(116, 16)
        Me.lblNetReturnsCost.TabIndex = 6
        Me.lblNetReturnsCost.Text = "Net Returns (Cost)"
        '
        'txtNetReturnsRetail
        '
        Me.txtNetReturnsRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtNetReturnsRetail.Location = New System.Drawing.Point(223, 62)
        Me.txtNetReturnsRetail.Name = "txtNetReturnsRetail"
        Me.txtNetReturnsRetail.ReadOnly = True
        Me.txtNetReturnsRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtNetReturnsRetail.TabIndex = 5
        Me.txtNetReturnsRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNetSalesCost
        '
        Me.txtNetSalesCost.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtNetSalesCost.Location = New System.Drawing.Point(616, 19)
        Me.txtNetSalesCost.Name = "txtNetSalesCost"
        Me.txtNetSalesCost.ReadOnly = True
        Me.txtNetSalesCost.Size = New System.Drawing.Size(100, 22)
        Me.txtNetSalesCost.TabIndex = 3
        Me.txtNetSalesCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNetSalesCost
        '
        Me.lblNetSalesCost.AutoSize = True
        Me.lblNetSalesCost.Location = New System.Drawing.Point(458, 22)
        Me.lblNetSalesCost.Name = "lblNetSalesCost"
        Me.lblNetSalesCost.Size = New System.Drawing.Size(105, 16)
        Me.lblNetSalesCost.TabIndex = 2
        Me.lblNetSalesCost.Text = "Net Sales (Cost)"
        '
        'txtNetSalesRetail
        '
        Me.txtNetSalesRetail.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtNetSalesRetail.Location = New System.Drawing.Point(223, 19)
        Me.txtNetSalesRetail.Name = "txtNetSalesRetail"
        Me.txtNetSalesRetail.ReadOnly = True
        Me.txtNetSalesRetail.Size = New System.Drawing.Size(100, 22)
        Me.txtNetSalesRetail.TabIndex = 1
        Me.txtNetSalesRetail.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNetReturnsRetail
        '
        Me.lblNetReturnsRetail.AutoSize = True
        Me.lblNetReturnsRetail.Location = New System.Drawing.Point(55, 65)
        Me.lblNetReturnsRetail.Name = "lblNetReturnsRetail"
        Me.lblNetReturnsRetail.Size = New System.Drawing.Size(124, 16)
        Me.lblNetReturnsRetail.TabIndex = 4
        Me.lblNetReturnsRetail.Text = "Net Returns (Retail)"
        '
        'lblNetSalesRetail
        '
        Me.lblNetSalesRetail.AutoSize = True
        Me.lblNetSalesRetail.Location = New System.Drawing.Point(55, 22)
        Me.lblNetSalesRetail.Name = "lblNetSalesRetail"
        Me.lblNetSalesRetail.Size = New System.Drawing.Size(113, 16)
        Me.lblNetSalesRetail.TabIndex = 0
        Me.lblNetSalesRetail.Text = "Net Sales (Retail)"
        '
        'tpSales
        '
        Me.tpSales.Controls.Add(Me.fraSalesSummary)
        Me.tpSales.Controls.Add(Me.grdSales)
        Me.tpSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpSales.Location = New System.Drawing.Point(4, 25)
        Me.tpSales.Name = "tpSales"
        Me.tpSales.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSales.Size = New System.Drawing.Size(818, 432)
        Me.tpSales.TabIndex = 1
        Me.tpSales.Text = "Sales (POS)"
        '
        'fraSalesSummary
        '
        Me.fraSalesSummary.Controls.Add(Me.txtTotalSales)
        Me.fraSalesSummary.Controls.Add(Me.lblTotalSales)
        Me.fraSalesSummary.Controls.Add(Me.txtCreditSales)
        Me.fraSalesSummary.Controls.Add(Me.lblCreditSales)
        Me.fraSalesSummary.Controls.Add(Me.txtCashSales)
        Me.fraSalesSummary.Controls.Add(Me.lblCashSales)
        Me.fraSalesSummary.Location = New System.Drawing.Point(31, 358)
        Me.fraSalesSummary.Name = "fraSalesSummary"
        Me.fraSalesSummary.Size = New System.Drawing.Size(758, 54)
        Me.fraSalesSummary.TabIndex = 4
        Me.fraSalesSummary.TabStop = False
        Me.fraSalesSummary.Text = "Sales Summary"
        '
        'txtTotalSales
        '
        Me.txtTotalSales.Location = New System.Drawing.Point(613, 21)
        Me.txtTotalSales.Name = "txtTotalSales"
        Me.txtTotalSales.Size = New System.Drawing.Size(100, 22)
        Me.txtTotalSales.TabIndex = 11
        '
        'lblTotalSales
        '
        Me.lblTotalSales.AutoSize = True
        Me.lblTotalSales.Location = New System.Drawing.Point(520, 24)
        Me.lblTotalSales.Name = "lblTotalSales"
        Me.lblTotalSales.Size = New System.Drawing.Size(77, 16)
        Me.lblTotalSales.TabIndex = 10
        Me.lblTotalSales.Text = "Total Sales"
        '
        'txtCreditSales
        '
        Me.txtCreditSales.Location = New System.Drawing.Point(352, 21)
        Me.txtCreditSales.Name = "txtCreditSales"
        Me.txtCreditSales.Size = New System.Drawing.Size(100, 22)
        Me.txtCreditSales.TabIndex = 9
        '
        'lblCreditSales
        '
        Me.lblCreditSales.AutoSize = True
        Me.lblCreditSales.Location = New System.Drawing.Point(263, 24)
        Me.lblCreditSales.Name = "lblCreditSales"
        Me.lblCreditSales.Size = New System.Drawing.Size(81, 16)
        Me.lblCreditSales.TabIndex = 8
        Me.lblCreditSales.Text = "Credit Sales"
        '
        'txtCashSales
        '
        Me.txtCashSales.Location = New System.Drawing.Point(109, 21)
        Me.txtCashSales.Name = "txtCashSales"
        Me.txtCashSales.Size = New System.Drawing.Size(100, 22)
        Me.txtCashSales.TabIndex = 7
        '
        'lblCashSales
        '
        Me.lblCashSales.AutoSize = True
        Me.lblCashSales.Location = New System.Drawing.Point(26, 24)
        Me.lblCashSales.Name = "lblCashSales"
        Me.lblCashSales.Size = New System.Drawing.Size(77, 16)
        Me.lblCashSales.TabIndex = 6
        Me.lblCashSales.Text = "Cash Sales"
        '
        'grdSales
        '
        Me.grdSales.AllowUserToAddRows = False
        Me.grdSales.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSalesSku, Me.colSalesSkuDesc, Me.colSalesQty, Me.colSalesRetail, Me.colSalesPromotion, Me.colSalesDiscount, Me.colSalesCost, Me.colSalesMargin, Me.colSalesTax, Me.colSalesReturnsRetail})
        Me.grdSales.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSales.Location = New System.Drawing.Point(31, 40)
        Me.grdSales.Name = "grdSales"
        Me.grdSales.ReadOnly = True
        Me.grdSales.RowHeadersVisible = False
        Me.grdSales.Size = New System.Drawing.Size(760, 302)
        Me.grdSales.TabIndex = 2
        Me.grdSales.Text = "DataGridView1"
        '
        'colSalesSku
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSalesSku.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSalesSku.HeaderText = "Sku"
        Me.colSalesSku.Name = "colSalesSku"
        Me.colSalesSku.ReadOnly = True
        Me.colSalesSku.Width = 50
        '
        'colSalesSkuDesc
        '
        Me.colSalesSkuDesc.FillWeight = 200.0!
        Me.colSalesSkuDesc.HeaderText = "Description"
        Me.colSalesSkuDesc.Name = "colSalesSkuDesc"
        Me.colSalesSkuDesc.ReadOnly = True
        Me.colSalesSkuDesc.Width = 150
        '
        'colSalesQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0.00"
        Me.colSalesQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colSalesQty.HeaderText = "Qty"
        Me.colSalesQty.Name = "colSalesQty"
        Me.colSalesQty.ReadOnly = True
        Me.colSalesQty.Width = 50
        '
        'colSalesRetail
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "0.00"
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSalesRetail.DefaultCellStyle = DataGridViewCellStyle4
        Me.colSalesRetail.HeaderText = "Sales (Retail)"
        Me.colSalesRetail.Name = "colSalesRetail"
        Me.colSalesRetail.ReadOnly = True
        '
        'colSalesPromotion
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0.00"
        Me.colSalesPromotion.DefaultCellStyle = DataGridViewCellStyle5
        Me.colSalesPromotion.HeaderText = "Promotion"
        Me.colSalesPromotion.Name = "colSalesPromotion"
        Me.colSalesPromotion.ReadOnly = True
        '
        'colSalesDiscount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00"
        Me.colSalesDiscount.DefaultCellStyle = DataGridViewCellStyle6
        Me.colSalesDiscount.HeaderText = "Discount"
        Me.colSalesDiscount.Name = "colSalesDiscount"
        Me.colSalesDiscount.ReadOnly = True
        '
        'colSalesCost
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.00"
        DataGridViewCellStyle7.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSalesCost.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSalesCost.HeaderText = "Sales (Cost)"
        Me.colSalesCost.Name = "colSalesCost"
        Me.colSalesCost.ReadOnly = True
        '
        'colSalesMargin
        '
        Me.colSalesMargin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "0.00"
        DataGridViewCellStyle8.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSalesMargin.DefaultCellStyle = DataGridViewCellStyle8
        Me.colSalesMargin.HeaderText = "Margin"
        Me.colSalesMargin.Name = "colSalesMargin"
        Me.colSalesMargin.ReadOnly = True
        Me.colSalesMargin.Width = 60
        '
        'colSalesTax
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.00"
        Me.colSalesTax.DefaultCellStyle = DataGridViewCellStyle9
        Me.colSalesTax.HeaderText = "Tax"
        Me.colSalesTax.Name = "colSalesTax"
        Me.colSalesTax.ReadOnly = True
        '
        'colSalesReturnsRetail
        '
        Me.colSalesReturnsRetail.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "0.00"
        DataGridViewCellStyle10.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSalesReturnsRetail.DefaultCellStyle = DataGridViewCellStyle10
        Me.colSalesReturnsRetail.HeaderText = "Returns (Retail)"
        Me.colSalesReturnsRetail.Name = "colSalesReturnsRetail"
        Me.colSalesReturnsRetail.ReadOnly = True
        Me.colSalesReturnsRetail.Width = 125
        '
        'tpInventory
        '
        Me.tpInventory.Controls.Add(Me.grdInventory)
        Me.tpInventory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpInventory.Location = New System.Drawing.Point(4, 25)
        Me.tpInventory.Name = "tpInventory"
        Me.tpInventory.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInventory.Size = New System.Drawing.Size(818, 432)
        Me.tpInventory.TabIndex = 2
        Me.tpInventory.Text = "Inventory"
        '
        'grdInventory
        '
        Me.grdInventory.AllowUserToAddRows = False
        Me.grdInventory.AllowUserToDeleteRows = False
        Me.grdInventory.AllowUserToOrderColumns = True
        Me.grdInventory.AllowUserToResizeRows = False
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdInventory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdInventory.ColumnHeadersHeight = 40
        Me.grdInventory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colInvSku, Me.colInvDesc, Me.colInvOnOrderQty, Me.colInvOpeningQty, Me.colInvPurchaseQty, Me.colInvRtvQty, Me.colInvSalesQty, Me.colInvCustRetQty, Me.colInvShrinkageQty, Me.colInvClosingQty, Me.colInvOpeningCost, Me.colInvPurCost, Me.colInvRtvCost, Me.colInvSalesCost, Me.colInvReturnCost, Me.colInvShrinkCost, Me.colInvClosingCost})
        Me.grdInventory.Location = New System.Drawing.Point(30, 30)
        Me.grdInventory.Name = "grdInventory"
        Me.grdInventory.RowHeadersVisible = False
        Me.grdInventory.Size = New System.Drawing.Size(757, 361)
        Me.grdInventory.TabIndex = 4
        Me.grdInventory.Text = "DataGridView1"
        '
        'tpAccounts
        '
        Me.tpAccounts.Controls.Add(Me.grdAccounts)
        Me.tpAccounts.Location = New System.Drawing.Point(4, 25)
        Me.tpAccounts.Name = "tpAccounts"
        Me.tpAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAccounts.Size = New System.Drawing.Size(818, 432)
        Me.tpAccounts.TabIndex = 3
        Me.tpAccounts.Text = "Accounts"
        '
        'grdAccounts
        '
        Me.grdAccounts.AllowUserToAddRows = False
        Me.grdAccounts.AllowUserToDeleteRows = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcctCode, Me.colAcctDesc, Me.colAcctType, Me.colAcctTotal})
        Me.grdAccounts.Location = New System.Drawing.Point(39, 31)
        Me.grdAccounts.Name = "grdAccounts"
        Me.grdAccounts.ReadOnly = True
        Me.grdAccounts.RowHeadersVisible = False
        Me.grdAccounts.Size = New System.Drawing.Size(735, 359)
        Me.grdAccounts.TabIndex = 0
        Me.grdAccounts.Text = "DataGridView1"
        '
        'colAcctCode
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAcctCode.DefaultCellStyle = DataGridViewCellStyle13
        Me.colAcctCode.HeaderText = "Acct  Code"
        Me.colAcctCode.Name = "colAcctCode"
        Me.colAcctCode.ReadOnly = True
        '
        'colAcctDesc
        '
        Me.colAcctDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colAcctDesc.DefaultCellStyle = DataGridViewCellStyle14
        Me.colAcctDesc.HeaderText = "Description"
        Me.colAcctDesc.Name = "colAcctDesc"
        Me.colAcctDesc.ReadOnly = True
        '
        'colAcctType
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAcctType.DefaultCellStyle = DataGridViewCellStyle15
        Me.colAcctType.HeaderText = "Type"
        Me.colAcctType.Name = "colAcctType"
        Me.colAcctType.ReadOnly = True
        Me.colAcctType.Width = 150
        '
        'colAcctTotal
        '
        Me.colAcctTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "0.00"
        DataGridViewCellStyle16.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAcctTotal.DefaultCellStyle = DataGridViewCellStyle16
        Me.colAcctTotal.HeaderText = "Total"
        Me.colAcctTotal.Name = "colAcctTotal"
        Me.colAcctTotal.ReadOnly = True
        Me.colAcctTotal.Width = 150
        '
        'txtWhId
        '
        Me.txtWhId.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtWhId.Location = New System.Drawing.Point(411, 75)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.ReadOnly = True
        Me.txtWhId.Size = New System.Drawing.Size(100, 20)
        Me.txtWhId.TabIndex = 1
        Me.txtWhId.TabStop = False
        Me.txtWhId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWhId
        '
        Me.lblWhId.AutoSize = True
        Me.lblWhId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblWhId.Location = New System.Drawing.Point(327, 77)
        Me.lblWhId.Name = "lblWhId"
        Me.lblWhId.Size = New System.Drawing.Size(78, 16)
        Me.lblWhId.TabIndex = 0
        Me.lblWhId.Text = "Warehouse"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(352, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(198, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Daily Activity Report"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(746, 591)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(130, 42)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        '
        'grpActivityDate
        '
        Me.grpActivityDate.Controls.Add(Me.cmdDateLu)
        Me.grpActivityDate.Controls.Add(Me.cmdNext)
        Me.grpActivityDate.Controls.Add(Me.txtTranDate)
        Me.grpActivityDate.Controls.Add(Me.cmdPrevious)
        Me.grpActivityDate.Location = New System.Drawing.Point(50, 55)
        Me.grpActivityDate.Name = "grpActivityDate"
        Me.grpActivityDate.Size = New System.Drawing.Size(252, 53)
        Me.grpActivityDate.TabIndex = 0
        Me.grpActivityDate.TabStop = False
        Me.grpActivityDate.Text = "Activity Date"
        '
        'cmdDateLu
        '
        Me.cmdDateLu.Location = New System.Drawing.Point(202, 19)
        Me.cmdDateLu.Name = "cmdDateLu"
        Me.cmdDateLu.Size = New System.Drawing.Size(29, 23)
        Me.cmdDateLu.TabIndex = 3
        Me.cmdDateLu.Text = "..."
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(172, 19)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(23, 23)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = ">>"
        '
        'txtTranDate
        '
        Me.txtTranDate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTranDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTranDate.Location = New System.Drawing.Point(55, 19)
        Me.txtTranDate.Name = "txtTranDate"
        Me.txtTranDate.ReadOnly = True
        Me.txtTranDate.Size = New System.Drawing.Size(100, 22)
        Me.txtTranDate.TabIndex = 0
        Me.txtTranDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(15, 19)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(23, 23)
        Me.cmdPrevious.TabIndex = 1
        Me.cmdPrevious.Text = "<<"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 644)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(903, 22)
        Me.ssInfo.TabIndex = 16
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(116, 17)
        Me.tssInfo.Text = "Daily Activity Summary"
        '
        'cboAggrLevel
        '
        Me.cboAggrLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAggrLevel.FormattingEnabled = True
        Me.cboAggrLevel.Location = New System.Drawing.Point(670, 75)
        Me.cboAggrLevel.Name = "cboAggrLevel"
        Me.cboAggrLevel.Size = New System.Drawing.Size(100, 21)
        Me.cboAggrLevel.TabIndex = 17
        '
        'lblAggregateLevel
        '
        Me.lblAggregateLevel.AutoSize = True
        Me.lblAggregateLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblAggregateLevel.Location = New System.Drawing.Point(553, 77)
        Me.lblAggregateLevel.Name = "lblAggregateLevel"
        Me.lblAggregateLevel.Size = New System.Drawing.Size(108, 16)
        Me.lblAggregateLevel.TabIndex = 40
        Me.lblAggregateLevel.Text = "Aggregate Level"
        '
        'colInvSku
        '
        Me.colInvSku.HeaderText = "Sku"
        Me.colInvSku.Name = "colInvSku"
        Me.colInvSku.Width = 50
        '
        'colInvDesc
        '
        Me.colInvDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colInvDesc.HeaderText = "Description"
        Me.colInvDesc.MinimumWidth = 150
        Me.colInvDesc.Name = "colInvDesc"
        '
        'colInvOnOrderQty
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "0.00"
        Me.colInvOnOrderQty.DefaultCellStyle = DataGridViewCellStyle17
        Me.colInvOnOrderQty.HeaderText = "On-Order Qty"
        Me.colInvOnOrderQty.Name = "colInvOnOrderQty"
        Me.colInvOnOrderQty.Width = 70
        '
        'colInvOpeningQty
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "0.00"
        Me.colInvOpeningQty.DefaultCellStyle = DataGridViewCellStyle18
        Me.colInvOpeningQty.HeaderText = "Open Qty"
        Me.colInvOpeningQty.Name = "colInvOpeningQty"
        Me.colInvOpeningQty.Width = 60
        '
        'colInvPurchaseQty
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "0.00"
        Me.colInvPurchaseQty.DefaultCellStyle = DataGridViewCellStyle19
        Me.colInvPurchaseQty.HeaderText = "Pur. Qty"
        Me.colInvPurchaseQty.Name = "colInvPurchaseQty"
        Me.colInvPurchaseQty.Width = 60
        '
        'colInvRtvQty
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "0.00"
        Me.colInvRtvQty.DefaultCellStyle = DataGridViewCellStyle20
        Me.colInvRtvQty.HeaderText = "Rtv. Qty"
        Me.colInvRtvQty.Name = "colInvRtvQty"
        Me.colInvRtvQty.Width = 60
        '
        'colInvSalesQty
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "0.00"
        Me.colInvSalesQty.DefaultCellStyle = DataGridViewCellStyle21
        Me.colInvSalesQty.HeaderText = "Sales Qty"
        Me.colInvSalesQty.Name = "colInvSalesQty"
        Me.colInvSalesQty.Width = 60
        '
        'colInvCustRetQty
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "0.00"
        Me.colInvCustRetQty.DefaultCellStyle = DataGridViewCellStyle22
        Me.colInvCustRetQty.HeaderText = "Return Qty"
        Me.colInvCustRetQty.Name = "colInvCustRetQty"
        Me.colInvCustRetQty.Width = 60
        '
        'colInvShrinkageQty
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "0.00"
        Me.colInvShrinkageQty.DefaultCellStyle = DataGridViewCellStyle23
        Me.colInvShrinkageQty.HeaderText = "Shrink Qty"
        Me.colInvShrinkageQty.Name = "colInvShrinkageQty"
        Me.colInvShrinkageQty.Width = 60
        '
        'colInvClosingQty
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "0.00"
        Me.colInvClosingQty.DefaultCellStyle = DataGridViewCellStyle24
        Me.colInvClosingQty.HeaderText = "Close (Qty)"
        Me.colInvClosingQty.Name = "colInvClosingQty"
        Me.colInvClosingQty.Width = 60
        '
        'colInvOpeningCost
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "0.00"
        Me.colInvOpeningCost.DefaultCellStyle = DataGridViewCellStyle25
        Me.colInvOpeningCost.HeaderText = "Opening (Cost)"
        Me.colInvOpeningCost.Name = "colInvOpeningCost"
        Me.colInvOpeningCost.Width = 60
        '
        'colInvPurCost
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "0.00"
        Me.colInvPurCost.DefaultCellStyle = DataGridViewCellStyle26
        Me.colInvPurCost.HeaderText = "Pur. Cost"
        Me.colInvPurCost.Name = "colInvPurCost"
        Me.colInvPurCost.Width = 60
        '
        'colInvRtvCost
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "0.00"
        Me.colInvRtvCost.DefaultCellStyle = DataGridViewCellStyle27
        Me.colInvRtvCost.HeaderText = "Rtv. Cost"
        Me.colInvRtvCost.Name = "colInvRtvCost"
        Me.colInvRtvCost.Width = 60
        '
        'colInvSalesCost
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "0.00"
        Me.colInvSalesCost.DefaultCellStyle = DataGridViewCellStyle28
        Me.colInvSalesCost.HeaderText = "Sales Cost"
        Me.colInvSalesCost.Name = "colInvSalesCost"
        Me.colInvSalesCost.Width = 60
        '
        'colInvReturnCost
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "0.00"
        Me.colInvReturnCost.DefaultCellStyle = DataGridViewCellStyle29
        Me.colInvReturnCost.HeaderText = "Ret. Cost"
        Me.colInvReturnCost.Name = "colInvReturnCost"
        Me.colInvReturnCost.Width = 60
        '
        'colInvShrinkCost
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "0.00"
        Me.colInvShrinkCost.DefaultCellStyle = DataGridViewCellStyle30
        Me.colInvShrinkCost.HeaderText = "Shrink Cost"
        Me.colInvShrinkCost.Name = "colInvShrinkCost"
        Me.colInvShrinkCost.Width = 60
        '
        'colInvClosingCost
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "0.00"
        Me.colInvClosingCost.DefaultCellStyle = DataGridViewCellStyle31
        Me.colInvClosingCost.HeaderText = "Closing (Cost)"
        Me.colInvClosingCost.Name = "colInvClosingCost"
        Me.colInvClosingCost.Width = 80
        '
        'rptDailySummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 666)
        Me.Controls.Add(Me.lblAggregateLevel)
        Me.Controls.Add(Me.cboAggrLevel)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.grpActivityDate)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtWhId)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblWhId)
        Me.Controls.Add(Me.tabSummary)
        Me.Name = "rptDailySummary"
        Me.Text = "Daily Activity Report"
        Me.tabSummary.ResumeLayout(False)
        Me.tpSummary.ResumeLayout(False)
        Me.tpSummary.PerformLayout()
        Me.tpSales.ResumeLayout(False)
        Me.fraSalesSummary.ResumeLayout(False)
        Me.fraSalesSummary.PerformLayout()
        CType(Me.grdSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpInventory.ResumeLayout(False)
        CType(Me.grdInventory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAccounts.ResumeLayout(False)
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpActivityDate.ResumeLayout(False)
        Me.grpActivityDate.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabSummary As System.Windows.Forms.TabControl
    Friend WithEvents tpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tpSales As System.Windows.Forms.TabPage
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tpInventory As System.Windows.Forms.TabPage
    Friend WithEvents tpAccounts As System.Windows.Forms.TabPage
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents grpActivityDate As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents txtTranDate As System.Windows.Forms.TextBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents lblNetSalesRetail As System.Windows.Forms.Label
    Friend WithEvents lblNetReturnsRetail As System.Windows.Forms.Label
    Friend WithEvents txtNetSalesRetail As System.Windows.Forms.TextBox
    Friend WithEvents lblNetSalesCost As System.Windows.Forms.Label
    Friend WithEvents txtNetSalesCost As System.Windows.Forms.TextBox
    Friend WithEvents txtNetReturnsRetail As System.Windows.Forms.TextBox
    Friend WithEvents txtNetReturnsCost As System.Windows.Forms.TextBox
    Friend WithEvents lblNetReturnsCost As System.Windows.Forms.Label
    Friend WithEvents txtPurchasesRetail As System.Windows.Forms.TextBox
    Friend WithEvents lblPurchaseRetail As System.Windows.Forms.Label
    Friend WithEvents txtPurchasesCost As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalPurchaseCost As System.Windows.Forms.Label
    Friend WithEvents txtRtvRetail As System.Windows.Forms.TextBox
    Friend WithEvents lblRtvRetail As System.Windows.Forms.Label
    Friend WithEvents txtRtvCost As System.Windows.Forms.TextBox
    Friend WithEvents lblRtvCost As System.Windows.Forms.Label
    Friend WithEvents txtShrinkageRetail As System.Windows.Forms.TextBox
    Friend WithEvents lblShrinkageRetail As System.Windows.Forms.Label
    Friend WithEvents txtShrinkageCost As System.Windows.Forms.TextBox
    Friend WithEvents lblShrinkageCost As System.Windows.Forms.Label
    Friend WithEvents txtOpeningStockRetail As System.Windows.Forms.TextBox
    Friend WithEvents lblOpeningStockRetail As System.Windows.Forms.Label
    Friend WithEvents txtOpeningStockCost As System.Windows.Forms.TextBox
    Friend WithEvents lblOpeningStockCost As System.Windows.Forms.Label
    Friend WithEvents txtClosingStockRetail As System.Windows.Forms.TextBox
    Friend WithEvents lblClosingStockRetail As System.Windows.Forms.Label
    Friend WithEvents txtClosingStockCost As System.Windows.Forms.TextBox
    Friend WithEvents lblClosingStockCost As System.Windows.Forms.Label
    Friend WithEvents txtSalesMargin As System.Windows.Forms.TextBox
    Friend WithEvents lblSalesMargin As System.Windows.Forms.Label
    Friend WithEvents grdSales As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalTax As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTax As System.Windows.Forms.Label
    Friend WithEvents txtTotalDiscount As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalDiscount As System.Windows.Forms.Label
    Friend WithEvents lblWhId As System.Windows.Forms.Label
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents grdInventory As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalPromotion As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalPromotion As System.Windows.Forms.Label
    Friend WithEvents fraSalesSummary As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalSales As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalSales As System.Windows.Forms.Label
    Friend WithEvents txtCreditSales As System.Windows.Forms.TextBox
    Friend WithEvents lblCreditSales As System.Windows.Forms.Label
    Friend WithEvents txtCashSales As System.Windows.Forms.TextBox
    Friend WithEvents lblCashSales As System.Windows.Forms.Label
    Friend WithEvents cmdDateLu As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cboAggrLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblAggregateLevel As System.Windows.Forms.Label
    Friend WithEvents colSalesSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesSkuDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesRetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesPromotion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesMargin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSalesReturnsRetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvOnOrderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvOpeningQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvPurchaseQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvRtvQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvSalesQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvCustRetQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvShrinkageQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvClosingQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvOpeningCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvPurCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvRtvCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvSalesCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvReturnCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvShrinkCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInvClosingCost As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
