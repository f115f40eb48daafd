<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcctReceivable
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle

        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle

        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtChange = New System.Windows.Forms.TextBox
        Me.lblChange = New System.Windows.Forms.Label
        Me.cmdTender = New System.Windows.Forms.Button
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtPartyTYpe = New System.Windows.Forms.TextBox
        Me.txtRcvdAmt = New System.Windows.Forms.TextBox
        Me.lblPartyType = New System.Windows.Forms.Label
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.cmdTranDateTo = New System.Windows.Forms.Button
        Me.cmdTranDateFromLu = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraAmounts = New System.Windows.Forms.GroupBox
        Me.lblRcvdAmt = New System.Windows.Forms.Label
        Me.txtDue = New System.Windows.Forms.TextBox
        Me.lblDue = New System.Windows.Forms.Label
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.lblTranDateTo = New System.Windows.Forms.Label
        Me.txtTranDateTo = New System.Windows.Forms.TextBox
        Me.txtTranDateFrom = New System.Windows.Forms.TextBox
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.cmdPartyLookup = New System.Windows.Forms.Button
        Me.txtPartyId = New System.Windows.Forms.TextBox
        Me.lblPartyId = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblTranDate = New System.Windows.Forms.Label
        Me.colPendAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTranAmt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.cmdOk = New System.Windows.Forms.Button
        Me.colAcctTranNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grdAcctTran = New System.Windows.Forms.DataGridView
        Me.colEntityNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTranDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmsMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ssInfo.SuspendLayout()
        Me.fraAmounts.SuspendLayout()
        CType(Me.grdAcctTran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtChange
        '
        Me.txtChange.Location = New System.Drawing.Point(494, 21)
        Me.txtChange.Name = "txtChange"
        Me.txtChange.Size = New System.Drawing.Size(62, 20)
        Me.txtChange.TabIndex = 6
        Me.txtChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblChange
        '
        Me.lblChange.AutoSize = True
        Me.lblChange.Location = New System.Drawing.Point(405, 24)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.Size = New System.Drawing.Size(65, 13)
        Me.lblChange.TabIndex = 5
        Me.lblChange.Text = "Change Amt"
        '
        'cmdTender
        '
        Me.cmdTender.Location = New System.Drawing.Point(313, 13)
        Me.cmdTender.Name = "cmdTender"
        Me.cmdTender.Size = New System.Drawing.Size(78, 37)
        Me.cmdTender.TabIndex = 4
        Me.cmdTender.TabStop = False
        Me.cmdTender.Text = "F2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Tender"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(87, 17)
        Me.tssInfo.Text = "Account Payable"
        '
        'txtPartyTYpe
        '
        Me.txtPartyTYpe.Enabled = False
        Me.txtPartyTYpe.Location = New System.Drawing.Point(534, 70)
        Me.txtPartyTYpe.Name = "txtPartyTYpe"
        Me.txtPartyTYpe.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyTYpe.TabIndex = 6
        Me.txtPartyTYpe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRcvdAmt
        '
        Me.txtRcvdAmt.Location = New System.Drawing.Point(236, 22)
        Me.txtRcvdAmt.Name = "txtRcvdAmt"
        Me.txtRcvdAmt.Size = New System.Drawing.Size(62, 20)
        Me.txtRcvdAmt.TabIndex = 3
        Me.txtRcvdAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPartyType
        '
        Me.lblPartyType.AutoSize = True
        Me.lblPartyType.Location = New System.Drawing.Point(463, 74)
        Me.lblPartyType.Name = "lblPartyType"
        Me.lblPartyType.Size = New System.Drawing.Size(58, 13)
        Me.lblPartyType.TabIndex = 5
        Me.lblPartyType.Text = "Party Type"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 584)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(698, 22)
        Me.ssInfo.TabIndex = 18
        Me.ssInfo.Text = "StatusStrip1"
        '
        'cmdTranDateTo
        '
        Me.cmdTranDateTo.Location = New System.Drawing.Point(411, 110)
        Me.cmdTranDateTo.Name = "cmdTranDateTo"
        Me.cmdTranDateTo.Size = New System.Drawing.Size(22, 23)
        Me.cmdTranDateTo.TabIndex = 12
        Me.cmdTranDateTo.Text = "..."
        '
        'cmdTranDateFromLu
        '
        Me.cmdTranDateFromLu.Location = New System.Drawing.Point(247, 110)
        Me.cmdTranDateFromLu.Name = "cmdTranDateFromLu"
        Me.cmdTranDateFromLu.Size = New System.Drawing.Size(22, 23)
        Me.cmdTranDateFromLu.TabIndex = 9
        Me.cmdTranDateFromLu.Text = "..."
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(513, 532)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 44)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        '
        'fraAmounts
        '
        Me.fraAmounts.Controls.Add(Me.cmdTender)
        Me.fraAmounts.Controls.Add(Me.txtChange)
        Me.fraAmounts.Controls.Add(Me.lblChange)
        Me.fraAmounts.Controls.Add(Me.txtRcvdAmt)
        Me.fraAmounts.Controls.Add(Me.lblRcvdAmt)
        Me.fraAmounts.Controls.Add(Me.txtDue)
        Me.fraAmounts.Controls.Add(Me.lblDue)
        Me.fraAmounts.Location = New System.Drawing.Point(61, 460)
        Me.fraAmounts.Name = "fraAmounts"
        Me.fraAmounts.Size = New System.Drawing.Size(573, 55)
        Me.fraAmounts.TabIndex = 15
        Me.fraAmounts.TabStop = False
        Me.fraAmounts.Text = "Amounts"
        '
        'lblRcvdAmt
        '
        Me.lblRcvdAmt.AutoSize = True
        Me.lblRcvdAmt.Location = New System.Drawing.Point(158, 25)
        Me.lblRcvdAmt.Name = "lblRcvdAmt"
        Me.lblRcvdAmt.Size = New System.Drawing.Size(57, 13)
        Me.lblRcvdAmt.TabIndex = 2
        Me.lblRcvdAmt.Text = "Rcvd. Amt"
        '
        'txtDue
        '
        Me.txtDue.Location = New System.Drawing.Point(81, 22)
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
        Me.lblDue.Location = New System.Drawing.Point(16, 24)
        Me.lblDue.Name = "lblDue"
        Me.lblDue.Size = New System.Drawing.Size(66, 13)
        Me.lblDue.TabIndex = 0
        Me.lblDue.Text = "Due Amount"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(513, 106)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(121, 37)
        Me.cmdSearch.TabIndex = 13
        Me.cmdSearch.Text = "Search"
        '
        'lblTranDateTo
        '
        Me.lblTranDateTo.AutoSize = True
        Me.lblTranDateTo.Location = New System.Drawing.Point(272, 115)
        Me.lblTranDateTo.Name = "lblTranDateTo"
        Me.lblTranDateTo.Size = New System.Drawing.Size(16, 13)
        Me.lblTranDateTo.TabIndex = 10
        Me.lblTranDateTo.Text = "to"
        '
        'txtTranDateTo
        '
        Me.txtTranDateTo.Location = New System.Drawing.Point(294, 111)
        Me.txtTranDateTo.Name = "txtTranDateTo"
        Me.txtTranDateTo.Size = New System.Drawing.Size(102, 20)
        Me.txtTranDateTo.TabIndex = 11
        '
        'txtTranDateFrom
        '
        Me.txtTranDateFrom.Location = New System.Drawing.Point(139, 111)
        Me.txtTranDateFrom.Name = "txtTranDateFrom"
        Me.txtTranDateFrom.Size = New System.Drawing.Size(100, 20)
        Me.txtTranDateFrom.TabIndex = 8
        '
        'txtPartyName
        '
        Me.txtPartyName.Enabled = False
        Me.txtPartyName.Location = New System.Drawing.Point(275, 70)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.Size = New System.Drawing.Size(174, 20)
        Me.txtPartyName.TabIndex = 4
        Me.txtPartyName.TabStop = False
        '
        'cmdPartyLookup
        '
        Me.cmdPartyLookup.Location = New System.Drawing.Point(247, 69)
        Me.cmdPartyLookup.Name = "cmdPartyLookup"
        Me.cmdPartyLookup.Size = New System.Drawing.Size(22, 23)
        Me.cmdPartyLookup.TabIndex = 3
        Me.cmdPartyLookup.Text = "..."
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(139, 70)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyId.TabIndex = 2
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.Location = New System.Drawing.Point(65, 74)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(48, 13)
        Me.lblPartyId.TabIndex = 1
        Me.lblPartyId.Text = "Party No"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(271, 17)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(188, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Account Receivable"
        '
        'lblTranDate
        '
        Me.lblTranDate.AutoSize = True
        Me.lblTranDate.Location = New System.Drawing.Point(65, 115)
        Me.lblTranDate.Name = "lblTranDate"
        Me.lblTranDate.Size = New System.Drawing.Size(55, 13)
        Me.lblTranDate.TabIndex = 7
        Me.lblTranDate.Text = "Tran Date"
        '
        'colPendAmt
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPendAmt.DefaultCellStyle = DataGridViewCellStyle8
        Me.colPendAmt.HeaderText = "Pend. Amt"
        Me.colPendAmt.Name = "colPendAmt"
        '
        'colTranAmt
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colTranAmt.DefaultCellStyle = DataGridViewCellStyle9
        Me.colTranAmt.HeaderText = "Tran Amt."
        Me.colTranAmt.Name = "colTranAmt"
        '
        'colSelect
        '
        Me.colSelect.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSelect.HeaderText = "Select"
        Me.colSelect.Name = "colSelect"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(358, 532)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(121, 44)
        Me.cmdOk.TabIndex = 16
        Me.cmdOk.Text = "O K"
        '
        'colAcctTranNo
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colAcctTranNo.DefaultCellStyle = DataGridViewCellStyle10
        Me.colAcctTranNo.HeaderText = "Acct. Tran #"
        Me.colAcctTranNo.Name = "colAcctTranNo"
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
        Me.grdAcctTran.Location = New System.Drawing.Point(61, 154)
        Me.grdAcctTran.Name = "grdAcctTran"
        Me.grdAcctTran.RowHeadersVisible = False
        Me.grdAcctTran.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAcctTran.Size = New System.Drawing.Size(573, 287)
        Me.grdAcctTran.TabIndex = 14
        '
        'colEntityNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colEntityNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.colEntityNo.HeaderText = "Entity #"
        Me.colEntityNo.Name = "colEntityNo"
        '
        'colTranDate
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colTranDate.DefaultCellStyle = DataGridViewCellStyle3
        Me.colTranDate.HeaderText = "Tran Date"
        Me.colTranDate.Name = "colTranDate"
        '
        'cmsMain
        '
        Me.cmsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TenderToolStripMenuItem})
        Me.cmsMain.Name = "cmsMain"
        Me.cmsMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.cmsMain.Size = New System.Drawing.Size(153, 48)
        '
        'TenderToolStripMenuItem
        '
        Me.TenderToolStripMenuItem.Name = "TenderToolStripMenuItem"
        Me.TenderToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.TenderToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TenderToolStripMenuItem.Text = "Tender"
        '
        'frmAcctReceivable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 606)
        Me.ContextMenuStrip = Me.cmsMain
        Me.Controls.Add(Me.txtPartyTYpe)
        Me.Controls.Add(Me.lblPartyType)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdTranDateTo)
        Me.Controls.Add(Me.cmdTranDateFromLu)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.fraAmounts)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.lblTranDateTo)
        Me.Controls.Add(Me.txtTranDateTo)
        Me.Controls.Add(Me.txtTranDateFrom)
        Me.Controls.Add(Me.txtPartyName)
        Me.Controls.Add(Me.cmdPartyLookup)
        Me.Controls.Add(Me.txtPartyId)
        Me.Controls.Add(Me.lblPartyId)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblTranDate)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grdAcctTran)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmAcctReceivable"
        Me.Text = "Account Receivable"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraAmounts.ResumeLayout(False)
        Me.fraAmounts.PerformLayout()
        CType(Me.grdAcctTran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtChange As System.Windows.Forms.TextBox
    Friend WithEvents lblChange As System.Windows.Forms.Label
    Friend WithEvents cmdTender As System.Windows.Forms.Button
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtPartyTYpe As System.Windows.Forms.TextBox
    Friend WithEvents txtRcvdAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyType As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents cmdTranDateTo As System.Windows.Forms.Button
    Friend WithEvents cmdTranDateFromLu As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents fraAmounts As System.Windows.Forms.GroupBox
    Friend WithEvents lblRcvdAmt As System.Windows.Forms.Label
    Friend WithEvents txtDue As System.Windows.Forms.TextBox
    Friend WithEvents lblDue As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents lblTranDateTo As System.Windows.Forms.Label
    Friend WithEvents txtTranDateTo As System.Windows.Forms.TextBox
    Friend WithEvents txtTranDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents cmdPartyLookup As System.Windows.Forms.Button
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTranDate As System.Windows.Forms.Label
    Friend WithEvents colPendAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents colAcctTranNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdAcctTran As System.Windows.Forms.DataGridView
    Friend WithEvents colEntityNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTranDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmsMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
