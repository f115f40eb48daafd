<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvCount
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
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdSkuLu = New System.Windows.Forms.Button
        Me.txtCurLevel = New System.Windows.Forms.TextBox
        Me.lblCurLevel = New System.Windows.Forms.Label
        Me.txtWh = New System.Windows.Forms.TextBox
        Me.lblWh = New System.Windows.Forms.Label
        Me.txtSkuDesc = New System.Windows.Forms.TextBox
        Me.txtSkuNo = New System.Windows.Forms.TextBox
        Me.lblSku = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraInvLevels = New System.Windows.Forms.GroupBox
        Me.lblUnitDiff = New System.Windows.Forms.Label
        Me.lblUnitActual = New System.Windows.Forms.Label
        Me.txtDifference = New System.Windows.Forms.TextBox
        Me.lblDifference = New System.Windows.Forms.Label
        Me.txtActualLevel = New System.Windows.Forms.TextBox
        Me.lblActualLevel = New System.Windows.Forms.Label
        Me.fraReason = New System.Windows.Forms.GroupBox
        Me.txtReasonDesc = New System.Windows.Forms.TextBox
        Me.cmdReasonLu = New System.Windows.Forms.Button
        Me.txtReasonCode = New System.Windows.Forms.TextBox
        Me.lblReason = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraInventory = New System.Windows.Forms.GroupBox
        Me.lblUnitCur = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.fraInvLevels.SuspendLayout()
        Me.fraReason.SuspendLayout()
        Me.fraInventory.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 390)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(727, 22)
        Me.ssInfo.TabIndex = 6
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(101, 17)
        Me.tssInfo.Text = "Inventory Counting"
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(201, 24)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        Me.cmdSkuLu.UseVisualStyleBackColor = True
        '
        'txtCurLevel
        '
        Me.txtCurLevel.Location = New System.Drawing.Point(129, 28)
        Me.txtCurLevel.Name = "txtCurLevel"
        Me.txtCurLevel.ReadOnly = True
        Me.txtCurLevel.Size = New System.Drawing.Size(100, 20)
        Me.txtCurLevel.TabIndex = 1
        Me.txtCurLevel.TabStop = False
        Me.txtCurLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCurLevel
        '
        Me.lblCurLevel.AutoSize = True
        Me.lblCurLevel.Location = New System.Drawing.Point(32, 31)
        Me.lblCurLevel.Name = "lblCurLevel"
        Me.lblCurLevel.Size = New System.Drawing.Size(55, 13)
        Me.lblCurLevel.TabIndex = 0
        Me.lblCurLevel.Text = "Cur. Level"
        '
        'txtWh
        '
        Me.txtWh.Location = New System.Drawing.Point(518, 25)
        Me.txtWh.Name = "txtWh"
        Me.txtWh.ReadOnly = True
        Me.txtWh.Size = New System.Drawing.Size(100, 20)
        Me.txtWh.TabIndex = 5
        Me.txtWh.TabStop = False
        Me.txtWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWh
        '
        Me.lblWh.AutoSize = True
        Me.lblWh.Location = New System.Drawing.Point(488, 29)
        Me.lblWh.Name = "lblWh"
        Me.lblWh.Size = New System.Drawing.Size(24, 13)
        Me.lblWh.TabIndex = 4
        Me.lblWh.Text = "Wh"
        '
        'txtSkuDesc
        '
        Me.txtSkuDesc.Location = New System.Drawing.Point(235, 25)
        Me.txtSkuDesc.Name = "txtSkuDesc"
        Me.txtSkuDesc.ReadOnly = True
        Me.txtSkuDesc.Size = New System.Drawing.Size(178, 20)
        Me.txtSkuDesc.TabIndex = 3
        Me.txtSkuDesc.TabStop = False
        '
        'txtSkuNo
        '
        Me.txtSkuNo.Location = New System.Drawing.Point(87, 25)
        Me.txtSkuNo.Name = "txtSkuNo"
        Me.txtSkuNo.Size = New System.Drawing.Size(100, 20)
        Me.txtSkuNo.TabIndex = 1
        Me.txtSkuNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(42, 29)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(273, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(183, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Inventory Counting"
        '
        'fraInvLevels
        '
        Me.fraInvLevels.Controls.Add(Me.lblUnitDiff)
        Me.fraInvLevels.Controls.Add(Me.lblUnitActual)
        Me.fraInvLevels.Controls.Add(Me.txtDifference)
        Me.fraInvLevels.Controls.Add(Me.lblDifference)
        Me.fraInvLevels.Controls.Add(Me.txtActualLevel)
        Me.fraInvLevels.Controls.Add(Me.lblActualLevel)
        Me.fraInvLevels.Controls.Add(Me.txtCurLevel)
        Me.fraInvLevels.Controls.Add(Me.lblCurLevel)
        Me.fraInvLevels.Location = New System.Drawing.Point(34, 142)
        Me.fraInvLevels.Name = "fraInvLevels"
        Me.fraInvLevels.Size = New System.Drawing.Size(268, 152)
        Me.fraInvLevels.TabIndex = 2
        Me.fraInvLevels.TabStop = False
        Me.fraInvLevels.Text = "Inventory Levels"
        '
        'lblUnitDiff
        '
        Me.lblUnitDiff.AutoSize = True
        Me.lblUnitDiff.Location = New System.Drawing.Point(235, 111)
        Me.lblUnitDiff.Name = "lblUnitDiff"
        Me.lblUnitDiff.Size = New System.Drawing.Size(23, 13)
        Me.lblUnitDiff.TabIndex = 8
        Me.lblUnitDiff.Text = "UN"
        '
        'lblUnitActual
        '
        Me.lblUnitActual.AutoSize = True
        Me.lblUnitActual.Location = New System.Drawing.Point(235, 71)
        Me.lblUnitActual.Name = "lblUnitActual"
        Me.lblUnitActual.Size = New System.Drawing.Size(23, 13)
        Me.lblUnitActual.TabIndex = 7
        Me.lblUnitActual.Text = "UN"
        '
        'txtDifference
        '
        Me.txtDifference.Location = New System.Drawing.Point(129, 108)
        Me.txtDifference.Name = "txtDifference"
        Me.txtDifference.ReadOnly = True
        Me.txtDifference.Size = New System.Drawing.Size(100, 20)
        Me.txtDifference.TabIndex = 5
        Me.txtDifference.TabStop = False
        Me.txtDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDifference
        '
        Me.lblDifference.AutoSize = True
        Me.lblDifference.Location = New System.Drawing.Point(32, 111)
        Me.lblDifference.Name = "lblDifference"
        Me.lblDifference.Size = New System.Drawing.Size(56, 13)
        Me.lblDifference.TabIndex = 4
        Me.lblDifference.Text = "Difference"
        '
        'txtActualLevel
        '
        Me.txtActualLevel.Location = New System.Drawing.Point(129, 68)
        Me.txtActualLevel.Name = "txtActualLevel"
        Me.txtActualLevel.Size = New System.Drawing.Size(100, 20)
        Me.txtActualLevel.TabIndex = 3
        Me.txtActualLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblActualLevel
        '
        Me.lblActualLevel.AutoSize = True
        Me.lblActualLevel.Location = New System.Drawing.Point(32, 71)
        Me.lblActualLevel.Name = "lblActualLevel"
        Me.lblActualLevel.Size = New System.Drawing.Size(66, 13)
        Me.lblActualLevel.TabIndex = 2
        Me.lblActualLevel.Text = "Actual Level"
        '
        'fraReason
        '
        Me.fraReason.Controls.Add(Me.txtReasonDesc)
        Me.fraReason.Controls.Add(Me.cmdReasonLu)
        Me.fraReason.Controls.Add(Me.txtReasonCode)
        Me.fraReason.Controls.Add(Me.lblReason)
        Me.fraReason.Location = New System.Drawing.Point(331, 142)
        Me.fraReason.Name = "fraReason"
        Me.fraReason.Size = New System.Drawing.Size(359, 152)
        Me.fraReason.TabIndex = 3
        Me.fraReason.TabStop = False
        Me.fraReason.Text = "Reason"
        '
        'txtReasonDesc
        '
        Me.txtReasonDesc.Location = New System.Drawing.Point(163, 68)
        Me.txtReasonDesc.Name = "txtReasonDesc"
        Me.txtReasonDesc.ReadOnly = True
        Me.txtReasonDesc.Size = New System.Drawing.Size(178, 20)
        Me.txtReasonDesc.TabIndex = 3
        Me.txtReasonDesc.TabStop = False
        '
        'cmdReasonLu
        '
        Me.cmdReasonLu.Location = New System.Drawing.Point(132, 66)
        Me.cmdReasonLu.Name = "cmdReasonLu"
        Me.cmdReasonLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdReasonLu.TabIndex = 2
        Me.cmdReasonLu.Text = "..."
        Me.cmdReasonLu.UseVisualStyleBackColor = True
        '
        'txtReasonCode
        '
        Me.txtReasonCode.Location = New System.Drawing.Point(66, 68)
        Me.txtReasonCode.Name = "txtReasonCode"
        Me.txtReasonCode.Size = New System.Drawing.Size(60, 20)
        Me.txtReasonCode.TabIndex = 1
        Me.txtReasonCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(11, 71)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 0
        Me.lblReason.Text = "Reason"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(570, 322)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(434, 322)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save"
        '
        'fraInventory
        '
        Me.fraInventory.Controls.Add(Me.lblSku)
        Me.fraInventory.Controls.Add(Me.txtSkuNo)
        Me.fraInventory.Controls.Add(Me.txtSkuDesc)
        Me.fraInventory.Controls.Add(Me.lblWh)
        Me.fraInventory.Controls.Add(Me.txtWh)
        Me.fraInventory.Controls.Add(Me.cmdSkuLu)
        Me.fraInventory.Location = New System.Drawing.Point(34, 63)
        Me.fraInventory.Name = "fraInventory"
        Me.fraInventory.Size = New System.Drawing.Size(656, 61)
        Me.fraInventory.TabIndex = 1
        Me.fraInventory.TabStop = False
        Me.fraInventory.Text = "Register"
        '
        'lblUnitCur
        '
        Me.lblUnitCur.AutoSize = True
        Me.lblUnitCur.Location = New System.Drawing.Point(269, 174)
        Me.lblUnitCur.Name = "lblUnitCur"
        Me.lblUnitCur.Size = New System.Drawing.Size(23, 13)
        Me.lblUnitCur.TabIndex = 6
        Me.lblUnitCur.Text = "UN"
        '
        'frmInvCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(727, 412)
        Me.Controls.Add(Me.lblUnitCur)
        Me.Controls.Add(Me.fraInventory)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraReason)
        Me.Controls.Add(Me.fraInvLevels)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmInvCount"
        Me.Text = "Inventory Counting"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraInvLevels.ResumeLayout(False)
        Me.fraInvLevels.PerformLayout()
        Me.fraReason.ResumeLayout(False)
        Me.fraReason.PerformLayout()
        Me.fraInventory.ResumeLayout(False)
        Me.fraInventory.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtCurLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblCurLevel As System.Windows.Forms.Label
    Friend WithEvents txtWh As System.Windows.Forms.TextBox
    Friend WithEvents lblWh As System.Windows.Forms.Label
    Friend WithEvents txtSkuDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtSkuNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraInvLevels As System.Windows.Forms.GroupBox
    Friend WithEvents txtActualLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblActualLevel As System.Windows.Forms.Label
    Friend WithEvents txtDifference As System.Windows.Forms.TextBox
    Friend WithEvents lblDifference As System.Windows.Forms.Label
    Friend WithEvents fraReason As System.Windows.Forms.GroupBox
    Friend WithEvents txtReasonCode As System.Windows.Forms.TextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents txtReasonDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdReasonLu As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraInventory As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnitDiff As System.Windows.Forms.Label
    Friend WithEvents lblUnitActual As System.Windows.Forms.Label
    Friend WithEvents lblUnitCur As System.Windows.Forms.Label
End Class
