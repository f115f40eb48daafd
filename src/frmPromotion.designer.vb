<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPromotion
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fraAction = New System.Windows.Forms.GroupBox()
        Me.cboAction = New System.Windows.Forms.ComboBox()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtPromoId = New System.Windows.Forms.TextBox()
        Me.lblPromotion = New System.Windows.Forms.Label()
        Me.fraPromotion = New System.Windows.Forms.GroupBox()
        Me.cmdEndDateLu = New System.Windows.Forms.Button()
        Me.txtEndDate = New System.Windows.Forms.TextBox()
        Me.lblEndDate = New System.Windows.Forms.Label()
        Me.cmdStartDateLu = New System.Windows.Forms.Button()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.lblStartDate = New System.Windows.Forms.Label()
        Me.cboPromoType = New System.Windows.Forms.ComboBox()
        Me.lblPromoType = New System.Windows.Forms.Label()
        Me.txtPromoDesc = New System.Windows.Forms.TextBox()
        Me.cmdPromoLookup = New System.Windows.Forms.Button()
        Me.fraThresholdEdit = New System.Windows.Forms.GroupBox()
        Me.txtThresPrice = New System.Windows.Forms.TextBox()
        Me.lblThreshPrice = New System.Windows.Forms.Label()
        Me.lblThreshNote = New System.Windows.Forms.Label()
        Me.txtThreshGetPercent = New System.Windows.Forms.TextBox()
        Me.lblThreshGetPercent = New System.Windows.Forms.Label()
        Me.txtThreshGetQty = New System.Windows.Forms.TextBox()
        Me.lblThreshGetQty = New System.Windows.Forms.Label()
        Me.txtThreshBuyQty = New System.Windows.Forms.TextBox()
        Me.lblThreshBuyQty = New System.Windows.Forms.Label()
        Me.txtThreshBuySku = New System.Windows.Forms.TextBox()
        Me.txtThreshSkuDesc = New System.Windows.Forms.TextBox()
        Me.cmdThreshSkuLu = New System.Windows.Forms.Button()
        Me.lblThreshSku = New System.Windows.Forms.Label()
        Me.fraMixMatchEdit = New System.Windows.Forms.GroupBox()
        Me.txtMixMatchPrice = New System.Windows.Forms.TextBox()
        Me.lblMixMatchPrice = New System.Windows.Forms.Label()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.lblGet = New System.Windows.Forms.Label()
        Me.grdMixMatchGet = New System.Windows.Forms.DataGridView()
        Me.colGetSku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGetSkuDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGetSkuPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGetQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colGetPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblBuy = New System.Windows.Forms.Label()
        Me.grdMixMatchBuy = New System.Windows.Forms.DataGridView()
        Me.colBuySku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBuySkuDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBuySkuPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBuyQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtMixMatchGetPercent = New System.Windows.Forms.TextBox()
        Me.lblMixMatchGetPercent = New System.Windows.Forms.Label()
        Me.txtMixMatchQty = New System.Windows.Forms.TextBox()
        Me.lblMixMatchQty = New System.Windows.Forms.Label()
        Me.cboMixMatchBuyGet = New System.Windows.Forms.ComboBox()
        Me.lblMixMatchBuyGet = New System.Windows.Forms.Label()
        Me.txtMixMatchSku = New System.Windows.Forms.TextBox()
        Me.txtMixMatchSkuDesc = New System.Windows.Forms.TextBox()
        Me.cmdMixMatchSkuLu = New System.Windows.Forms.Button()
        Me.lblMixMatchSku = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraDiscount = New System.Windows.Forms.GroupBox()
        Me.chkDiscountOther = New System.Windows.Forms.CheckBox()
        Me.chkDiscountPreferred = New System.Windows.Forms.CheckBox()
        Me.chkDiscountRange = New System.Windows.Forms.CheckBox()
        Me.chkDiscountEmpl = New System.Windows.Forms.CheckBox()
        Me.fraAction.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.fraPromotion.SuspendLayout()
        Me.fraThresholdEdit.SuspendLayout()
        Me.fraMixMatchEdit.SuspendLayout()
        CType(Me.grdMixMatchGet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMixMatchBuy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDiscount.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(238, 47)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(338, 52)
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
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(294, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(226, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Promotion Maintenance"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 661)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(793, 22)
        Me.ssInfo.TabIndex = 8
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(119, 17)
        Me.tssInfo.Text = "Promotion Maintenance"
        '
        'txtPromoId
        '
        Me.txtPromoId.Location = New System.Drawing.Point(113, 31)
        Me.txtPromoId.Name = "txtPromoId"
        Me.txtPromoId.Size = New System.Drawing.Size(100, 20)
        Me.txtPromoId.TabIndex = 1
        Me.txtPromoId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPromotion
        '
        Me.lblPromotion.AutoSize = True
        Me.lblPromotion.Location = New System.Drawing.Point(40, 34)
        Me.lblPromotion.Name = "lblPromotion"
        Me.lblPromotion.Size = New System.Drawing.Size(54, 13)
        Me.lblPromotion.TabIndex = 0
        Me.lblPromotion.Text = "Promotion"
        '
        'fraPromotion
        '
        Me.fraPromotion.Controls.Add(Me.cmdEndDateLu)
        Me.fraPromotion.Controls.Add(Me.txtEndDate)
        Me.fraPromotion.Controls.Add(Me.lblEndDate)
        Me.fraPromotion.Controls.Add(Me.cmdStartDateLu)
        Me.fraPromotion.Controls.Add(Me.txtStartDate)
        Me.fraPromotion.Controls.Add(Me.lblStartDate)
        Me.fraPromotion.Controls.Add(Me.cboPromoType)
        Me.fraPromotion.Controls.Add(Me.lblPromoType)
        Me.fraPromotion.Controls.Add(Me.txtPromoDesc)
        Me.fraPromotion.Controls.Add(Me.cmdPromoLookup)
        Me.fraPromotion.Controls.Add(Me.txtPromoId)
        Me.fraPromotion.Controls.Add(Me.lblPromotion)
        Me.fraPromotion.Location = New System.Drawing.Point(59, 116)
        Me.fraPromotion.Name = "fraPromotion"
        Me.fraPromotion.Size = New System.Drawing.Size(683, 104)
        Me.fraPromotion.TabIndex = 2
        Me.fraPromotion.TabStop = False
        Me.fraPromotion.Text = "Promotion"
        '
        'cmdEndDateLu
        '
        Me.cmdEndDateLu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEndDateLu.Location = New System.Drawing.Point(441, 69)
        Me.cmdEndDateLu.Name = "cmdEndDateLu"
        Me.cmdEndDateLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdEndDateLu.TabIndex = 11
        Me.cmdEndDateLu.Text = "..."
        Me.cmdEndDateLu.UseVisualStyleBackColor = True
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(335, 69)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(100, 20)
        Me.txtEndDate.TabIndex = 10
        '
        'lblEndDate
        '
        Me.lblEndDate.AutoSize = True
        Me.lblEndDate.Location = New System.Drawing.Point(262, 72)
        Me.lblEndDate.Name = "lblEndDate"
        Me.lblEndDate.Size = New System.Drawing.Size(52, 13)
        Me.lblEndDate.TabIndex = 9
        Me.lblEndDate.Text = "End Date"
        '
        'cmdStartDateLu
        '
        Me.cmdStartDateLu.Location = New System.Drawing.Point(219, 66)
        Me.cmdStartDateLu.Name = "cmdStartDateLu"
        Me.cmdStartDateLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdStartDateLu.TabIndex = 8
        Me.cmdStartDateLu.Text = "..."
        Me.cmdStartDateLu.UseVisualStyleBackColor = True
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(113, 66)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(100, 20)
        Me.txtStartDate.TabIndex = 7
        '
        'lblStartDate
        '
        Me.lblStartDate.AutoSize = True
        Me.lblStartDate.Location = New System.Drawing.Point(40, 69)
        Me.lblStartDate.Name = "lblStartDate"
        Me.lblStartDate.Size = New System.Drawing.Size(55, 13)
        Me.lblStartDate.TabIndex = 6
        Me.lblStartDate.Text = "Start Date"
        '
        'cboPromoType
        '
        Me.cboPromoType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPromoType.FormattingEnabled = True
        Me.cboPromoType.Location = New System.Drawing.Point(544, 31)
        Me.cboPromoType.Name = "cboPromoType"
        Me.cboPromoType.Size = New System.Drawing.Size(121, 21)
        Me.cboPromoType.TabIndex = 5
        '
        'lblPromoType
        '
        Me.lblPromoType.AutoSize = True
        Me.lblPromoType.Location = New System.Drawing.Point(497, 34)
        Me.lblPromoType.Name = "lblPromoType"
        Me.lblPromoType.Size = New System.Drawing.Size(31, 13)
        Me.lblPromoType.TabIndex = 4
        Me.lblPromoType.Text = "Type"
        '
        'txtPromoDesc
        '
        Me.txtPromoDesc.Location = New System.Drawing.Point(250, 31)
        Me.txtPromoDesc.Name = "txtPromoDesc"
        Me.txtPromoDesc.Size = New System.Drawing.Size(213, 20)
        Me.txtPromoDesc.TabIndex = 3
        '
        'cmdPromoLookup
        '
        Me.cmdPromoLookup.Location = New System.Drawing.Point(219, 29)
        Me.cmdPromoLookup.Name = "cmdPromoLookup"
        Me.cmdPromoLookup.Size = New System.Drawing.Size(25, 23)
        Me.cmdPromoLookup.TabIndex = 2
        Me.cmdPromoLookup.Text = "..."
        Me.cmdPromoLookup.UseVisualStyleBackColor = True
        '
        'fraThresholdEdit
        '
        Me.fraThresholdEdit.Controls.Add(Me.txtThresPrice)
        Me.fraThresholdEdit.Controls.Add(Me.lblThreshPrice)
        Me.fraThresholdEdit.Controls.Add(Me.lblThreshNote)
        Me.fraThresholdEdit.Controls.Add(Me.txtThreshGetPercent)
        Me.fraThresholdEdit.Controls.Add(Me.lblThreshGetPercent)
        Me.fraThresholdEdit.Controls.Add(Me.txtThreshGetQty)
        Me.fraThresholdEdit.Controls.Add(Me.lblThreshGetQty)
        Me.fraThresholdEdit.Controls.Add(Me.txtThreshBuyQty)
        Me.fraThresholdEdit.Controls.Add(Me.lblThreshBuyQty)
        Me.fraThresholdEdit.Controls.Add(Me.txtThreshBuySku)
        Me.fraThresholdEdit.Controls.Add(Me.txtThreshSkuDesc)
        Me.fraThresholdEdit.Controls.Add(Me.cmdThreshSkuLu)
        Me.fraThresholdEdit.Controls.Add(Me.lblThreshSku)
        Me.fraThresholdEdit.Location = New System.Drawing.Point(59, 300)
        Me.fraThresholdEdit.Name = "fraThresholdEdit"
        Me.fraThresholdEdit.Size = New System.Drawing.Size(476, 148)
        Me.fraThresholdEdit.TabIndex = 4
        Me.fraThresholdEdit.TabStop = False
        Me.fraThresholdEdit.Text = "Threshold Promotion"
        '
        'txtThresPrice
        '
        Me.txtThresPrice.Enabled = False
        Me.txtThresPrice.Location = New System.Drawing.Point(287, 55)
        Me.txtThresPrice.Name = "txtThresPrice"
        Me.txtThresPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtThresPrice.TabIndex = 7
        Me.txtThresPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThreshPrice
        '
        Me.lblThreshPrice.AutoSize = True
        Me.lblThreshPrice.Location = New System.Drawing.Point(219, 59)
        Me.lblThreshPrice.Name = "lblThreshPrice"
        Me.lblThreshPrice.Size = New System.Drawing.Size(31, 13)
        Me.lblThreshPrice.TabIndex = 6
        Me.lblThreshPrice.Text = "Price"
        '
        'lblThreshNote
        '
        Me.lblThreshNote.AutoSize = True
        Me.lblThreshNote.Location = New System.Drawing.Point(219, 120)
        Me.lblThreshNote.Name = "lblThreshNote"
        Me.lblThreshNote.Size = New System.Drawing.Size(182, 13)
        Me.lblThreshNote.TabIndex = 12
        Me.lblThreshNote.Text = "Note: Get = 100% will make it FREE!!"
        '
        'txtThreshGetPercent
        '
        Me.txtThreshGetPercent.Location = New System.Drawing.Point(287, 93)
        Me.txtThreshGetPercent.Name = "txtThreshGetPercent"
        Me.txtThreshGetPercent.Size = New System.Drawing.Size(100, 20)
        Me.txtThreshGetPercent.TabIndex = 11
        Me.txtThreshGetPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThreshGetPercent
        '
        Me.lblThreshGetPercent.AutoSize = True
        Me.lblThreshGetPercent.Location = New System.Drawing.Point(219, 97)
        Me.lblThreshGetPercent.Name = "lblThreshGetPercent"
        Me.lblThreshGetPercent.Size = New System.Drawing.Size(35, 13)
        Me.lblThreshGetPercent.TabIndex = 10
        Me.lblThreshGetPercent.Text = "Get %"
        '
        'txtThreshGetQty
        '
        Me.txtThreshGetQty.Location = New System.Drawing.Point(85, 93)
        Me.txtThreshGetQty.Name = "txtThreshGetQty"
        Me.txtThreshGetQty.Size = New System.Drawing.Size(100, 20)
        Me.txtThreshGetQty.TabIndex = 9
        Me.txtThreshGetQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThreshGetQty
        '
        Me.lblThreshGetQty.AutoSize = True
        Me.lblThreshGetQty.Location = New System.Drawing.Point(17, 97)
        Me.lblThreshGetQty.Name = "lblThreshGetQty"
        Me.lblThreshGetQty.Size = New System.Drawing.Size(46, 13)
        Me.lblThreshGetQty.TabIndex = 8
        Me.lblThreshGetQty.Text = "Get Qty."
        '
        'txtThreshBuyQty
        '
        Me.txtThreshBuyQty.Location = New System.Drawing.Point(85, 55)
        Me.txtThreshBuyQty.Name = "txtThreshBuyQty"
        Me.txtThreshBuyQty.Size = New System.Drawing.Size(100, 20)
        Me.txtThreshBuyQty.TabIndex = 5
        Me.txtThreshBuyQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblThreshBuyQty
        '
        Me.lblThreshBuyQty.AutoSize = True
        Me.lblThreshBuyQty.Location = New System.Drawing.Point(17, 59)
        Me.lblThreshBuyQty.Name = "lblThreshBuyQty"
        Me.lblThreshBuyQty.Size = New System.Drawing.Size(47, 13)
        Me.lblThreshBuyQty.TabIndex = 4
        Me.lblThreshBuyQty.Text = "Buy Qty."
        '
        'txtThreshBuySku
        '
        Me.txtThreshBuySku.Location = New System.Drawing.Point(85, 19)
        Me.txtThreshBuySku.Name = "txtThreshBuySku"
        Me.txtThreshBuySku.Size = New System.Drawing.Size(100, 20)
        Me.txtThreshBuySku.TabIndex = 1
        Me.txtThreshBuySku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtThreshSkuDesc
        '
        Me.txtThreshSkuDesc.Enabled = False
        Me.txtThreshSkuDesc.Location = New System.Drawing.Point(222, 19)
        Me.txtThreshSkuDesc.Name = "txtThreshSkuDesc"
        Me.txtThreshSkuDesc.Size = New System.Drawing.Size(213, 20)
        Me.txtThreshSkuDesc.TabIndex = 3
        '
        'cmdThreshSkuLu
        '
        Me.cmdThreshSkuLu.Location = New System.Drawing.Point(191, 18)
        Me.cmdThreshSkuLu.Name = "cmdThreshSkuLu"
        Me.cmdThreshSkuLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdThreshSkuLu.TabIndex = 2
        Me.cmdThreshSkuLu.Text = "..."
        Me.cmdThreshSkuLu.UseVisualStyleBackColor = True
        '
        'lblThreshSku
        '
        Me.lblThreshSku.AutoSize = True
        Me.lblThreshSku.Location = New System.Drawing.Point(17, 23)
        Me.lblThreshSku.Name = "lblThreshSku"
        Me.lblThreshSku.Size = New System.Drawing.Size(29, 13)
        Me.lblThreshSku.TabIndex = 0
        Me.lblThreshSku.Text = "SKU"
        '
        'fraMixMatchEdit
        '
        Me.fraMixMatchEdit.Controls.Add(Me.txtMixMatchPrice)
        Me.fraMixMatchEdit.Controls.Add(Me.lblMixMatchPrice)
        Me.fraMixMatchEdit.Controls.Add(Me.cmdUpdate)
        Me.fraMixMatchEdit.Controls.Add(Me.lblGet)
        Me.fraMixMatchEdit.Controls.Add(Me.grdMixMatchGet)
        Me.fraMixMatchEdit.Controls.Add(Me.lblBuy)
        Me.fraMixMatchEdit.Controls.Add(Me.grdMixMatchBuy)
        Me.fraMixMatchEdit.Controls.Add(Me.txtMixMatchGetPercent)
        Me.fraMixMatchEdit.Controls.Add(Me.lblMixMatchGetPercent)
        Me.fraMixMatchEdit.Controls.Add(Me.txtMixMatchQty)
        Me.fraMixMatchEdit.Controls.Add(Me.lblMixMatchQty)
        Me.fraMixMatchEdit.Controls.Add(Me.cboMixMatchBuyGet)
        Me.fraMixMatchEdit.Controls.Add(Me.lblMixMatchBuyGet)
        Me.fraMixMatchEdit.Controls.Add(Me.txtMixMatchSku)
        Me.fraMixMatchEdit.Controls.Add(Me.txtMixMatchSkuDesc)
        Me.fraMixMatchEdit.Controls.Add(Me.cmdMixMatchSkuLu)
        Me.fraMixMatchEdit.Controls.Add(Me.lblMixMatchSku)
        Me.fraMixMatchEdit.Location = New System.Drawing.Point(41, 319)
        Me.fraMixMatchEdit.Name = "fraMixMatchEdit"
        Me.fraMixMatchEdit.Size = New System.Drawing.Size(683, 251)
        Me.fraMixMatchEdit.TabIndex = 5
        Me.fraMixMatchEdit.TabStop = False
        Me.fraMixMatchEdit.Text = "Mix-Match Promotion"
        '
        'txtMixMatchPrice
        '
        Me.txtMixMatchPrice.Enabled = False
        Me.txtMixMatchPrice.Location = New System.Drawing.Point(93, 215)
        Me.txtMixMatchPrice.Name = "txtMixMatchPrice"
        Me.txtMixMatchPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtMixMatchPrice.TabIndex = 16
        Me.txtMixMatchPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMixMatchPrice
        '
        Me.lblMixMatchPrice.AutoSize = True
        Me.lblMixMatchPrice.Location = New System.Drawing.Point(35, 219)
        Me.lblMixMatchPrice.Name = "lblMixMatchPrice"
        Me.lblMixMatchPrice.Size = New System.Drawing.Size(31, 13)
        Me.lblMixMatchPrice.TabIndex = 15
        Me.lblMixMatchPrice.Text = "Price"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(562, 214)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(75, 23)
        Me.cmdUpdate.TabIndex = 14
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'lblGet
        '
        Me.lblGet.AutoSize = True
        Me.lblGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGet.Location = New System.Drawing.Point(346, 19)
        Me.lblGet.Name = "lblGet"
        Me.lblGet.Size = New System.Drawing.Size(27, 13)
        Me.lblGet.TabIndex = 2
        Me.lblGet.Text = "Get"
        '
        'grdMixMatchGet
        '
        Me.grdMixMatchGet.AllowUserToAddRows = False
        Me.grdMixMatchGet.AllowUserToDeleteRows = False
        Me.grdMixMatchGet.AllowUserToResizeRows = False
        Me.grdMixMatchGet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMixMatchGet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGetSku, Me.colGetSkuDesc, Me.colGetSkuPrice, Me.colGetQty, Me.colGetPercent})
        Me.grdMixMatchGet.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMixMatchGet.Location = New System.Drawing.Point(376, 19)
        Me.grdMixMatchGet.Name = "grdMixMatchGet"
        Me.grdMixMatchGet.RowHeadersVisible = False
        Me.grdMixMatchGet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMixMatchGet.Size = New System.Drawing.Size(289, 150)
        Me.grdMixMatchGet.TabIndex = 3
        '
        'colGetSku
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "0"
        Me.colGetSku.DefaultCellStyle = DataGridViewCellStyle6
        Me.colGetSku.HeaderText = "SKU"
        Me.colGetSku.Name = "colGetSku"
        Me.colGetSku.Width = 50
        '
        'colGetSkuDesc
        '
        Me.colGetSkuDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colGetSkuDesc.HeaderText = "Description"
        Me.colGetSkuDesc.Name = "colGetSkuDesc"
        '
        'colGetSkuPrice
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "0.00"
        Me.colGetSkuPrice.DefaultCellStyle = DataGridViewCellStyle10
        Me.colGetSkuPrice.HeaderText = "Price"
        Me.colGetSkuPrice.Name = "colGetSkuPrice"
        Me.colGetSkuPrice.Width = 50
        '
        'colGetQty
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colGetQty.DefaultCellStyle = DataGridViewCellStyle7
        Me.colGetQty.HeaderText = "Qty"
        Me.colGetQty.Name = "colGetQty"
        Me.colGetQty.Width = 50
        '
        'colGetPercent
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "0"
        Me.colGetPercent.DefaultCellStyle = DataGridViewCellStyle11
        Me.colGetPercent.HeaderText = "Get%"
        Me.colGetPercent.Name = "colGetPercent"
        Me.colGetPercent.Width = 50
        '
        'lblBuy
        '
        Me.lblBuy.AutoSize = True
        Me.lblBuy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBuy.Location = New System.Drawing.Point(9, 19)
        Me.lblBuy.Name = "lblBuy"
        Me.lblBuy.Size = New System.Drawing.Size(28, 13)
        Me.lblBuy.TabIndex = 0
        Me.lblBuy.Text = "Buy"
        '
        'grdMixMatchBuy
        '
        Me.grdMixMatchBuy.AllowUserToAddRows = False
        Me.grdMixMatchBuy.AllowUserToDeleteRows = False
        Me.grdMixMatchBuy.AllowUserToResizeRows = False
        Me.grdMixMatchBuy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMixMatchBuy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBuySku, Me.colBuySkuDesc, Me.colBuySkuPrice, Me.colBuyQty})
        Me.grdMixMatchBuy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMixMatchBuy.Location = New System.Drawing.Point(43, 19)
        Me.grdMixMatchBuy.Name = "grdMixMatchBuy"
        Me.grdMixMatchBuy.RowHeadersVisible = False
        Me.grdMixMatchBuy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMixMatchBuy.Size = New System.Drawing.Size(284, 150)
        Me.grdMixMatchBuy.TabIndex = 1
        '
        'colBuySku
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "0"
        Me.colBuySku.DefaultCellStyle = DataGridViewCellStyle1
        Me.colBuySku.HeaderText = "SKU"
        Me.colBuySku.Name = "colBuySku"
        Me.colBuySku.Width = 50
        '
        'colBuySkuDesc
        '
        Me.colBuySkuDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colBuySkuDesc.HeaderText = "Description"
        Me.colBuySkuDesc.Name = "colBuySkuDesc"
        '
        'colBuySkuPrice
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "0.00"
        Me.colBuySkuPrice.DefaultCellStyle = DataGridViewCellStyle2
        Me.colBuySkuPrice.HeaderText = "Price"
        Me.colBuySkuPrice.Name = "colBuySkuPrice"
        Me.colBuySkuPrice.Width = 50
        '
        'colBuyQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colBuyQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colBuyQty.HeaderText = "Qty"
        Me.colBuyQty.Name = "colBuyQty"
        Me.colBuyQty.Width = 50
        '
        'txtMixMatchGetPercent
        '
        Me.txtMixMatchGetPercent.Location = New System.Drawing.Point(456, 215)
        Me.txtMixMatchGetPercent.Name = "txtMixMatchGetPercent"
        Me.txtMixMatchGetPercent.Size = New System.Drawing.Size(100, 20)
        Me.txtMixMatchGetPercent.TabIndex = 13
        Me.txtMixMatchGetPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMixMatchGetPercent
        '
        Me.lblMixMatchGetPercent.AutoSize = True
        Me.lblMixMatchGetPercent.Location = New System.Drawing.Point(404, 219)
        Me.lblMixMatchGetPercent.Name = "lblMixMatchGetPercent"
        Me.lblMixMatchGetPercent.Size = New System.Drawing.Size(35, 13)
        Me.lblMixMatchGetPercent.TabIndex = 12
        Me.lblMixMatchGetPercent.Text = "Get %"
        '
        'txtMixMatchQty
        '
        Me.txtMixMatchQty.Location = New System.Drawing.Point(270, 215)
        Me.txtMixMatchQty.Name = "txtMixMatchQty"
        Me.txtMixMatchQty.Size = New System.Drawing.Size(100, 20)
        Me.txtMixMatchQty.TabIndex = 11
        Me.txtMixMatchQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMixMatchQty
        '
        Me.lblMixMatchQty.AutoSize = True
        Me.lblMixMatchQty.Location = New System.Drawing.Point(220, 219)
        Me.lblMixMatchQty.Name = "lblMixMatchQty"
        Me.lblMixMatchQty.Size = New System.Drawing.Size(26, 13)
        Me.lblMixMatchQty.TabIndex = 10
        Me.lblMixMatchQty.Text = "Qty."
        '
        'cboMixMatchBuyGet
        '
        Me.cboMixMatchBuyGet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMixMatchBuyGet.FormattingEnabled = True
        Me.cboMixMatchBuyGet.Location = New System.Drawing.Point(93, 183)
        Me.cboMixMatchBuyGet.Name = "cboMixMatchBuyGet"
        Me.cboMixMatchBuyGet.Size = New System.Drawing.Size(100, 21)
        Me.cboMixMatchBuyGet.TabIndex = 5
        '
        'lblMixMatchBuyGet
        '
        Me.lblMixMatchBuyGet.AutoSize = True
        Me.lblMixMatchBuyGet.Location = New System.Drawing.Point(35, 186)
        Me.lblMixMatchBuyGet.Name = "lblMixMatchBuyGet"
        Me.lblMixMatchBuyGet.Size = New System.Drawing.Size(53, 13)
        Me.lblMixMatchBuyGet.TabIndex = 4
        Me.lblMixMatchBuyGet.Text = "Buy / Get"
        '
        'txtMixMatchSku
        '
        Me.txtMixMatchSku.Location = New System.Drawing.Point(270, 184)
        Me.txtMixMatchSku.Name = "txtMixMatchSku"
        Me.txtMixMatchSku.Size = New System.Drawing.Size(100, 20)
        Me.txtMixMatchSku.TabIndex = 7
        Me.txtMixMatchSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMixMatchSkuDesc
        '
        Me.txtMixMatchSkuDesc.Enabled = False
        Me.txtMixMatchSkuDesc.Location = New System.Drawing.Point(407, 184)
        Me.txtMixMatchSkuDesc.Name = "txtMixMatchSkuDesc"
        Me.txtMixMatchSkuDesc.Size = New System.Drawing.Size(258, 20)
        Me.txtMixMatchSkuDesc.TabIndex = 9
        '
        'cmdMixMatchSkuLu
        '
        Me.cmdMixMatchSkuLu.Location = New System.Drawing.Point(376, 183)
        Me.cmdMixMatchSkuLu.Name = "cmdMixMatchSkuLu"
        Me.cmdMixMatchSkuLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdMixMatchSkuLu.TabIndex = 8
        Me.cmdMixMatchSkuLu.Text = "..."
        Me.cmdMixMatchSkuLu.UseVisualStyleBackColor = True
        '
        'lblMixMatchSku
        '
        Me.lblMixMatchSku.AutoSize = True
        Me.lblMixMatchSku.Location = New System.Drawing.Point(220, 187)
        Me.lblMixMatchSku.Name = "lblMixMatchSku"
        Me.lblMixMatchSku.Size = New System.Drawing.Size(29, 13)
        Me.lblMixMatchSku.TabIndex = 6
        Me.lblMixMatchSku.Text = "SKU"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(622, 581)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(486, 579)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(85, 89)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Get Qty."
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(85, 19)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 8
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(85, 54)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(213, 20)
        Me.TextBox4.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Desc"
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(222, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Get SKU"
        '
        'fraDiscount
        '
        Me.fraDiscount.Controls.Add(Me.chkDiscountOther)
        Me.fraDiscount.Controls.Add(Me.chkDiscountPreferred)
        Me.fraDiscount.Controls.Add(Me.chkDiscountRange)
        Me.fraDiscount.Controls.Add(Me.chkDiscountEmpl)
        Me.fraDiscount.Location = New System.Drawing.Point(59, 232)
        Me.fraDiscount.Name = "fraDiscount"
        Me.fraDiscount.Size = New System.Drawing.Size(683, 57)
        Me.fraDiscount.TabIndex = 3
        Me.fraDiscount.TabStop = False
        Me.fraDiscount.Text = "Applicable Discounts"
        '
        'chkDiscountOther
        '
        Me.chkDiscountOther.AutoSize = True
        Me.chkDiscountOther.Location = New System.Drawing.Point(563, 22)
        Me.chkDiscountOther.Name = "chkDiscountOther"
        Me.chkDiscountOther.Size = New System.Drawing.Size(97, 17)
        Me.chkDiscountOther.TabIndex = 3
        Me.chkDiscountOther.Text = "Other Discount"
        Me.chkDiscountOther.UseVisualStyleBackColor = True
        '
        'chkDiscountPreferred
        '
        Me.chkDiscountPreferred.AutoSize = True
        Me.chkDiscountPreferred.Location = New System.Drawing.Point(401, 22)
        Me.chkDiscountPreferred.Name = "chkDiscountPreferred"
        Me.chkDiscountPreferred.Size = New System.Drawing.Size(90, 17)
        Me.chkDiscountPreferred.TabIndex = 2
        Me.chkDiscountPreferred.Text = "Pref Discount"
        Me.chkDiscountPreferred.UseVisualStyleBackColor = True
        '
        'chkDiscountRange
        '
        Me.chkDiscountRange.AutoSize = True
        Me.chkDiscountRange.Location = New System.Drawing.Point(226, 22)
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
        'frmPromotion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(793, 683)
        Me.Controls.Add(Me.fraDiscount)
        Me.Controls.Add(Me.fraMixMatchEdit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraPromotion)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.fraThresholdEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmPromotion"
        Me.Text = "Promotion Maintenance"
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraPromotion.ResumeLayout(False)
        Me.fraPromotion.PerformLayout()
        Me.fraThresholdEdit.ResumeLayout(False)
        Me.fraThresholdEdit.PerformLayout()
        Me.fraMixMatchEdit.ResumeLayout(False)
        Me.fraMixMatchEdit.PerformLayout()
        CType(Me.grdMixMatchGet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMixMatchBuy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDiscount.ResumeLayout(False)
        Me.fraDiscount.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtPromoId As System.Windows.Forms.TextBox
    Friend WithEvents lblPromotion As System.Windows.Forms.Label
    Friend WithEvents fraPromotion As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPromoLookup As System.Windows.Forms.Button
    Friend WithEvents txtPromoDesc As System.Windows.Forms.TextBox
    Friend WithEvents cboPromoType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPromoType As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraThresholdEdit As System.Windows.Forms.GroupBox
    Friend WithEvents txtThreshBuySku As System.Windows.Forms.TextBox
    Friend WithEvents txtThreshSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdThreshSkuLu As System.Windows.Forms.Button
    Friend WithEvents lblThreshSku As System.Windows.Forms.Label
    Friend WithEvents txtThreshBuyQty As System.Windows.Forms.TextBox
    Friend WithEvents lblThreshBuyQty As System.Windows.Forms.Label
    Friend WithEvents txtThreshGetPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblThreshGetPercent As System.Windows.Forms.Label
    Friend WithEvents txtThreshGetQty As System.Windows.Forms.TextBox
    Friend WithEvents lblThreshGetQty As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblThreshNote As System.Windows.Forms.Label
    Friend WithEvents fraMixMatchEdit As System.Windows.Forms.GroupBox
    Friend WithEvents txtMixMatchQty As System.Windows.Forms.TextBox
    Friend WithEvents lblMixMatchQty As System.Windows.Forms.Label
    Friend WithEvents cboMixMatchBuyGet As System.Windows.Forms.ComboBox
    Friend WithEvents lblMixMatchBuyGet As System.Windows.Forms.Label
    Friend WithEvents txtMixMatchSku As System.Windows.Forms.TextBox
    Friend WithEvents txtMixMatchSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdMixMatchSkuLu As System.Windows.Forms.Button
    Friend WithEvents lblMixMatchSku As System.Windows.Forms.Label
    Friend WithEvents txtMixMatchGetPercent As System.Windows.Forms.TextBox
    Friend WithEvents lblMixMatchGetPercent As System.Windows.Forms.Label
    Friend WithEvents grdMixMatchBuy As System.Windows.Forms.DataGridView
    Friend WithEvents lblGet As System.Windows.Forms.Label
    Friend WithEvents grdMixMatchGet As System.Windows.Forms.DataGridView
    Friend WithEvents lblBuy As System.Windows.Forms.Label
    Friend WithEvents txtThresPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblThreshPrice As System.Windows.Forms.Label
    Friend WithEvents cmdEndDateLu As System.Windows.Forms.Button
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents lblEndDate As System.Windows.Forms.Label
    Friend WithEvents cmdStartDateLu As System.Windows.Forms.Button
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents lblStartDate As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents colBuySku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuySkuDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuySkuPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuyQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtMixMatchPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblMixMatchPrice As System.Windows.Forms.Label
    Friend WithEvents colGetSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGetSkuDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGetSkuPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGetQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colGetPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fraDiscount As System.Windows.Forms.GroupBox
    Friend WithEvents chkDiscountOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountPreferred As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountRange As System.Windows.Forms.CheckBox
    Friend WithEvents chkDiscountEmpl As System.Windows.Forms.CheckBox
End Class
