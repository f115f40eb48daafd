<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfitLossAccount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.lblWarehouse = New System.Windows.Forms.Label
        Me.cmdMonthStartLu = New System.Windows.Forms.Button
        Me.txtMonthStartDt = New System.Windows.Forms.TextBox
        Me.lblMonthStartDt = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtMonthNo = New System.Windows.Forms.TextBox
        Me.lblMonthNo = New System.Windows.Forms.Label
        Me.cmdMonthEndLu = New System.Windows.Forms.Button
        Me.txtMonthEndDt = New System.Windows.Forms.TextBox
        Me.lblMonthEndDate = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.lblWarning = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 334)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(542, 22)
        Me.ssInfo.TabIndex = 14
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(78, 17)
        Me.tssInfo.Text = "Month End Job"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtWarehouse.Location = New System.Drawing.Point(420, 66)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.Size = New System.Drawing.Size(101, 22)
        Me.txtWarehouse.TabIndex = 4
        Me.txtWarehouse.TabStop = False
        Me.txtWarehouse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWarehouse
        '
        Me.lblWarehouse.AutoSize = True
        Me.lblWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblWarehouse.Location = New System.Drawing.Point(312, 69)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(87, 16)
        Me.lblWarehouse.TabIndex = 3
        Me.lblWarehouse.Text = "Warehouse"
        '
        'cmdMonthStartLu
        '
        Me.cmdMonthStartLu.Location = New System.Drawing.Point(267, 106)
        Me.cmdMonthStartLu.Name = "cmdMonthStartLu"
        Me.cmdMonthStartLu.Size = New System.Drawing.Size(26, 23)
        Me.cmdMonthStartLu.TabIndex = 7
        Me.cmdMonthStartLu.Text = "..."
        '
        'txtMonthStartDt
        '
        Me.txtMonthStartDt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtMonthStartDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtMonthStartDt.Location = New System.Drawing.Point(151, 107)
        Me.txtMonthStartDt.Name = "txtMonthStartDt"
        Me.txtMonthStartDt.Size = New System.Drawing.Size(110, 22)
        Me.txtMonthStartDt.TabIndex = 6
        Me.txtMonthStartDt.TabStop = False
        Me.txtMonthStartDt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMonthStartDt
        '
        Me.lblMonthStartDt.AutoSize = True
        Me.lblMonthStartDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMonthStartDt.Location = New System.Drawing.Point(43, 110)
        Me.lblMonthStartDt.Name = "lblMonthStartDt"
        Me.lblMonthStartDt.Size = New System.Drawing.Size(85, 16)
        Me.lblMonthStartDt.TabIndex = 5
        Me.lblMonthStartDt.Text = "Month Start"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(147, 20)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(249, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Profit && Loss Account Job"
        '
        'txtMonthNo
        '
        Me.txtMonthNo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtMonthNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtMonthNo.Location = New System.Drawing.Point(151, 66)
        Me.txtMonthNo.Name = "txtMonthNo"
        Me.txtMonthNo.Size = New System.Drawing.Size(110, 22)
        Me.txtMonthNo.TabIndex = 2
        Me.txtMonthNo.TabStop = False
        Me.txtMonthNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMonthNo
        '
        Me.lblMonthNo.AutoSize = True
        Me.lblMonthNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMonthNo.Location = New System.Drawing.Point(43, 69)
        Me.lblMonthNo.Name = "lblMonthNo"
        Me.lblMonthNo.Size = New System.Drawing.Size(73, 16)
        Me.lblMonthNo.TabIndex = 1
        Me.lblMonthNo.Text = "Month No"
        '
        'cmdMonthEndLu
        '
        Me.cmdMonthEndLu.Location = New System.Drawing.Point(267, 152)
        Me.cmdMonthEndLu.Name = "cmdMonthEndLu"
        Me.cmdMonthEndLu.Size = New System.Drawing.Size(26, 23)
        Me.cmdMonthEndLu.TabIndex = 10
        Me.cmdMonthEndLu.Text = "..."
        '
        'txtMonthEndDt
        '
        Me.txtMonthEndDt.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtMonthEndDt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtMonthEndDt.Location = New System.Drawing.Point(151, 152)
        Me.txtMonthEndDt.Name = "txtMonthEndDt"
        Me.txtMonthEndDt.Size = New System.Drawing.Size(110, 22)
        Me.txtMonthEndDt.TabIndex = 9
        Me.txtMonthEndDt.TabStop = False
        Me.txtMonthEndDt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMonthEndDate
        '
        Me.lblMonthEndDate.AutoSize = True
        Me.lblMonthEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblMonthEndDate.Location = New System.Drawing.Point(43, 155)
        Me.lblMonthEndDate.Name = "lblMonthEndDate"
        Me.lblMonthEndDate.Size = New System.Drawing.Size(80, 16)
        Me.lblMonthEndDate.TabIndex = 8
        Me.lblMonthEndDate.Text = "Month End"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(392, 227)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(256, 225)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(120, 40)
        Me.cmdStart.TabIndex = 11
        Me.cmdStart.Text = "&Start Job"
        '
        'lblWarning
        '
        Me.lblWarning.AutoSize = True
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(40, 274)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(364, 40)
        Me.lblWarning.TabIndex = 13
        Me.lblWarning.Text = "Warning: This job will take a minute or two to finish." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                Please be patient."
        Me.lblWarning.Visible = False
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtDescription.Location = New System.Drawing.Point(151, 191)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(370, 22)
        Me.txtDescription.TabIndex = 16
        Me.txtDescription.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblDescription.Location = New System.Drawing.Point(43, 194)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(87, 16)
        Me.lblDescription.TabIndex = 15
        Me.lblDescription.Text = "Description"
        '
        'frmProfitLossAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 356)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdMonthEndLu)
        Me.Controls.Add(Me.txtMonthEndDt)
        Me.Controls.Add(Me.lblMonthEndDate)
        Me.Controls.Add(Me.txtMonthNo)
        Me.Controls.Add(Me.lblMonthNo)
        Me.Controls.Add(Me.txtWarehouse)
        Me.Controls.Add(Me.lblWarehouse)
        Me.Controls.Add(Me.cmdMonthStartLu)
        Me.Controls.Add(Me.txtMonthStartDt)
        Me.Controls.Add(Me.lblMonthStartDt)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmProfitLossAccount"
        Me.Text = "Profit & Loss Account Job"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents lblWarehouse As System.Windows.Forms.Label
    Friend WithEvents cmdMonthStartLu As System.Windows.Forms.Button
    Friend WithEvents txtMonthStartDt As System.Windows.Forms.TextBox
    Friend WithEvents lblMonthStartDt As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtMonthNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMonthNo As System.Windows.Forms.Label
    Friend WithEvents cmdMonthEndLu As System.Windows.Forms.Button
    Friend WithEvents txtMonthEndDt As System.Windows.Forms.TextBox
    Friend WithEvents lblMonthEndDate As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
End Class
