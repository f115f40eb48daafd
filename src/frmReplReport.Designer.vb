<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplReport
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
        Me.lblDept = New System.Windows.Forms.Label
        Me.txtDept = New System.Windows.Forms.TextBox
        Me.cmdFetch = New System.Windows.Forms.Button
        Me.grdReplenish = New System.Windows.Forms.DataGridView
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMinQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOnOrderQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAvailQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colMaxQty = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblWh = New System.Windows.Forms.Label
        Me.txtWh = New System.Windows.Forms.TextBox
        Me.cmdConvertToOrder = New System.Windows.Forms.Button
        Me.lblReplReport = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtDeptDesc = New System.Windows.Forms.TextBox
        Me.cmdDeptLu = New System.Windows.Forms.Button
        CType(Me.grdReplenish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDept
        '
        Me.lblDept.AutoSize = True
        Me.lblDept.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDept.Location = New System.Drawing.Point(314, 70)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.Size = New System.Drawing.Size(41, 16)
        Me.lblDept.TabIndex = 3
        Me.lblDept.Text = "&Dept"
        '
        'txtDept
        '
        Me.txtDept.Location = New System.Drawing.Point(360, 68)
        Me.txtDept.Name = "txtDept"
        Me.txtDept.Size = New System.Drawing.Size(93, 20)
        Me.txtDept.TabIndex = 4
        Me.txtDept.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdFetch
        '
        Me.cmdFetch.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdFetch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdFetch.Location = New System.Drawing.Point(712, 55)
        Me.cmdFetch.Name = "cmdFetch"
        Me.cmdFetch.Size = New System.Drawing.Size(124, 45)
        Me.cmdFetch.TabIndex = 5
        Me.cmdFetch.Text = "&Fetch"
        '
        'grdReplenish
        '
        Me.grdReplenish.AllowUserToAddRows = False
        Me.grdReplenish.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReplenish.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdReplenish.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDescription, Me.colMinQty, Me.colOnOrderQty, Me.colAvailQty, Me.colSelect, Me.colMaxQty})
        Me.grdReplenish.Location = New System.Drawing.Point(83, 114)
        Me.grdReplenish.MultiSelect = False
        Me.grdReplenish.Name = "grdReplenish"
        Me.grdReplenish.ReadOnly = True
        Me.grdReplenish.RowHeadersVisible = False
        Me.grdReplenish.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdReplenish.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdReplenish.Size = New System.Drawing.Size(753, 425)
        Me.grdReplenish.StandardTab = True
        Me.grdReplenish.TabIndex = 6
        Me.grdReplenish.Text = "DataGridView1"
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
        'colDescription
        '
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Width = 250
        '
        'colMinQty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colMinQty.DefaultCellStyle = DataGridViewCellStyle3
        Me.colMinQty.HeaderText = "Min Qty"
        Me.colMinQty.Name = "colMinQty"
        Me.colMinQty.ReadOnly = True
        '
        'colOnOrderQty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colOnOrderQty.DefaultCellStyle = DataGridViewCellStyle4
        Me.colOnOrderQty.HeaderText = "On-Order Qty"
        Me.colOnOrderQty.Name = "colOnOrderQty"
        Me.colOnOrderQty.ReadOnly = True
        '
        'colAvailQty
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAvailQty.DefaultCellStyle = DataGridViewCellStyle5
        Me.colAvailQty.HeaderText = "Avail Qty"
        Me.colAvailQty.Name = "colAvailQty"
        Me.colAvailQty.ReadOnly = True
        '
        'colSelect
        '
        Me.colSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSelect.HeaderText = "Select"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.ReadOnly = True
        '
        'colMaxQty
        '
        Me.colMaxQty.HeaderText = "Max Qty"
        Me.colMaxQty.Name = "colMaxQty"
        Me.colMaxQty.ReadOnly = True
        Me.colMaxQty.Visible = False
        '
        'lblWh
        '
        Me.lblWh.AutoSize = True
        Me.lblWh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblWh.Location = New System.Drawing.Point(82, 72)
        Me.lblWh.Name = "lblWh"
        Me.lblWh.Size = New System.Drawing.Size(87, 16)
        Me.lblWh.TabIndex = 1
        Me.lblWh.Text = "&Warehouse"
        '
        'txtWh
        '
        Me.txtWh.Location = New System.Drawing.Point(180, 70)
        Me.txtWh.Name = "txtWh"
        Me.txtWh.Size = New System.Drawing.Size(100, 20)
        Me.txtWh.TabIndex = 2
        Me.txtWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdConvertToOrder
        '
        Me.cmdConvertToOrder.Location = New System.Drawing.Point(538, 569)
        Me.cmdConvertToOrder.Name = "cmdConvertToOrder"
        Me.cmdConvertToOrder.Size = New System.Drawing.Size(150, 41)
        Me.cmdConvertToOrder.TabIndex = 7
        Me.cmdConvertToOrder.Text = "Create Order"
        '
        'lblReplReport
        '
        Me.lblReplReport.AutoSize = True
        Me.lblReplReport.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReplReport.Location = New System.Drawing.Point(365, 9)
        Me.lblReplReport.Name = "lblReplReport"
        Me.lblReplReport.Size = New System.Drawing.Size(208, 24)
        Me.lblReplReport.TabIndex = 0
        Me.lblReplReport.Text = "Replenishment Report"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(706, 569)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(130, 41)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 630)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(930, 22)
        Me.ssInfo.TabIndex = 9
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(113, 17)
        Me.tssInfo.Text = "Replenishment Report"
        '
        'txtDeptDesc
        '
        Me.txtDeptDesc.Enabled = False
        Me.txtDeptDesc.Location = New System.Drawing.Point(490, 69)
        Me.txtDeptDesc.Name = "txtDeptDesc"
        Me.txtDeptDesc.Size = New System.Drawing.Size(201, 20)
        Me.txtDeptDesc.TabIndex = 10
        '
        'cmdDeptLu
        '
        Me.cmdDeptLu.Location = New System.Drawing.Point(459, 68)
        Me.cmdDeptLu.Name = "cmdDeptLu"
        Me.cmdDeptLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdDeptLu.TabIndex = 11
        Me.cmdDeptLu.Text = "..."
        Me.cmdDeptLu.UseVisualStyleBackColor = True
        '
        'frmReplReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 652)
        Me.Controls.Add(Me.cmdDeptLu)
        Me.Controls.Add(Me.txtDeptDesc)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblReplReport)
        Me.Controls.Add(Me.cmdConvertToOrder)
        Me.Controls.Add(Me.txtWh)
        Me.Controls.Add(Me.lblWh)
        Me.Controls.Add(Me.grdReplenish)
        Me.Controls.Add(Me.cmdFetch)
        Me.Controls.Add(Me.txtDept)
        Me.Controls.Add(Me.lblDept)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmReplReport"
        Me.Text = "Replenishment Report"
        CType(Me.grdReplenish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDept As System.Windows.Forms.Label
    Friend WithEvents txtDept As System.Windows.Forms.TextBox
    Friend WithEvents cmdFetch As System.Windows.Forms.Button
    Friend WithEvents grdReplenish As System.Windows.Forms.DataGridView
    Friend WithEvents lblWh As System.Windows.Forms.Label
    Friend WithEvents txtWh As System.Windows.Forms.TextBox
    Friend WithEvents cmdConvertToOrder As System.Windows.Forms.Button
    Friend WithEvents lblReplReport As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtDeptDesc As System.Windows.Forms.TextBox
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMinQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOnOrderQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAvailQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colMaxQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdDeptLu As System.Windows.Forms.Button
End Class
