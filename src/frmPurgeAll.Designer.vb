<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPurgeAll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPurgeAll))
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.chkAllTrans = New System.Windows.Forms.CheckBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.chkRegisters = New System.Windows.Forms.CheckBox
        Me.chkInventory = New System.Windows.Forms.CheckBox
        Me.chkItems = New System.Windows.Forms.CheckBox
        Me.chkPromoDiscounts = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdProceed = New System.Windows.Forms.Button
        Me.txtWarning = New System.Windows.Forms.TextBox
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 417)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(363, 22)
        Me.ssInfo.TabIndex = 9
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(201, 17)
        Me.tssInfo.Text = "Delete all data - Cleans up all the history"
        '
        'chkAllTrans
        '
        Me.chkAllTrans.AutoSize = True
        Me.chkAllTrans.Checked = True
        Me.chkAllTrans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllTrans.Location = New System.Drawing.Point(35, 176)
        Me.chkAllTrans.Name = "chkAllTrans"
        Me.chkAllTrans.Size = New System.Drawing.Size(265, 17)
        Me.chkAllTrans.TabIndex = 2
        Me.chkAllTrans.Text = "All Transactions (Sales, PO, Receipt, Payment etc)"
        Me.chkAllTrans.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(80, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(210, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Clean-up History Data"
        '
        'chkRegisters
        '
        Me.chkRegisters.AutoSize = True
        Me.chkRegisters.Checked = True
        Me.chkRegisters.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRegisters.Location = New System.Drawing.Point(35, 210)
        Me.chkRegisters.Name = "chkRegisters"
        Me.chkRegisters.Size = New System.Drawing.Size(212, 17)
        Me.chkRegisters.TabIndex = 3
        Me.chkRegisters.Text = "All Registers (POS, Bank Accounts etc)"
        Me.chkRegisters.UseVisualStyleBackColor = True
        '
        'chkInventory
        '
        Me.chkInventory.AutoSize = True
        Me.chkInventory.Location = New System.Drawing.Point(35, 244)
        Me.chkInventory.Name = "chkInventory"
        Me.chkInventory.Size = New System.Drawing.Size(84, 17)
        Me.chkInventory.TabIndex = 4
        Me.chkInventory.Text = "All Inventory"
        Me.chkInventory.UseVisualStyleBackColor = True
        '
        'chkItems
        '
        Me.chkItems.AutoSize = True
        Me.chkItems.Location = New System.Drawing.Point(35, 312)
        Me.chkItems.Name = "chkItems"
        Me.chkItems.Size = New System.Drawing.Size(166, 17)
        Me.chkItems.TabIndex = 6
        Me.chkItems.Text = "Items (SKU) and Departments"
        Me.chkItems.UseVisualStyleBackColor = True
        '
        'chkPromoDiscounts
        '
        Me.chkPromoDiscounts.AutoSize = True
        Me.chkPromoDiscounts.Checked = True
        Me.chkPromoDiscounts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPromoDiscounts.Location = New System.Drawing.Point(35, 278)
        Me.chkPromoDiscounts.Name = "chkPromoDiscounts"
        Me.chkPromoDiscounts.Size = New System.Drawing.Size(149, 17)
        Me.chkPromoDiscounts.TabIndex = 5
        Me.chkPromoDiscounts.Text = "Promotions and Discounts"
        Me.chkPromoDiscounts.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(231, 355)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdProceed
        '
        Me.cmdProceed.Location = New System.Drawing.Point(95, 353)
        Me.cmdProceed.Name = "cmdProceed"
        Me.cmdProceed.Size = New System.Drawing.Size(120, 40)
        Me.cmdProceed.TabIndex = 7
        Me.cmdProceed.Text = "&Proceed"
        '
        'txtWarning
        '
        Me.txtWarning.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWarning.ForeColor = System.Drawing.Color.Red
        Me.txtWarning.Location = New System.Drawing.Point(23, 41)
        Me.txtWarning.Multiline = True
        Me.txtWarning.Name = "txtWarning"
        Me.txtWarning.ReadOnly = True
        Me.txtWarning.Size = New System.Drawing.Size(316, 119)
        Me.txtWarning.TabIndex = 1
        Me.txtWarning.TabStop = False
        Me.txtWarning.Text = resources.GetString("txtWarning.Text")
        '
        'frmPurgeAll
        '
        Me.AcceptButton = Me.cmdProceed
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(363, 439)
        Me.Controls.Add(Me.txtWarning)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdProceed)
        Me.Controls.Add(Me.chkPromoDiscounts)
        Me.Controls.Add(Me.chkItems)
        Me.Controls.Add(Me.chkInventory)
        Me.Controls.Add(Me.chkRegisters)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.chkAllTrans)
        Me.Controls.Add(Me.ssInfo)
        Me.Name = "frmPurgeAll"
        Me.Text = "Delete All Data"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkAllTrans As System.Windows.Forms.CheckBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents chkRegisters As System.Windows.Forms.CheckBox
    Friend WithEvents chkInventory As System.Windows.Forms.CheckBox
    Friend WithEvents chkItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkPromoDiscounts As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdProceed As System.Windows.Forms.Button
    Friend WithEvents txtWarning As System.Windows.Forms.TextBox
End Class
