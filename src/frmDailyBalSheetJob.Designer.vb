<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDailyBalSheetJob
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
        Me.txtStatusCashBal = New System.Windows.Forms.TextBox
        Me.txtJobCashBal = New System.Windows.Forms.TextBox
        Me.txtStatusAcctRecv = New System.Windows.Forms.TextBox
        Me.txtJobAcctRecv = New System.Windows.Forms.TextBox
        Me.txtStatusAcctPay = New System.Windows.Forms.TextBox
        Me.txtJobAcctPay = New System.Windows.Forms.TextBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblJobDesc = New System.Windows.Forms.Label
        Me.txtWarehoue = New System.Windows.Forms.TextBox
        Me.lblWarehouse = New System.Windows.Forms.Label
        Me.cmdTranDateLu = New System.Windows.Forms.Button
        Me.txtTranDate = New System.Windows.Forms.TextBox
        Me.lblTranDate = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtStatusInventory = New System.Windows.Forms.TextBox
        Me.txtJobInventory = New System.Windows.Forms.TextBox
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtStatusCashBal
        '
        Me.txtStatusCashBal.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusCashBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusCashBal.Location = New System.Drawing.Point(347, 197)
        Me.txtStatusCashBal.Name = "txtStatusCashBal"
        Me.txtStatusCashBal.ReadOnly = True
        Me.txtStatusCashBal.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusCashBal.TabIndex = 13
        Me.txtStatusCashBal.TabStop = False
        Me.txtStatusCashBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobCashBal
        '
        Me.txtJobCashBal.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobCashBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobCashBal.Location = New System.Drawing.Point(68, 197)
        Me.txtJobCashBal.Name = "txtJobCashBal"
        Me.txtJobCashBal.ReadOnly = True
        Me.txtJobCashBal.Size = New System.Drawing.Size(240, 22)
        Me.txtJobCashBal.TabIndex = 12
        Me.txtJobCashBal.TabStop = False
        '
        'txtStatusAcctRecv
        '
        Me.txtStatusAcctRecv.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusAcctRecv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusAcctRecv.Location = New System.Drawing.Point(347, 163)
        Me.txtStatusAcctRecv.Name = "txtStatusAcctRecv"
        Me.txtStatusAcctRecv.ReadOnly = True
        Me.txtStatusAcctRecv.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusAcctRecv.TabIndex = 11
        Me.txtStatusAcctRecv.TabStop = False
        Me.txtStatusAcctRecv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobAcctRecv
        '
        Me.txtJobAcctRecv.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobAcctRecv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobAcctRecv.Location = New System.Drawing.Point(68, 163)
        Me.txtJobAcctRecv.Name = "txtJobAcctRecv"
        Me.txtJobAcctRecv.ReadOnly = True
        Me.txtJobAcctRecv.Size = New System.Drawing.Size(240, 22)
        Me.txtJobAcctRecv.TabIndex = 10
        Me.txtJobAcctRecv.TabStop = False
        '
        'txtStatusAcctPay
        '
        Me.txtStatusAcctPay.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusAcctPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusAcctPay.Location = New System.Drawing.Point(347, 129)
        Me.txtStatusAcctPay.Name = "txtStatusAcctPay"
        Me.txtStatusAcctPay.ReadOnly = True
        Me.txtStatusAcctPay.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusAcctPay.TabIndex = 9
        Me.txtStatusAcctPay.TabStop = False
        Me.txtStatusAcctPay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobAcctPay
        '
        Me.txtJobAcctPay.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobAcctPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobAcctPay.Location = New System.Drawing.Point(68, 129)
        Me.txtJobAcctPay.Name = "txtJobAcctPay"
        Me.txtJobAcctPay.ReadOnly = True
        Me.txtJobAcctPay.Size = New System.Drawing.Size(240, 22)
        Me.txtJobAcctPay.TabIndex = 8
        Me.txtJobAcctPay.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(365, 97)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(51, 16)
        Me.lblStatus.TabIndex = 7
        Me.lblStatus.Text = "Status"
        '
        'lblJobDesc
        '
        Me.lblJobDesc.AutoSize = True
        Me.lblJobDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobDesc.Location = New System.Drawing.Point(65, 97)
        Me.lblJobDesc.Name = "lblJobDesc"
        Me.lblJobDesc.Size = New System.Drawing.Size(117, 16)
        Me.lblJobDesc.TabIndex = 6
        Me.lblJobDesc.Text = "Job Description"
        '
        'txtWarehoue
        '
        Me.txtWarehoue.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtWarehoue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtWarehoue.Location = New System.Drawing.Point(384, 55)
        Me.txtWarehoue.Name = "txtWarehoue"
        Me.txtWarehoue.ReadOnly = True
        Me.txtWarehoue.Size = New System.Drawing.Size(101, 22)
        Me.txtWarehoue.TabIndex = 5
        Me.txtWarehoue.TabStop = False
        Me.txtWarehoue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWarehouse
        '
        Me.lblWarehouse.AutoSize = True
        Me.lblWarehouse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblWarehouse.Location = New System.Drawing.Point(291, 58)
        Me.lblWarehouse.Name = "lblWarehouse"
        Me.lblWarehouse.Size = New System.Drawing.Size(87, 16)
        Me.lblWarehouse.TabIndex = 4
        Me.lblWarehouse.Text = "Warehouse"
        '
        'cmdTranDateLu
        '
        Me.cmdTranDateLu.Location = New System.Drawing.Point(241, 55)
        Me.cmdTranDateLu.Name = "cmdTranDateLu"
        Me.cmdTranDateLu.Size = New System.Drawing.Size(26, 23)
        Me.cmdTranDateLu.TabIndex = 3
        Me.cmdTranDateLu.Text = "..."
        '
        'txtTranDate
        '
        Me.txtTranDate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTranDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtTranDate.Location = New System.Drawing.Point(125, 55)
        Me.txtTranDate.Name = "txtTranDate"
        Me.txtTranDate.ReadOnly = True
        Me.txtTranDate.Size = New System.Drawing.Size(110, 22)
        Me.txtTranDate.TabIndex = 2
        Me.txtTranDate.TabStop = False
        Me.txtTranDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTranDate
        '
        Me.lblTranDate.AutoSize = True
        Me.lblTranDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTranDate.Location = New System.Drawing.Point(65, 58)
        Me.lblTranDate.Name = "lblTranDate"
        Me.lblTranDate.Size = New System.Drawing.Size(41, 16)
        Me.lblTranDate.TabIndex = 1
        Me.lblTranDate.Text = "Date"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(143, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(235, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Daily Balance Sheet Jobs"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(327, 273)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(191, 271)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(120, 40)
        Me.cmdStart.TabIndex = 14
        Me.cmdStart.Text = "&Start Job"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 336)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(521, 22)
        Me.ssInfo.TabIndex = 16
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(126, 17)
        Me.tssInfo.Text = "Daily Balance Sheet Jobs"
        '
        'txtStatusInventory
        '
        Me.txtStatusInventory.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusInventory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusInventory.Location = New System.Drawing.Point(348, 230)
        Me.txtStatusInventory.Name = "txtStatusInventory"
        Me.txtStatusInventory.ReadOnly = True
        Me.txtStatusInventory.Size = New System.Drawing.Size(100, 22)
        Me.txtStatusInventory.TabIndex = 18
        Me.txtStatusInventory.TabStop = False
        Me.txtStatusInventory.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtJobInventory
        '
        Me.txtJobInventory.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtJobInventory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobInventory.Location = New System.Drawing.Point(69, 230)
        Me.txtJobInventory.Name = "txtJobInventory"
        Me.txtJobInventory.ReadOnly = True
        Me.txtJobInventory.Size = New System.Drawing.Size(240, 22)
        Me.txtJobInventory.TabIndex = 17
        Me.txtJobInventory.TabStop = False
        '
        'frmDailyBalSheetJob
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(521, 358)
        Me.Controls.Add(Me.txtStatusInventory)
        Me.Controls.Add(Me.txtJobInventory)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.txtWarehoue)
        Me.Controls.Add(Me.lblWarehouse)
        Me.Controls.Add(Me.cmdTranDateLu)
        Me.Controls.Add(Me.txtTranDate)
        Me.Controls.Add(Me.lblTranDate)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtStatusCashBal)
        Me.Controls.Add(Me.txtJobCashBal)
        Me.Controls.Add(Me.txtStatusAcctRecv)
        Me.Controls.Add(Me.txtJobAcctRecv)
        Me.Controls.Add(Me.txtStatusAcctPay)
        Me.Controls.Add(Me.txtJobAcctPay)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblJobDesc)
        Me.Name = "frmDailyBalSheetJob"
        Me.Text = "Daily Balance Sheet Jobs"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtStatusCashBal As System.Windows.Forms.TextBox
    Friend WithEvents txtJobCashBal As System.Windows.Forms.TextBox
    Friend WithEvents txtStatusAcctRecv As System.Windows.Forms.TextBox
    Friend WithEvents txtJobAcctRecv As System.Windows.Forms.TextBox
    Friend WithEvents txtStatusAcctPay As System.Windows.Forms.TextBox
    Friend WithEvents txtJobAcctPay As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblJobDesc As System.Windows.Forms.Label
    Friend WithEvents txtWarehoue As System.Windows.Forms.TextBox
    Friend WithEvents lblWarehouse As System.Windows.Forms.Label
    Friend WithEvents cmdTranDateLu As System.Windows.Forms.Button
    Friend WithEvents txtTranDate As System.Windows.Forms.TextBox
    Friend WithEvents lblTranDate As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtStatusInventory As System.Windows.Forms.TextBox
    Friend WithEvents txtJobInventory As System.Windows.Forms.TextBox
End Class
