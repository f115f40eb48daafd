<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptDailyBalanceSheet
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.grpActivityDate = New System.Windows.Forms.GroupBox
        Me.cmdDateLu = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.txtTranDate = New System.Windows.Forms.TextBox
        Me.cmdPrevious = New System.Windows.Forms.Button
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblWhId = New System.Windows.Forms.Label
        Me.fraLiabilities = New System.Windows.Forms.GroupBox
        Me.txtTotalLiabilities = New System.Windows.Forms.TextBox
        Me.lblTotalLiabilities = New System.Windows.Forms.Label
        Me.txtOwnersEquity = New System.Windows.Forms.TextBox
        Me.lblOwnersEquity = New System.Windows.Forms.Label
        Me.txtAccountPayable = New System.Windows.Forms.TextBox
        Me.lblAcctPayable = New System.Windows.Forms.Label
        Me.fraAssets = New System.Windows.Forms.GroupBox
        Me.txtTotalAssets = New System.Windows.Forms.TextBox
        Me.lblTotalAssets = New System.Windows.Forms.Label
        Me.txtInventory = New System.Windows.Forms.TextBox
        Me.lblInventory = New System.Windows.Forms.Label
        Me.txtCash = New System.Windows.Forms.TextBox
        Me.lblCash = New System.Windows.Forms.Label
        Me.txtAcctReceivable = New System.Windows.Forms.TextBox
        Me.lblAcctReceivable = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.tabDailyBalanceSheet = New System.Windows.Forms.TabControl
        Me.tpSummary = New System.Windows.Forms.TabPage
        Me.tpAccountPayable = New System.Windows.Forms.TabPage
        Me.grdAcctPay = New System.Windows.Forms.DataGridView
        Me.colApPartyId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colApPartyName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colApPartyType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colApAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpAccountReceivable = New System.Windows.Forms.TabPage
        Me.grdAcctRecv = New System.Windows.Forms.DataGridView
        Me.colArPartyId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArPartyName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArPartyType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colArAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tpCash = New System.Windows.Forms.TabPage
        Me.grdCash = New System.Windows.Forms.DataGridView
        Me.colRegisterId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRegisterName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRegisterType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRegisterAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ssInfo.SuspendLayout()
        Me.grpActivityDate.SuspendLayout()
        Me.fraLiabilities.SuspendLayout()
        Me.fraAssets.SuspendLayout()
        Me.tabDailyBalanceSheet.SuspendLayout()
        Me.tpSummary.SuspendLayout()
        Me.tpAccountPayable.SuspendLayout()
        CType(Me.grdAcctPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAccountReceivable.SuspendLayout()
        CType(Me.grdAcctRecv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpCash.SuspendLayout()
        CType(Me.grdCash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 512)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(833, 22)
        Me.ssInfo.TabIndex = 6
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(101, 17)
        Me.tssInfo.Text = "Daily Balance Sheet"
        '
        'grpActivityDate
        '
        Me.grpActivityDate.Controls.Add(Me.cmdDateLu)
        Me.grpActivityDate.Controls.Add(Me.cmdNext)
        Me.grpActivityDate.Controls.Add(Me.txtTranDate)
        Me.grpActivityDate.Controls.Add(Me.cmdPrevious)
        Me.grpActivityDate.Location = New System.Drawing.Point(39, 42)
        Me.grpActivityDate.Name = "grpActivityDate"
        Me.grpActivityDate.Size = New System.Drawing.Size(297, 53)
        Me.grpActivityDate.TabIndex = 1
        Me.grpActivityDate.TabStop = False
        Me.grpActivityDate.Text = "Activity Date"
        '
        'cmdDateLu
        '
        Me.cmdDateLu.Location = New System.Drawing.Point(240, 19)
        Me.cmdDateLu.Name = "cmdDateLu"
        Me.cmdDateLu.Size = New System.Drawing.Size(29, 23)
        Me.cmdDateLu.TabIndex = 3
        Me.cmdDateLu.Text = "..."
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(210, 19)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(23, 23)
        Me.cmdNext.TabIndex = 2
        Me.cmdNext.Text = ">>"
        '
        'txtTranDate
        '
        Me.txtTranDate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTranDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtTranDate.Location = New System.Drawing.Point(55, 17)
        Me.txtTranDate.Name = "txtTranDate"
        Me.txtTranDate.ReadOnly = True
        Me.txtTranDate.Size = New System.Drawing.Size(138, 26)
        Me.txtTranDate.TabIndex = 1
        Me.txtTranDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(15, 19)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(23, 23)
        Me.cmdPrevious.TabIndex = 0
        Me.cmdPrevious.Text = "<<"
        '
        'txtWhId
        '
        Me.txtWhId.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtWhId.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtWhId.Location = New System.Drawing.Point(458, 58)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.ReadOnly = True
        Me.txtWhId.Size = New System.Drawing.Size(100, 26)
        Me.txtWhId.TabIndex = 3
        Me.txtWhId.TabStop = False
        Me.txtWhId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(322, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(189, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Daily Balance Sheet"
        '
        'lblWhId
        '
        Me.lblWhId.AutoSize = True
        Me.lblWhId.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblWhId.Location = New System.Drawing.Point(354, 61)
        Me.lblWhId.Name = "lblWhId"
        Me.lblWhId.Size = New System.Drawing.Size(91, 20)
        Me.lblWhId.TabIndex = 2
        Me.lblWhId.Text = "Warehouse"
        '
        'fraLiabilities
        '
        Me.fraLiabilities.Controls.Add(Me.txtTotalLiabilities)
        Me.fraLiabilities.Controls.Add(Me.lblTotalLiabilities)
        Me.fraLiabilities.Controls.Add(Me.txtOwnersEquity)
        Me.fraLiabilities.Controls.Add(Me.lblOwnersEquity)
        Me.fraLiabilities.Controls.Add(Me.txtAccountPayable)
        Me.fraLiabilities.Controls.Add(Me.lblAcctPayable)
        Me.fraLiabilities.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLiabilities.Location = New System.Drawing.Point(27, 25)
        Me.fraLiabilities.Name = "fraLiabilities"
        Me.fraLiabilities.Size = New System.Drawing.Size(315, 204)
        Me.fraLiabilities.TabIndex = 0
        Me.fraLiabilities.TabStop = False
        Me.fraLiabilities.Text = "Liabilities"
        '
        'txtTotalLiabilities
        '
        Me.txtTotalLiabilities.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTotalLiabilities.Location = New System.Drawing.Point(161, 156)
        Me.txtTotalLiabilities.Name = "txtTotalLiabilities"
        Me.txtTotalLiabilities.ReadOnly = True
        Me.txtTotalLiabilities.Size = New System.Drawing.Size(127, 26)
        Me.txtTotalLiabilities.TabIndex = 5
        Me.txtTotalLiabilities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalLiabilities
        '
        Me.lblTotalLiabilities.AutoSize = True
        Me.lblTotalLiabilities.Location = New System.Drawing.Point(11, 159)
        Me.lblTotalLiabilities.Name = "lblTotalLiabilities"
        Me.lblTotalLiabilities.Size = New System.Drawing.Size(112, 20)
        Me.lblTotalLiabilities.TabIndex = 4
        Me.lblTotalLiabilities.Text = "Total Liabilities"
        '
        'txtOwnersEquity
        '
        Me.txtOwnersEquity.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtOwnersEquity.Location = New System.Drawing.Point(161, 93)
        Me.txtOwnersEquity.Name = "txtOwnersEquity"
        Me.txtOwnersEquity.ReadOnly = True
        Me.txtOwnersEquity.Size = New System.Drawing.Size(127, 26)
        Me.txtOwnersEquity.TabIndex = 3
        Me.txtOwnersEquity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOwnersEquity
        '
        Me.lblOwnersEquity.AutoSize = True
        Me.lblOwnersEquity.Location = New System.Drawing.Point(11, 96)
        Me.lblOwnersEquity.Name = "lblOwnersEquity"
        Me.lblOwnersEquity.Size = New System.Drawing.Size(114, 20)
        Me.lblOwnersEquity.TabIndex = 2
        Me.lblOwnersEquity.Text = "Owner's Equity"
        '
        'txtAccountPayable
        '
        Me.txtAccountPayable.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtAccountPayable.Location = New System.Drawing.Point(161, 30)
        Me.txtAccountPayable.Name = "txtAccountPayable"
        Me.txtAccountPayable.ReadOnly = True
        Me.txtAccountPayable.Size = New System.Drawing.Size(127, 26)
        Me.txtAccountPayable.TabIndex = 1
        Me.txtAccountPayable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAcctPayable
        '
        Me.lblAcctPayable.AutoSize = True
        Me.lblAcctPayable.Location = New System.Drawing.Point(11, 33)
        Me.lblAcctPayable.Name = "lblAcctPayable"
        Me.lblAcctPayable.Size = New System.Drawing.Size(128, 20)
        Me.lblAcctPayable.TabIndex = 0
        Me.lblAcctPayable.Text = "Account Payable"
        '
        'fraAssets
        '
        Me.fraAssets.Controls.Add(Me.txtTotalAssets)
        Me.fraAssets.Controls.Add(Me.lblTotalAssets)
        Me.fraAssets.Controls.Add(Me.txtInventory)
        Me.fraAssets.Controls.Add(Me.lblInventory)
        Me.fraAssets.Controls.Add(Me.txtCash)
        Me.fraAssets.Controls.Add(Me.lblCash)
        Me.fraAssets.Controls.Add(Me.txtAcctReceivable)
        Me.fraAssets.Controls.Add(Me.lblAcctReceivable)
        Me.fraAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAssets.Location = New System.Drawing.Point(377, 25)
        Me.fraAssets.Name = "fraAssets"
        Me.fraAssets.Size = New System.Drawing.Size(323, 204)
        Me.fraAssets.TabIndex = 1
        Me.fraAssets.TabStop = False
        Me.fraAssets.Text = "Assets"
        '
        'txtTotalAssets
        '
        Me.txtTotalAssets.Location = New System.Drawing.Point(175, 156)
        Me.txtTotalAssets.Name = "txtTotalAssets"
        Me.txtTotalAssets.Size = New System.Drawing.Size(127, 26)
        Me.txtTotalAssets.TabIndex = 7
        Me.txtTotalAssets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAssets
        '
        Me.lblTotalAssets.AutoSize = True
        Me.lblTotalAssets.Location = New System.Drawing.Point(17, 159)
        Me.lblTotalAssets.Name = "lblTotalAssets"
        Me.lblTotalAssets.Size = New System.Drawing.Size(97, 20)
        Me.lblTotalAssets.TabIndex = 6
        Me.lblTotalAssets.Text = "Total Assets"
        '
        'txtInventory
        '
        Me.txtInventory.Location = New System.Drawing.Point(175, 115)
        Me.txtInventory.Name = "txtInventory"
        Me.txtInventory.Size = New System.Drawing.Size(127, 26)
        Me.txtInventory.TabIndex = 5
        Me.txtInventory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInventory
        '
        Me.lblInventory.AutoSize = True
        Me.lblInventory.Location = New System.Drawing.Point(17, 117)
        Me.lblInventory.Name = "lblInventory"
        Me.lblInventory.Size = New System.Drawing.Size(74, 20)
        Me.lblInventory.TabIndex = 4
        Me.lblInventory.Text = "Inventory"
        '
        'txtCash
        '
        Me.txtCash.Location = New System.Drawing.Point(175, 74)
        Me.txtCash.Name = "txtCash"
        Me.txtCash.Size = New System.Drawing.Size(127, 26)
        Me.txtCash.TabIndex = 3
        Me.txtCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Location = New System.Drawing.Point(17, 75)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(121, 20)
        Me.lblCash.TabIndex = 2
        Me.lblCash.Text = "Cash, Bank etc."
        '
        'txtAcctReceivable
        '
        Me.txtAcctReceivable.Location = New System.Drawing.Point(175, 33)
        Me.txtAcctReceivable.Name = "txtAcctReceivable"
        Me.txtAcctReceivable.Size = New System.Drawing.Size(127, 26)
        Me.txtAcctReceivable.TabIndex = 1
        Me.txtAcctReceivable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAcctReceivable
        '
        Me.lblAcctReceivable.AutoSize = True
        Me.lblAcctReceivable.Location = New System.Drawing.Point(17, 33)
        Me.lblAcctReceivable.Name = "lblAcctReceivable"
        Me.lblAcctReceivable.Size = New System.Drawing.Size(150, 20)
        Me.lblAcctReceivable.TabIndex = 0
        Me.lblAcctReceivable.Text = "Account Receivable"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(653, 444)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(130, 42)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        '
        'tabDailyBalanceSheet
        '
        Me.tabDailyBalanceSheet.Controls.Add(Me.tpSummary)
        Me.tabDailyBalanceSheet.Controls.Add(Me.tpAccountPayable)
        Me.tabDailyBalanceSheet.Controls.Add(Me.tpAccountReceivable)
        Me.tabDailyBalanceSheet.Controls.Add(Me.tpCash)
        Me.tabDailyBalanceSheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabDailyBalanceSheet.Location = New System.Drawing.Point(39, 114)
        Me.tabDailyBalanceSheet.Name = "tabDailyBalanceSheet"
        Me.tabDailyBalanceSheet.SelectedIndex = 0
        Me.tabDailyBalanceSheet.Size = New System.Drawing.Size(744, 311)
        Me.tabDailyBalanceSheet.TabIndex = 4
        '
        'tpSummary
        '
        Me.tpSummary.Controls.Add(Me.fraLiabilities)
        Me.tpSummary.Controls.Add(Me.fraAssets)
        Me.tpSummary.Location = New System.Drawing.Point(4, 29)
        Me.tpSummary.Name = "tpSummary"
        Me.tpSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSummary.Size = New System.Drawing.Size(736, 278)
        Me.tpSummary.TabIndex = 0
        Me.tpSummary.Text = "Summary"
        Me.tpSummary.UseVisualStyleBackColor = True
        '
        'tpAccountPayable
        '
        Me.tpAccountPayable.Controls.Add(Me.grdAcctPay)
        Me.tpAccountPayable.Location = New System.Drawing.Point(4, 29)
        Me.tpAccountPayable.Name = "tpAccountPayable"
        Me.tpAccountPayable.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAccountPayable.Size = New System.Drawing.Size(736, 278)
        Me.tpAccountPayable.TabIndex = 1
        Me.tpAccountPayable.Text = "Account Payable"
        Me.tpAccountPayable.UseVisualStyleBackColor = True
        '
        'grdAcctPay
        '
        Me.grdAcctPay.AllowUserToAddRows = False
        Me.grdAcctPay.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAcctPay.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAcctPay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAcctPay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colApPartyId, Me.colApPartyName, Me.colApPartyType, Me.colApAmount})
        Me.grdAcctPay.Location = New System.Drawing.Point(27, 28)
        Me.grdAcctPay.Name = "grdAcctPay"
        Me.grdAcctPay.RowHeadersVisible = False
        Me.grdAcctPay.Size = New System.Drawing.Size(683, 226)
        Me.grdAcctPay.TabIndex = 0
        '
        'colApPartyId
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colApPartyId.DefaultCellStyle = DataGridViewCellStyle4
        Me.colApPartyId.HeaderText = "Party"
        Me.colApPartyId.Name = "colApPartyId"
        '
        'colApPartyName
        '
        Me.colApPartyName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colApPartyName.DefaultCellStyle = DataGridViewCellStyle11
        Me.colApPartyName.HeaderText = "Name"
        Me.colApPartyName.MinimumWidth = 100
        Me.colApPartyName.Name = "colApPartyName"
        '
        'colApPartyType
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colApPartyType.DefaultCellStyle = DataGridViewCellStyle2
        Me.colApPartyType.HeaderText = "Type"
        Me.colApPartyType.Name = "colApPartyType"
        Me.colApPartyType.Width = 120
        '
        'colApAmount
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0.00"
        Me.colApAmount.DefaultCellStyle = DataGridViewCellStyle3
        Me.colApAmount.HeaderText = "Amount"
        Me.colApAmount.Name = "colApAmount"
        Me.colApAmount.Width = 120
        '
        'tpAccountReceivable
        '
        Me.tpAccountReceivable.Controls.Add(Me.grdAcctRecv)
        Me.tpAccountReceivable.Location = New System.Drawing.Point(4, 29)
        Me.tpAccountReceivable.Name = "tpAccountReceivable"
        Me.tpAccountReceivable.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAccountReceivable.Size = New System.Drawing.Size(736, 278)
        Me.tpAccountReceivable.TabIndex = 2
        Me.tpAccountReceivable.Text = "Account Receivable"
        Me.tpAccountReceivable.UseVisualStyleBackColor = True
        '
        'grdAcctRecv
        '
        Me.grdAcctRecv.AllowUserToAddRows = False
        Me.grdAcctRecv.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAcctRecv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdAcctRecv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAcctRecv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colArPartyId, Me.colArPartyName, Me.colArPartyType, Me.colArAmount})
        Me.grdAcctRecv.Location = New System.Drawing.Point(27, 28)
        Me.grdAcctRecv.Name = "grdAcctRecv"
        Me.grdAcctRecv.RowHeadersVisible = False
        Me.grdAcctRecv.Size = New System.Drawing.Size(683, 226)
        Me.grdAcctRecv.TabIndex = 6
        '
        'colArPartyId
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colArPartyId.DefaultCellStyle = DataGridViewCellStyle7
        Me.colArPartyId.HeaderText = "Party"
        Me.colArPartyId.Name = "colArPartyId"
        '
        'colArPartyName
        '
        Me.colArPartyName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colArPartyName.DefaultCellStyle = DataGridViewCellStyle8
        Me.colArPartyName.HeaderText = "Name"
        Me.colArPartyName.MinimumWidth = 100
        Me.colArPartyName.Name = "colArPartyName"
        '
        'colArPartyType
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colArPartyType.DefaultCellStyle = DataGridViewCellStyle9
        Me.colArPartyType.HeaderText = "Type"
        Me.colArPartyType.Name = "colArPartyType"
        Me.colArPartyType.Width = 120
        '
        'colArAmount
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "0.00"
        Me.colArAmount.DefaultCellStyle = DataGridViewCellStyle10
        Me.colArAmount.HeaderText = "Amount"
        Me.colArAmount.Name = "colArAmount"
        Me.colArAmount.Width = 120
        '
        'tpCash
        '
        Me.tpCash.Controls.Add(Me.grdCash)
        Me.tpCash.Location = New System.Drawing.Point(4, 29)
        Me.tpCash.Name = "tpCash"
        Me.tpCash.Padding = New System.Windows.Forms.Padding(3)
        Me.tpCash.Size = New System.Drawing.Size(736, 278)
        Me.tpCash.TabIndex = 3
        Me.tpCash.Text = "Cash"
        Me.tpCash.UseVisualStyleBackColor = True
        '
        'grdCash
        '
        Me.grdCash.AllowUserToAddRows = False
        Me.grdCash.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdCash.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdCash.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCash.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRegisterId, Me.colRegisterName, Me.colRegisterType, Me.colRegisterAmount})
        Me.grdCash.Location = New System.Drawing.Point(27, 28)
        Me.grdCash.Name = "grdCash"
        Me.grdCash.RowHeadersVisible = False
        Me.grdCash.Size = New System.Drawing.Size(683, 226)
        Me.grdCash.TabIndex = 6
        '
        'colRegisterId
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRegisterId.DefaultCellStyle = DataGridViewCellStyle12
        Me.colRegisterId.HeaderText = "Register"
        Me.colRegisterId.Name = "colRegisterId"
        '
        'colRegisterName
        '
        Me.colRegisterName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colRegisterName.DefaultCellStyle = DataGridViewCellStyle13
        Me.colRegisterName.HeaderText = "Name"
        Me.colRegisterName.MinimumWidth = 100
        Me.colRegisterName.Name = "colRegisterName"
        '
        'colRegisterType
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colRegisterType.DefaultCellStyle = DataGridViewCellStyle14
        Me.colRegisterType.HeaderText = "Type"
        Me.colRegisterType.Name = "colRegisterType"
        Me.colRegisterType.Width = 120
        '
        'colRegisterAmount
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "0.00"
        Me.colRegisterAmount.DefaultCellStyle = DataGridViewCellStyle15
        Me.colRegisterAmount.HeaderText = "Balance"
        Me.colRegisterAmount.Name = "colRegisterAmount"
        Me.colRegisterAmount.Width = 120
        '
        'rptDailyBalanceSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 534)
        Me.Controls.Add(Me.tabDailyBalanceSheet)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.grpActivityDate)
        Me.Controls.Add(Me.txtWhId)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblWhId)
        Me.Controls.Add(Me.ssInfo)
        Me.Name = "rptDailyBalanceSheet"
        Me.Text = "Daily Balance Sheet"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.grpActivityDate.ResumeLayout(False)
        Me.grpActivityDate.PerformLayout()
        Me.fraLiabilities.ResumeLayout(False)
        Me.fraLiabilities.PerformLayout()
        Me.fraAssets.ResumeLayout(False)
        Me.fraAssets.PerformLayout()
        Me.tabDailyBalanceSheet.ResumeLayout(False)
        Me.tpSummary.ResumeLayout(False)
        Me.tpAccountPayable.ResumeLayout(False)
        CType(Me.grdAcctPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAccountReceivable.ResumeLayout(False)
        CType(Me.grdAcctRecv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpCash.ResumeLayout(False)
        CType(Me.grdCash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents grpActivityDate As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDateLu As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents txtTranDate As System.Windows.Forms.TextBox
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblWhId As System.Windows.Forms.Label
    Friend WithEvents fraLiabilities As System.Windows.Forms.GroupBox
    Friend WithEvents txtAccountPayable As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctPayable As System.Windows.Forms.Label
    Friend WithEvents fraAssets As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalLiabilities As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalLiabilities As System.Windows.Forms.Label
    Friend WithEvents txtOwnersEquity As System.Windows.Forms.TextBox
    Friend WithEvents lblOwnersEquity As System.Windows.Forms.Label
    Friend WithEvents txtAcctReceivable As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctReceivable As System.Windows.Forms.Label
    Friend WithEvents txtInventory As System.Windows.Forms.TextBox
    Friend WithEvents lblInventory As System.Windows.Forms.Label
    Friend WithEvents txtCash As System.Windows.Forms.TextBox
    Friend WithEvents lblCash As System.Windows.Forms.Label
    Friend WithEvents txtTotalAssets As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAssets As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents tabDailyBalanceSheet As System.Windows.Forms.TabControl
    Friend WithEvents tpSummary As System.Windows.Forms.TabPage
    Friend WithEvents tpAccountPayable As System.Windows.Forms.TabPage
    Friend WithEvents tpAccountReceivable As System.Windows.Forms.TabPage
    Friend WithEvents tpCash As System.Windows.Forms.TabPage
    Friend WithEvents grdAcctPay As System.Windows.Forms.DataGridView
    Friend WithEvents colApPartyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApPartyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApPartyType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdAcctRecv As System.Windows.Forms.DataGridView
    Friend WithEvents colArPartyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArPartyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArPartyType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colArAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdCash As System.Windows.Forms.DataGridView
    Friend WithEvents colRegisterId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegisterName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegisterType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegisterAmount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
