<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkuMaster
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
        Me.fraAction = New System.Windows.Forms.GroupBox
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.lblAction = New System.Windows.Forms.Label
        Me.lblSku = New System.Windows.Forms.Label
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.txtShortDesc = New System.Windows.Forms.TextBox
        Me.lblShortDesc = New System.Windows.Forms.Label
        Me.txtLongDesc = New System.Windows.Forms.TextBox
        Me.lblLongDesc = New System.Windows.Forms.Label
        Me.txtDeptNo = New System.Windows.Forms.TextBox
        Me.lblDept = New System.Windows.Forms.Label
        Me.txtDeptName = New System.Windows.Forms.TextBox
        Me.cmdDeptLu = New System.Windows.Forms.Button
        Me.cboQtyFormat = New System.Windows.Forms.ComboBox
        Me.lblQtyFormat = New System.Windows.Forms.Label
        Me.lblUOM = New System.Windows.Forms.Label
        Me.cboUOM = New System.Windows.Forms.ComboBox
        Me.fraPricing = New System.Windows.Forms.GroupBox
        Me.cboVatPercent = New System.Windows.Forms.ComboBox
        Me.chkSellPriceEditable = New System.Windows.Forms.CheckBox
        Me.chkVatIncluded = New System.Windows.Forms.CheckBox
        Me.txtHandlingCost = New System.Windows.Forms.TextBox
        Me.lblHandlingCost = New System.Windows.Forms.Label
        Me.txtStorageCost = New System.Windows.Forms.TextBox
        Me.lblStorageCost = New System.Windows.Forms.Label
        Me.lblVatPercent = New System.Windows.Forms.Label
        Me.txtSellingPrice = New System.Windows.Forms.TextBox
        Me.lblSellingPrice = New System.Windows.Forms.Label
        Me.txtRetailPrice = New System.Windows.Forms.TextBox
        Me.lblRetailPrice = New System.Windows.Forms.Label
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.lblCost = New System.Windows.Forms.Label
        Me.fraDiscount = New System.Windows.Forms.GroupBox
        Me.chkOtherDiscount = New System.Windows.Forms.CheckBox
        Me.chkDiscountPreferred = New System.Windows.Forms.CheckBox
        Me.chkDiscountRange = New System.Windows.Forms.CheckBox
        Me.chkDiscountEmpl = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdSkuLookup = New System.Windows.Forms.Button
        Me.fraOthers = New System.Windows.Forms.GroupBox
        Me.chkFoodItem = New System.Windows.Forms.CheckBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraBarcode = New System.Windows.Forms.GroupBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.txtParentSku = New System.Windows.Forms.TextBox
        Me.lblParentSku = New System.Windows.Forms.Label
        Me.lblBarcodeUnit = New System.Windows.Forms.Label
        Me.txtQtyPerUnit = New System.Windows.Forms.TextBox
        Me.lblQtyPerUnit = New System.Windows.Forms.Label
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.lblAlias = New System.Windows.Forms.Label
        Me.lblCreateBarcode = New System.Windows.Forms.LinkLabel
        Me.lblParentSkuOptional = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.fraAction.SuspendLayout()
        Me.fraPricing.SuspendLayout()
        Me.fraDiscount.SuspendLayout()
        Me.fraOthers.SuspendLayout()
        Me.fraBarcode.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 585)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(807, 22)
        Me.ssInfo.TabIndex = 24
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(67, 17)
        Me.tssInfo.Text = "SKU Master"
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(222, 47)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(365, 52)
        Me.fraAction.TabIndex = 1
        Me.fraAction.TabStop = False
        Me.fraAction.Text = "Action"
        '
        'cboAction
        '
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(117, 20)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(121, 21)
        Me.cboAction.TabIndex = 1
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(50, 24)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(37, 13)
        Me.lblAction.TabIndex = 0
        Me.lblAction.Text = "Action"
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(34, 131)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 2
        Me.lblSku.Text = "Sku"
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(79, 127)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 3
        '
        'txtShortDesc
        '
        Me.txtShortDesc.Location = New System.Drawing.Point(626, 124)
        Me.txtShortDesc.Name = "txtShortDesc"
        Me.txtShortDesc.Size = New System.Drawing.Size(121, 20)
        Me.txtShortDesc.TabIndex = 8
        '
        'lblShortDesc
        '
        Me.lblShortDesc.AutoSize = True
        Me.lblShortDesc.Location = New System.Drawing.Point(551, 128)
        Me.lblShortDesc.Name = "lblShortDesc"
        Me.lblShortDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblShortDesc.TabIndex = 7
        Me.lblShortDesc.Text = "Short Desc"
        '
        'txtLongDesc
        '
        Me.txtLongDesc.Location = New System.Drawing.Point(295, 128)
        Me.txtLongDesc.Name = "txtLongDesc"
        Me.txtLongDesc.Size = New System.Drawing.Size(213, 20)
        Me.txtLongDesc.TabIndex = 6
        '
        'lblLongDesc
        '
        Me.lblLongDesc.AutoSize = True
        Me.lblLongDesc.Location = New System.Drawing.Point(219, 132)
        Me.lblLongDesc.Name = "lblLongDesc"
        Me.lblLongDesc.Size = New System.Drawing.Size(59, 13)
        Me.lblLongDesc.TabIndex = 5
        Me.lblLongDesc.Text = "Long Desc"
        '
        'txtDeptNo
        '
        Me.txtDeptNo.Location = New System.Drawing.Point(79, 167)
        Me.txtDeptNo.Name = "txtDeptNo"
        Me.txtDeptNo.Size = New System.Drawing.Size(100, 20)
        Me.txtDeptNo.TabIndex = 10
        '
        'lblDept
        '
        Me.lblDept.AutoSize = True
        Me.lblDept.Location = New System.Drawing.Point(34, 171)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.Size = New System.Drawing.Size(30, 13)
        Me.lblDept.TabIndex = 9
        Me.lblDept.Text = "Dept"
        '
        'txtDeptName
        '
        Me.txtDeptName.Location = New System.Drawing.Point(222, 167)
        Me.txtDeptName.Name = "txtDeptName"
        Me.txtDeptName.ReadOnly = True
        Me.txtDeptName.Size = New System.Drawing.Size(120, 20)
        Me.txtDeptName.TabIndex = 12
        Me.txtDeptName.TabStop = False
        '
        'cmdDeptLu
        '
        Me.cmdDeptLu.Location = New System.Drawing.Point(186, 166)
        Me.cmdDeptLu.Name = "cmdDeptLu"
        Me.cmdDeptLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdDeptLu.TabIndex = 11
        Me.cmdDeptLu.Text = "..."
        Me.cmdDeptLu.UseVisualStyleBackColor = True
        '
        'cboQtyFormat
        '
        Me.cboQtyFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQtyFormat.FormattingEnabled = True
        Me.cboQtyFormat.Location = New System.Drawing.Point(430, 169)
        Me.cboQtyFormat.Name = "cboQtyFormat"
        Me.cboQtyFormat.Size = New System.Drawing.Size(96, 21)
        Me.cboQtyFormat.TabIndex = 14
        '
        'lblQtyFormat
        '
        Me.lblQtyFormat.AutoSize = True
        Me.lblQtyFormat.Location = New System.Drawing.Point(366, 172)
        Me.lblQtyFormat.Name = "lblQtyFormat"
        Me.lblQtyFormat.Size = New System.Drawing.Size(58, 13)
        Me.lblQtyFormat.TabIndex = 13
        Me.lblQtyFormat.Text = "Qty Format"
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(551, 171)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(26, 13)
        Me.lblUOM.TabIndex = 15
        Me.lblUOM.Text = "Unit"
        '
        'cboUOM
        '
        Me.cboUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUOM.FormattingEnabled = True
        Me.cboUOM.Location = New System.Drawing.Point(626, 168)
        Me.cboUOM.Name = "cboUOM"
        Me.cboUOM.Size = New System.Drawing.Size(121, 21)
        Me.cboUOM.TabIndex = 16
        '
        'fraPricing
        '
        Me.fraPricing.Controls.Add(Me.cboVatPercent)
        Me.fraPricing.Controls.Add(Me.chkSellPriceEditable)
        Me.fraPricing.Controls.Add(Me.chkVatIncluded)
        Me.fraPricing.Controls.Add(Me.txtHandlingCost)
        Me.fraPricing.Controls.Add(Me.lblHandlingCost)
        Me.fraPricing.Controls.Add(Me.txtStorageCost)
        Me.fraPricing.Controls.Add(Me.lblStorageCost)
        Me.fraPricing.Controls.Add(Me.lblVatPercent)
        Me.fraPricing.Controls.Add(Me.txtSellingPrice)
        Me.fraPricing.Controls.Add(Me.lblSellingPrice)
        Me.fraPricing.Controls.Add(Me.txtRetailPrice)
        Me.fraPricing.Controls.Add(Me.lblRetailPrice)
        Me.fraPricing.Controls.Add(Me.txtCost)
        Me.fraPricing.Controls.Add(Me.lblCost)
        Me.fraPricing.Location = New System.Drawing.Point(37, 211)
        Me.fraPricing.Name = "fraPricing"
        Me.fraPricing.Size = New System.Drawing.Size(710, 116)
        Me.fraPricing.TabIndex = 17
        Me.fraPricing.TabStop = False
        Me.fraPricing.Text = "Pricing"
        '
        'cboVatPercent
        '
        Me.cboVatPercent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVatPercent.FormattingEnabled = True
        Me.cboVatPercent.Location = New System.Drawing.Point(62, 55)
        Me.cboVatPercent.Name = "cboVatPercent"
        Me.cboVatPercent.Size = New System.Drawing.Size(100, 21)
        Me.cboVatPercent.TabIndex = 22
        '
        'chkSellPriceEditable
        '
        Me.chkSellPriceEditable.AutoSize = True
        Me.chkSellPriceEditable.Location = New System.Drawing.Point(429, 93)
        Me.chkSellPriceEditable.Name = "chkSellPriceEditable"
        Me.chkSellPriceEditable.Size = New System.Drawing.Size(171, 17)
        Me.chkSellPriceEditable.TabIndex = 13
        Me.chkSellPriceEditable.Text = "Selling Price is Editable in POS"
        Me.chkSellPriceEditable.UseVisualStyleBackColor = True
        '
        'chkVatIncluded
        '
        Me.chkVatIncluded.AutoSize = True
        Me.chkVatIncluded.Location = New System.Drawing.Point(61, 93)
        Me.chkVatIncluded.Name = "chkVatIncluded"
        Me.chkVatIncluded.Size = New System.Drawing.Size(162, 17)
        Me.chkVatIncluded.TabIndex = 12
        Me.chkVatIncluded.Text = "VAT included in Selling Price"
        Me.chkVatIncluded.UseVisualStyleBackColor = True
        '
        'txtHandlingCost
        '
        Me.txtHandlingCost.Location = New System.Drawing.Point(589, 59)
        Me.txtHandlingCost.Name = "txtHandlingCost"
        Me.txtHandlingCost.Size = New System.Drawing.Size(100, 20)
        Me.txtHandlingCost.TabIndex = 11
        Me.txtHandlingCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHandlingCost
        '
        Me.lblHandlingCost.AutoSize = True
        Me.lblHandlingCost.Location = New System.Drawing.Point(497, 63)
        Me.lblHandlingCost.Name = "lblHandlingCost"
        Me.lblHandlingCost.Size = New System.Drawing.Size(73, 13)
        Me.lblHandlingCost.TabIndex = 10
        Me.lblHandlingCost.Text = "Handling Cost"
        '
        'txtStorageCost
        '
        Me.txtStorageCost.Location = New System.Drawing.Point(310, 59)
        Me.txtStorageCost.Name = "txtStorageCost"
        Me.txtStorageCost.Size = New System.Drawing.Size(100, 20)
        Me.txtStorageCost.TabIndex = 9
        Me.txtStorageCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStorageCost
        '
        Me.lblStorageCost.AutoSize = True
        Me.lblStorageCost.Location = New System.Drawing.Point(238, 63)
        Me.lblStorageCost.Name = "lblStorageCost"
        Me.lblStorageCost.Size = New System.Drawing.Size(68, 13)
        Me.lblStorageCost.TabIndex = 8
        Me.lblStorageCost.Text = "Storage Cost"
        '
        'lblVatPercent
        '
        Me.lblVatPercent.AutoSize = True
        Me.lblVatPercent.Location = New System.Drawing.Point(13, 59)
        Me.lblVatPercent.Name = "lblVatPercent"
        Me.lblVatPercent.Size = New System.Drawing.Size(39, 13)
        Me.lblVatPercent.TabIndex = 6
        Me.lblVatPercent.Text = "VAT %"
        '
        'txtSellingPrice
        '
        Me.txtSellingPrice.Location = New System.Drawing.Point(589, 23)
        Me.txtSellingPrice.Name = "txtSellingPrice"
        Me.txtSellingPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtSellingPrice.TabIndex = 5
        Me.txtSellingPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSellingPrice
        '
        Me.lblSellingPrice.AutoSize = True
        Me.lblSellingPrice.Location = New System.Drawing.Point(497, 27)
        Me.lblSellingPrice.Name = "lblSellingPrice"
        Me.lblSellingPrice.Size = New System.Drawing.Size(65, 13)
        Me.lblSellingPrice.TabIndex = 4
        Me.lblSellingPrice.Text = "Selling Price"
        '
        'txtRetailPrice
        '
        Me.txtRetailPrice.Location = New System.Drawing.Point(310, 23)
        Me.txtRetailPrice.Name = "txtRetailPrice"
        Me.txtRetailPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtRetailPrice.TabIndex = 3
        Me.txtRetailPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRetailPrice
        '
        Me.lblRetailPrice.AutoSize = True
        Me.lblRetailPrice.Location = New System.Drawing.Point(238, 27)
        Me.lblRetailPrice.Name = "lblRetailPrice"
        Me.lblRetailPrice.Size = New System.Drawing.Size(61, 13)
        Me.lblRetailPrice.TabIndex = 2
        Me.lblRetailPrice.Text = "Retail Price"
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(62, 19)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(100, 20)
        Me.txtCost.TabIndex = 1
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Location = New System.Drawing.Point(13, 23)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(28, 13)
        Me.lblCost.TabIndex = 0
        Me.lblCost.Text = "Cost"
        '
        'fraDiscount
        '
        Me.fraDiscount.Controls.Add(Me.chkOtherDiscount)
        Me.fraDiscount.Controls.Add(Me.chkDiscountPreferred)
        Me.fraDiscount.Controls.Add(Me.chkDiscountRange)
        Me.fraDiscount.Controls.Add(Me.chkDiscountEmpl)
        Me.fraDiscount.Location = New System.Drawing.Point(37, 350)
        Me.fraDiscount.Name = "fraDiscount"
        Me.fraDiscount.Size = New System.Drawing.Size(299, 95)
        Me.fraDiscount.TabIndex = 18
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
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(627, 516)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 22
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(491, 514)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "&Save"
        '
        'cmdSkuLookup
        '
        Me.cmdSkuLookup.Location = New System.Drawing.Point(186, 126)
        Me.cmdSkuLookup.Name = "cmdSkuLookup"
        Me.cmdSkuLookup.Size = New System.Drawing.Size(25, 23)
        Me.cmdSkuLookup.TabIndex = 4
        Me.cmdSkuLookup.Text = "..."
        Me.cmdSkuLookup.UseVisualStyleBackColor = True
        '
        'fraOthers
        '
        Me.fraOthers.Controls.Add(Me.chkFoodItem)
        Me.fraOthers.Location = New System.Drawing.Point(37, 459)
        Me.fraOthers.Name = "fraOthers"
        Me.fraOthers.Size = New System.Drawing.Size(298, 70)
        Me.fraOthers.TabIndex = 19
        Me.fraOthers.TabStop = False
        Me.fraOthers.Text = "Miscellaneous Properties"
        '
        'chkFoodItem
        '
        Me.chkFoodItem.AutoSize = True
        Me.chkFoodItem.Location = New System.Drawing.Point(41, 31)
        Me.chkFoodItem.Name = "chkFoodItem"
        Me.chkFoodItem.Size = New System.Drawing.Size(202, 17)
        Me.chkFoodItem.TabIndex = 0
        Me.chkFoodItem.Text = "Food Item (Food Coupons applicable)"
        Me.chkFoodItem.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(343, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(122, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "SKU Master"
        '
        'fraBarcode
        '
        Me.fraBarcode.Controls.Add(Me.lblParentSkuOptional)
        Me.fraBarcode.Controls.Add(Me.lblNote)
        Me.fraBarcode.Controls.Add(Me.txtParentSku)
        Me.fraBarcode.Controls.Add(Me.lblParentSku)
        Me.fraBarcode.Controls.Add(Me.lblBarcodeUnit)
        Me.fraBarcode.Controls.Add(Me.txtQtyPerUnit)
        Me.fraBarcode.Controls.Add(Me.lblQtyPerUnit)
        Me.fraBarcode.Controls.Add(Me.txtBarcode)
        Me.fraBarcode.Controls.Add(Me.lblAlias)
        Me.fraBarcode.Location = New System.Drawing.Point(392, 350)
        Me.fraBarcode.Name = "fraBarcode"
        Me.fraBarcode.Size = New System.Drawing.Size(355, 145)
        Me.fraBarcode.TabIndex = 20
        Me.fraBarcode.TabStop = False
        Me.fraBarcode.Text = "Barcode (Optional)"
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Location = New System.Drawing.Point(17, 118)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(252, 13)
        Me.lblNote.TabIndex = 6
        Me.lblNote.Text = "Note: Unit for barcode items should be ""UN"" (i.e. 1)."
        '
        'txtParentSku
        '
        Me.txtParentSku.Location = New System.Drawing.Point(87, 56)
        Me.txtParentSku.Name = "txtParentSku"
        Me.txtParentSku.Size = New System.Drawing.Size(100, 20)
        Me.txtParentSku.TabIndex = 3
        Me.txtParentSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblParentSku
        '
        Me.lblParentSku.AutoSize = True
        Me.lblParentSku.Location = New System.Drawing.Point(17, 59)
        Me.lblParentSku.Name = "lblParentSku"
        Me.lblParentSku.Size = New System.Drawing.Size(60, 13)
        Me.lblParentSku.TabIndex = 2
        Me.lblParentSku.Text = "Parent Sku"
        '
        'lblBarcodeUnit
        '
        Me.lblBarcodeUnit.AutoSize = True
        Me.lblBarcodeUnit.Location = New System.Drawing.Point(87, 91)
        Me.lblBarcodeUnit.Name = "lblBarcodeUnit"
        Me.lblBarcodeUnit.Size = New System.Drawing.Size(0, 13)
        Me.lblBarcodeUnit.TabIndex = 5
        '
        'txtQtyPerUnit
        '
        Me.txtQtyPerUnit.Location = New System.Drawing.Point(87, 87)
        Me.txtQtyPerUnit.Name = "txtQtyPerUnit"
        Me.txtQtyPerUnit.Size = New System.Drawing.Size(100, 20)
        Me.txtQtyPerUnit.TabIndex = 7
        Me.txtQtyPerUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyPerUnit
        '
        Me.lblQtyPerUnit.AutoSize = True
        Me.lblQtyPerUnit.Location = New System.Drawing.Point(17, 90)
        Me.lblQtyPerUnit.Name = "lblQtyPerUnit"
        Me.lblQtyPerUnit.Size = New System.Drawing.Size(64, 13)
        Me.lblQtyPerUnit.TabIndex = 4
        Me.lblQtyPerUnit.Text = "Qty Per Unit"
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(87, 25)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(251, 20)
        Me.txtBarcode.TabIndex = 1
        '
        'lblAlias
        '
        Me.lblAlias.AutoSize = True
        Me.lblAlias.Location = New System.Drawing.Point(17, 28)
        Me.lblAlias.Name = "lblAlias"
        Me.lblAlias.Size = New System.Drawing.Size(47, 13)
        Me.lblAlias.TabIndex = 0
        Me.lblAlias.Text = "Barcode"
        '
        'lblCreateBarcode
        '
        Me.lblCreateBarcode.AutoSize = True
        Me.lblCreateBarcode.Location = New System.Drawing.Point(34, 543)
        Me.lblCreateBarcode.Name = "lblCreateBarcode"
        Me.lblCreateBarcode.Size = New System.Drawing.Size(236, 13)
        Me.lblCreateBarcode.TabIndex = 23
        Me.lblCreateBarcode.TabStop = True
        Me.lblCreateBarcode.Text = "Create New Barcode Item (opens in a new form)."
        '
        'lblParentSkuOptional
        '
        Me.lblParentSkuOptional.AutoSize = True
        Me.lblParentSkuOptional.Location = New System.Drawing.Point(193, 59)
        Me.lblParentSkuOptional.Name = "lblParentSkuOptional"
        Me.lblParentSkuOptional.Size = New System.Drawing.Size(52, 13)
        Me.lblParentSkuOptional.TabIndex = 8
        Me.lblParentSkuOptional.Text = "(Optional)"
        '
        'frmSkuMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(807, 607)
        Me.Controls.Add(Me.lblCreateBarcode)
        Me.Controls.Add(Me.fraBarcode)
        Me.Controls.Add(Me.fraOthers)
        Me.Controls.Add(Me.cmdSkuLookup)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraDiscount)
        Me.Controls.Add(Me.fraPricing)
        Me.Controls.Add(Me.cboUOM)
        Me.Controls.Add(Me.lblUOM)
        Me.Controls.Add(Me.cboQtyFormat)
        Me.Controls.Add(Me.lblQtyFormat)
        Me.Controls.Add(Me.cmdDeptLu)
        Me.Controls.Add(Me.txtDeptName)
        Me.Controls.Add(Me.txtDeptNo)
        Me.Controls.Add(Me.lblDept)
        Me.Controls.Add(Me.txtLongDesc)
        Me.Controls.Add(Me.lblLongDesc)
        Me.Controls.Add(Me.txtShortDesc)
        Me.Controls.Add(Me.lblShortDesc)
        Me.Controls.Add(Me.txtSku)
        Me.Controls.Add(Me.lblSku)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSkuMaster"
        Me.Text = "Sku Master"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.fraPricing.ResumeLayout(False)
        Me.fraPricing.PerformLayout()
        Me.fraDiscount.ResumeLayout(False)
        Me.fraDiscount.PerformLayout()
        Me.fraOthers.ResumeLayout(False)
        Me.fraOthers.PerformLayout()
        Me.fraBarcode.ResumeLayout(False)
        Me.fraBarcode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents txtShortDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblShortDesc As System.Windows.Forms.Label
    Friend WithEvents txtLongDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblLongDesc As System.Windows.Forms.Label
    Friend WithEvents txtDeptNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDept As System.Windows.Forms.Label
    Friend WithEvents txtDeptName As System.Windows.Forms.TextBox
    Friend WithEvents cmdDeptLu As System.Windows.Forms.Button
    Friend WithEvents cboQtyFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblQtyFormat As System.Windows.Forms.Label
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents cboUOM As System.Windows.Forms.ComboBox
    Friend WithEvents fraPricing As System.Windows.Forms.GroupBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtRetailPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblRetailPrice As System.Windows.Forms.Label
    Friend WithEvents txtSellingPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblSellingPrice As System.Windows.Forms.Label
    Friend WithEvents txtHandlingCost As System.Windows.Forms.TextBox
    Friend WithEvents lblHandlingCost As System.Windows.Forms.Label
    Friend WithEvents txtStorageCost As System.Windows.Forms.TextBox
    Friend WithEvents lblStorageCost As System.Windows.Forms.Label
    Friend WithEvents lblVatPercent As System.Windows.Forms.Label
    Friend WithEvents fraDiscount As System.Windows.Forms.GroupBox
    Friend WithEvents chkDiscountEmpl As System.Windows.Forms.CheckBox
    Friend WithEvents chkOtherDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountRange As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdSkuLookup As System.Windows.Forms.Button
    Friend WithEvents fraOthers As System.Windows.Forms.GroupBox
    Friend WithEvents chkFoodItem As System.Windows.Forms.CheckBox
    Friend WithEvents chkVatIncluded As System.Windows.Forms.CheckBox
    Friend WithEvents chkSellPriceEditable As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboVatPercent As System.Windows.Forms.ComboBox
    Friend WithEvents fraBarcode As System.Windows.Forms.GroupBox
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblAlias As System.Windows.Forms.Label
    Friend WithEvents lblBarcodeUnit As System.Windows.Forms.Label
    Friend WithEvents txtQtyPerUnit As System.Windows.Forms.TextBox
    Friend WithEvents lblQtyPerUnit As System.Windows.Forms.Label
    Friend WithEvents txtParentSku As System.Windows.Forms.TextBox
    Friend WithEvents lblParentSku As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblCreateBarcode As System.Windows.Forms.LinkLabel
    Friend WithEvents lblParentSkuOptional As System.Windows.Forms.Label
End Class
