<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkuLookUp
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
        Me.lblSku = New System.Windows.Forms.Label()
        Me.txtSku = New System.Windows.Forms.TextBox()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.lblDept = New System.Windows.Forms.Label()
        Me.txtDeptNo = New System.Windows.Forms.TextBox()
        Me.cmdDeptLu = New System.Windows.Forms.Button()
        Me.txtDeptName = New System.Windows.Forms.TextBox()
        Me.lblDeptName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.grdSkuLookup = New System.Windows.Forms.DataGridView()
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDept = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDeptDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colRetail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSellingPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.grdSkuLookup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(85, 77)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(29, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "SKU"
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(133, 73)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 1
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Location = New System.Drawing.Point(300, 77)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblDesc.TabIndex = 2
        Me.lblDesc.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(372, 73)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(143, 20)
        Me.txtDescription.TabIndex = 3
        '
        'lblDept
        '
        Me.lblDept.AutoSize = True
        Me.lblDept.Location = New System.Drawing.Point(85, 113)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.Size = New System.Drawing.Size(30, 13)
        Me.lblDept.TabIndex = 4
        Me.lblDept.Text = "Dept"
        '
        'txtDeptNo
        '
        Me.txtDeptNo.Location = New System.Drawing.Point(133, 109)
        Me.txtDeptNo.Name = "txtDeptNo"
        Me.txtDeptNo.Size = New System.Drawing.Size(100, 20)
        Me.txtDeptNo.TabIndex = 5
        '
        'cmdDeptLu
        '
        Me.cmdDeptLu.Location = New System.Drawing.Point(239, 108)
        Me.cmdDeptLu.Name = "cmdDeptLu"
        Me.cmdDeptLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdDeptLu.TabIndex = 6
        Me.cmdDeptLu.Text = "..."
        '
        'txtDeptName
        '
        Me.txtDeptName.Location = New System.Drawing.Point(372, 109)
        Me.txtDeptName.Name = "txtDeptName"
        Me.txtDeptName.Size = New System.Drawing.Size(143, 20)
        Me.txtDeptName.TabIndex = 8
        '
        'lblDeptName
        '
        Me.lblDeptName.AutoSize = True
        Me.lblDeptName.Location = New System.Drawing.Point(300, 113)
        Me.lblDeptName.Name = "lblDeptName"
        Me.lblDeptName.Size = New System.Drawing.Size(61, 13)
        Me.lblDeptName.TabIndex = 7
        Me.lblDeptName.Text = "Dept Name"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(370, 22)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(128, 24)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "SKU Lookup"
        '
        'grdSkuLookup
        '
        Me.grdSkuLookup.AllowUserToAddRows = False
        Me.grdSkuLookup.AllowUserToDeleteRows = False
        Me.grdSkuLookup.AllowUserToOrderColumns = True
        Me.grdSkuLookup.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSkuLookup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSkuLookup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDesc, Me.colDept, Me.colDeptDesc, Me.colCost, Me.colRetail, Me.colSellingPrice, Me.colUom})
        Me.grdSkuLookup.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSkuLookup.Location = New System.Drawing.Point(82, 154)
        Me.grdSkuLookup.MultiSelect = False
        Me.grdSkuLookup.Name = "grdSkuLookup"
        Me.grdSkuLookup.ReadOnly = True
        Me.grdSkuLookup.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdSkuLookup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSkuLookup.Size = New System.Drawing.Size(794, 301)
        Me.grdSkuLookup.TabIndex = 10
        Me.grdSkuLookup.Text = "DataGridView1"
        '
        'colSku
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.ReadOnly = True
        '
        'colDesc
        '
        Me.colDesc.HeaderText = "Description"
        Me.colDesc.Name = "colDesc"
        Me.colDesc.ReadOnly = True
        Me.colDesc.Width = 150
        '
        'colDept
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colDept.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDept.HeaderText = "Dept"
        Me.colDept.Name = "colDept"
        Me.colDept.ReadOnly = True
        Me.colDept.Visible = False
        '
        'colDeptDesc
        '
        Me.colDeptDesc.HeaderText = "Dept Name"
        Me.colDeptDesc.Name = "colDeptDesc"
        Me.colDeptDesc.ReadOnly = True
        Me.colDeptDesc.Width = 150
        '
        'colCost
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "0.00"
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle4
        Me.colCost.HeaderText = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.ReadOnly = True
        '
        'colRetail
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "0.00"
        DataGridViewCellStyle5.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colRetail.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRetail.HeaderText = "Retail"
        Me.colRetail.Name = "colRetail"
        Me.colRetail.ReadOnly = True
        '
        'colSellingPrice
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00"
        DataGridViewCellStyle6.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSellingPrice.DefaultCellStyle = DataGridViewCellStyle6
        Me.colSellingPrice.HeaderText = "Selling Price"
        Me.colSellingPrice.Name = "colSellingPrice"
        Me.colSellingPrice.ReadOnly = True
        '
        'colUom
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colUom.DefaultCellStyle = DataGridViewCellStyle7
        Me.colUom.HeaderText = "UOM"
        Me.colUom.Name = "colUom"
        Me.colUom.ReadOnly = True
        Me.colUom.Width = 50
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(600, 476)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(121, 44)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Text = "O K"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdCancel.Location = New System.Drawing.Point(755, 476)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 44)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(555, 91)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(98, 40)
        Me.cmdSearch.TabIndex = 9
        Me.cmdSearch.Text = "&Search"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 532)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(947, 22)
        Me.ssInfo.TabIndex = 13
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(99, 17)
        Me.tssInfo.Text = "SKU Lookup Screen"
        '
        'frmSkuLookUp
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(947, 554)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grdSkuLookup)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtDeptName)
        Me.Controls.Add(Me.lblDeptName)
        Me.Controls.Add(Me.cmdDeptLu)
        Me.Controls.Add(Me.txtDeptNo)
        Me.Controls.Add(Me.lblDept)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.txtSku)
        Me.Controls.Add(Me.lblSku)
        Me.Name = "frmSkuLookUp"
        Me.Text = "SKU Lookup"
        Me.TopMost = True
        CType(Me.grdSkuLookup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDept As System.Windows.Forms.Label
    Friend WithEvents txtDeptNo As System.Windows.Forms.TextBox
    Friend WithEvents cmdDeptLu As System.Windows.Forms.Button
    Friend WithEvents txtDeptName As System.Windows.Forms.TextBox
    Friend WithEvents lblDeptName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grdSkuLookup As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDept As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDeptDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSellingPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUom As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
