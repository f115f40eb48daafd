<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountLookUp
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
        Me.grdAcctLookup = New System.Windows.Forms.DataGridView
        Me.colAcctNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAcctName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtAcctDesc = New System.Windows.Forms.TextBox
        Me.lblAcctDesc = New System.Windows.Forms.Label
        Me.txtAcctCode = New System.Windows.Forms.TextBox
        Me.lblAcctCode = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        CType(Me.grdAcctLookup, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'grdAcctLookup
        '
        Me.grdAcctLookup.AllowUserToAddRows = False
        Me.grdAcctLookup.AllowUserToDeleteRows = False
        Me.grdAcctLookup.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAcctLookup.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdAcctLookup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcctNo, Me.colAcctName})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAcctLookup.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdAcctLookup.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdAcctLookup.Location = New System.Drawing.Point(72, 167)
        Me.grdAcctLookup.Name = "grdAcctLookup"
        Me.grdAcctLookup.ReadOnly = True
        Me.grdAcctLookup.RowHeadersVisible = False
        Me.grdAcctLookup.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdAcctLookup.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAcctLookup.Size = New System.Drawing.Size(403, 287)
        Me.grdAcctLookup.TabIndex = 7
        Me.grdAcctLookup.Text = "DataGridView1"
        '
        'colAcctNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAcctNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.colAcctNo.HeaderText = "Account Code"
        Me.colAcctNo.Name = "colAcctNo"
        Me.colAcctNo.ReadOnly = True
        '
        'colAcctName
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colAcctName.DefaultCellStyle = DataGridViewCellStyle3
        Me.colAcctName.HeaderText = "Description"
        Me.colAcctName.Name = "colAcctName"
        Me.colAcctName.ReadOnly = True
        Me.colAcctName.Width = 300
        '
        'txtAcctDesc
        '
        Me.txtAcctDesc.Location = New System.Drawing.Point(148, 110)
        Me.txtAcctDesc.Name = "txtAcctDesc"
        Me.txtAcctDesc.Size = New System.Drawing.Size(206, 20)
        Me.txtAcctDesc.TabIndex = 5
        '
        'lblAcctDesc
        '
        Me.lblAcctDesc.AutoSize = True
        Me.lblAcctDesc.Location = New System.Drawing.Point(71, 114)
        Me.lblAcctDesc.Name = "lblAcctDesc"
        Me.lblAcctDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblAcctDesc.TabIndex = 4
        Me.lblAcctDesc.Text = "Description"
        '
        'txtAcctCode
        '
        Me.txtAcctCode.Location = New System.Drawing.Point(148, 74)
        Me.txtAcctCode.Name = "txtAcctCode"
        Me.txtAcctCode.Size = New System.Drawing.Size(121, 20)
        Me.txtAcctCode.TabIndex = 3
        '
        'lblAcctCode
        '
        Me.lblAcctCode.AutoSize = True
        Me.lblAcctCode.Location = New System.Drawing.Point(71, 78)
        Me.lblAcctCode.Name = "lblAcctCode"
        Me.lblAcctCode.Size = New System.Drawing.Size(56, 13)
        Me.lblAcctCode.TabIndex = 2
        Me.lblAcctCode.Text = "Account Code"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(201, 16)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(150, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Account Lookup"
        '
        'frmAccountLookUp
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(553, 570)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grdAcctLookup)
        Me.Controls.Add(Me.txtAcctDesc)
        Me.Controls.Add(Me.lblAcctDesc)
        Me.Controls.Add(Me.txtAcctCode)
        Me.Controls.Add(Me.lblAcctCode)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmAccountLookUp"
        Me.Text = "Account Lookup"
        CType(Me.grdAcctLookup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents grdAcctLookup As System.Windows.Forms.DataGridView
    Friend WithEvents txtAcctDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctDesc As System.Windows.Forms.Label
    Friend WithEvents txtAcctCode As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctCode As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents colAcctNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAcctName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
