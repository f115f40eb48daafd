<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkuAlias
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.cmdSkuLookup = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtSku = New System.Windows.Forms.TextBox()
        Me.lblSku = New System.Windows.Forms.Label()
        Me.grdSkuAlias = New System.Windows.Forms.DataGridView()
        Me.colSkuAlias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIsBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDefaultQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fraEditFrame = New System.Windows.Forms.GroupBox()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.txtDefaultQty = New System.Windows.Forms.TextBox()
        Me.lblDefaultQty = New System.Windows.Forms.Label()
        Me.cboBarcode = New System.Windows.Forms.ComboBox()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.txtAlias = New System.Windows.Forms.TextBox()
        Me.lblAlias = New System.Windows.Forms.Label()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        CType(Me.grdSkuAlias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraEditFrame.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(142, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(214, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Sku Alias Maintenance"
        '
        'cmdSkuLookup
        '
        Me.cmdSkuLookup.Location = New System.Drawing.Point(209, 56)
        Me.cmdSkuLookup.Name = "cmdSkuLookup"
        Me.cmdSkuLookup.Size = New System.Drawing.Size(25, 23)
        Me.cmdSkuLookup.TabIndex = 11
        Me.cmdSkuLookup.Text = "..."
        Me.cmdSkuLookup.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(240, 57)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(213, 20)
        Me.txtDescription.TabIndex = 13
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(102, 57)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 10
        Me.txtSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(42, 61)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 9
        Me.lblSku.Text = "Sku"
        '
        'grdSkuAlias
        '
        Me.grdSkuAlias.AllowUserToAddRows = False
        Me.grdSkuAlias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSkuAlias.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSkuAlias, Me.colIsBarcode, Me.colDefaultQty})
        Me.grdSkuAlias.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSkuAlias.Location = New System.Drawing.Point(45, 94)
        Me.grdSkuAlias.MultiSelect = False
        Me.grdSkuAlias.Name = "grdSkuAlias"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSkuAlias.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdSkuAlias.RowHeadersVisible = False
        Me.grdSkuAlias.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSkuAlias.Size = New System.Drawing.Size(408, 150)
        Me.grdSkuAlias.TabIndex = 14
        '
        'colSkuAlias
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.colSkuAlias.DefaultCellStyle = DataGridViewCellStyle6
        Me.colSkuAlias.HeaderText = "Alias"
        Me.colSkuAlias.Name = "colSkuAlias"
        Me.colSkuAlias.Width = 200
        '
        'colIsBarcode
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.colIsBarcode.DefaultCellStyle = DataGridViewCellStyle7
        Me.colIsBarcode.HeaderText = "Barcode"
        Me.colIsBarcode.Name = "colIsBarcode"
        '
        'colDefaultQty
        '
        Me.colDefaultQty.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colDefaultQty.DefaultCellStyle = DataGridViewCellStyle8
        Me.colDefaultQty.HeaderText = "Def. Qty."
        Me.colDefaultQty.Name = "colDefaultQty"
        '
        'fraEditFrame
        '
        Me.fraEditFrame.Controls.Add(Me.cmdUpdate)
        Me.fraEditFrame.Controls.Add(Me.txtDefaultQty)
        Me.fraEditFrame.Controls.Add(Me.lblDefaultQty)
        Me.fraEditFrame.Controls.Add(Me.cboBarcode)
        Me.fraEditFrame.Controls.Add(Me.lblBarcode)
        Me.fraEditFrame.Controls.Add(Me.txtAlias)
        Me.fraEditFrame.Controls.Add(Me.lblAlias)
        Me.fraEditFrame.Location = New System.Drawing.Point(45, 263)
        Me.fraEditFrame.Name = "fraEditFrame"
        Me.fraEditFrame.Size = New System.Drawing.Size(408, 80)
        Me.fraEditFrame.TabIndex = 15
        Me.fraEditFrame.TabStop = False
        Me.fraEditFrame.Text = "Sku Alias Edit"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(338, 23)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(62, 46)
        Me.cmdUpdate.TabIndex = 6
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'txtDefaultQty
        '
        Me.txtDefaultQty.Location = New System.Drawing.Point(236, 49)
        Me.txtDefaultQty.Name = "txtDefaultQty"
        Me.txtDefaultQty.Size = New System.Drawing.Size(88, 20)
        Me.txtDefaultQty.TabIndex = 5
        Me.txtDefaultQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDefaultQty
        '
        Me.lblDefaultQty.AutoSize = True
        Me.lblDefaultQty.Location = New System.Drawing.Point(170, 52)
        Me.lblDefaultQty.Name = "lblDefaultQty"
        Me.lblDefaultQty.Size = New System.Drawing.Size(60, 13)
        Me.lblDefaultQty.TabIndex = 4
        Me.lblDefaultQty.Text = "Default Qty"
        '
        'cboBarcode
        '
        Me.cboBarcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcode.FormattingEnabled = True
        Me.cboBarcode.Location = New System.Drawing.Point(73, 49)
        Me.cboBarcode.Name = "cboBarcode"
        Me.cboBarcode.Size = New System.Drawing.Size(74, 21)
        Me.cboBarcode.TabIndex = 3
        '
        'lblBarcode
        '
        Me.lblBarcode.AutoSize = True
        Me.lblBarcode.Location = New System.Drawing.Point(17, 53)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.Size = New System.Drawing.Size(47, 13)
        Me.lblBarcode.TabIndex = 2
        Me.lblBarcode.Text = "Barcode"
        '
        'txtAlias
        '
        Me.txtAlias.Location = New System.Drawing.Point(73, 23)
        Me.txtAlias.Name = "txtAlias"
        Me.txtAlias.Size = New System.Drawing.Size(251, 20)
        Me.txtAlias.TabIndex = 1
        '
        'lblAlias
        '
        Me.lblAlias.AutoSize = True
        Me.lblAlias.Location = New System.Drawing.Point(18, 26)
        Me.lblAlias.Name = "lblAlias"
        Me.lblAlias.Size = New System.Drawing.Size(29, 13)
        Me.lblAlias.TabIndex = 0
        Me.lblAlias.Text = "Alias"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 418)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(498, 22)
        Me.ssInfo.TabIndex = 16
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(85, 17)
        Me.tssInfo.Text = "Sku Alias Master"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(333, 361)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 23
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(197, 359)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 22
        Me.cmdSave.Text = "&Save"
        '
        'frmSkuAlias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(498, 440)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.fraEditFrame)
        Me.Controls.Add(Me.grdSkuAlias)
        Me.Controls.Add(Me.cmdSkuLookup)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtSku)
        Me.Controls.Add(Me.lblSku)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmSkuAlias"
        Me.Text = "Sku Alias Maintenance"
        CType(Me.grdSkuAlias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraEditFrame.ResumeLayout(False)
        Me.fraEditFrame.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdSkuLookup As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents grdSkuAlias As System.Windows.Forms.DataGridView
    Friend WithEvents colSkuAlias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIsBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDefaultQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fraEditFrame As System.Windows.Forms.GroupBox
    Friend WithEvents txtAlias As System.Windows.Forms.TextBox
    Friend WithEvents lblAlias As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents txtDefaultQty As System.Windows.Forms.TextBox
    Friend WithEvents lblDefaultQty As System.Windows.Forms.Label
    Friend WithEvents cboBarcode As System.Windows.Forms.ComboBox
    Friend WithEvents lblBarcode As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
