<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTender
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdTender = New System.Windows.Forms.DataGridView
        Me.colTenderType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRegister = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colInstrument = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblParty = New System.Windows.Forms.Label
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.fraTenderEdit = New System.Windows.Forms.GroupBox
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.cboRegister = New System.Windows.Forms.ComboBox
        Me.lblRegister = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtInstrument = New System.Windows.Forms.TextBox
        Me.lblInstrument = New System.Windows.Forms.Label
        Me.cboTenderType = New System.Windows.Forms.ComboBox
        Me.lblTenderType = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraAmounts = New System.Windows.Forms.GroupBox
        Me.txtDiffAmount = New System.Windows.Forms.TextBox
        Me.lblDiffAmount = New System.Windows.Forms.Label
        Me.txtDueAmount = New System.Windows.Forms.TextBox
        Me.lblDueAmount = New System.Windows.Forms.Label
        Me.txtTotalAmount = New System.Windows.Forms.TextBox
        Me.lblTotalAmount = New System.Windows.Forms.Label
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblTitle = New System.Windows.Forms.Label
        CType(Me.grdTender, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraTenderEdit.SuspendLayout()
        Me.fraAmounts.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdTender
        '
        Me.grdTender.AllowUserToAddRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTender.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdTender.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTender.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTenderType, Me.colRegister, Me.colInstrument, Me.colAmount})
        Me.grdTender.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdTender.Location = New System.Drawing.Point(66, 108)
        Me.grdTender.MultiSelect = False
        Me.grdTender.Name = "grdTender"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTender.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdTender.RowHeadersVisible = False
        Me.grdTender.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTender.Size = New System.Drawing.Size(615, 180)
        Me.grdTender.StandardTab = True
        Me.grdTender.TabIndex = 2
        Me.grdTender.TabStop = False
        '
        'colTenderType
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTenderType.DefaultCellStyle = DataGridViewCellStyle10
        Me.colTenderType.HeaderText = "Type"
        Me.colTenderType.Name = "colTenderType"
        '
        'colRegister
        '
        Me.colRegister.HeaderText = "Register"
        Me.colRegister.Name = "colRegister"
        Me.colRegister.Width = 200
        '
        'colInstrument
        '
        Me.colInstrument.HeaderText = "Instrument"
        Me.colInstrument.Name = "colInstrument"
        Me.colInstrument.Width = 200
        '
        'colAmount
        '
        Me.colAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle11
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        '
        'lblParty
        '
        Me.lblParty.AutoSize = True
        Me.lblParty.Location = New System.Drawing.Point(65, 69)
        Me.lblParty.Name = "lblParty"
        Me.lblParty.Size = New System.Drawing.Size(31, 13)
        Me.lblParty.TabIndex = 0
        Me.lblParty.Text = "Party"
        '
        'txtPartyName
        '
        Me.txtPartyName.Location = New System.Drawing.Point(114, 66)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.ReadOnly = True
        Me.txtPartyName.Size = New System.Drawing.Size(210, 20)
        Me.txtPartyName.TabIndex = 1
        Me.txtPartyName.TabStop = False
        '
        'fraTenderEdit
        '
        Me.fraTenderEdit.Controls.Add(Me.cmdUpdate)
        Me.fraTenderEdit.Controls.Add(Me.cboRegister)
        Me.fraTenderEdit.Controls.Add(Me.lblRegister)
        Me.fraTenderEdit.Controls.Add(Me.txtAmount)
        Me.fraTenderEdit.Controls.Add(Me.lblAmount)
        Me.fraTenderEdit.Controls.Add(Me.txtInstrument)
        Me.fraTenderEdit.Controls.Add(Me.lblInstrument)
        Me.fraTenderEdit.Controls.Add(Me.cboTenderType)
        Me.fraTenderEdit.Controls.Add(Me.lblTenderType)
        Me.fraTenderEdit.Location = New System.Drawing.Point(66, 304)
        Me.fraTenderEdit.Name = "fraTenderEdit"
        Me.fraTenderEdit.Size = New System.Drawing.Size(615, 79)
        Me.fraTenderEdit.TabIndex = 3
        Me.fraTenderEdit.TabStop = False
        Me.fraTenderEdit.Text = "Tender Edit"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(524, 19)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(85, 44)
        Me.cmdUpdate.TabIndex = 8
        Me.cmdUpdate.Text = "Add"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'cboRegister
        '
        Me.cboRegister.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegister.FormattingEnabled = True
        Me.cboRegister.Location = New System.Drawing.Point(313, 15)
        Me.cboRegister.Name = "cboRegister"
        Me.cboRegister.Size = New System.Drawing.Size(187, 21)
        Me.cboRegister.TabIndex = 3
        '
        'lblRegister
        '
        Me.lblRegister.AutoSize = True
        Me.lblRegister.Location = New System.Drawing.Point(247, 19)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(46, 13)
        Me.lblRegister.TabIndex = 2
        Me.lblRegister.Text = "Register"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(313, 45)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(113, 20)
        Me.txtAmount.TabIndex = 7
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(247, 49)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 6
        Me.lblAmount.Text = "Amount"
        '
        'txtInstrument
        '
        Me.txtInstrument.Location = New System.Drawing.Point(113, 46)
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Size = New System.Drawing.Size(100, 20)
        Me.txtInstrument.TabIndex = 5
        '
        'lblInstrument
        '
        Me.lblInstrument.AutoSize = True
        Me.lblInstrument.Location = New System.Drawing.Point(45, 50)
        Me.lblInstrument.Name = "lblInstrument"
        Me.lblInstrument.Size = New System.Drawing.Size(56, 13)
        Me.lblInstrument.TabIndex = 4
        Me.lblInstrument.Text = "Instrument"
        '
        'cboTenderType
        '
        Me.cboTenderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTenderType.FormattingEnabled = True
        Me.cboTenderType.Location = New System.Drawing.Point(113, 15)
        Me.cboTenderType.Name = "cboTenderType"
        Me.cboTenderType.Size = New System.Drawing.Size(103, 21)
        Me.cboTenderType.TabIndex = 1
        '
        'lblTenderType
        '
        Me.lblTenderType.AutoSize = True
        Me.lblTenderType.Location = New System.Drawing.Point(45, 23)
        Me.lblTenderType.Name = "lblTenderType"
        Me.lblTenderType.Size = New System.Drawing.Size(31, 13)
        Me.lblTenderType.TabIndex = 0
        Me.lblTenderType.Text = "Type"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(506, 467)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "O K"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(606, 467)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'fraAmounts
        '
        Me.fraAmounts.Controls.Add(Me.txtDiffAmount)
        Me.fraAmounts.Controls.Add(Me.lblDiffAmount)
        Me.fraAmounts.Controls.Add(Me.txtDueAmount)
        Me.fraAmounts.Controls.Add(Me.lblDueAmount)
        Me.fraAmounts.Controls.Add(Me.txtTotalAmount)
        Me.fraAmounts.Controls.Add(Me.lblTotalAmount)
        Me.fraAmounts.Location = New System.Drawing.Point(67, 390)
        Me.fraAmounts.Name = "fraAmounts"
        Me.fraAmounts.Size = New System.Drawing.Size(614, 49)
        Me.fraAmounts.TabIndex = 4
        Me.fraAmounts.TabStop = False
        Me.fraAmounts.Text = "Totals"
        '
        'txtDiffAmount
        '
        Me.txtDiffAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffAmount.Location = New System.Drawing.Point(499, 18)
        Me.txtDiffAmount.Name = "txtDiffAmount"
        Me.txtDiffAmount.ReadOnly = True
        Me.txtDiffAmount.Size = New System.Drawing.Size(100, 22)
        Me.txtDiffAmount.TabIndex = 5
        Me.txtDiffAmount.TabStop = False
        Me.txtDiffAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDiffAmount
        '
        Me.lblDiffAmount.AutoSize = True
        Me.lblDiffAmount.Location = New System.Drawing.Point(423, 22)
        Me.lblDiffAmount.Name = "lblDiffAmount"
        Me.lblDiffAmount.Size = New System.Drawing.Size(56, 13)
        Me.lblDiffAmount.TabIndex = 4
        Me.lblDiffAmount.Text = "Difference"
        '
        'txtDueAmount
        '
        Me.txtDueAmount.Location = New System.Drawing.Point(295, 18)
        Me.txtDueAmount.Name = "txtDueAmount"
        Me.txtDueAmount.ReadOnly = True
        Me.txtDueAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtDueAmount.TabIndex = 3
        Me.txtDueAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDueAmount
        '
        Me.lblDueAmount.AutoSize = True
        Me.lblDueAmount.Location = New System.Drawing.Point(219, 22)
        Me.lblDueAmount.Name = "lblDueAmount"
        Me.lblDueAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblDueAmount.TabIndex = 2
        Me.lblDueAmount.Text = "Due Amount"
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.Location = New System.Drawing.Point(95, 18)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.ReadOnly = True
        Me.txtTotalAmount.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalAmount.TabIndex = 1
        Me.txtTotalAmount.TabStop = False
        Me.txtTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalAmount
        '
        Me.lblTotalAmount.AutoSize = True
        Me.lblTotalAmount.Location = New System.Drawing.Point(19, 22)
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.lblTotalAmount.Size = New System.Drawing.Size(70, 13)
        Me.lblTotalAmount.TabIndex = 0
        Me.lblTotalAmount.Text = "Total Amount"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 520)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(757, 22)
        Me.ssInfo.TabIndex = 14
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(80, 17)
        Me.tssInfo.Text = "Multiple Tender"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(270, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(217, 24)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.Text = "Multiple Tender Screen"
        '
        'frmTender
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(757, 542)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.fraAmounts)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.fraTenderEdit)
        Me.Controls.Add(Me.txtPartyName)
        Me.Controls.Add(Me.lblParty)
        Me.Controls.Add(Me.grdTender)
        Me.Name = "frmTender"
        Me.Text = "Multiple Tender Screen"
        CType(Me.grdTender, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraTenderEdit.ResumeLayout(False)
        Me.fraTenderEdit.PerformLayout()
        Me.fraAmounts.ResumeLayout(False)
        Me.fraAmounts.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdTender As System.Windows.Forms.DataGridView
    Friend WithEvents lblParty As System.Windows.Forms.Label
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents fraTenderEdit As System.Windows.Forms.GroupBox
    Friend WithEvents cboTenderType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTenderType As System.Windows.Forms.Label
    Friend WithEvents txtInstrument As System.Windows.Forms.TextBox
    Friend WithEvents lblInstrument As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cboRegister As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents fraAmounts As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Friend WithEvents txtDueAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDueAmount As System.Windows.Forms.Label
    Friend WithEvents txtDiffAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDiffAmount As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents colTenderType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRegister As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colInstrument As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
