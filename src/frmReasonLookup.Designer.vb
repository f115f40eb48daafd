<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReasonLookUp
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.grdReasonLookup = New System.Windows.Forms.DataGridView
        Me.colReasonCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAcctDesc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtReasonDesc = New System.Windows.Forms.TextBox
        Me.lblDeptDesc = New System.Windows.Forms.Label
        Me.txtReasonCode = New System.Windows.Forms.TextBox
        Me.lblReasonCode = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        CType(Me.grdReasonLookup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(377, 100)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(98, 40)
        Me.cmdSearch.TabIndex = 6
        Me.cmdSearch.Text = "&Search"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(354, 482)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 44)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(199, 482)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(121, 44)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Text = "O K"
        '
        'grdReasonLookup
        '
        Me.grdReasonLookup.AllowUserToAddRows = False
        Me.grdReasonLookup.AllowUserToDeleteRows = False
        Me.grdReasonLookup.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdReasonLookup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdReasonLookup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colReasonCode, Me.colAcctDesc})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdReasonLookup.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdReasonLookup.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdReasonLookup.Location = New System.Drawing.Point(72, 167)
        Me.grdReasonLookup.Name = "grdReasonLookup"
        Me.grdReasonLookup.ReadOnly = True
        Me.grdReasonLookup.RowHeadersVisible = False
        Me.grdReasonLookup.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdReasonLookup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdReasonLookup.Size = New System.Drawing.Size(403, 287)
        Me.grdReasonLookup.TabIndex = 7
        Me.grdReasonLookup.Text = "DataGridView1"
        '
        'colReasonCode
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colReasonCode.DefaultCellStyle = DataGridViewCellStyle2
        Me.colReasonCode.HeaderText = "Reason Code"
        Me.colReasonCode.Name = "colReasonCode"
        Me.colReasonCode.ReadOnly = True
        '
        'colAcctDesc
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAcctDesc.DefaultCellStyle = DataGridViewCellStyle3
        Me.colAcctDesc.HeaderText = "Description"
        Me.colAcctDesc.Name = "colAcctDesc"
        Me.colAcctDesc.ReadOnly = True
        Me.colAcctDesc.Width = 300
        '
        'txtReasonDesc
        '
        Me.txtReasonDesc.Location = New System.Drawing.Point(148, 110)
        Me.txtReasonDesc.Name = "txtReasonDesc"
        Me.txtReasonDesc.Size = New System.Drawing.Size(206, 20)
        Me.txtReasonDesc.TabIndex = 5
        '
        'lblDeptDesc
        '
        Me.lblDeptDesc.AutoSize = True
        Me.lblDeptDesc.Location = New System.Drawing.Point(71, 114)
        Me.lblDeptDesc.Name = "lblDeptDesc"
        Me.lblDeptDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblDeptDesc.TabIndex = 4
        Me.lblDeptDesc.Text = "Description"
        '
        'txtReasonCode
        '
        Me.txtReasonCode.Location = New System.Drawing.Point(148, 74)
        Me.txtReasonCode.Name = "txtReasonCode"
        Me.txtReasonCode.Size = New System.Drawing.Size(121, 20)
        Me.txtReasonCode.TabIndex = 3
        '
        'lblReasonCode
        '
        Me.lblReasonCode.AutoSize = True
        Me.lblReasonCode.Location = New System.Drawing.Point(71, 78)
        Me.lblReasonCode.Name = "lblReasonCode"
        Me.lblReasonCode.Size = New System.Drawing.Size(56, 13)
        Me.lblReasonCode.TabIndex = 2
        Me.lblReasonCode.Text = "Reason Id"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(201, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(150, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Reason Lookup"
        '
        'frmReasonLookUp
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(553, 570)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grdReasonLookup)
        Me.Controls.Add(Me.txtReasonDesc)
        Me.Controls.Add(Me.lblDeptDesc)
        Me.Controls.Add(Me.txtReasonCode)
        Me.Controls.Add(Me.lblReasonCode)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmReasonLookUp"
        Me.Text = "Reason Lookup"
        CType(Me.grdReasonLookup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents grdReasonLookup As System.Windows.Forms.DataGridView
    Friend WithEvents txtReasonDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblDeptDesc As System.Windows.Forms.Label
    Friend WithEvents txtReasonCode As System.Windows.Forms.TextBox
    Friend WithEvents lblReasonCode As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colReasonCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctDesc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
