<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartyLookUp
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.grdPartyLookUp = New System.Windows.Forms.DataGridView
        Me.colPartyId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPartyName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPhone = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAddress = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCity = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCredit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtPartyId = New System.Windows.Forms.TextBox
        Me.lblPartyId = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.cboCredit = New System.Windows.Forms.ComboBox
        Me.lblCredit = New System.Windows.Forms.Label
        Me.lblPartyType = New System.Windows.Forms.Label
        Me.cboPartyType = New System.Windows.Forms.ComboBox
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.grdPartyLookUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(758, 106)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(98, 40)
        Me.cmdSearch.TabIndex = 14
        Me.cmdSearch.Text = "&Search"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(735, 483)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(121, 44)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(580, 483)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(121, 44)
        Me.cmdOk.TabIndex = 16
        Me.cmdOk.Text = "O K"
        '
        'grdPartyLookUp
        '
        Me.grdPartyLookUp.AllowUserToAddRows = False
        Me.grdPartyLookUp.AllowUserToDeleteRows = False
        Me.grdPartyLookUp.AllowUserToOrderColumns = True
        Me.grdPartyLookUp.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdPartyLookUp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdPartyLookUp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPartyId, Me.colPartyName, Me.colPhone, Me.colAddress, Me.colCity, Me.colCredit, Me.colType})
        Me.grdPartyLookUp.Location = New System.Drawing.Point(62, 161)
        Me.grdPartyLookUp.Name = "grdPartyLookUp"
        Me.grdPartyLookUp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPartyLookUp.Size = New System.Drawing.Size(794, 301)
        Me.grdPartyLookUp.TabIndex = 15
        Me.grdPartyLookUp.Text = "DataGridView1"
        '
        'colPartyId
        '
        Me.colPartyId.HeaderText = "Party Id"
        Me.colPartyId.Name = "colPartyId"
        Me.colPartyId.Width = 50
        '
        'colPartyName
        '
        Me.colPartyName.HeaderText = "Name"
        Me.colPartyName.Name = "colPartyName"
        Me.colPartyName.Width = 200
        '
        'colPhone
        '
        Me.colPhone.HeaderText = "Phone"
        Me.colPhone.Name = "colPhone"
        '
        'colAddress
        '
        Me.colAddress.HeaderText = "Address"
        Me.colAddress.Name = "colAddress"
        Me.colAddress.Width = 150
        '
        'colCity
        '
        Me.colCity.HeaderText = "City"
        Me.colCity.Name = "colCity"
        '
        'colCredit
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colCredit.DefaultCellStyle = DataGridViewCellStyle14
        Me.colCredit.HeaderText = "Credit"
        Me.colCredit.Name = "colCredit"
        Me.colCredit.Width = 50
        '
        'colType
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colType.DefaultCellStyle = DataGridViewCellStyle15
        Me.colType.HeaderText = "Type"
        Me.colType.Name = "colType"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(395, 29)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(134, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Party Lookup"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(352, 116)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(121, 20)
        Me.txtAddress.TabIndex = 11
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(280, 119)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(45, 13)
        Me.lblAddress.TabIndex = 10
        Me.lblAddress.Text = "Address"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(598, 74)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(121, 20)
        Me.txtName.TabIndex = 7
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(526, 78)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 6
        Me.lblName.Text = "Name"
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(122, 74)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyId.TabIndex = 3
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.Location = New System.Drawing.Point(61, 78)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(43, 13)
        Me.lblPartyId.TabIndex = 2
        Me.lblPartyId.Text = "Party Id"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(122, 119)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone.TabIndex = 9
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Location = New System.Drawing.Point(61, 119)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(38, 13)
        Me.lblPhone.TabIndex = 8
        Me.lblPhone.Text = "Phone"
        '
        'cboCredit
        '
        Me.cboCredit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCredit.FormattingEnabled = True
        Me.cboCredit.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cboCredit.Location = New System.Drawing.Point(598, 117)
        Me.cboCredit.Name = "cboCredit"
        Me.cboCredit.Size = New System.Drawing.Size(121, 21)
        Me.cboCredit.TabIndex = 13
        '
        'lblCredit
        '
        Me.lblCredit.AutoSize = True
        Me.lblCredit.Location = New System.Drawing.Point(526, 119)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(34, 13)
        Me.lblCredit.TabIndex = 12
        Me.lblCredit.Text = "Credit"
        '
        'lblPartyType
        '
        Me.lblPartyType.AutoSize = True
        Me.lblPartyType.Location = New System.Drawing.Point(280, 78)
        Me.lblPartyType.Name = "lblPartyType"
        Me.lblPartyType.Size = New System.Drawing.Size(31, 13)
        Me.lblPartyType.TabIndex = 4
        Me.lblPartyType.Text = "Type"
        '
        'cboPartyType
        '
        Me.cboPartyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPartyType.FormattingEnabled = True
        Me.cboPartyType.Items.AddRange(New Object() {"", "Yes", "No"})
        Me.cboPartyType.Location = New System.Drawing.Point(352, 74)
        Me.cboPartyType.Name = "cboPartyType"
        Me.cboPartyType.Size = New System.Drawing.Size(121, 21)
        Me.cboPartyType.TabIndex = 5
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 542)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(918, 22)
        Me.ssInfo.TabIndex = 19
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(70, 17)
        Me.tssInfo.Text = "Party Lookup"
        '
        'frmPartyLookUp
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(918, 564)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.lblPartyType)
        Me.Controls.Add(Me.cboPartyType)
        Me.Controls.Add(Me.lblCredit)
        Me.Controls.Add(Me.cboCredit)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.grdPartyLookUp)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtPartyId)
        Me.Controls.Add(Me.lblPartyId)
        Me.Name = "frmPartyLookUp"
        Me.Text = "Party Lookup"
        CType(Me.grdPartyLookUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents grdPartyLookUp As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents cboCredit As System.Windows.Forms.ComboBox
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents lblPartyType As System.Windows.Forms.Label
    Friend WithEvents cboPartyType As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPartyId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPartyName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPhone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCredit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
End Class
