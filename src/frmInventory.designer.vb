<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventory
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSkuLookup As System.Windows.Forms.Button
    Friend WithEvents txtLongDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblLongDesc As System.Windows.Forms.Label
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents grdItemLoc As System.Windows.Forms.DataGridView
    Friend WithEvents fraItemLoc As System.Windows.Forms.GroupBox
    Friend WithEvents cmdWhLookup As System.Windows.Forms.Button
    Friend WithEvents txtWhDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblWh As System.Windows.Forms.Label
    Friend WithEvents txtAvailQty As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailQty As System.Windows.Forms.Label
    Friend WithEvents txtMaxQty As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxQty As System.Windows.Forms.Label
    Friend WithEvents txtMinQty As System.Windows.Forms.TextBox
    Friend WithEvents lblMinQty As System.Windows.Forms.Label
    Friend WithEvents txtOrigAvailQty As System.Windows.Forms.TextBox
    Friend WithEvents lblOrigAvailQty As System.Windows.Forms.Label
    Friend WithEvents txtReasonDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdReasonLu As System.Windows.Forms.Button
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents colWhId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWhDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMinQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrigAvailQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAvailQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReason As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewCheckBoxColumn
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fraAction = New System.Windows.Forms.GroupBox()
        Me.cboAction = New System.Windows.Forms.ComboBox()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSkuLookup = New System.Windows.Forms.Button()
        Me.txtLongDesc = New System.Windows.Forms.TextBox()
        Me.lblLongDesc = New System.Windows.Forms.Label()
        Me.txtSku = New System.Windows.Forms.TextBox()
        Me.lblSku = New System.Windows.Forms.Label()
        Me.grdItemLoc = New System.Windows.Forms.DataGridView()
        Me.colWhId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWhDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMinQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMaxQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOrigAvailQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAvailQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colReason = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDelete = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fraItemLoc = New System.Windows.Forms.GroupBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.txtOrigAvailQty = New System.Windows.Forms.TextBox()
        Me.lblOrigAvailQty = New System.Windows.Forms.Label()
        Me.txtReasonDesc = New System.Windows.Forms.TextBox()
        Me.cmdReasonLu = New System.Windows.Forms.Button()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.lblReason = New System.Windows.Forms.Label()
        Me.txtAvailQty = New System.Windows.Forms.TextBox()
        Me.lblAvailQty = New System.Windows.Forms.Label()
        Me.txtMaxQty = New System.Windows.Forms.TextBox()
        Me.lblMaxQty = New System.Windows.Forms.Label()
        Me.txtMinQty = New System.Windows.Forms.TextBox()
        Me.lblMinQty = New System.Windows.Forms.Label()
        Me.cmdWhLookup = New System.Windows.Forms.Button()
        Me.txtWhDesc = New System.Windows.Forms.TextBox()
        Me.txtWhId = New System.Windows.Forms.TextBox()
        Me.lblWh = New System.Windows.Forms.Label()
        Me.fraAction.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        CType(Me.grdItemLoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraItemLoc.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(310, 44)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(301, 52)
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
        Me.lblTitle.Location = New System.Drawing.Point(348, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(225, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Inventory And Counting"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(760, 532)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(625, 532)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 8
        Me.cmdSave.Text = "&Save"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 582)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(920, 22)
        Me.ssInfo.TabIndex = 10
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(123, 17)
        Me.tssInfo.Text = "Inventory And Counting"
        '
        'cmdSkuLookup
        '
        Me.cmdSkuLookup.Location = New System.Drawing.Point(203, 115)
        Me.cmdSkuLookup.Name = "cmdSkuLookup"
        Me.cmdSkuLookup.Size = New System.Drawing.Size(25, 23)
        Me.cmdSkuLookup.TabIndex = 4
        Me.cmdSkuLookup.Text = "..."
        Me.cmdSkuLookup.UseVisualStyleBackColor = True
        '
        'txtLongDesc
        '
        Me.txtLongDesc.Location = New System.Drawing.Point(312, 117)
        Me.txtLongDesc.Name = "txtLongDesc"
        Me.txtLongDesc.ReadOnly = True
        Me.txtLongDesc.Size = New System.Drawing.Size(213, 20)
        Me.txtLongDesc.TabIndex = 6
        Me.txtLongDesc.TabStop = False
        '
        'lblLongDesc
        '
        Me.lblLongDesc.AutoSize = True
        Me.lblLongDesc.Location = New System.Drawing.Point(246, 120)
        Me.lblLongDesc.Name = "lblLongDesc"
        Me.lblLongDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblLongDesc.TabIndex = 5
        Me.lblLongDesc.Text = "Description"
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(96, 116)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 3
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(51, 120)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 2
        Me.lblSku.Text = "Sku"
        '
        'grdItemLoc
        '
        Me.grdItemLoc.AllowUserToAddRows = False
        Me.grdItemLoc.AllowUserToDeleteRows = False
        Me.grdItemLoc.AllowUserToResizeColumns = False
        Me.grdItemLoc.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdItemLoc.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdItemLoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdItemLoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colWhId, Me.colWhDesc, Me.colMinQty, Me.colMaxQty, Me.colOrigAvailQty, Me.colAvailQty, Me.colReason, Me.colDelete})
        Me.grdItemLoc.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdItemLoc.Location = New System.Drawing.Point(17, 29)
        Me.grdItemLoc.Name = "grdItemLoc"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdItemLoc.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdItemLoc.RowHeadersVisible = False
        Me.grdItemLoc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdItemLoc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdItemLoc.Size = New System.Drawing.Size(788, 245)
        Me.grdItemLoc.TabIndex = 0
        Me.grdItemLoc.TabStop = False
        '
        'colWhId
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "0"
        Me.colWhId.DefaultCellStyle = DataGridViewCellStyle2
        Me.colWhId.HeaderText = "Warehouse"
        Me.colWhId.Name = "colWhId"
        Me.colWhId.Width = 75
        '
        'colWhDesc
        '
        Me.colWhDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colWhDesc.HeaderText = "Description"
        Me.colWhDesc.Name = "colWhDesc"
        '
        'colMinQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMinQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colMinQty.FillWeight = 75.0!
        Me.colMinQty.HeaderText = "Min Qty"
        Me.colMinQty.Name = "colMinQty"
        '
        'colMaxQty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colMaxQty.DefaultCellStyle = DataGridViewCellStyle4
        Me.colMaxQty.HeaderText = "Max Qty"
        Me.colMaxQty.Name = "colMaxQty"
        '
        'colOrigAvailQty
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colOrigAvailQty.DefaultCellStyle = DataGridViewCellStyle5
        Me.colOrigAvailQty.HeaderText = "Orig. Avail Qty"
        Me.colOrigAvailQty.Name = "colOrigAvailQty"
        '
        'colAvailQty
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00"
        Me.colAvailQty.DefaultCellStyle = DataGridViewCellStyle6
        Me.colAvailQty.HeaderText = "Avail. Qty"
        Me.colAvailQty.Name = "colAvailQty"
        '
        'colReason
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "0"
        Me.colReason.DefaultCellStyle = DataGridViewCellStyle8
        Me.colReason.HeaderText = "Reason"
        Me.colReason.Name = "colReason"
        '
        'colDelete
        '
        Me.colDelete.HeaderText = "Remove"
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Width = 50
        '
        'fraItemLoc
        '
        Me.fraItemLoc.Controls.Add(Me.cmdAdd)
        Me.fraItemLoc.Controls.Add(Me.txtOrigAvailQty)
        Me.fraItemLoc.Controls.Add(Me.lblOrigAvailQty)
        Me.fraItemLoc.Controls.Add(Me.txtReasonDesc)
        Me.fraItemLoc.Controls.Add(Me.cmdReasonLu)
        Me.fraItemLoc.Controls.Add(Me.txtReason)
        Me.fraItemLoc.Controls.Add(Me.lblReason)
        Me.fraItemLoc.Controls.Add(Me.txtAvailQty)
        Me.fraItemLoc.Controls.Add(Me.lblAvailQty)
        Me.fraItemLoc.Controls.Add(Me.txtMaxQty)
        Me.fraItemLoc.Controls.Add(Me.lblMaxQty)
        Me.fraItemLoc.Controls.Add(Me.txtMinQty)
        Me.fraItemLoc.Controls.Add(Me.lblMinQty)
        Me.fraItemLoc.Controls.Add(Me.cmdWhLookup)
        Me.fraItemLoc.Controls.Add(Me.txtWhDesc)
        Me.fraItemLoc.Controls.Add(Me.txtWhId)
        Me.fraItemLoc.Controls.Add(Me.lblWh)
        Me.fraItemLoc.Controls.Add(Me.grdItemLoc)
        Me.fraItemLoc.Location = New System.Drawing.Point(54, 144)
        Me.fraItemLoc.Name = "fraItemLoc"
        Me.fraItemLoc.Size = New System.Drawing.Size(826, 372)
        Me.fraItemLoc.TabIndex = 7
        Me.fraItemLoc.TabStop = False
        Me.fraItemLoc.Text = "Item Storage Locations "
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(719, 329)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(86, 23)
        Me.cmdAdd.TabIndex = 17
        Me.cmdAdd.Text = "Update"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'txtOrigAvailQty
        '
        Me.txtOrigAvailQty.Location = New System.Drawing.Point(98, 330)
        Me.txtOrigAvailQty.Name = "txtOrigAvailQty"
        Me.txtOrigAvailQty.ReadOnly = True
        Me.txtOrigAvailQty.Size = New System.Drawing.Size(83, 20)
        Me.txtOrigAvailQty.TabIndex = 10
        Me.txtOrigAvailQty.TabStop = False
        Me.txtOrigAvailQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOrigAvailQty
        '
        Me.lblOrigAvailQty.AutoSize = True
        Me.lblOrigAvailQty.Location = New System.Drawing.Point(14, 334)
        Me.lblOrigAvailQty.Name = "lblOrigAvailQty"
        Me.lblOrigAvailQty.Size = New System.Drawing.Size(74, 13)
        Me.lblOrigAvailQty.TabIndex = 9
        Me.lblOrigAvailQty.Text = "Orig. Avail Qty"
        '
        'txtReasonDesc
        '
        Me.txtReasonDesc.Enabled = False
        Me.txtReasonDesc.Location = New System.Drawing.Point(549, 330)
        Me.txtReasonDesc.Name = "txtReasonDesc"
        Me.txtReasonDesc.Size = New System.Drawing.Size(164, 20)
        Me.txtReasonDesc.TabIndex = 16
        Me.txtReasonDesc.TabStop = False
        '
        'cmdReasonLu
        '
        Me.cmdReasonLu.Location = New System.Drawing.Point(511, 329)
        Me.cmdReasonLu.Name = "cmdReasonLu"
        Me.cmdReasonLu.Size = New System.Drawing.Size(30, 23)
        Me.cmdReasonLu.TabIndex = 15
        Me.cmdReasonLu.Text = "..."
        Me.cmdReasonLu.UseVisualStyleBackColor = True
        '
        'txtReason
        '
        Me.txtReason.Location = New System.Drawing.Point(419, 330)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(83, 20)
        Me.txtReason.TabIndex = 14
        Me.txtReason.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(369, 334)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 13
        Me.lblReason.Text = "Reason"
        '
        'txtAvailQty
        '
        Me.txtAvailQty.Location = New System.Drawing.Point(258, 330)
        Me.txtAvailQty.Name = "txtAvailQty"
        Me.txtAvailQty.Size = New System.Drawing.Size(83, 20)
        Me.txtAvailQty.TabIndex = 12
        Me.txtAvailQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAvailQty
        '
        Me.lblAvailQty.AutoSize = True
        Me.lblAvailQty.Location = New System.Drawing.Point(203, 334)
        Me.lblAvailQty.Name = "lblAvailQty"
        Me.lblAvailQty.Size = New System.Drawing.Size(49, 13)
        Me.lblAvailQty.TabIndex = 11
        Me.lblAvailQty.Text = "Avail Qty"
        '
        'txtMaxQty
        '
        Me.txtMaxQty.Location = New System.Drawing.Point(656, 290)
        Me.txtMaxQty.Name = "txtMaxQty"
        Me.txtMaxQty.Size = New System.Drawing.Size(83, 20)
        Me.txtMaxQty.TabIndex = 8
        Me.txtMaxQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaxQty
        '
        Me.lblMaxQty.AutoSize = True
        Me.lblMaxQty.Location = New System.Drawing.Point(594, 294)
        Me.lblMaxQty.Name = "lblMaxQty"
        Me.lblMaxQty.Size = New System.Drawing.Size(46, 13)
        Me.lblMaxQty.TabIndex = 7
        Me.lblMaxQty.Text = "Max Qty"
        '
        'txtMinQty
        '
        Me.txtMinQty.Location = New System.Drawing.Point(490, 290)
        Me.txtMinQty.Name = "txtMinQty"
        Me.txtMinQty.Size = New System.Drawing.Size(83, 20)
        Me.txtMinQty.TabIndex = 6
        Me.txtMinQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMinQty
        '
        Me.lblMinQty.AutoSize = True
        Me.lblMinQty.Location = New System.Drawing.Point(432, 294)
        Me.lblMinQty.Name = "lblMinQty"
        Me.lblMinQty.Size = New System.Drawing.Size(43, 13)
        Me.lblMinQty.TabIndex = 5
        Me.lblMinQty.Text = "Min Qty"
        '
        'cmdWhLookup
        '
        Me.cmdWhLookup.Location = New System.Drawing.Point(187, 289)
        Me.cmdWhLookup.Name = "cmdWhLookup"
        Me.cmdWhLookup.Size = New System.Drawing.Size(30, 23)
        Me.cmdWhLookup.TabIndex = 3
        Me.cmdWhLookup.Text = "..."
        Me.cmdWhLookup.UseVisualStyleBackColor = True
        '
        'txtWhDesc
        '
        Me.txtWhDesc.Enabled = False
        Me.txtWhDesc.Location = New System.Drawing.Point(223, 290)
        Me.txtWhDesc.Name = "txtWhDesc"
        Me.txtWhDesc.Size = New System.Drawing.Size(192, 20)
        Me.txtWhDesc.TabIndex = 4
        Me.txtWhDesc.TabStop = False
        '
        'txtWhId
        '
        Me.txtWhId.Location = New System.Drawing.Point(98, 290)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.Size = New System.Drawing.Size(83, 20)
        Me.txtWhId.TabIndex = 2
        '
        'lblWh
        '
        Me.lblWh.AutoSize = True
        Me.lblWh.Location = New System.Drawing.Point(14, 294)
        Me.lblWh.Name = "lblWh"
        Me.lblWh.Size = New System.Drawing.Size(62, 13)
        Me.lblWh.TabIndex = 1
        Me.lblWh.Text = "Warehouse"
        '
        'frmInventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 604)
        Me.Controls.Add(Me.fraItemLoc)
        Me.Controls.Add(Me.cmdSkuLookup)
        Me.Controls.Add(Me.txtLongDesc)
        Me.Controls.Add(Me.lblLongDesc)
        Me.Controls.Add(Me.txtSku)
        Me.Controls.Add(Me.lblSku)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmInventory"
        Me.Text = "Inventory And Counting"
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        CType(Me.grdItemLoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraItemLoc.ResumeLayout(False)
        Me.fraItemLoc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
