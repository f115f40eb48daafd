<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptGenExpenses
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdFetch = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblAcctCode = New System.Windows.Forms.Label
        Me.txtAcctCode = New System.Windows.Forms.TextBox
        Me.txtAcctDesc = New System.Windows.Forms.TextBox
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.lblPartyId = New System.Windows.Forms.Label
        Me.txtPartyId = New System.Windows.Forms.TextBox
        Me.cmdAcctCodeLookup = New System.Windows.Forms.Button
        Me.cmdPartyLookup = New System.Windows.Forms.Button
        Me.cmdTranDateFromLu = New System.Windows.Forms.Button
        Me.lblTranDateFrom = New System.Windows.Forms.Label
        Me.txtTranDateFrom = New System.Windows.Forms.TextBox
        Me.cmdTranDateToLu = New System.Windows.Forms.Button
        Me.txtTranDateTo = New System.Windows.Forms.TextBox
        Me.lblTranDateTo = New System.Windows.Forms.Label
        Me.grdEgDetails = New System.Windows.Forms.DataGridView
        Me.colTranNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTranDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPartyId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPartyName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ssInfo.SuspendLayout()
        CType(Me.grdEgDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(318, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(235, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "General Expenses Report"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(687, 424)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdFetch
        '
        Me.cmdFetch.Location = New System.Drawing.Point(551, 424)
        Me.cmdFetch.Name = "cmdFetch"
        Me.cmdFetch.Size = New System.Drawing.Size(120, 40)
        Me.cmdFetch.TabIndex = 16
        Me.cmdFetch.Text = "&Fetch"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 488)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(858, 22)
        Me.ssInfo.TabIndex = 18
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(129, 17)
        Me.tssInfo.Text = "General Expenses Report"
        '
        'lblAcctCode
        '
        Me.lblAcctCode.AutoSize = True
        Me.lblAcctCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcctCode.Location = New System.Drawing.Point(48, 56)
        Me.lblAcctCode.Name = "lblAcctCode"
        Me.lblAcctCode.Size = New System.Drawing.Size(75, 13)
        Me.lblAcctCode.TabIndex = 1
        Me.lblAcctCode.Text = "&Account Code"
        '
        'txtAcctCode
        '
        Me.txtAcctCode.Location = New System.Drawing.Point(130, 52)
        Me.txtAcctCode.Name = "txtAcctCode"
        Me.txtAcctCode.Size = New System.Drawing.Size(100, 20)
        Me.txtAcctCode.TabIndex = 2
        Me.txtAcctCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAcctDesc
        '
        Me.txtAcctDesc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtAcctDesc.Location = New System.Drawing.Point(266, 52)
        Me.txtAcctDesc.Name = "txtAcctDesc"
        Me.txtAcctDesc.ReadOnly = True
        Me.txtAcctDesc.Size = New System.Drawing.Size(161, 20)
        Me.txtAcctDesc.TabIndex = 4
        Me.txtAcctDesc.TabStop = False
        '
        'txtPartyName
        '
        Me.txtPartyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPartyName.Location = New System.Drawing.Point(602, 53)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.ReadOnly = True
        Me.txtPartyName.Size = New System.Drawing.Size(205, 20)
        Me.txtPartyName.TabIndex = 8
        Me.txtPartyName.TabStop = False
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPartyId.Location = New System.Drawing.Point(453, 56)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(31, 13)
        Me.lblPartyId.TabIndex = 5
        Me.lblPartyId.Text = "&Party"
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(490, 52)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(74, 20)
        Me.txtPartyId.TabIndex = 6
        Me.txtPartyId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdAcctCodeLookup
        '
        Me.cmdAcctCodeLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAcctCodeLookup.Location = New System.Drawing.Point(236, 50)
        Me.cmdAcctCodeLookup.Name = "cmdAcctCodeLookup"
        Me.cmdAcctCodeLookup.Size = New System.Drawing.Size(24, 23)
        Me.cmdAcctCodeLookup.TabIndex = 3
        Me.cmdAcctCodeLookup.Text = "..."
        '
        'cmdPartyLookup
        '
        Me.cmdPartyLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPartyLookup.Location = New System.Drawing.Point(572, 51)
        Me.cmdPartyLookup.Name = "cmdPartyLookup"
        Me.cmdPartyLookup.Size = New System.Drawing.Size(24, 23)
        Me.cmdPartyLookup.TabIndex = 7
        Me.cmdPartyLookup.Text = "..."
        '
        'cmdTranDateFromLu
        '
        Me.cmdTranDateFromLu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTranDateFromLu.Location = New System.Drawing.Point(236, 89)
        Me.cmdTranDateFromLu.Name = "cmdTranDateFromLu"
        Me.cmdTranDateFromLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdTranDateFromLu.TabIndex = 11
        Me.cmdTranDateFromLu.TabStop = False
        Me.cmdTranDateFromLu.Text = "..."
        '
        'lblTranDateFrom
        '
        Me.lblTranDateFrom.AutoSize = True
        Me.lblTranDateFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTranDateFrom.Location = New System.Drawing.Point(48, 94)
        Me.lblTranDateFrom.Name = "lblTranDateFrom"
        Me.lblTranDateFrom.Size = New System.Drawing.Size(55, 13)
        Me.lblTranDateFrom.TabIndex = 9
        Me.lblTranDateFrom.Text = "Tran Date"
        '
        'txtTranDateFrom
        '
        Me.txtTranDateFrom.Location = New System.Drawing.Point(130, 90)
        Me.txtTranDateFrom.Name = "txtTranDateFrom"
        Me.txtTranDateFrom.Size = New System.Drawing.Size(100, 20)
        Me.txtTranDateFrom.TabIndex = 10
        Me.txtTranDateFrom.TabStop = False
        Me.txtTranDateFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdTranDateToLu
        '
        Me.cmdTranDateToLu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTranDateToLu.Location = New System.Drawing.Point(403, 87)
        Me.cmdTranDateToLu.Name = "cmdTranDateToLu"
        Me.cmdTranDateToLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdTranDateToLu.TabIndex = 14
        Me.cmdTranDateToLu.TabStop = False
        Me.cmdTranDateToLu.Text = "..."
        '
        'txtTranDateTo
        '
        Me.txtTranDateTo.Location = New System.Drawing.Point(297, 90)
        Me.txtTranDateTo.Name = "txtTranDateTo"
        Me.txtTranDateTo.Size = New System.Drawing.Size(100, 20)
        Me.txtTranDateTo.TabIndex = 13
        Me.txtTranDateTo.TabStop = False
        Me.txtTranDateTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTranDateTo
        '
        Me.lblTranDateTo.AutoSize = True
        Me.lblTranDateTo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTranDateTo.Location = New System.Drawing.Point(271, 94)
        Me.lblTranDateTo.Name = "lblTranDateTo"
        Me.lblTranDateTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTranDateTo.TabIndex = 12
        Me.lblTranDateTo.Text = "&To"
        '
        'grdEgDetails
        '
        Me.grdEgDetails.AllowUserToAddRows = False
        Me.grdEgDetails.AllowUserToDeleteRows = False
        Me.grdEgDetails.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdEgDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdEgDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEgDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTranNo, Me.colTranDate, Me.colPartyId, Me.colPartyName, Me.colAmount})
        Me.grdEgDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdEgDetails.Location = New System.Drawing.Point(51, 130)
        Me.grdEgDetails.Name = "grdEgDetails"
        Me.grdEgDetails.RowHeadersVisible = False
        Me.grdEgDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEgDetails.Size = New System.Drawing.Size(756, 273)
        Me.grdEgDetails.TabIndex = 15
        '
        'colTranNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTranNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTranNo.HeaderText = "Tran #"
        Me.colTranNo.Name = "colTranNo"
        Me.colTranNo.Width = 70
        '
        'colTranDate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "dd/MM/yyyy"
        Me.colTranDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTranDate.HeaderText = "Tran Date"
        Me.colTranDate.Name = "colTranDate"
        '
        'colPartyId
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPartyId.DefaultCellStyle = DataGridViewCellStyle4
        Me.colPartyId.HeaderText = "Party"
        Me.colPartyId.Name = "colPartyId"
        Me.colPartyId.Width = 50
        '
        'colPartyName
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colPartyName.DefaultCellStyle = DataGridViewCellStyle5
        Me.colPartyName.HeaderText = "Name"
        Me.colPartyName.Name = "colPartyName"
        Me.colPartyName.Width = 150
        '
        'colAmount
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00"
        Me.colAmount.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAmount.HeaderText = "Amount"
        Me.colAmount.Name = "colAmount"
        '
        'rptGenExpenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 510)
        Me.Controls.Add(Me.grdEgDetails)
        Me.Controls.Add(Me.lblTranDateTo)
        Me.Controls.Add(Me.cmdTranDateToLu)
        Me.Controls.Add(Me.txtTranDateTo)
        Me.Controls.Add(Me.cmdTranDateFromLu)
        Me.Controls.Add(Me.lblTranDateFrom)
        Me.Controls.Add(Me.txtTranDateFrom)
        Me.Controls.Add(Me.lblAcctCode)
        Me.Controls.Add(Me.txtAcctCode)
        Me.Controls.Add(Me.txtAcctDesc)
        Me.Controls.Add(Me.txtPartyName)
        Me.Controls.Add(Me.lblPartyId)
        Me.Controls.Add(Me.txtPartyId)
        Me.Controls.Add(Me.cmdAcctCodeLookup)
        Me.Controls.Add(Me.cmdPartyLookup)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdFetch)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "rptGenExpenses"
        Me.Text = "General Expenses Report"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        CType(Me.grdEgDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdFetch As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblAcctCode As System.Windows.Forms.Label
    Friend WithEvents txtAcctCode As System.Windows.Forms.TextBox
    Friend WithEvents txtAcctDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents cmdAcctCodeLookup As System.Windows.Forms.Button
    Friend WithEvents cmdPartyLookup As System.Windows.Forms.Button
    Friend WithEvents cmdTranDateFromLu As System.Windows.Forms.Button
    Friend WithEvents lblTranDateFrom As System.Windows.Forms.Label
    Friend WithEvents txtTranDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents cmdTranDateToLu As System.Windows.Forms.Button
    Friend WithEvents txtTranDateTo As System.Windows.Forms.TextBox
    Friend WithEvents lblTranDateTo As System.Windows.Forms.Label
    Friend WithEvents grdEgDetails As System.Windows.Forms.DataGridView
    Friend WithEvents colTranNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPartyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPartyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
