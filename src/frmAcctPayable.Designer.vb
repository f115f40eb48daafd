<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcctPayable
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtPartyName = New System.Windows.Forms.TextBox()
        Me.cmdPartyLookup = New System.Windows.Forms.Button()
        Me.txtPartyId = New System.Windows.Forms.TextBox()
        Me.lblPartyId = New System.Windows.Forms.Label()
        Me.lblTranDateTo = New System.Windows.Forms.Label()
        Me.txtTranDateTo = New System.Windows.Forms.TextBox()
        Me.txtTranDateFrom = New System.Windows.Forms.TextBox()
        Me.lblTranDate = New System.Windows.Forms.Label()
        Me.grdAcctTran = New System.Windows.Forms.DataGridView()
        Me.colAcctTranNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEntityNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTranDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTranAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPendAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdTranDateFromLu = New System.Windows.Forms.Button()
        Me.cmdTranDateTo = New System.Windows.Forms.Button()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.fraAmounts = New System.Windows.Forms.GroupBox()
        Me.cmdTender = New System.Windows.Forms.Button()
        Me.txtChange = New System.Windows.Forms.TextBox()
        Me.lblChange = New System.Windows.Forms.Label()
        Me.txtPaid = New System.Windows.Forms.TextBox()
        Me.lblPaid = New System.Windows.Forms.Label()
        Me.txtDue = New System.Windows.Forms.TextBox()
        Me.lblDue = New System.Windows.Forms.Label()
        Me.txtPartyTYpe = New System.Windows.Forms.TextBox()
        Me.lblPartyType = New System.Windows.Forms.Label()
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.grdAcctTran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssInfo.SuspendLayout()
        Me.fraAmounts.SuspendLayout()
        Me.cmsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(238, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(162, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Account Payable"
        '
        'txtPartyName
        '
        Me.txtPartyName.Enabled = False
        Me.txtPartyName.Location = New System.Drawing.Point(242, 62)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.Size = New System.Drawing.Size(174, 20)
        Me.txtPartyName.TabIndex = 4
        Me.txtPartyName.TabStop = False
        '
        'cmdPartyLookup
        '
        Me.cmdPartyLookup.Location = New System.Drawing.Point(214, 61)
        Me.cmdPartyLookup.Name = "cmdPartyLookup"
        Me.cmdPartyLookup.Size = New System.Drawing.Size(22, 23)
        Me.cmdPartyLookup.TabIndex = 3
        Me.cmdPartyLookup.Text = "..."
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(106, 62)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyId.TabIndex = 2
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.Location = New System.Drawing.Point(32, 66)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(48, 13)
        Me.lblPartyId.TabIndex = 1
        Me.lblPartyId.Text = "Party No"
        '
        'lblTranDateTo
        '
        Me.lblTranDateTo.AutoSize = True
        Me.lblTranDateTo.Location = New System.Drawing.Point(239, 107)
        Me.lblTranDateTo.Name = "lblTranDateTo"
        Me.lblTranDateTo.Size = New System.Drawing.Size(16, 13)
        Me.lblTranDateTo.TabIndex = 10
        Me.lblTranDateTo.Text = "to"
        '
        'txtTranDateTo
        '
        Me.txtTranDateTo.Location = New System.Drawing.Point(261, 103)
        Me.txtTranDateTo.Name = "txtTranDateTo"
        Me.txtTranDateTo.Size = New System.Drawing.Size(102, 20)
        Me.txtTranDateTo.TabIndex = 11
        '
        'txtTranDateFrom
        '
        Me.txtTranDateFrom.Location = New System.Drawing.Point(106, 103)
        Me.txtTranDateFrom.Name = "txtTranDateFrom"
        Me.txtTranDateFrom.Size = New System.Drawing.Size(100, 20)
        Me.txtTranDateFrom.TabIndex = 8
        '
        'lblTranDate
        '
        Me.lblTranDate.AutoSize = True
        Me.lblTranDate.Location = New System.Drawing.Point(32, 107)
        Me.lblTranDate.Name = "lblTranDate"
        Me.lblTranDate.Size = New System.Drawing.Size(55, 13)
        Me.lblTranDate.TabIndex = 7
        Me.lblTranDate.Text = "Tran Date"
        '
        'grdAcctTran
        '
        Me.grdAcctTran.AllowUserToAddRows = False
        Me.grdAcctTran.AllowUserToDeleteRows = False
        Me.grdAcctTran.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAcctTran.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAcctTran.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAcctTran.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcctTranNo, Me.colEntityNo, Me.colTranDate, Me.colTranAmt, Me.colPendAmt, Me.colSelect})
        Me.grdAcctTran.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdAcctTran.Location = New System.Drawing.Point(28, 146)
        Me.grdAcctTran.Name = "grdAcctTran"
        Me.grdAcctTran.RowHeadersVisible = False
        Me.grdAcctTran.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAcctTran.Size = New System.Drawing.Size(573, 287)
        Me.grdAcctTran.TabIndex = 14
        '
        'colAcctTranNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAcctTranNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.colAcctTranNo.HeaderText = "Acct. Tran #"
        Me.colAcctTranNo.Name = "colAcctTranNo"
        '
        'colEntityNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEntityNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.colEntityNo.HeaderText = "Entity #"
        Me.colEntityNo.Name = "colEntityNo"
        '
        'colTranDate
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTranDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.colTranDate.HeaderText = "Tran Date"
        Me.colTranDate.Name = "colTranDate"
        '
        'colTranAmt
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTranAmt.DefaultCellStyle = DataGridViewCellStyle5
        Me.colTranAmt.HeaderText = "Tran Amt."
        Me.colTranAmt.Name = "colTranAmt"
        '
        'colPendAmt
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPendAmt.DefaultCellStyle = DataGridViewCellStyle6
        Me.colPendAmt.HeaderText = "Pend. Amt"
        Me.colPendAmt.Name = "colPendAmt"
        '
        'colSelect
        '
        Me.colSelect.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSelect.HeaderText = "Select"
        Me.colSelect.Name = "colSelect"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(480, 524)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 44)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(325, 524)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(121, 44)
        Me.cmdOk.TabIndex = 16
        Me.cmdOk.Text = "O K"
        '
        'cmdTranDateFromLu
        '
        Me.cmdTranDateFromLu.Location = New System.Drawing.Point(214, 102)
        Me.cmdTranDateFromLu.Name = "cmdTranDateFromLu"
        Me.cmdTranDateFromLu.Size = New System.Drawing.Size(22, 23)
        Me.cmdTranDateFromLu.TabIndex = 9
        Me.cmdTranDateFromLu.Text = "..."
        '
        'cmdTranDateTo
        '
        Me.cmdTranDateTo.Location = New System.Drawing.Point(378, 102)
        Me.cmdTranDateTo.Name = "cmdTranDateTo"
        Me.cmdTranDateTo.Size = New System.Drawing.Size(22, 23)
        Me.cmdTranDateTo.TabIndex = 12
        Me.cmdTranDateTo.Text = "..."
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 588)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(676, 22)
        Me.ssInfo.TabIndex = 18
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(101, 17)
        Me.tssInfo.Text = "Account Receivable"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(480, 98)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(121, 37)
        Me.cmdSearch.TabIndex = 13
        Me.cmdSearch.Text = "Search"
        '
        'fraAmounts
        '
        Me.fraAmounts.Controls.Add(Me.cmdTender)
        Me.fraAmounts.Controls.Add(Me.txtChange)
        Me.fraAmounts.Controls.Add(Me.lblChange)
        Me.fraAmounts.Controls.Add(Me.txtPaid)
        Me.fraAmounts.Controls.Add(Me.lblPaid)
        Me.fraAmounts.Controls.Add(Me.txtDue)
        Me.fraAmounts.Controls.Add(Me.lblDue)
        Me.fraAmounts.Location = New System.Drawing.Point(28, 452)
        Me.fraAmounts.Name = "fraAmounts"
        Me.fraAmounts.Size = New System.Drawing.Size(573, 55)
        Me.fraAmounts.TabIndex = 15
        Me.fraAmounts.TabStop = False
        Me.fraAmounts.Text = "Amounts"
        '
        'cmdTender
        '
        Me.cmdTender.Location = New System.Drawing.Point(310, 12)
        Me.cmdTender.Name = "cmdTender"
        Me.cmdTender.Size = New System.Drawing.Size(78, 37)
        Me.cmdTender.TabIndex = 4
        Me.cmdTender.TabStop = False
        Me.cmdTender.Text = "F2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tender"
        '
        'txtChange
        '
        Me.txtChange.Location = New System.Drawing.Point(491, 20)
        Me.txtChange.Name = "txtChange"
        Me.txtChange.Size = New System.Drawing.Size(62, 20)
        Me.txtChange.TabIndex = 6
        Me.txtChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChange
        '
        Me.lblChange.AutoSize = True
        Me.lblChange.Location = New System.Drawing.Point(402, 23)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.Size = New System.Drawing.Size(83, 13)
        Me.lblChange.TabIndex = 5
        Me.lblChange.Text = "Change Amount"
        '
        'txtPaid
        '
        Me.txtPaid.Location = New System.Drawing.Point(233, 21)
        Me.txtPaid.Name = "txtPaid"
        Me.txtPaid.Size = New System.Drawing.Size(62, 20)
        Me.txtPaid.TabIndex = 3
        Me.txtPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPaid
        '
        Me.lblPaid.AutoSize = True
        Me.lblPaid.Location = New System.Drawing.Point(155, 24)
        Me.lblPaid.Name = "lblPaid"
        Me.lblPaid.Size = New System.Drawing.Size(67, 13)
        Me.lblPaid.TabIndex = 2
        Me.lblPaid.Text = "Paid Amount"
        '
        'txtDue
        '
        Me.txtDue.Location = New System.Drawing.Point(78, 21)
        Me.txtDue.Name = "txtDue"
        Me.txtDue.ReadOnly = True
        Me.txtDue.Size = New System.Drawing.Size(62, 20)
        Me.txtDue.TabIndex = 1
        Me.txtDue.TabStop = False
        Me.txtDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDue
        '
        Me.lblDue.AutoSize = True
        Me.lblDue.Location = New System.Drawing.Point(13, 23)
        Me.lblDue.Name = "lblDue"
        Me.lblDue.Size = New System.Drawing.Size(66, 13)
        Me.lblDue.TabIndex = 0
        Me.lblDue.Text = "Due Amount"
        '
        'txtPartyTYpe
        '
        Me.txtPartyTYpe.Enabled = False
        Me.txtPartyTYpe.Location = New System.Drawing.Point(501, 62)
        Me.txtPartyTYpe.Name = "txtPartyTYpe"
        Me.txtPartyTYpe.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyTYpe.TabIndex = 6
        Me.txtPartyTYpe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPartyType
        '
        Me.lblPartyType.AutoSize = True
        Me.lblPartyType.Location = New System.Drawing.Point(430, 66)
        Me.lblPartyType.Name = "lblPartyType"
        Me.lblPartyType.Size = New System.Drawing.Size(58, 13)
        Me.lblPartyType.TabIndex = 5
        Me.lblPartyType.Text = "Party Type"
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TenderToolStripMenuItem})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cmsMain.Size = New System.Drawing.Size(139, 26)
        '
        'TenderToolStripMenuItem
        '
        Me.TenderToolStripMenuItem.Name = "TenderToolStripMenuItem"
        Me.TenderToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.TenderToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.TenderToolStripMenuItem.Text = "Tender"
        '
        'frmAcctPayable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 610)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Controls.Add(Me.txtPartyTYpe)
        Me.Controls.Add(Me.lblPartyType)
        Me.Controls.Add(Me.fraAmounts)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdTranDateTo)
        Me.Controls.Add(Me.cmdTranDateFromLu)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grdAcctTran)
        Me.Controls.Add(Me.lblTranDateTo)
        Me.Controls.Add(Me.txtTranDateTo)
        Me.Controls.Add(Me.txtTranDateFrom)
        Me.Controls.Add(Me.lblTranDate)
        Me.Controls.Add(Me.txtPartyName)
        Me.Controls.Add(Me.cmdPartyLookup)
        Me.Controls.Add(Me.txtPartyId)
        Me.Controls.Add(Me.lblPartyId)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmAcctPayable"
        Me.Text = "Account Payable"
        CType(Me.grdAcctTran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraAmounts.ResumeLayout(False)
        Me.fraAmounts.PerformLayout()
        Me.cmsMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents cmdPartyLookup As System.Windows.Forms.Button
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents lblTranDateTo As System.Windows.Forms.Label
    Friend WithEvents txtTranDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtTranDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTranDate As System.Windows.Forms.Label
    Friend WithEvents grdAcctTran As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdTranDateFromLu As System.Windows.Forms.Button
    Friend WithEvents cmdTranDateTo As System.Windows.Forms.Button
    Friend WithEvents colAcctTranNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEntityNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPendAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents fraAmounts As System.Windows.Forms.GroupBox
    Friend WithEvents txtDue As System.Windows.Forms.TextBox
    Friend WithEvents lblDue As System.Windows.Forms.Label
    Friend WithEvents txtChange As System.Windows.Forms.TextBox
    Friend WithEvents lblChange As System.Windows.Forms.Label
    Friend WithEvents txtPaid As System.Windows.Forms.TextBox
    Friend WithEvents lblPaid As System.Windows.Forms.Label
    Friend WithEvents cmdTender As System.Windows.Forms.Button
    Friend WithEvents txtPartyTYpe As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyType As System.Windows.Forms.Label
    Friend WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
