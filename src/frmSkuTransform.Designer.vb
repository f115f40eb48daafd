<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkuTransform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkuTransform))
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.fraXfmType = New System.Windows.Forms.GroupBox
        Me.rdoManyToOne = New System.Windows.Forms.RadioButton
        Me.rdoOneToMany = New System.Windows.Forms.RadioButton
        Me.fraFromSku = New System.Windows.Forms.GroupBox
        Me.txtFromQty = New System.Windows.Forms.TextBox
        Me.lblFromQty = New System.Windows.Forms.Label
        Me.cmdFromSkuLu = New System.Windows.Forms.Button
        Me.txtFromSkuDesc = New System.Windows.Forms.TextBox
        Me.lblDesc = New System.Windows.Forms.Label
        Me.txtFromSku = New System.Windows.Forms.TextBox
        Me.lblFromSku = New System.Windows.Forms.Label
        Me.pctArrow = New System.Windows.Forms.PictureBox
        Me.fraToSku = New System.Windows.Forms.GroupBox
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.txtToQty = New System.Windows.Forms.TextBox
        Me.lblToQty = New System.Windows.Forms.Label
        Me.txtToSkuDesc = New System.Windows.Forms.TextBox
        Me.cmdToSkuLu = New System.Windows.Forms.Button
        Me.txtToSku = New System.Windows.Forms.TextBox
        Me.lblToSku = New System.Windows.Forms.Label
        Me.grdToSku = New System.Windows.Forms.DataGridView
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSkuDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdTransform = New System.Windows.Forms.Button
        Me.txtReasonDesc = New System.Windows.Forms.TextBox
        Me.cmdReasonLu = New System.Windows.Forms.Button
        Me.txtReason = New System.Windows.Forms.TextBox
        Me.lblReason = New System.Windows.Forms.Label
        Me.txtTransformNo = New System.Windows.Forms.TextBox
        Me.lblTransformNo = New System.Windows.Forms.Label
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.lblWarehouse = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.fraXfmType.SuspendLayout()
        Me.fraFromSku.SuspendLayout()
        CType(Me.pctArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraToSku.SuspendLayout()
        CType(Me.grdToSku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(317, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(153, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Transform SKU"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 508)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(817, 22)
        Me.ssInfo.TabIndex = 14
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(78, 17)
        Me.tssInfo.Text = "Transform SKU"
        '
        'fraXfmType
        '
        Me.fraXfmType.Controls.Add(Me.rdoManyToOne)
        Me.fraXfmType.Controls.Add(Me.rdoOneToMany)
        Me.fraXfmType.Location = New System.Drawing.Point(169, 48)
        Me.fraXfmType.Name = "fraXfmType"
        Me.fraXfmType.Size = New System.Drawing.Size(449, 52)
        Me.fraXfmType.TabIndex = 1
        Me.fraXfmType.TabStop = False
        Me.fraXfmType.Text = "Transformation Type"
        '
        'rdoManyToOne
        '
        Me.rdoManyToOne.AutoSize = True
        Me.rdoManyToOne.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoManyToOne.Location = New System.Drawing.Point(286, 19)
        Me.rdoManyToOne.Name = "rdoManyToOne"
        Me.rdoManyToOne.Size = New System.Drawing.Size(116, 22)
        Me.rdoManyToOne.TabIndex = 1
        Me.rdoManyToOne.TabStop = True
        Me.rdoManyToOne.Text = "Many To One"
        Me.rdoManyToOne.UseVisualStyleBackColor = True
        '
        'rdoOneToMany
        '
        Me.rdoOneToMany.AutoSize = True
        Me.rdoOneToMany.Checked = True
        Me.rdoOneToMany.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoOneToMany.Location = New System.Drawing.Point(68, 19)
        Me.rdoOneToMany.Name = "rdoOneToMany"
        Me.rdoOneToMany.Size = New System.Drawing.Size(116, 22)
        Me.rdoOneToMany.TabIndex = 0
        Me.rdoOneToMany.TabStop = True
        Me.rdoOneToMany.Text = "One To Many"
        Me.rdoOneToMany.UseVisualStyleBackColor = True
        '
        'fraFromSku
        '
        Me.fraFromSku.Controls.Add(Me.txtFromQty)
        Me.fraFromSku.Controls.Add(Me.lblFromQty)
        Me.fraFromSku.Controls.Add(Me.cmdFromSkuLu)
        Me.fraFromSku.Controls.Add(Me.txtFromSkuDesc)
        Me.fraFromSku.Controls.Add(Me.lblDesc)
        Me.fraFromSku.Controls.Add(Me.txtFromSku)
        Me.fraFromSku.Controls.Add(Me.lblFromSku)
        Me.fraFromSku.Location = New System.Drawing.Point(54, 171)
        Me.fraFromSku.Name = "fraFromSku"
        Me.fraFromSku.Size = New System.Drawing.Size(313, 241)
        Me.fraFromSku.TabIndex = 10
        Me.fraFromSku.TabStop = False
        Me.fraFromSku.Text = "From SKU"
        '
        'txtFromQty
        '
        Me.txtFromQty.Location = New System.Drawing.Point(73, 129)
        Me.txtFromQty.Name = "txtFromQty"
        Me.txtFromQty.Size = New System.Drawing.Size(100, 20)
        Me.txtFromQty.TabIndex = 6
        Me.txtFromQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromQty
        '
        Me.lblFromQty.AutoSize = True
        Me.lblFromQty.Location = New System.Drawing.Point(20, 132)
        Me.lblFromQty.Name = "lblFromQty"
        Me.lblFromQty.Size = New System.Drawing.Size(46, 13)
        Me.lblFromQty.TabIndex = 5
        Me.lblFromQty.Text = "Quantity"
        '
        'cmdFromSkuLu
        '
        Me.cmdFromSkuLu.Location = New System.Drawing.Point(180, 56)
        Me.cmdFromSkuLu.Name = "cmdFromSkuLu"
        Me.cmdFromSkuLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdFromSkuLu.TabIndex = 2
        Me.cmdFromSkuLu.Text = "..."
        Me.cmdFromSkuLu.UseVisualStyleBackColor = True
        '
        'txtFromSkuDesc
        '
        Me.txtFromSkuDesc.Enabled = False
        Me.txtFromSkuDesc.Location = New System.Drawing.Point(73, 93)
        Me.txtFromSkuDesc.Name = "txtFromSkuDesc"
        Me.txtFromSkuDesc.Size = New System.Drawing.Size(213, 20)
        Me.txtFromSkuDesc.TabIndex = 4
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Location = New System.Drawing.Point(20, 96)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(32, 13)
        Me.lblDesc.TabIndex = 3
        Me.lblDesc.Text = "Desc"
        '
        'txtFromSku
        '
        Me.txtFromSku.Location = New System.Drawing.Point(73, 57)
        Me.txtFromSku.Name = "txtFromSku"
        Me.txtFromSku.Size = New System.Drawing.Size(100, 20)
        Me.txtFromSku.TabIndex = 1
        Me.txtFromSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromSku
        '
        Me.lblFromSku.AutoSize = True
        Me.lblFromSku.Location = New System.Drawing.Point(20, 60)
        Me.lblFromSku.Name = "lblFromSku"
        Me.lblFromSku.Size = New System.Drawing.Size(26, 13)
        Me.lblFromSku.TabIndex = 0
        Me.lblFromSku.Text = "Sku"
        '
        'pctArrow
        '
        Me.pctArrow.BackColor = System.Drawing.SystemColors.Control
        Me.pctArrow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pctArrow.ErrorImage = Nothing
        Me.pctArrow.Image = CType(resources.GetObject("pctArrow.Image"), System.Drawing.Image)
        Me.pctArrow.InitialImage = Nothing
        Me.pctArrow.Location = New System.Drawing.Point(378, 264)
        Me.pctArrow.Name = "pctArrow"
        Me.pctArrow.Size = New System.Drawing.Size(63, 50)
        Me.pctArrow.TabIndex = 18
        Me.pctArrow.TabStop = False
        '
        'fraToSku
        '
        Me.fraToSku.Controls.Add(Me.cmdUpdate)
        Me.fraToSku.Controls.Add(Me.txtToQty)
        Me.fraToSku.Controls.Add(Me.lblToQty)
        Me.fraToSku.Controls.Add(Me.txtToSkuDesc)
        Me.fraToSku.Controls.Add(Me.cmdToSkuLu)
        Me.fraToSku.Controls.Add(Me.txtToSku)
        Me.fraToSku.Controls.Add(Me.lblToSku)
        Me.fraToSku.Controls.Add(Me.grdToSku)
        Me.fraToSku.Location = New System.Drawing.Point(456, 171)
        Me.fraToSku.Name = "fraToSku"
        Me.fraToSku.Size = New System.Drawing.Size(313, 241)
        Me.fraToSku.TabIndex = 11
        Me.fraToSku.TabStop = False
        Me.fraToSku.Text = "To SKU"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(223, 204)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(75, 23)
        Me.cmdUpdate.TabIndex = 7
        Me.cmdUpdate.Text = "&Add"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'txtToQty
        '
        Me.txtToQty.Location = New System.Drawing.Point(53, 206)
        Me.txtToQty.Name = "txtToQty"
        Me.txtToQty.Size = New System.Drawing.Size(94, 20)
        Me.txtToQty.TabIndex = 6
        Me.txtToQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToQty
        '
        Me.lblToQty.AutoSize = True
        Me.lblToQty.Location = New System.Drawing.Point(11, 209)
        Me.lblToQty.Name = "lblToQty"
        Me.lblToQty.Size = New System.Drawing.Size(26, 13)
        Me.lblToQty.TabIndex = 5
        Me.lblToQty.Text = "Qty."
        '
        'txtToSkuDesc
        '
        Me.txtToSkuDesc.Enabled = False
        Me.txtToSkuDesc.Location = New System.Drawing.Point(153, 177)
        Me.txtToSkuDesc.Name = "txtToSkuDesc"
        Me.txtToSkuDesc.Size = New System.Drawing.Size(145, 20)
        Me.txtToSkuDesc.TabIndex = 4
        '
        'cmdToSkuLu
        '
        Me.cmdToSkuLu.Location = New System.Drawing.Point(122, 177)
        Me.cmdToSkuLu.Name = "cmdToSkuLu"
        Me.cmdToSkuLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdToSkuLu.TabIndex = 3
        Me.cmdToSkuLu.Text = "..."
        Me.cmdToSkuLu.UseVisualStyleBackColor = True
        '
        'txtToSku
        '
        Me.txtToSku.Location = New System.Drawing.Point(53, 179)
        Me.txtToSku.Name = "txtToSku"
        Me.txtToSku.Size = New System.Drawing.Size(63, 20)
        Me.txtToSku.TabIndex = 2
        Me.txtToSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToSku
        '
        Me.lblToSku.AutoSize = True
        Me.lblToSku.Location = New System.Drawing.Point(10, 182)
        Me.lblToSku.Name = "lblToSku"
        Me.lblToSku.Size = New System.Drawing.Size(26, 13)
        Me.lblToSku.TabIndex = 1
        Me.lblToSku.Text = "Sku"
        '
        'grdToSku
        '
        Me.grdToSku.AllowUserToAddRows = False
        Me.grdToSku.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdToSku.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdToSku.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdToSku.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colSkuDesc, Me.colQty})
        Me.grdToSku.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdToSku.Location = New System.Drawing.Point(14, 19)
        Me.grdToSku.Name = "grdToSku"
        Me.grdToSku.RowHeadersVisible = False
        Me.grdToSku.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdToSku.Size = New System.Drawing.Size(284, 150)
        Me.grdToSku.TabIndex = 0
        Me.grdToSku.TabStop = False
        '
        'colSku
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "0"
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.Width = 50
        '
        'colSkuDesc
        '
        Me.colSkuDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSkuDesc.HeaderText = "Description"
        Me.colSkuDesc.Name = "colSkuDesc"
        '
        'colQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colQty.HeaderText = "Qty"
        Me.colQty.Name = "colQty"
        Me.colQty.Width = 50
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(649, 434)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdTransform
        '
        Me.cmdTransform.Location = New System.Drawing.Point(513, 434)
        Me.cmdTransform.Name = "cmdTransform"
        Me.cmdTransform.Size = New System.Drawing.Size(120, 40)
        Me.cmdTransform.TabIndex = 12
        Me.cmdTransform.Text = "&Transform"
        '
        'txtReasonDesc
        '
        Me.txtReasonDesc.Enabled = False
        Me.txtReasonDesc.Location = New System.Drawing.Point(578, 132)
        Me.txtReasonDesc.Name = "txtReasonDesc"
        Me.txtReasonDesc.Size = New System.Drawing.Size(191, 20)
        Me.txtReasonDesc.TabIndex = 9
        '
        'cmdReasonLu
        '
        Me.cmdReasonLu.Location = New System.Drawing.Point(549, 131)
        Me.cmdReasonLu.Name = "cmdReasonLu"
        Me.cmdReasonLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdReasonLu.TabIndex = 8
        Me.cmdReasonLu.Text = "..."
        Me.cmdReasonLu.UseVisualStyleBackColor = True
        '
        'txtReason
        '
        Me.txtReason.Location = New System.Drawing.Point(479, 132)
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(63, 20)
        Me.txtReason.TabIndex = 7
        Me.txtReason.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(426, 136)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 6
        Me.lblReason.Text = "Reason"
        '
        'txtTransformNo
        '
        Me.txtTransformNo.Location = New System.Drawing.Point(149, 132)
        Me.txtTransformNo.Name = "txtTransformNo"
        Me.txtTransformNo.ReadOnly = True
        Me.txtTransformNo.Size = New System.Drawing.Size(100, 20)
        Me.txtTransformNo.TabIndex = 3
        Me.txtTransformNo.TabStop = False
        Me.txtTransformNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTransformNo
        '
        Me.lblTransformNo.AutoSize = True
        Me.lblTransformNo.Location = New System.Drawing.Point(60, 136)
        Me.lblTransformNo.Name = "lblTransformNo"
        Me.lblTransformNo.Size = New System.Drawing.Size(71, 13)
        Me.lblTransformNo.TabIndex = 2
        Me.lblTransformNo.Text = "Transform No"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.Location = New System.Drawing.Point(337, 132)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(68, 20)
        Me.txtWarehouse.TabIndex = 5
        Me.txtWarehouse.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWarehouse
        '
        Me.lblWarehouse.AutoSize = True
        Me.lblWarehouse.Location = New System.Drawing.Point(269, 136)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(62, 13)
        Me.lblWarehouse.TabIndex = 4
        Me.lblWarehouse.Text = "Warehouse"
        '
        'frmSkuTransform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(817, 530)
        Me.Controls.Add(Me.txtWarehouse)
        Me.Controls.Add(Me.lblWarehouse)
        Me.Controls.Add(Me.txtTransformNo)
        Me.Controls.Add(Me.lblTransformNo)
        Me.Controls.Add(Me.txtReasonDesc)
        Me.Controls.Add(Me.cmdReasonLu)
        Me.Controls.Add(Me.txtReason)
        Me.Controls.Add(Me.lblReason)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdTransform)
        Me.Controls.Add(Me.fraToSku)
        Me.Controls.Add(Me.pctArrow)
        Me.Controls.Add(Me.fraFromSku)
        Me.Controls.Add(Me.fraXfmType)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmSkuTransform"
        Me.Text = "Transform SKU"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraXfmType.ResumeLayout(False)
        Me.fraXfmType.PerformLayout()
        Me.fraFromSku.ResumeLayout(False)
        Me.fraFromSku.PerformLayout()
        CType(Me.pctArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraToSku.ResumeLayout(False)
        Me.fraToSku.PerformLayout()
        CType(Me.grdToSku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fraXfmType As System.Windows.Forms.GroupBox
    Friend WithEvents rdoManyToOne As System.Windows.Forms.RadioButton
    Friend WithEvents rdoOneToMany As System.Windows.Forms.RadioButton
    Friend WithEvents fraFromSku As System.Windows.Forms.GroupBox
    Friend WithEvents pctArrow As System.Windows.Forms.PictureBox
    Friend WithEvents fraToSku As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFromSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtFromSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents txtFromSku As System.Windows.Forms.TextBox
    Friend WithEvents lblFromSku As System.Windows.Forms.Label
    Friend WithEvents txtFromQty As System.Windows.Forms.TextBox
    Friend WithEvents lblFromQty As System.Windows.Forms.Label
    Friend WithEvents txtToSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdToSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtToSku As System.Windows.Forms.TextBox
    Friend WithEvents lblToSku As System.Windows.Forms.Label
    Friend WithEvents grdToSku As System.Windows.Forms.DataGridView
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSkuDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtToQty As System.Windows.Forms.TextBox
    Friend WithEvents lblToQty As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdTransform As System.Windows.Forms.Button
    Friend WithEvents txtReasonDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdReasonLu As System.Windows.Forms.Button
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents txtTransformNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTransformNo As System.Windows.Forms.Label
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents lblWarehouse As System.Windows.Forms.Label
End Class
