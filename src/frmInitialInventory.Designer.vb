<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInitialInventory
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInitialInventory))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdSkuLookup = New System.Windows.Forms.Button
        Me.txtLongDesc = New System.Windows.Forms.TextBox
        Me.txtSku = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.grdItems = New System.Windows.Forms.DataGridView
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMinQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMaxQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAvailQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLocation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDelete = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.fraItemLoc = New System.Windows.Forms.GroupBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.txtAvailQty = New System.Windows.Forms.TextBox
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblAvailQty = New System.Windows.Forms.Label
        Me.txtMaxQty = New System.Windows.Forms.TextBox
        Me.lblMaxQty = New System.Windows.Forms.Label
        Me.txtMinQty = New System.Windows.Forms.TextBox
        Me.lblMinQty = New System.Windows.Forms.Label
        Me.txtWhDesc = New System.Windows.Forms.TextBox
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblWh = New System.Windows.Forms.Label
        Me.txtWarning = New System.Windows.Forms.TextBox
        Me.ssInfo.SuspendLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraItemLoc.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(356, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(208, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Initial Inventory Setup"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(760, 532)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(625, 532)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 582)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(920, 22)
        Me.ssInfo.TabIndex = 8
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(122, 17)
        Me.tssInfo.Text = "Initial Inventory Setup"
        '
        'cmdSkuLookup
        '
        Me.cmdSkuLookup.Location = New System.Drawing.Point(187, 299)
        Me.cmdSkuLookup.Name = "cmdSkuLookup"
        Me.cmdSkuLookup.Size = New System.Drawing.Size(25, 23)
        Me.cmdSkuLookup.TabIndex = 3
        Me.cmdSkuLookup.Text = "..."
        Me.cmdSkuLookup.UseVisualStyleBackColor = True
        '
        'txtLongDesc
        '
        Me.txtLongDesc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLongDesc.Enabled = False
        Me.txtLongDesc.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtLongDesc.Location = New System.Drawing.Point(218, 301)
        Me.txtLongDesc.Name = "txtLongDesc"
        Me.txtLongDesc.ReadOnly = True
        Me.txtLongDesc.Size = New System.Drawing.Size(213, 20)
        Me.txtLongDesc.TabIndex = 4
        Me.txtLongDesc.TabStop = False
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(96, 301)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(85, 20)
        Me.txtSku.TabIndex = 2
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(41, 305)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 1
        Me.lblSku.Text = "Sku"
        '
        'grdItems
        '
        Me.grdItems.AllowUserToAddRows = False
        Me.grdItems.AllowUserToDeleteRows = False
        Me.grdItems.AllowUserToResizeColumns = False
        Me.grdItems.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDesc, Me.colMinQty, Me.colMaxQty, Me.colAvailQty, Me.colLocation, Me.colDelete})
        Me.grdItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdItems.Location = New System.Drawing.Point(17, 29)
        Me.grdItems.Name = "grdItems"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdItems.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdItems.RowHeadersVisible = False
        Me.grdItems.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdItems.Size = New System.Drawing.Size(788, 245)
        Me.grdItems.TabIndex = 0
        Me.grdItems.TabStop = False
        '
        'colSku
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "0"
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle7
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.Width = 75
        '
        'colDesc
        '
        Me.colDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        '
        'colMinQty
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "0.000"
        Me.colMinQty.DefaultCellStyle = DataGridViewCellStyle8
        Me.colMinQty.FillWeight = 75.0!
        Me.colMinQty.HeaderText = "Min Qty"
        Me.colMinQty.Name = "colMinQty"
        '
        'colMaxQty
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.000"
        Me.colMaxQty.DefaultCellStyle = DataGridViewCellStyle9
        Me.colMaxQty.HeaderText = "Max Qty"
        Me.colMaxQty.Name = "colMaxQty"
        '
        'colAvailQty
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "0.000"
        Me.colAvailQty.DefaultCellStyle = DataGridViewCellStyle10
        Me.colAvailQty.HeaderText = "Avail. Qty"
        Me.colAvailQty.Name = "colAvailQty"
        '
        'colLocation
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "0"
        Me.colLocation.DefaultCellStyle = DataGridViewCellStyle11
        Me.colLocation.HeaderText = "Location"
        Me.colLocation.Name = "colLocation"
        Me.colLocation.Width = 150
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
        Me.fraItemLoc.Controls.Add(Me.cmdSkuLookup)
        Me.fraItemLoc.Controls.Add(Me.txtLongDesc)
        Me.fraItemLoc.Controls.Add(Me.txtLocation)
        Me.fraItemLoc.Controls.Add(Me.txtSku)
        Me.fraItemLoc.Controls.Add(Me.lblSku)
        Me.fraItemLoc.Controls.Add(Me.txtAvailQty)
        Me.fraItemLoc.Controls.Add(Me.lblLocation)
        Me.fraItemLoc.Controls.Add(Me.lblAvailQty)
        Me.fraItemLoc.Controls.Add(Me.txtMaxQty)
        Me.fraItemLoc.Controls.Add(Me.lblMaxQty)
        Me.fraItemLoc.Controls.Add(Me.txtMinQty)
        Me.fraItemLoc.Controls.Add(Me.lblMinQty)
        Me.fraItemLoc.Controls.Add(Me.grdItems)
        Me.fraItemLoc.Location = New System.Drawing.Point(54, 101)
        Me.fraItemLoc.Name = "fraItemLoc"
        Me.fraItemLoc.Size = New System.Drawing.Size(826, 375)
        Me.fraItemLoc.TabIndex = 5
        Me.fraItemLoc.TabStop = False
        Me.fraItemLoc.Text = "Initial Item Setup"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(656, 338)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(86, 23)
        Me.cmdAdd.TabIndex = 13
        Me.cmdAdd.Text = "Add"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(267, 339)
        Me.txtLocation.MaxLength = 25
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(164, 20)
        Me.txtLocation.TabIndex = 12
        '
        'txtAvailQty
        '
        Me.txtAvailQty.Location = New System.Drawing.Point(96, 339)
        Me.txtAvailQty.Name = "txtAvailQty"
        Me.txtAvailQty.Size = New System.Drawing.Size(83, 20)
        Me.txtAvailQty.TabIndex = 10
        Me.txtAvailQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Location = New System.Drawing.Point(200, 343)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(48, 13)
        Me.lblLocation.TabIndex = 11
        Me.lblLocation.Text = "Location"
        '
        'lblAvailQty
        '
        Me.lblAvailQty.AutoSize = True
        Me.lblAvailQty.Location = New System.Drawing.Point(41, 343)
        Me.lblAvailQty.Name = "lblAvailQty"
        Me.lblAvailQty.Size = New System.Drawing.Size(49, 13)
        Me.lblAvailQty.TabIndex = 9
        Me.lblAvailQty.Text = "Avail Qty"
        '
        'txtMaxQty
        '
        Me.txtMaxQty.Location = New System.Drawing.Point(656, 302)
        Me.txtMaxQty.Name = "txtMaxQty"
        Me.txtMaxQty.Size = New System.Drawing.Size(83, 20)
        Me.txtMaxQty.TabIndex = 8
        Me.txtMaxQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMaxQty
        '
        Me.lblMaxQty.AutoSize = True
        Me.lblMaxQty.Location = New System.Drawing.Point(594, 306)
        Me.lblMaxQty.Name = "lblMaxQty"
        Me.lblMaxQty.Size = New System.Drawing.Size(46, 13)
        Me.lblMaxQty.TabIndex = 7
        Me.lblMaxQty.Text = "Max Qty"
        '
        'txtMinQty
        '
        Me.txtMinQty.Location = New System.Drawing.Point(500, 302)
        Me.txtMinQty.Name = "txtMinQty"
        Me.txtMinQty.Size = New System.Drawing.Size(83, 20)
        Me.txtMinQty.TabIndex = 6
        Me.txtMinQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMinQty
        '
        Me.lblMinQty.AutoSize = True
        Me.lblMinQty.Location = New System.Drawing.Point(448, 306)
        Me.lblMinQty.Name = "lblMinQty"
        Me.lblMinQty.Size = New System.Drawing.Size(43, 13)
        Me.lblMinQty.TabIndex = 5
        Me.lblMinQty.Text = "Min Qty"
        '
        'txtWhDesc
        '
        Me.txtWhDesc.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtWhDesc.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtWhDesc.Location = New System.Drawing.Point(241, 68)
        Me.txtWhDesc.Name = "txtWhDesc"
        Me.txtWhDesc.Size = New System.Drawing.Size(192, 20)
        Me.txtWhDesc.TabIndex = 4
        Me.txtWhDesc.TabStop = False
        '
        'txtWhId
        '
        Me.txtWhId.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtWhId.Enabled = False
        Me.txtWhId.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtWhId.Location = New System.Drawing.Point(135, 68)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.ReadOnly = True
        Me.txtWhId.Size = New System.Drawing.Size(83, 20)
        Me.txtWhId.TabIndex = 2
        Me.txtWhId.TabStop = False
        '
        'lblWh
        '
        Me.lblWh.AutoSize = True
        Me.lblWh.Location = New System.Drawing.Point(51, 72)
        Me.lblWh.Name = "lblWh"
        Me.lblWh.Size = New System.Drawing.Size(62, 13)
        Me.lblWh.TabIndex = 1
        Me.lblWh.Text = "Warehouse"
        '
        'txtWarning
        '
        Me.txtWarning.BackColor = System.Drawing.SystemColors.Control
        Me.txtWarning.Enabled = False
        Me.txtWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarning.ForeColor = System.Drawing.Color.Red
        Me.txtWarning.Location = New System.Drawing.Point(54, 496)
        Me.txtWarning.MaxLength = 25
        Me.txtWarning.Multiline = True
        Me.txtWarning.Name = "txtWarning"
        Me.txtWarning.ReadOnly = True
        Me.txtWarning.Size = New System.Drawing.Size(510, 76)
        Me.txtWarning.TabIndex = 12
        Me.txtWarning.TabStop = False
        Me.txtWarning.Text = resources.GetString("txtWarning.Text")
        '
        'frmInitialInventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(920, 604)
        Me.Controls.Add(Me.fraItemLoc)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtWarning)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtWhDesc)
        Me.Controls.Add(Me.lblWh)
        Me.Controls.Add(Me.txtWhId)
        Me.Name = "frmInitialInventory"
        Me.Text = "Initial Inventory Setup"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraItemLoc.ResumeLayout(False)
        Me.fraItemLoc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSkuLookup As System.Windows.Forms.Button
    Friend WithEvents txtLongDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents grdItems As System.Windows.Forms.DataGridView
    Friend WithEvents fraItemLoc As System.Windows.Forms.GroupBox
    Friend WithEvents txtWhDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblWh As System.Windows.Forms.Label
    Friend WithEvents txtAvailQty As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailQty As System.Windows.Forms.Label
    Friend WithEvents txtMaxQty As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxQty As System.Windows.Forms.Label
    Friend WithEvents txtMinQty As System.Windows.Forms.TextBox
    Friend WithEvents lblMinQty As System.Windows.Forms.Label
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents txtWarning As System.Windows.Forms.TextBox
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMinQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMaxQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAvailQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLocation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDelete As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
