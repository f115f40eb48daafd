<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVatTran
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cboFilterYear = New System.Windows.Forms.ComboBox()
        Me.lblFilterYear = New System.Windows.Forms.Label()
        Me.grdVatTran = New System.Windows.Forms.DataGridView()
        Me.colYear = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMonth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTranDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colParty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRefNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNarration = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVatTranNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fraEdit = New System.Windows.Forms.GroupBox()
        Me.cmdTender = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.txtNarration = New System.Windows.Forms.TextBox()
        Me.lblNarration = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.cmdTranDateLu = New System.Windows.Forms.Button()
        Me.txtTranDate = New System.Windows.Forms.TextBox()
        Me.lblTranDate = New System.Windows.Forms.Label()
        Me.txtRefNo = New System.Windows.Forms.TextBox()
        Me.lblRefNo = New System.Windows.Forms.Label()
        Me.txtPartyDesc = New System.Windows.Forms.TextBox()
        Me.cboTranType = New System.Windows.Forms.ComboBox()
        Me.lblTranCode = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.cboVatYear = New System.Windows.Forms.ComboBox()
        Me.lblParty = New System.Windows.Forms.Label()
        Me.lblVatYear = New System.Windows.Forms.Label()
        Me.cboFilterType = New System.Windows.Forms.ComboBox()
        Me.lblFilterType = New System.Windows.Forms.Label()
        Me.cboFilterMonth = New System.Windows.Forms.ComboBox()
        Me.lblFilterMonth = New System.Windows.Forms.Label()
        Me.txtDueAmount = New System.Windows.Forms.TextBox()
        Me.lblDueAmount = New System.Windows.Forms.Label()
        Me.ssInfo.SuspendLayout()
        CType(Me.grdVatTran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(315, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(164, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "VAT Transaction"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 554)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(794, 22)
        Me.ssInfo.TabIndex = 12
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(94, 17)
        Me.tssInfo.Text = "VAT Transaction"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(643, 498)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Cancel"
        '
        'cboFilterYear
        '
        Me.cboFilterYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterYear.FormattingEnabled = True
        Me.cboFilterYear.Location = New System.Drawing.Point(69, 55)
        Me.cboFilterYear.Name = "cboFilterYear"
        Me.cboFilterYear.Size = New System.Drawing.Size(108, 21)
        Me.cboFilterYear.TabIndex = 2
        '
        'lblFilterYear
        '
        Me.lblFilterYear.AutoSize = True
        Me.lblFilterYear.Location = New System.Drawing.Point(24, 59)
        Me.lblFilterYear.Name = "lblFilterYear"
        Me.lblFilterYear.Size = New System.Drawing.Size(29, 13)
        Me.lblFilterYear.TabIndex = 1
        Me.lblFilterYear.Text = "Year"
        '
        'grdVatTran
        '
        Me.grdVatTran.AllowUserToAddRows = False
        Me.grdVatTran.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdVatTran.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdVatTran.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdVatTran.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colYear, Me.colMonth, Me.colType, Me.colTranDate, Me.colParty, Me.colRefNo, Me.colAmount, Me.colNarration, Me.colVatTranNo})
        Me.grdVatTran.Location = New System.Drawing.Point(27, 92)
        Me.grdVatTran.Name = "grdVatTran"
        Me.grdVatTran.RowHeadersVisible = False
        Me.grdVatTran.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdVatTran.Size = New System.Drawing.Size(736, 235)
        Me.grdVatTran.TabIndex = 9
        '
        'colYear
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colYear.DefaultCellStyle = DataGridViewCellStyle2
        Me.colYear.HeaderText = "Year"
        Me.colYear.Name = "colYear"
        Me.colYear.Width = 60
        '
        'colMonth
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colMonth.DefaultCellStyle = DataGridViewCellStyle3
        Me.colMonth.HeaderText = "Month"
        Me.colMonth.Name = "colMonth"
        Me.colMonth.Width = 60
        '
        'colType
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colType.DefaultCellStyle = DataGridViewCellStyle4
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        '
        'colTranDate
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Format = "dd/MM/yyyy"
        Me.colTranDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.colTranDate.HeaderText = "Date"
        Me.colTranDate.Name = "colTranDate"
        '
        'colParty
        '
        Me.colParty.HeaderText = "Party"
        Me.colParty.Name = "colParty"
        '
        'colRefNo
        '
        Me.colRefNo.HeaderText = "Ref. No"
        Me.colRefNo.Name = "colRefNo"
        '
        'colAmount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00"
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        Me.colAmount.Width = 80
        '
        'colNarration
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colNarration.DefaultCellStyle = DataGridViewCellStyle7
        Me.colNarration.HeaderText = "Narration"
        Me.colNarration.Name = "colNarration"
        Me.colNarration.Width = 200
        '
        'colVatTranNo
        '
        Me.colVatTranNo.HeaderText = "VatTranNo"
        Me.colVatTranNo.Name = "colVatTranNo"
        Me.colVatTranNo.Visible = False
        '
        'fraEdit
        '
        Me.fraEdit.Controls.Add(Me.cmdTender)
        Me.fraEdit.Controls.Add(Me.cmdAdd)
        Me.fraEdit.Controls.Add(Me.txtNarration)
        Me.fraEdit.Controls.Add(Me.lblNarration)
        Me.fraEdit.Controls.Add(Me.txtAmount)
        Me.fraEdit.Controls.Add(Me.lblAmount)
        Me.fraEdit.Controls.Add(Me.cmdTranDateLu)
        Me.fraEdit.Controls.Add(Me.txtTranDate)
        Me.fraEdit.Controls.Add(Me.lblTranDate)
        Me.fraEdit.Controls.Add(Me.txtRefNo)
        Me.fraEdit.Controls.Add(Me.lblRefNo)
        Me.fraEdit.Controls.Add(Me.txtPartyDesc)
        Me.fraEdit.Controls.Add(Me.cboTranType)
        Me.fraEdit.Controls.Add(Me.lblTranCode)
        Me.fraEdit.Controls.Add(Me.cboMonth)
        Me.fraEdit.Controls.Add(Me.lblMonth)
        Me.fraEdit.Controls.Add(Me.cboVatYear)
        Me.fraEdit.Controls.Add(Me.lblParty)
        Me.fraEdit.Controls.Add(Me.lblVatYear)
        Me.fraEdit.Location = New System.Drawing.Point(27, 343)
        Me.fraEdit.Name = "fraEdit"
        Me.fraEdit.Size = New System.Drawing.Size(736, 145)
        Me.fraEdit.TabIndex = 10
        Me.fraEdit.TabStop = False
        Me.fraEdit.Text = "VAT Payment / Adjustments"
        '
        'cmdTender
        '
        Me.cmdTender.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdTender.Location = New System.Drawing.Point(694, 55)
        Me.cmdTender.Name = "cmdTender"
        Me.cmdTender.Size = New System.Drawing.Size(36, 23)
        Me.cmdTender.TabIndex = 15
        Me.cmdTender.Text = "F2"
        Me.cmdTender.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(655, 84)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(75, 48)
        Me.cmdAdd.TabIndex = 18
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'txtNarration
        '
        Me.txtNarration.Location = New System.Drawing.Point(58, 85)
        Me.txtNarration.Multiline = True
        Me.txtNarration.Name = "txtNarration"
        Me.txtNarration.Size = New System.Drawing.Size(591, 46)
        Me.txtNarration.TabIndex = 17
        '
        'lblNarration
        '
        Me.lblNarration.AutoSize = True
        Me.lblNarration.Location = New System.Drawing.Point(7, 102)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(50, 13)
        Me.lblNarration.TabIndex = 16
        Me.lblNarration.Text = "Narration"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(598, 56)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(90, 20)
        Me.txtAmount.TabIndex = 14
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Location = New System.Drawing.Point(550, 60)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 13
        Me.lblAmount.Text = "Amount"
        '
        'cmdTranDateLu
        '
        Me.cmdTranDateLu.Location = New System.Drawing.Point(694, 23)
        Me.cmdTranDateLu.Name = "cmdTranDateLu"
        Me.cmdTranDateLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdTranDateLu.TabIndex = 8
        Me.cmdTranDateLu.Text = "..."
        Me.cmdTranDateLu.UseVisualStyleBackColor = True
        '
        'txtTranDate
        '
        Me.txtTranDate.Location = New System.Drawing.Point(598, 24)
        Me.txtTranDate.Name = "txtTranDate"
        Me.txtTranDate.Size = New System.Drawing.Size(90, 20)
        Me.txtTranDate.TabIndex = 7
        Me.txtTranDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTranDate
        '
        Me.lblTranDate.AutoSize = True
        Me.lblTranDate.Location = New System.Drawing.Point(550, 28)
        Me.lblTranDate.Name = "lblTranDate"
        Me.lblTranDate.Size = New System.Drawing.Size(30, 13)
        Me.lblTranDate.TabIndex = 6
        Me.lblTranDate.Text = "Date"
        '
        'txtRefNo
        '
        Me.txtRefNo.Location = New System.Drawing.Point(420, 56)
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(117, 20)
        Me.txtRefNo.TabIndex = 12
        '
        'lblRefNo
        '
        Me.lblRefNo.AutoSize = True
        Me.lblRefNo.Location = New System.Drawing.Point(373, 60)
        Me.lblRefNo.Name = "lblRefNo"
        Me.lblRefNo.Size = New System.Drawing.Size(41, 13)
        Me.lblRefNo.TabIndex = 11
        Me.lblRefNo.Text = "Ref No"
        '
        'txtPartyDesc
        '
        Me.txtPartyDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyDesc.Location = New System.Drawing.Point(58, 58)
        Me.txtPartyDesc.Name = "txtPartyDesc"
        Me.txtPartyDesc.ReadOnly = True
        Me.txtPartyDesc.Size = New System.Drawing.Size(295, 20)
        Me.txtPartyDesc.TabIndex = 10
        Me.txtPartyDesc.Text = "Government"
        '
        'cboTranType
        '
        Me.cboTranType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTranType.FormattingEnabled = True
        Me.cboTranType.Location = New System.Drawing.Point(58, 24)
        Me.cboTranType.Name = "cboTranType"
        Me.cboTranType.Size = New System.Drawing.Size(117, 21)
        Me.cboTranType.TabIndex = 1
        '
        'lblTranCode
        '
        Me.lblTranCode.AutoSize = True
        Me.lblTranCode.Location = New System.Drawing.Point(11, 28)
        Me.lblTranCode.Name = "lblTranCode"
        Me.lblTranCode.Size = New System.Drawing.Size(31, 13)
        Me.lblTranCode.TabIndex = 0
        Me.lblTranCode.Text = "Type"
        '
        'cboMonth
        '
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(420, 25)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(117, 21)
        Me.cboMonth.TabIndex = 5
        '
        'lblMonth
        '
        Me.lblMonth.AutoSize = True
        Me.lblMonth.Location = New System.Drawing.Point(373, 28)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(37, 13)
        Me.lblMonth.TabIndex = 4
        Me.lblMonth.Text = "Month"
        '
        'cboVatYear
        '
        Me.cboVatYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVatYear.FormattingEnabled = True
        Me.cboVatYear.Location = New System.Drawing.Point(242, 25)
        Me.cboVatYear.Name = "cboVatYear"
        Me.cboVatYear.Size = New System.Drawing.Size(111, 21)
        Me.cboVatYear.TabIndex = 3
        '
        'lblParty
        '
        Me.lblParty.AutoSize = True
        Me.lblParty.Location = New System.Drawing.Point(7, 60)
        Me.lblParty.Name = "lblParty"
        Me.lblParty.Size = New System.Drawing.Size(31, 13)
        Me.lblParty.TabIndex = 9
        Me.lblParty.Text = "Party"
        '
        'lblVatYear
        '
        Me.lblVatYear.AutoSize = True
        Me.lblVatYear.Location = New System.Drawing.Point(191, 29)
        Me.lblVatYear.Name = "lblVatYear"
        Me.lblVatYear.Size = New System.Drawing.Size(29, 13)
        Me.lblVatYear.TabIndex = 2
        Me.lblVatYear.Text = "Year"
        '
        'cboFilterType
        '
        Me.cboFilterType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterType.FormattingEnabled = True
        Me.cboFilterType.Location = New System.Drawing.Point(470, 55)
        Me.cboFilterType.Name = "cboFilterType"
        Me.cboFilterType.Size = New System.Drawing.Size(117, 21)
        Me.cboFilterType.TabIndex = 6
        '
        'lblFilterType
        '
        Me.lblFilterType.AutoSize = True
        Me.lblFilterType.Location = New System.Drawing.Point(423, 59)
        Me.lblFilterType.Name = "lblFilterType"
        Me.lblFilterType.Size = New System.Drawing.Size(31, 13)
        Me.lblFilterType.TabIndex = 5
        Me.lblFilterType.Text = "Type"
        '
        'cboFilterMonth
        '
        Me.cboFilterMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterMonth.FormattingEnabled = True
        Me.cboFilterMonth.Items.AddRange(New Object() {"All", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboFilterMonth.Location = New System.Drawing.Point(256, 55)
        Me.cboFilterMonth.Name = "cboFilterMonth"
        Me.cboFilterMonth.Size = New System.Drawing.Size(124, 21)
        Me.cboFilterMonth.TabIndex = 4
        '
        'lblFilterMonth
        '
        Me.lblFilterMonth.AutoSize = True
        Me.lblFilterMonth.Location = New System.Drawing.Point(207, 59)
        Me.lblFilterMonth.Name = "lblFilterMonth"
        Me.lblFilterMonth.Size = New System.Drawing.Size(37, 13)
        Me.lblFilterMonth.TabIndex = 3
        Me.lblFilterMonth.Text = "Month"
        '
        'txtDueAmount
        '
        Me.txtDueAmount.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDueAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDueAmount.Location = New System.Drawing.Point(667, 55)
        Me.txtDueAmount.Name = "txtDueAmount"
        Me.txtDueAmount.ReadOnly = True
        Me.txtDueAmount.Size = New System.Drawing.Size(96, 20)
        Me.txtDueAmount.TabIndex = 8
        Me.txtDueAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDueAmount
        '
        Me.lblDueAmount.AutoSize = True
        Me.lblDueAmount.Location = New System.Drawing.Point(619, 59)
        Me.lblDueAmount.Name = "lblDueAmount"
        Me.lblDueAmount.Size = New System.Drawing.Size(27, 13)
        Me.lblDueAmount.TabIndex = 7
        Me.lblDueAmount.Text = "Due"
        '
        'frmVatTran
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(794, 576)
        Me.Controls.Add(Me.txtDueAmount)
        Me.Controls.Add(Me.lblDueAmount)
        Me.Controls.Add(Me.cboFilterType)
        Me.Controls.Add(Me.lblFilterType)
        Me.Controls.Add(Me.fraEdit)
        Me.Controls.Add(Me.cboFilterMonth)
        Me.Controls.Add(Me.grdVatTran)
        Me.Controls.Add(Me.lblFilterMonth)
        Me.Controls.Add(Me.lblFilterYear)
        Me.Controls.Add(Me.cboFilterYear)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmVatTran"
        Me.Text = "VAT Transaction Screen"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        CType(Me.grdVatTran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEdit.ResumeLayout(False)
        Me.fraEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cboFilterYear As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilterYear As System.Windows.Forms.Label
    Friend WithEvents grdVatTran As System.Windows.Forms.DataGridView
    Friend WithEvents fraEdit As System.Windows.Forms.GroupBox
    Friend WithEvents lblVatYear As System.Windows.Forms.Label
    Friend WithEvents cboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents cboVatYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboTranType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTranCode As System.Windows.Forms.Label
    Friend WithEvents lblParty As System.Windows.Forms.Label
    Friend WithEvents txtPartyDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents lblRefNo As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents cmdTranDateLu As System.Windows.Forms.Button
    Friend WithEvents txtTranDate As System.Windows.Forms.TextBox
    Friend WithEvents lblTranDate As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents txtNarration As System.Windows.Forms.TextBox
    Friend WithEvents lblNarration As System.Windows.Forms.Label
    Friend WithEvents cmdTender As System.Windows.Forms.Button
    Friend WithEvents colYear As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMonth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colParty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNarration As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVatTranNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboFilterType As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilterType As System.Windows.Forms.Label
    Friend WithEvents cboFilterMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilterMonth As System.Windows.Forms.Label
    Friend WithEvents txtDueAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblDueAmount As System.Windows.Forms.Label
End Class
