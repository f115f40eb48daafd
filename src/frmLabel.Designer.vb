<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fraLabelSample = New System.Windows.Forms.GroupBox()
        Me.txtSampleItemName = New System.Windows.Forms.TextBox()
        Me.txtSamplePrice = New System.Windows.Forms.TextBox()
        Me.txtSampleItemNo = New System.Windows.Forms.TextBox()
        Me.txtSampleBarcode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBarcodeHeight = New System.Windows.Forms.TextBox()
        Me.txtTextHeight = New System.Windows.Forms.TextBox()
        Me.lblTextHeight = New System.Windows.Forms.Label()
        Me.txtTextWidth = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.fraItemName = New System.Windows.Forms.GroupBox()
        Me.rdoLongDesc = New System.Windows.Forms.RadioButton()
        Me.rdoShortDesc = New System.Windows.Forms.RadioButton()
        Me.fraAlignmentBarcode = New System.Windows.Forms.GroupBox()
        Me.cboAlignmentName = New System.Windows.Forms.ComboBox()
        Me.lblAlignmentName = New System.Windows.Forms.Label()
        Me.cboAlignmentPrice = New System.Windows.Forms.ComboBox()
        Me.lblAlignmentPrice = New System.Windows.Forms.Label()
        Me.cboAlignmentItem = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboAlignmentBarcode = New System.Windows.Forms.ComboBox()
        Me.lblAlignmentBarcode = New System.Windows.Forms.Label()
        Me.txtCurrencyPrefix = New System.Windows.Forms.TextBox()
        Me.lblCurrencyPrefix = New System.Windows.Forms.Label()
        Me.cboBarcodesInRow = New System.Windows.Forms.ComboBox()
        Me.lblBarcodesInRow = New System.Windows.Forms.Label()
        Me.txtGapSideBySide = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGapVertical = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraPageMargins = New System.Windows.Forms.GroupBox()
        Me.txtMarginRight = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtMarginLeft = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtMarginBottom = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMarginTop = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tcBarcodePrint = New System.Windows.Forms.TabControl()
        Me.tpDesign = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.tpPrint = New System.Windows.Forms.TabPage()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.fraItemAdd = New System.Windows.Forms.GroupBox()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLabelQty = New System.Windows.Forms.TextBox()
        Me.lblOrdQty = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.cmdSkuLu = New System.Windows.Forms.Button()
        Me.txtSku = New System.Windows.Forms.TextBox()
        Me.lblSku = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grdItems = New System.Windows.Forms.DataGridView()
        Me.colItemNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.fraLabelSample.SuspendLayout()
        Me.fraItemName.SuspendLayout()
        Me.fraAlignmentBarcode.SuspendLayout()
        Me.fraPageMargins.SuspendLayout()
        Me.tcBarcodePrint.SuspendLayout()
        Me.tpDesign.SuspendLayout()
        Me.tpPrint.SuspendLayout()
        Me.fraItemAdd.SuspendLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraLabelSample
        '
        Me.fraLabelSample.Controls.Add(Me.txtSampleItemName)
        Me.fraLabelSample.Controls.Add(Me.txtSamplePrice)
        Me.fraLabelSample.Controls.Add(Me.txtSampleItemNo)
        Me.fraLabelSample.Controls.Add(Me.txtSampleBarcode)
        Me.fraLabelSample.Location = New System.Drawing.Point(295, 41)
        Me.fraLabelSample.Name = "fraLabelSample"
        Me.fraLabelSample.Size = New System.Drawing.Size(211, 99)
        Me.fraLabelSample.TabIndex = 10
        Me.fraLabelSample.TabStop = False
        '
        'txtSampleItemName
        '
        Me.txtSampleItemName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleItemName.Location = New System.Drawing.Point(4, 72)
        Me.txtSampleItemName.Multiline = True
        Me.txtSampleItemName.Name = "txtSampleItemName"
        Me.txtSampleItemName.ReadOnly = True
        Me.txtSampleItemName.Size = New System.Drawing.Size(199, 20)
        Me.txtSampleItemName.TabIndex = 5
        Me.txtSampleItemName.TabStop = False
        Me.txtSampleItemName.Text = "White shirt -40"
        '
        'txtSamplePrice
        '
        Me.txtSamplePrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtSamplePrice.Location = New System.Drawing.Point(103, 55)
        Me.txtSamplePrice.Multiline = True
        Me.txtSamplePrice.Name = "txtSamplePrice"
        Me.txtSamplePrice.ReadOnly = True
        Me.txtSamplePrice.Size = New System.Drawing.Size(100, 20)
        Me.txtSamplePrice.TabIndex = 3
        Me.txtSamplePrice.TabStop = False
        Me.txtSamplePrice.Text = "12.50"
        Me.txtSamplePrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSampleItemNo
        '
        Me.txtSampleItemNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleItemNo.Location = New System.Drawing.Point(4, 55)
        Me.txtSampleItemNo.Multiline = True
        Me.txtSampleItemNo.Name = "txtSampleItemNo"
        Me.txtSampleItemNo.ReadOnly = True
        Me.txtSampleItemNo.Size = New System.Drawing.Size(100, 20)
        Me.txtSampleItemNo.TabIndex = 2
        Me.txtSampleItemNo.TabStop = False
        Me.txtSampleItemNo.Text = "BC23453"
        '
        'txtSampleBarcode
        '
        Me.txtSampleBarcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtSampleBarcode.Font = New System.Drawing.Font("Free 3 of 9 Extended", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleBarcode.Location = New System.Drawing.Point(5, 10)
        Me.txtSampleBarcode.Multiline = True
        Me.txtSampleBarcode.Name = "txtSampleBarcode"
        Me.txtSampleBarcode.ReadOnly = True
        Me.txtSampleBarcode.Size = New System.Drawing.Size(200, 40)
        Me.txtSampleBarcode.TabIndex = 0
        Me.txtSampleBarcode.TabStop = False
        Me.txtSampleBarcode.Text = "*Barcode*"
        Me.txtSampleBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(377, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Sample"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Barcode Height"
        '
        'txtBarcodeHeight
        '
        Me.txtBarcodeHeight.Location = New System.Drawing.Point(157, 41)
        Me.txtBarcodeHeight.Name = "txtBarcodeHeight"
        Me.txtBarcodeHeight.Size = New System.Drawing.Size(100, 22)
        Me.txtBarcodeHeight.TabIndex = 2
        Me.txtBarcodeHeight.Text = "1.22"
        Me.txtBarcodeHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTextHeight
        '
        Me.txtTextHeight.Location = New System.Drawing.Point(157, 71)
        Me.txtTextHeight.Name = "txtTextHeight"
        Me.txtTextHeight.Size = New System.Drawing.Size(100, 22)
        Me.txtTextHeight.TabIndex = 4
        Me.txtTextHeight.Text = "0.61"
        Me.txtTextHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTextHeight
        '
        Me.lblTextHeight.AutoSize = True
        Me.lblTextHeight.Location = New System.Drawing.Point(53, 74)
        Me.lblTextHeight.Name = "lblTextHeight"
        Me.lblTextHeight.Size = New System.Drawing.Size(76, 16)
        Me.lblTextHeight.TabIndex = 3
        Me.lblTextHeight.Text = "Text Height"
        '
        'txtTextWidth
        '
        Me.txtTextWidth.Location = New System.Drawing.Point(157, 99)
        Me.txtTextWidth.Name = "txtTextWidth"
        Me.txtTextWidth.Size = New System.Drawing.Size(100, 22)
        Me.txtTextWidth.TabIndex = 6
        Me.txtTextWidth.Text = "4.00"
        Me.txtTextWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(53, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Text Width"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(254, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(224, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Barcode Design and Print"
        '
        'fraItemName
        '
        Me.fraItemName.Controls.Add(Me.rdoLongDesc)
        Me.fraItemName.Controls.Add(Me.rdoShortDesc)
        Me.fraItemName.Location = New System.Drawing.Point(56, 132)
        Me.fraItemName.Name = "fraItemName"
        Me.fraItemName.Size = New System.Drawing.Size(201, 86)
        Me.fraItemName.TabIndex = 7
        Me.fraItemName.TabStop = False
        Me.fraItemName.Text = "Item Name"
        '
        'rdoLongDesc
        '
        Me.rdoLongDesc.AutoSize = True
        Me.rdoLongDesc.Location = New System.Drawing.Point(18, 55)
        Me.rdoLongDesc.Name = "rdoLongDesc"
        Me.rdoLongDesc.Size = New System.Drawing.Size(155, 20)
        Me.rdoLongDesc.TabIndex = 1
        Me.rdoLongDesc.Text = "Use Long Description"
        Me.rdoLongDesc.UseVisualStyleBackColor = True
        '
        'rdoShortDesc
        '
        Me.rdoShortDesc.AutoSize = True
        Me.rdoShortDesc.Checked = True
        Me.rdoShortDesc.Location = New System.Drawing.Point(18, 28)
        Me.rdoShortDesc.Name = "rdoShortDesc"
        Me.rdoShortDesc.Size = New System.Drawing.Size(156, 20)
        Me.rdoShortDesc.TabIndex = 0
        Me.rdoShortDesc.TabStop = True
        Me.rdoShortDesc.Text = "Use Short Description"
        Me.rdoShortDesc.UseVisualStyleBackColor = True
        '
        'fraAlignmentBarcode
        '
        Me.fraAlignmentBarcode.Controls.Add(Me.cboAlignmentName)
        Me.fraAlignmentBarcode.Controls.Add(Me.lblAlignmentName)
        Me.fraAlignmentBarcode.Controls.Add(Me.cboAlignmentPrice)
        Me.fraAlignmentBarcode.Controls.Add(Me.lblAlignmentPrice)
        Me.fraAlignmentBarcode.Controls.Add(Me.cboAlignmentItem)
        Me.fraAlignmentBarcode.Controls.Add(Me.Label1)
        Me.fraAlignmentBarcode.Controls.Add(Me.cboAlignmentBarcode)
        Me.fraAlignmentBarcode.Controls.Add(Me.lblAlignmentBarcode)
        Me.fraAlignmentBarcode.Location = New System.Drawing.Point(56, 230)
        Me.fraAlignmentBarcode.Name = "fraAlignmentBarcode"
        Me.fraAlignmentBarcode.Size = New System.Drawing.Size(201, 150)
        Me.fraAlignmentBarcode.TabIndex = 8
        Me.fraAlignmentBarcode.TabStop = False
        Me.fraAlignmentBarcode.Text = "Alignments"
        '
        'cboAlignmentName
        '
        Me.cboAlignmentName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignmentName.FormattingEnabled = True
        Me.cboAlignmentName.Items.AddRange(New Object() {"Left", "Middle", "Right"})
        Me.cboAlignmentName.Location = New System.Drawing.Point(85, 108)
        Me.cboAlignmentName.Name = "cboAlignmentName"
        Me.cboAlignmentName.Size = New System.Drawing.Size(99, 24)
        Me.cboAlignmentName.TabIndex = 7
        '
        'lblAlignmentName
        '
        Me.lblAlignmentName.AutoSize = True
        Me.lblAlignmentName.Location = New System.Drawing.Point(15, 111)
        Me.lblAlignmentName.Name = "lblAlignmentName"
        Me.lblAlignmentName.Size = New System.Drawing.Size(39, 16)
        Me.lblAlignmentName.TabIndex = 6
        Me.lblAlignmentName.Text = "Price"
        '
        'cboAlignmentPrice
        '
        Me.cboAlignmentPrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignmentPrice.FormattingEnabled = True
        Me.cboAlignmentPrice.Items.AddRange(New Object() {"Left", "Middle", "Right"})
        Me.cboAlignmentPrice.Location = New System.Drawing.Point(85, 81)
        Me.cboAlignmentPrice.Name = "cboAlignmentPrice"
        Me.cboAlignmentPrice.Size = New System.Drawing.Size(99, 24)
        Me.cboAlignmentPrice.TabIndex = 5
        '
        'lblAlignmentPrice
        '
        Me.lblAlignmentPrice.AutoSize = True
        Me.lblAlignmentPrice.Location = New System.Drawing.Point(15, 84)
        Me.lblAlignmentPrice.Name = "lblAlignmentPrice"
        Me.lblAlignmentPrice.Size = New System.Drawing.Size(39, 16)
        Me.lblAlignmentPrice.TabIndex = 4
        Me.lblAlignmentPrice.Text = "Price"
        '
        'cboAlignmentItem
        '
        Me.cboAlignmentItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignmentItem.FormattingEnabled = True
        Me.cboAlignmentItem.Items.AddRange(New Object() {"Left", "Middle", "Right"})
        Me.cboAlignmentItem.Location = New System.Drawing.Point(85, 52)
        Me.cboAlignmentItem.Name = "cboAlignmentItem"
        Me.cboAlignmentItem.Size = New System.Drawing.Size(99, 24)
        Me.cboAlignmentItem.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Item"
        '
        'cboAlignmentBarcode
        '
        Me.cboAlignmentBarcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignmentBarcode.FormattingEnabled = True
        Me.cboAlignmentBarcode.Items.AddRange(New Object() {"Left", "Middle", "Right"})
        Me.cboAlignmentBarcode.Location = New System.Drawing.Point(85, 23)
        Me.cboAlignmentBarcode.Name = "cboAlignmentBarcode"
        Me.cboAlignmentBarcode.Size = New System.Drawing.Size(99, 24)
        Me.cboAlignmentBarcode.TabIndex = 1
        '
        'lblAlignmentBarcode
        '
        Me.lblAlignmentBarcode.AutoSize = True
        Me.lblAlignmentBarcode.Location = New System.Drawing.Point(15, 26)
        Me.lblAlignmentBarcode.Name = "lblAlignmentBarcode"
        Me.lblAlignmentBarcode.Size = New System.Drawing.Size(60, 16)
        Me.lblAlignmentBarcode.TabIndex = 0
        Me.lblAlignmentBarcode.Text = "Barcode"
        '
        'txtCurrencyPrefix
        '
        Me.txtCurrencyPrefix.Location = New System.Drawing.Point(157, 396)
        Me.txtCurrencyPrefix.Name = "txtCurrencyPrefix"
        Me.txtCurrencyPrefix.Size = New System.Drawing.Size(100, 22)
        Me.txtCurrencyPrefix.TabIndex = 12
        Me.txtCurrencyPrefix.Text = "Rs: "
        '
        'lblCurrencyPrefix
        '
        Me.lblCurrencyPrefix.AutoSize = True
        Me.lblCurrencyPrefix.Location = New System.Drawing.Point(53, 399)
        Me.lblCurrencyPrefix.Name = "lblCurrencyPrefix"
        Me.lblCurrencyPrefix.Size = New System.Drawing.Size(97, 16)
        Me.lblCurrencyPrefix.TabIndex = 11
        Me.lblCurrencyPrefix.Text = "Currency Prefix"
        '
        'cboBarcodesInRow
        '
        Me.cboBarcodesInRow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcodesInRow.FormattingEnabled = True
        Me.cboBarcodesInRow.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cboBarcodesInRow.Location = New System.Drawing.Point(427, 177)
        Me.cboBarcodesInRow.Name = "cboBarcodesInRow"
        Me.cboBarcodesInRow.Size = New System.Drawing.Size(99, 24)
        Me.cboBarcodesInRow.TabIndex = 14
        '
        'lblBarcodesInRow
        '
        Me.lblBarcodesInRow.AutoSize = True
        Me.lblBarcodesInRow.Location = New System.Drawing.Point(300, 180)
        Me.lblBarcodesInRow.Name = "lblBarcodesInRow"
        Me.lblBarcodesInRow.Size = New System.Drawing.Size(110, 16)
        Me.lblBarcodesInRow.TabIndex = 13
        Me.lblBarcodesInRow.Text = "Barcodes In Row"
        '
        'txtGapSideBySide
        '
        Me.txtGapSideBySide.Location = New System.Drawing.Point(427, 212)
        Me.txtGapSideBySide.Name = "txtGapSideBySide"
        Me.txtGapSideBySide.Size = New System.Drawing.Size(100, 22)
        Me.txtGapSideBySide.TabIndex = 16
        Me.txtGapSideBySide.Text = "100"
        Me.txtGapSideBySide.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(301, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Gap - Side by Side"
        '
        'txtGapVertical
        '
        Me.txtGapVertical.Location = New System.Drawing.Point(428, 244)
        Me.txtGapVertical.Name = "txtGapVertical"
        Me.txtGapVertical.Size = New System.Drawing.Size(100, 22)
        Me.txtGapVertical.TabIndex = 18
        Me.txtGapVertical.Text = "100"
        Me.txtGapVertical.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(302, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 16)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Gap - Vertical"
        '
        'fraPageMargins
        '
        Me.fraPageMargins.Controls.Add(Me.txtMarginRight)
        Me.fraPageMargins.Controls.Add(Me.Label10)
        Me.fraPageMargins.Controls.Add(Me.txtMarginLeft)
        Me.fraPageMargins.Controls.Add(Me.Label9)
        Me.fraPageMargins.Controls.Add(Me.txtMarginBottom)
        Me.fraPageMargins.Controls.Add(Me.Label8)
        Me.fraPageMargins.Controls.Add(Me.txtMarginTop)
        Me.fraPageMargins.Controls.Add(Me.Label7)
        Me.fraPageMargins.Location = New System.Drawing.Point(295, 275)
        Me.fraPageMargins.Name = "fraPageMargins"
        Me.fraPageMargins.Size = New System.Drawing.Size(232, 143)
        Me.fraPageMargins.TabIndex = 19
        Me.fraPageMargins.TabStop = False
        Me.fraPageMargins.Text = "Page Margins"
        '
        'txtMarginRight
        '
        Me.txtMarginRight.Location = New System.Drawing.Point(114, 100)
        Me.txtMarginRight.Name = "txtMarginRight"
        Me.txtMarginRight.Size = New System.Drawing.Size(100, 22)
        Me.txtMarginRight.TabIndex = 7
        Me.txtMarginRight.Text = "1.12"
        Me.txtMarginRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Right"
        '
        'txtMarginLeft
        '
        Me.txtMarginLeft.Location = New System.Drawing.Point(114, 74)
        Me.txtMarginLeft.Name = "txtMarginLeft"
        Me.txtMarginLeft.Size = New System.Drawing.Size(100, 22)
        Me.txtMarginLeft.TabIndex = 5
        Me.txtMarginLeft.Text = "1.12"
        Me.txtMarginLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 78)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Left"
        '
        'txtMarginBottom
        '
        Me.txtMarginBottom.Location = New System.Drawing.Point(114, 48)
        Me.txtMarginBottom.Name = "txtMarginBottom"
        Me.txtMarginBottom.Size = New System.Drawing.Size(100, 22)
        Me.txtMarginBottom.TabIndex = 3
        Me.txtMarginBottom.Text = "1.12"
        Me.txtMarginBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Bottom"
        '
        'txtMarginTop
        '
        Me.txtMarginTop.Location = New System.Drawing.Point(114, 21)
        Me.txtMarginTop.Name = "txtMarginTop"
        Me.txtMarginTop.Size = New System.Drawing.Size(100, 22)
        Me.txtMarginTop.TabIndex = 1
        Me.txtMarginTop.Text = "1.12"
        Me.txtMarginTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Top"
        '
        'tcBarcodePrint
        '
        Me.tcBarcodePrint.Controls.Add(Me.tpDesign)
        Me.tcBarcodePrint.Controls.Add(Me.tpPrint)
        Me.tcBarcodePrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcBarcodePrint.Location = New System.Drawing.Point(47, 69)
        Me.tcBarcodePrint.Name = "tcBarcodePrint"
        Me.tcBarcodePrint.SelectedIndex = 0
        Me.tcBarcodePrint.Size = New System.Drawing.Size(568, 520)
        Me.tcBarcodePrint.TabIndex = 20
        '
        'tpDesign
        '
        Me.tpDesign.Controls.Add(Me.TextBox1)
        Me.tpDesign.Controls.Add(Me.Label14)
        Me.tpDesign.Controls.Add(Me.Label11)
        Me.tpDesign.Controls.Add(Me.cmdSave)
        Me.tpDesign.Controls.Add(Me.lblTextHeight)
        Me.tpDesign.Controls.Add(Me.fraPageMargins)
        Me.tpDesign.Controls.Add(Me.fraLabelSample)
        Me.tpDesign.Controls.Add(Me.txtGapVertical)
        Me.tpDesign.Controls.Add(Me.Label2)
        Me.tpDesign.Controls.Add(Me.Label6)
        Me.tpDesign.Controls.Add(Me.Label3)
        Me.tpDesign.Controls.Add(Me.txtGapSideBySide)
        Me.tpDesign.Controls.Add(Me.txtBarcodeHeight)
        Me.tpDesign.Controls.Add(Me.Label5)
        Me.tpDesign.Controls.Add(Me.txtTextHeight)
        Me.tpDesign.Controls.Add(Me.cboBarcodesInRow)
        Me.tpDesign.Controls.Add(Me.Label4)
        Me.tpDesign.Controls.Add(Me.lblBarcodesInRow)
        Me.tpDesign.Controls.Add(Me.txtTextWidth)
        Me.tpDesign.Controls.Add(Me.txtCurrencyPrefix)
        Me.tpDesign.Controls.Add(Me.fraItemName)
        Me.tpDesign.Controls.Add(Me.lblCurrencyPrefix)
        Me.tpDesign.Controls.Add(Me.fraAlignmentBarcode)
        Me.tpDesign.Location = New System.Drawing.Point(4, 25)
        Me.tpDesign.Name = "tpDesign"
        Me.tpDesign.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDesign.Size = New System.Drawing.Size(560, 491)
        Me.tpDesign.TabIndex = 0
        Me.tpDesign.Text = "Design"
        Me.tpDesign.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(54, 438)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(261, 16)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Note: All measurements are in centimeters."
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(459, 429)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 35)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'tpPrint
        '
        Me.tpPrint.Controls.Add(Me.cmdPrint)
        Me.tpPrint.Controls.Add(Me.fraItemAdd)
        Me.tpPrint.Controls.Add(Me.Label12)
        Me.tpPrint.Controls.Add(Me.grdItems)
        Me.tpPrint.Location = New System.Drawing.Point(4, 25)
        Me.tpPrint.Name = "tpPrint"
        Me.tpPrint.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPrint.Size = New System.Drawing.Size(560, 491)
        Me.tpPrint.TabIndex = 1
        Me.tpPrint.Text = "Print"
        Me.tpPrint.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(460, 425)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(73, 39)
        Me.cmdPrint.TabIndex = 9
        Me.cmdPrint.Text = "&Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'fraItemAdd
        '
        Me.fraItemAdd.Controls.Add(Me.cmdUpdate)
        Me.fraItemAdd.Controls.Add(Me.txtBarcode)
        Me.fraItemAdd.Controls.Add(Me.Label13)
        Me.fraItemAdd.Controls.Add(Me.txtLabelQty)
        Me.fraItemAdd.Controls.Add(Me.lblOrdQty)
        Me.fraItemAdd.Controls.Add(Me.txtDescription)
        Me.fraItemAdd.Controls.Add(Me.cmdSkuLu)
        Me.fraItemAdd.Controls.Add(Me.txtSku)
        Me.fraItemAdd.Controls.Add(Me.lblSku)
        Me.fraItemAdd.Location = New System.Drawing.Point(19, 303)
        Me.fraItemAdd.Name = "fraItemAdd"
        Me.fraItemAdd.Size = New System.Drawing.Size(514, 100)
        Me.fraItemAdd.TabIndex = 2
        Me.fraItemAdd.TabStop = False
        Me.fraItemAdd.Text = "Items To Print"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(427, 42)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(73, 39)
        Me.cmdUpdate.TabIndex = 8
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBarcode.Location = New System.Drawing.Point(99, 66)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.ReadOnly = True
        Me.txtBarcode.Size = New System.Drawing.Size(110, 22)
        Me.txtBarcode.TabIndex = 5
        Me.txtBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 16)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Barcode"
        '
        'txtLabelQty
        '
        Me.txtLabelQty.Location = New System.Drawing.Point(317, 66)
        Me.txtLabelQty.Name = "txtLabelQty"
        Me.txtLabelQty.Size = New System.Drawing.Size(75, 22)
        Me.txtLabelQty.TabIndex = 7
        Me.txtLabelQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrdQty
        '
        Me.lblOrdQty.AutoSize = True
        Me.lblOrdQty.Location = New System.Drawing.Point(246, 66)
        Me.lblOrdQty.Name = "lblOrdQty"
        Me.lblOrdQty.Size = New System.Drawing.Size(65, 16)
        Me.lblOrdQty.TabIndex = 6
        Me.lblOrdQty.Text = "Label Qty"
        '
        'txtDescription
        '
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(200, 32)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(192, 22)
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.TabStop = False
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(163, 32)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(56, 32)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 22)
        Me.txtSku.TabIndex = 1
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(23, 35)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(31, 16)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(219, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 24)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Barcode Print"
        '
        'grdItems
        '
        Me.grdItems.AllowUserToAddRows = False
        Me.grdItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemNo, Me.colName, Me.colBarcode, Me.colQty})
        Me.grdItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdItems.Location = New System.Drawing.Point(19, 69)
        Me.grdItems.Name = "grdItems"
        Me.grdItems.ReadOnly = True
        Me.grdItems.RowHeadersVisible = False
        Me.grdItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdItems.Size = New System.Drawing.Size(514, 210)
        Me.grdItems.TabIndex = 0
        '
        'colItemNo
        '
        Me.colItemNo.FillWeight = 70.0!
        Me.colItemNo.HeaderText = "Item"
        Me.colItemNo.Name = "colItemNo"
        Me.colItemNo.ReadOnly = True
        '
        'colName
        '
        Me.colName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colName.HeaderText = "Description"
        Me.colName.Name = "colName"
        Me.colName.ReadOnly = True
        '
        'colBarcode
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colBarcode.DefaultCellStyle = DataGridViewCellStyle1
        Me.colBarcode.HeaderText = "Barcode"
        Me.colBarcode.Name = "colBarcode"
        Me.colBarcode.ReadOnly = True
        '
        'colQty
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQty.DefaultCellStyle = DataGridViewCellStyle2
        Me.colQty.HeaderText = "Lable Qty."
        Me.colQty.Name = "colQty"
        Me.colQty.ReadOnly = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(491, 595)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(120, 49)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 652)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(677, 22)
        Me.ssInfo.TabIndex = 22
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(78, 17)
        Me.tssInfo.Text = "Barcode Print"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(427, 146)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 23
        Me.TextBox1.Text = "36"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(301, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(118, 16)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "Barcode Font Size"
        '
        'frmLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(677, 674)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tcBarcodePrint)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmLabel"
        Me.Text = "Label Printing Layout"
        Me.fraLabelSample.ResumeLayout(False)
        Me.fraLabelSample.PerformLayout()
        Me.fraItemName.ResumeLayout(False)
        Me.fraItemName.PerformLayout()
        Me.fraAlignmentBarcode.ResumeLayout(False)
        Me.fraAlignmentBarcode.PerformLayout()
        Me.fraPageMargins.ResumeLayout(False)
        Me.fraPageMargins.PerformLayout()
        Me.tcBarcodePrint.ResumeLayout(False)
        Me.tpDesign.ResumeLayout(False)
        Me.tpDesign.PerformLayout()
        Me.tpPrint.ResumeLayout(False)
        Me.tpPrint.PerformLayout()
        Me.fraItemAdd.ResumeLayout(False)
        Me.fraItemAdd.PerformLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraLabelSample As System.Windows.Forms.GroupBox
    Friend WithEvents txtSampleBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSampleItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtSamplePrice As System.Windows.Forms.TextBox
    Friend WithEvents txtSampleItemNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBarcodeHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtTextHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblTextHeight As System.Windows.Forms.Label
    Friend WithEvents txtTextWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraItemName As System.Windows.Forms.GroupBox
    Friend WithEvents rdoLongDesc As System.Windows.Forms.RadioButton
    Friend WithEvents rdoShortDesc As System.Windows.Forms.RadioButton
    Friend WithEvents fraAlignmentBarcode As System.Windows.Forms.GroupBox
    Friend WithEvents cboAlignmentBarcode As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlignmentBarcode As System.Windows.Forms.Label
    Friend WithEvents cboAlignmentItem As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboAlignmentName As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlignmentName As System.Windows.Forms.Label
    Friend WithEvents cboAlignmentPrice As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlignmentPrice As System.Windows.Forms.Label
    Friend WithEvents txtCurrencyPrefix As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrencyPrefix As System.Windows.Forms.Label
    Friend WithEvents cboBarcodesInRow As System.Windows.Forms.ComboBox
    Friend WithEvents lblBarcodesInRow As System.Windows.Forms.Label
    Friend WithEvents txtGapSideBySide As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGapVertical As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents fraPageMargins As System.Windows.Forms.GroupBox
    Friend WithEvents txtMarginLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtMarginBottom As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMarginTop As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMarginRight As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tcBarcodePrint As System.Windows.Forms.TabControl
    Friend WithEvents tpDesign As System.Windows.Forms.TabPage
    Friend WithEvents tpPrint As System.Windows.Forms.TabPage
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grdItems As System.Windows.Forms.DataGridView
    Friend WithEvents colItemNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents fraItemAdd As System.Windows.Forms.GroupBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty As System.Windows.Forms.TextBox
    Friend WithEvents lblOrdQty As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
