<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStoreClosure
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
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lblJobDesc = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.chkSelectSanity = New System.Windows.Forms.CheckBox
        Me.txtJobDescSanity = New System.Windows.Forms.TextBox
        Me.txtStatusSanity = New System.Windows.Forms.TextBox
        Me.txtStatusUpdateSales = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateSales = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateSales = New System.Windows.Forms.CheckBox
        Me.txtStatusUpdateReceipt = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateReceipt = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateReceipt = New System.Windows.Forms.CheckBox
        Me.txtStatusUpdateRtv = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateRtv = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateRtv = New System.Windows.Forms.CheckBox
        Me.txtStatusUpdateShinkage = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateShinkage = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateShinkage = New System.Windows.Forms.CheckBox
        Me.txtStatusUpdateClosingStock = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateClosingStock = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateClosingStock = New System.Windows.Forms.CheckBox
        Me.txtStatusUpdateOnOrder = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateOnOrder = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateOnOrder = New System.Windows.Forms.CheckBox
        Me.txtStatusInsertOpeningStock = New System.Windows.Forms.TextBox
        Me.txtJobDescInsertOpeningStock = New System.Windows.Forms.TextBox
        Me.chkSelectInsertOpeningStock = New System.Windows.Forms.CheckBox
        Me.txtStatusDataBackup = New System.Windows.Forms.TextBox
        Me.txtJobDescDataBackup = New System.Windows.Forms.TextBox
        Me.chkSelectDataBackup = New System.Windows.Forms.CheckBox
        Me.cmdClosureDateLu = New System.Windows.Forms.Button
        Me.txtClosureDate = New System.Windows.Forms.TextBox
        Me.lblClosureDate = New System.Windows.Forms.Label
        Me.txtWarehoue = New System.Windows.Forms.TextBox
        Me.lblWarehouse = New System.Windows.Forms.Label
        Me.txtStatusUpdateTransfer = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateTransfer = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateTransfer = New System.Windows.Forms.CheckBox
        Me.txtStatusUpdateSkuXfm = New System.Windows.Forms.TextBox
        Me.txtJobDescUpdateSkuXfm = New System.Windows.Forms.TextBox
        Me.chkSelectUpdateSkuXfm = New System.Windows.Forms.CheckBox
        Me.txtStatusAcctSummary = New System.Windows.Forms.TextBox
        Me.txtJobDescAcctSummary = New System.Windows.Forms.TextBox
        Me.chkSelectAcctSummary = New System.Windows.Forms.CheckBox
        Me.txtStatusPostSalesVat = New System.Windows.Forms.TextBox
        Me.txtJobDescPostSalesVat = New System.Windows.Forms.TextBox
        Me.chkSelectPostSalesVat = New System.Windows.Forms.CheckBox
        Me.txtStatusCustRating = New System.Windows.Forms.TextBox
        Me.txtJobDescCustRating = New System.Windows.Forms.TextBox
        Me.chkSelectCustRating = New System.Windows.Forms.CheckBox
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(367, 607)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 49
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(231, 605)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(120, 40)
        Me.cmdStart.TabIndex = 48
        Me.cmdStart.Text = "&Start Job"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 660)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(526, 22)
        Me.ssInfo.TabIndex = 50
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(72, 17)
        Me.tssInfo.Text = "Store Closure"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(149, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(228, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Daily Store Closure Jobs"
        '
        'lblSelect
        '
        Me.lblSelect.AutoSize = True
        Me.lblSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelect.Location = New System.Drawing.Point(23, 92)
        Me.lblSelect.Name = "lblSelect"
        Me.lblSelect.Size = New System.Drawing.Size(52, 16)
        Me.lblSelect.TabIndex = 6
        Me.lblSelect.Text = "Select"
        '
        'lblJobDesc
        '
        Me.lblJobDesc.AutoSize = True
        Me.lblJobDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobDesc.Location = New System.Drawing.Point(105, 92)
        Me.lblJobDesc.Name = "lblJobDesc"
        Me.lblJobDesc.Size = New System.Drawing.Size(117, 16)
        Me.lblJobDesc.TabIndex = 7
        Me.lblJobDesc.Text = "Job Description"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(405, 92)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(51, 16)
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.Text = "Status"
        '
        'chkSelectSanity
        '
        Me.chkSelectSanity.AutoSize = True
        Me.chkSelectSanity.Location = New System.Drawing.Point(40, 129)
        Me.chkSelectSanity.Name = "chkSelectSanity"
        Me.chkSelectSanity.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectSanity.TabIndex = 9
        Me.chkSelectSanity.UseVisualStyleBackColor = True
        '
        'txtJobDescSanity
        '
        Me.txtJobDescSanity.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescSanity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescSanity.Location = New System.Drawing.Point(108, 124)
        Me.txtJobDescSanity.Name = "txtJobDescSanity"
        Me.txtJobDescSanity.ReadOnly = True
        Me.txtJobDescSanity.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescSanity.TabIndex = 10
        Me.txtJobDescSanity.TabStop = False
        '
        'txtStatusSanity
        '
        Me.txtStatusSanity.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusSanity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusSanity.Location = New System.Drawing.Point(387, 124)
        Me.txtStatusSanity.Name = "txtStatusSanity"
        Me.txtStatusSanity.ReadOnly = True
        Me.txtStatusSanity.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusSanity.TabIndex = 11
        Me.txtStatusSanity.TabStop = False
        Me.txtStatusSanity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusUpdateSales
        '
        Me.txtStatusUpdateSales.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateSales.Location = New System.Drawing.Point(387, 158)
        Me.txtStatusUpdateSales.Name = "txtStatusUpdateSales"
        Me.txtStatusUpdateSales.ReadOnly = True
        Me.txtStatusUpdateSales.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateSales.TabIndex = 14
        Me.txtStatusUpdateSales.TabStop = False
        Me.txtStatusUpdateSales.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateSales
        '
        Me.txtJobDescUpdateSales.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateSales.Location = New System.Drawing.Point(108, 158)
        Me.txtJobDescUpdateSales.Name = "txtJobDescUpdateSales"
        Me.txtJobDescUpdateSales.ReadOnly = True
        Me.txtJobDescUpdateSales.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateSales.TabIndex = 13
        Me.txtJobDescUpdateSales.TabStop = False
        '
        'chkSelectUpdateSales
        '
        Me.chkSelectUpdateSales.AutoSize = True
        Me.chkSelectUpdateSales.Location = New System.Drawing.Point(40, 163)
        Me.chkSelectUpdateSales.Name = "chkSelectUpdateSales"
        Me.chkSelectUpdateSales.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateSales.TabIndex = 12
        Me.chkSelectUpdateSales.UseVisualStyleBackColor = True
        '
        'txtStatusUpdateReceipt
        '
        Me.txtStatusUpdateReceipt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateReceipt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateReceipt.Location = New System.Drawing.Point(387, 192)
        Me.txtStatusUpdateReceipt.Name = "txtStatusUpdateReceipt"
        Me.txtStatusUpdateReceipt.ReadOnly = True
        Me.txtStatusUpdateReceipt.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateReceipt.TabIndex = 17
        Me.txtStatusUpdateReceipt.TabStop = False
        Me.txtStatusUpdateReceipt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateReceipt
        '
        Me.txtJobDescUpdateReceipt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateReceipt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateReceipt.Location = New System.Drawing.Point(108, 192)
        Me.txtJobDescUpdateReceipt.Name = "txtJobDescUpdateReceipt"
        Me.txtJobDescUpdateReceipt.ReadOnly = True
        Me.txtJobDescUpdateReceipt.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateReceipt.TabIndex = 16
        Me.txtJobDescUpdateReceipt.TabStop = False
        '
        'chkSelectUpdateReceipt
        '
        Me.chkSelectUpdateReceipt.AutoSize = True
        Me.chkSelectUpdateReceipt.Location = New System.Drawing.Point(40, 197)
        Me.chkSelectUpdateReceipt.Name = "chkSelectUpdateReceipt"
        Me.chkSelectUpdateReceipt.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateReceipt.TabIndex = 15
        Me.chkSelectUpdateReceipt.UseVisualStyleBackColor = True
        '
        'txtStatusUpdateRtv
        '
        Me.txtStatusUpdateRtv.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateRtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateRtv.Location = New System.Drawing.Point(387, 226)
        Me.txtStatusUpdateRtv.Name = "txtStatusUpdateRtv"
        Me.txtStatusUpdateRtv.ReadOnly = True
        Me.txtStatusUpdateRtv.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateRtv.TabIndex = 20
        Me.txtStatusUpdateRtv.TabStop = False
        Me.txtStatusUpdateRtv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateRtv
        '
        Me.txtJobDescUpdateRtv.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateRtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateRtv.Location = New System.Drawing.Point(108, 226)
        Me.txtJobDescUpdateRtv.Name = "txtJobDescUpdateRtv"
        Me.txtJobDescUpdateRtv.ReadOnly = True
        Me.txtJobDescUpdateRtv.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateRtv.TabIndex = 19
        Me.txtJobDescUpdateRtv.TabStop = False
        '
        'chkSelectUpdateRtv
        '
        Me.chkSelectUpdateRtv.AutoSize = True
        Me.chkSelectUpdateRtv.Location = New System.Drawing.Point(40, 231)
        Me.chkSelectUpdateRtv.Name = "chkSelectUpdateRtv"
        Me.chkSelectUpdateRtv.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateRtv.TabIndex = 18
        Me.chkSelectUpdateRtv.UseVisualStyleBackColor = True
        '
        'txtStatusUpdateShinkage
        '
        Me.txtStatusUpdateShinkage.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateShinkage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateShinkage.Location = New System.Drawing.Point(387, 260)
        Me.txtStatusUpdateShinkage.Name = "txtStatusUpdateShinkage"
        Me.txtStatusUpdateShinkage.ReadOnly = True
        Me.txtStatusUpdateShinkage.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateShinkage.TabIndex = 23
        Me.txtStatusUpdateShinkage.TabStop = False
        Me.txtStatusUpdateShinkage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateShinkage
        '
        Me.txtJobDescUpdateShinkage.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateShinkage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateShinkage.Location = New System.Drawing.Point(108, 260)
        Me.txtJobDescUpdateShinkage.Name = "txtJobDescUpdateShinkage"
        Me.txtJobDescUpdateShinkage.ReadOnly = True
        Me.txtJobDescUpdateShinkage.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateShinkage.TabIndex = 22
        Me.txtJobDescUpdateShinkage.TabStop = False
        '
        'chkSelectUpdateShinkage
        '
        Me.chkSelectUpdateShinkage.AutoSize = True
        Me.chkSelectUpdateShinkage.Location = New System.Drawing.Point(40, 265)
        Me.chkSelectUpdateShinkage.Name = "chkSelectUpdateShinkage"
        Me.chkSelectUpdateShinkage.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateShinkage.TabIndex = 21
        Me.chkSelectUpdateShinkage.UseVisualStyleBackColor = True
        '
        'txtStatusUpdateClosingStock
        '
        Me.txtStatusUpdateClosingStock.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateClosingStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateClosingStock.Location = New System.Drawing.Point(387, 294)
        Me.txtStatusUpdateClosingStock.Name = "txtStatusUpdateClosingStock"
        Me.txtStatusUpdateClosingStock.ReadOnly = True
        Me.txtStatusUpdateClosingStock.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateClosingStock.TabIndex = 26
        Me.txtStatusUpdateClosingStock.TabStop = False
        Me.txtStatusUpdateClosingStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateClosingStock
        '
        Me.txtJobDescUpdateClosingStock.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateClosingStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateClosingStock.Location = New System.Drawing.Point(108, 294)
        Me.txtJobDescUpdateClosingStock.Name = "txtJobDescUpdateClosingStock"
        Me.txtJobDescUpdateClosingStock.ReadOnly = True
        Me.txtJobDescUpdateClosingStock.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateClosingStock.TabIndex = 25
        Me.txtJobDescUpdateClosingStock.TabStop = False
        '
        'chkSelectUpdateClosingStock
        '
        Me.chkSelectUpdateClosingStock.AutoSize = True
        Me.chkSelectUpdateClosingStock.Location = New System.Drawing.Point(40, 299)
        Me.chkSelectUpdateClosingStock.Name = "chkSelectUpdateClosingStock"
        Me.chkSelectUpdateClosingStock.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateClosingStock.TabIndex = 24
        Me.chkSelectUpdateClosingStock.UseVisualStyleBackColor = True
        '
        'txtStatusUpdateOnOrder
        '
        Me.txtStatusUpdateOnOrder.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateOnOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateOnOrder.Location = New System.Drawing.Point(387, 328)
        Me.txtStatusUpdateOnOrder.Name = "txtStatusUpdateOnOrder"
        Me.txtStatusUpdateOnOrder.ReadOnly = True
        Me.txtStatusUpdateOnOrder.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateOnOrder.TabIndex = 29
        Me.txtStatusUpdateOnOrder.TabStop = False
        Me.txtStatusUpdateOnOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateOnOrder
        '
        Me.txtJobDescUpdateOnOrder.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateOnOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateOnOrder.Location = New System.Drawing.Point(108, 328)
        Me.txtJobDescUpdateOnOrder.Name = "txtJobDescUpdateOnOrder"
        Me.txtJobDescUpdateOnOrder.ReadOnly = True
        Me.txtJobDescUpdateOnOrder.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateOnOrder.TabIndex = 28
        Me.txtJobDescUpdateOnOrder.TabStop = False
        '
        'chkSelectUpdateOnOrder
        '
        Me.chkSelectUpdateOnOrder.AutoSize = True
        Me.chkSelectUpdateOnOrder.Location = New System.Drawing.Point(40, 333)
        Me.chkSelectUpdateOnOrder.Name = "chkSelectUpdateOnOrder"
        Me.chkSelectUpdateOnOrder.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateOnOrder.TabIndex = 27
        Me.chkSelectUpdateOnOrder.UseVisualStyleBackColor = True
        '
        'txtStatusInsertOpeningStock
        '
        Me.txtStatusInsertOpeningStock.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusInsertOpeningStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusInsertOpeningStock.Location = New System.Drawing.Point(387, 430)
        Me.txtStatusInsertOpeningStock.Name = "txtStatusInsertOpeningStock"
        Me.txtStatusInsertOpeningStock.ReadOnly = True
        Me.txtStatusInsertOpeningStock.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusInsertOpeningStock.TabIndex = 38
        Me.txtStatusInsertOpeningStock.TabStop = False
        Me.txtStatusInsertOpeningStock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescInsertOpeningStock
        '
        Me.txtJobDescInsertOpeningStock.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescInsertOpeningStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescInsertOpeningStock.Location = New System.Drawing.Point(108, 430)
        Me.txtJobDescInsertOpeningStock.Name = "txtJobDescInsertOpeningStock"
        Me.txtJobDescInsertOpeningStock.ReadOnly = True
        Me.txtJobDescInsertOpeningStock.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescInsertOpeningStock.TabIndex = 37
        Me.txtJobDescInsertOpeningStock.TabStop = False
        '
        'chkSelectInsertOpeningStock
        '
        Me.chkSelectInsertOpeningStock.AutoSize = True
        Me.chkSelectInsertOpeningStock.Location = New System.Drawing.Point(40, 435)
        Me.chkSelectInsertOpeningStock.Name = "chkSelectInsertOpeningStock"
        Me.chkSelectInsertOpeningStock.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectInsertOpeningStock.TabIndex = 36
        Me.chkSelectInsertOpeningStock.UseVisualStyleBackColor = True
        '
        'txtStatusDataBackup
        '
        Me.txtStatusDataBackup.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusDataBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusDataBackup.Location = New System.Drawing.Point(387, 569)
        Me.txtStatusDataBackup.Name = "txtStatusDataBackup"
        Me.txtStatusDataBackup.ReadOnly = True
        Me.txtStatusDataBackup.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusDataBackup.TabIndex = 47
        Me.txtStatusDataBackup.TabStop = False
        Me.txtStatusDataBackup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescDataBackup
        '
        Me.txtJobDescDataBackup.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescDataBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescDataBackup.Location = New System.Drawing.Point(108, 569)
        Me.txtJobDescDataBackup.Name = "txtJobDescDataBackup"
        Me.txtJobDescDataBackup.ReadOnly = True
        Me.txtJobDescDataBackup.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescDataBackup.TabIndex = 46
        Me.txtJobDescDataBackup.TabStop = False
        '
        'chkSelectDataBackup
        '
        Me.chkSelectDataBackup.AutoSize = True
        Me.chkSelectDataBackup.Location = New System.Drawing.Point(40, 574)
        Me.chkSelectDataBackup.Name = "chkSelectDataBackup"
        Me.chkSelectDataBackup.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectDataBackup.TabIndex = 45
        Me.chkSelectDataBackup.UseVisualStyleBackColor = True
        '
        'cmdClosureDateLu
        '
        Me.cmdClosureDateLu.Location = New System.Drawing.Point(243, 43)
        Me.cmdClosureDateLu.Name = "cmdClosureDateLu"
        Me.cmdClosureDateLu.Size = New System.Drawing.Size(26, 23)
        Me.cmdClosureDateLu.TabIndex = 3
        Me.cmdClosureDateLu.Text = "..."
        '
        'txtClosureDate
        '
        Me.txtClosureDate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtClosureDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtClosureDate.Location = New System.Drawing.Point(127, 43)
        Me.txtClosureDate.Name = "txtClosureDate"
        Me.txtClosureDate.ReadOnly = True
        Me.txtClosureDate.Size = New System.Drawing.Size(110, 22)
        Me.txtClosureDate.TabIndex = 2
        Me.txtClosureDate.TabStop = False
        Me.txtClosureDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblClosureDate
        '
        Me.lblClosureDate.AutoSize = True
        Me.lblClosureDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblClosureDate.Location = New System.Drawing.Point(23, 46)
        Me.lblClosureDate.Name = "lblClosureDate"
        Me.lblClosureDate.Size = New System.Drawing.Size(98, 16)
        Me.lblClosureDate.TabIndex = 1
        Me.lblClosureDate.Text = "Closure Date"
        '
        'txtWarehoue
        '
        Me.txtWarehoue.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtWarehoue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtWarehoue.Location = New System.Drawing.Point(386, 47)
        Me.txtWarehoue.Name = "txtWarehoue"
        Me.txtWarehoue.ReadOnly = True
        Me.txtWarehoue.Size = New System.Drawing.Size(101, 22)
        Me.txtWarehoue.TabIndex = 5
        Me.txtWarehoue.TabStop = False
        Me.txtWarehoue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWarehouse
        '
        Me.lblWarehouse.AutoSize = True
        Me.lblWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblWarehouse.Location = New System.Drawing.Point(293, 50)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(87, 16)
        Me.lblWarehouse.TabIndex = 4
        Me.lblWarehouse.Text = "Warehouse"
        '
        'txtStatusUpdateTransfer
        '
        Me.txtStatusUpdateTransfer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateTransfer.Location = New System.Drawing.Point(387, 362)
        Me.txtStatusUpdateTransfer.Name = "txtStatusUpdateTransfer"
        Me.txtStatusUpdateTransfer.ReadOnly = True
        Me.txtStatusUpdateTransfer.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateTransfer.TabIndex = 32
        Me.txtStatusUpdateTransfer.TabStop = False
        Me.txtStatusUpdateTransfer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateTransfer
        '
        Me.txtJobDescUpdateTransfer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateTransfer.Location = New System.Drawing.Point(108, 362)
        Me.txtJobDescUpdateTransfer.Name = "txtJobDescUpdateTransfer"
        Me.txtJobDescUpdateTransfer.ReadOnly = True
        Me.txtJobDescUpdateTransfer.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateTransfer.TabIndex = 31
        Me.txtJobDescUpdateTransfer.TabStop = False
        '
        'chkSelectUpdateTransfer
        '
        Me.chkSelectUpdateTransfer.AutoSize = True
        Me.chkSelectUpdateTransfer.Location = New System.Drawing.Point(40, 367)
        Me.chkSelectUpdateTransfer.Name = "chkSelectUpdateTransfer"
        Me.chkSelectUpdateTransfer.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateTransfer.TabIndex = 30
        Me.chkSelectUpdateTransfer.UseVisualStyleBackColor = True
        '
        'txtStatusUpdateSkuXfm
        '
        Me.txtStatusUpdateSkuXfm.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusUpdateSkuXfm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusUpdateSkuXfm.Location = New System.Drawing.Point(387, 396)
        Me.txtStatusUpdateSkuXfm.Name = "txtStatusUpdateSkuXfm"
        Me.txtStatusUpdateSkuXfm.ReadOnly = True
        Me.txtStatusUpdateSkuXfm.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusUpdateSkuXfm.TabIndex = 35
        Me.txtStatusUpdateSkuXfm.TabStop = False
        Me.txtStatusUpdateSkuXfm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescUpdateSkuXfm
        '
        Me.txtJobDescUpdateSkuXfm.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescUpdateSkuXfm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescUpdateSkuXfm.Location = New System.Drawing.Point(108, 396)
        Me.txtJobDescUpdateSkuXfm.Name = "txtJobDescUpdateSkuXfm"
        Me.txtJobDescUpdateSkuXfm.ReadOnly = True
        Me.txtJobDescUpdateSkuXfm.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescUpdateSkuXfm.TabIndex = 34
        Me.txtJobDescUpdateSkuXfm.TabStop = False
        '
        'chkSelectUpdateSkuXfm
        '
        Me.chkSelectUpdateSkuXfm.AutoSize = True
        Me.chkSelectUpdateSkuXfm.Location = New System.Drawing.Point(40, 401)
        Me.chkSelectUpdateSkuXfm.Name = "chkSelectUpdateSkuXfm"
        Me.chkSelectUpdateSkuXfm.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectUpdateSkuXfm.TabIndex = 33
        Me.chkSelectUpdateSkuXfm.UseVisualStyleBackColor = True
        '
        'txtStatusAcctSummary
        '
        Me.txtStatusAcctSummary.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusAcctSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusAcctSummary.Location = New System.Drawing.Point(387, 464)
        Me.txtStatusAcctSummary.Name = "txtStatusAcctSummary"
        Me.txtStatusAcctSummary.ReadOnly = True
        Me.txtStatusAcctSummary.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusAcctSummary.TabIndex = 41
        Me.txtStatusAcctSummary.TabStop = False
        Me.txtStatusAcctSummary.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescAcctSummary
        '
        Me.txtJobDescAcctSummary.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescAcctSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescAcctSummary.Location = New System.Drawing.Point(108, 464)
        Me.txtJobDescAcctSummary.Name = "txtJobDescAcctSummary"
        Me.txtJobDescAcctSummary.ReadOnly = True
        Me.txtJobDescAcctSummary.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescAcctSummary.TabIndex = 40
        Me.txtJobDescAcctSummary.TabStop = False
        '
        'chkSelectAcctSummary
        '
        Me.chkSelectAcctSummary.AutoSize = True
        Me.chkSelectAcctSummary.Location = New System.Drawing.Point(40, 469)
        Me.chkSelectAcctSummary.Name = "chkSelectAcctSummary"
        Me.chkSelectAcctSummary.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectAcctSummary.TabIndex = 39
        Me.chkSelectAcctSummary.UseVisualStyleBackColor = True
        '
        'txtStatusPostSalesVat
        '
        Me.txtStatusPostSalesVat.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusPostSalesVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusPostSalesVat.Location = New System.Drawing.Point(387, 501)
        Me.txtStatusPostSalesVat.Name = "txtStatusPostSalesVat"
        Me.txtStatusPostSalesVat.ReadOnly = True
        Me.txtStatusPostSalesVat.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusPostSalesVat.TabIndex = 44
        Me.txtStatusPostSalesVat.TabStop = False
        Me.txtStatusPostSalesVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescPostSalesVat
        '
        Me.txtJobDescPostSalesVat.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescPostSalesVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescPostSalesVat.Location = New System.Drawing.Point(108, 501)
        Me.txtJobDescPostSalesVat.Name = "txtJobDescPostSalesVat"
        Me.txtJobDescPostSalesVat.ReadOnly = True
        Me.txtJobDescPostSalesVat.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescPostSalesVat.TabIndex = 43
        Me.txtJobDescPostSalesVat.TabStop = False
        '
        'chkSelectPostSalesVat
        '
        Me.chkSelectPostSalesVat.AutoSize = True
        Me.chkSelectPostSalesVat.Location = New System.Drawing.Point(40, 506)
        Me.chkSelectPostSalesVat.Name = "chkSelectPostSalesVat"
        Me.chkSelectPostSalesVat.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectPostSalesVat.TabIndex = 42
        Me.chkSelectPostSalesVat.UseVisualStyleBackColor = True
        '
        'txtStatusCustRating
        '
        Me.txtStatusCustRating.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusCustRating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusCustRating.Location = New System.Drawing.Point(387, 535)
        Me.txtStatusCustRating.Name = "txtStatusCustRating"
        Me.txtStatusCustRating.ReadOnly = True
        Me.txtStatusCustRating.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusCustRating.TabIndex = 53
        Me.txtStatusCustRating.TabStop = False
        Me.txtStatusCustRating.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobDescCustRating
        '
        Me.txtJobDescCustRating.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobDescCustRating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobDescCustRating.Location = New System.Drawing.Point(108, 535)
        Me.txtJobDescCustRating.Name = "txtJobDescCustRating"
        Me.txtJobDescCustRating.ReadOnly = True
        Me.txtJobDescCustRating.Size = New System.Drawing.Size(240, 22)
        Me.txtJobDescCustRating.TabIndex = 52
        Me.txtJobDescCustRating.TabStop = False
        '
        'chkSelectCustRating
        '
        Me.chkSelectCustRating.AutoSize = True
        Me.chkSelectCustRating.Location = New System.Drawing.Point(40, 540)
        Me.chkSelectCustRating.Name = "chkSelectCustRating"
        Me.chkSelectCustRating.Size = New System.Drawing.Size(15, 14)
        Me.chkSelectCustRating.TabIndex = 51
        Me.chkSelectCustRating.UseVisualStyleBackColor = True
        '
        'frmStoreClosure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(526, 682)
        Me.Controls.Add(Me.txtStatusCustRating)
        Me.Controls.Add(Me.txtJobDescCustRating)
        Me.Controls.Add(Me.chkSelectCustRating)
        Me.Controls.Add(Me.txtStatusPostSalesVat)
        Me.Controls.Add(Me.txtJobDescPostSalesVat)
        Me.Controls.Add(Me.chkSelectPostSalesVat)
        Me.Controls.Add(Me.txtStatusAcctSummary)
        Me.Controls.Add(Me.txtJobDescAcctSummary)
        Me.Controls.Add(Me.chkSelectAcctSummary)
        Me.Controls.Add(Me.txtStatusUpdateSkuXfm)
        Me.Controls.Add(Me.txtJobDescUpdateSkuXfm)
        Me.Controls.Add(Me.chkSelectUpdateSkuXfm)
        Me.Controls.Add(Me.txtStatusUpdateTransfer)
        Me.Controls.Add(Me.txtJobDescUpdateTransfer)
        Me.Controls.Add(Me.chkSelectUpdateTransfer)
        Me.Controls.Add(Me.txtWarehoue)
        Me.Controls.Add(Me.lblWarehouse)
        Me.Controls.Add(Me.cmdClosureDateLu)
        Me.Controls.Add(Me.txtClosureDate)
        Me.Controls.Add(Me.lblClosureDate)
        Me.Controls.Add(Me.txtStatusDataBackup)
        Me.Controls.Add(Me.txtJobDescDataBackup)
        Me.Controls.Add(Me.chkSelectDataBackup)
        Me.Controls.Add(Me.txtStatusInsertOpeningStock)
        Me.Controls.Add(Me.txtJobDescInsertOpeningStock)
        Me.Controls.Add(Me.chkSelectInsertOpeningStock)
        Me.Controls.Add(Me.txtStatusUpdateOnOrder)
        Me.Controls.Add(Me.txtJobDescUpdateOnOrder)
        Me.Controls.Add(Me.chkSelectUpdateOnOrder)
        Me.Controls.Add(Me.txtStatusUpdateClosingStock)
        Me.Controls.Add(Me.txtJobDescUpdateClosingStock)
        Me.Controls.Add(Me.chkSelectUpdateClosingStock)
        Me.Controls.Add(Me.txtStatusUpdateShinkage)
        Me.Controls.Add(Me.txtJobDescUpdateShinkage)
        Me.Controls.Add(Me.chkSelectUpdateShinkage)
        Me.Controls.Add(Me.txtStatusUpdateRtv)
        Me.Controls.Add(Me.txtJobDescUpdateRtv)
        Me.Controls.Add(Me.chkSelectUpdateRtv)
        Me.Controls.Add(Me.txtStatusUpdateReceipt)
        Me.Controls.Add(Me.txtJobDescUpdateReceipt)
        Me.Controls.Add(Me.chkSelectUpdateReceipt)
        Me.Controls.Add(Me.txtStatusUpdateSales)
        Me.Controls.Add(Me.txtJobDescUpdateSales)
        Me.Controls.Add(Me.chkSelectUpdateSales)
        Me.Controls.Add(Me.txtStatusSanity)
        Me.Controls.Add(Me.txtJobDescSanity)
        Me.Controls.Add(Me.chkSelectSanity)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblJobDesc)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Name = "frmStoreClosure"
        Me.Text = "Store Closure"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents lblJobDesc As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents chkSelectSanity As System.Windows.Forms.CheckBox
    Friend WithEvents txtJobDescSanity As System.Windows.Forms.TextBox
    Friend WithEvents txtStatusSanity As System.Windows.Forms.TextBox
    Friend WithEvents txtStatusUpdateSales As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateSales As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateSales As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusUpdateReceipt As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateReceipt As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusUpdateRtv As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateRtv As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateRtv As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusUpdateShinkage As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateShinkage As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateShinkage As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusUpdateClosingStock As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateClosingStock As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateClosingStock As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusUpdateOnOrder As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateOnOrder As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateOnOrder As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusInsertOpeningStock As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescInsertOpeningStock As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectInsertOpeningStock As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusDataBackup As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescDataBackup As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectDataBackup As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClosureDateLu As System.Windows.Forms.Button
    Friend WithEvents txtClosureDate As System.Windows.Forms.TextBox
    Friend WithEvents lblClosureDate As System.Windows.Forms.Label
    Friend WithEvents txtWarehoue As System.Windows.Forms.TextBox
    Friend WithEvents lblWarehouse As System.Windows.Forms.Label
    Friend WithEvents txtStatusUpdateTransfer As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateTransfer As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusUpdateSkuXfm As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescUpdateSkuXfm As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectUpdateSkuXfm As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusAcctSummary As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescAcctSummary As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectAcctSummary As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusPostSalesVat As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescPostSalesVat As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectPostSalesVat As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusCustRating As System.Windows.Forms.TextBox
    Friend WithEvents txtJobDescCustRating As System.Windows.Forms.TextBox
    Friend WithEvents chkSelectCustRating As System.Windows.Forms.CheckBox
End Class
