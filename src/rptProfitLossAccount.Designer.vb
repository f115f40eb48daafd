<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptProfitLossAccount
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdProfitLoss = New System.Windows.Forms.DataGridView
        Me.colAcctCode = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBuf1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPresent = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBuf2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPrev = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraCurrent = New System.Windows.Forms.GroupBox
        Me.lblCurTo = New System.Windows.Forms.Label
        Me.txtCurPeriodTo = New System.Windows.Forms.TextBox
        Me.txtCurPeriodFrom = New System.Windows.Forms.TextBox
        Me.lblCurPeriod = New System.Windows.Forms.Label
        Me.cmdCurMthNoLu = New System.Windows.Forms.Button
        Me.txtCurMonthDesc = New System.Windows.Forms.TextBox
        Me.txtCurMonthNo = New System.Windows.Forms.TextBox
        Me.lblCurMonthNo = New System.Windows.Forms.Label
        Me.fraPrevious = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPrevPeriodTo = New System.Windows.Forms.TextBox
        Me.txtPrevPeriodFrom = New System.Windows.Forms.TextBox
        Me.lblPrevPeriod = New System.Windows.Forms.Label
        Me.cmdPrevMthNoLu = New System.Windows.Forms.Button
        Me.txtPrevMonthDesc = New System.Windows.Forms.TextBox
        Me.txtPrevMonthNo = New System.Windows.Forms.TextBox
        Me.lblPrevMonthNo = New System.Windows.Forms.Label
        Me.lblWh = New System.Windows.Forms.Label
        Me.txtWh = New System.Windows.Forms.TextBox
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.grdProfitLoss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraCurrent.SuspendLayout()
        Me.fraPrevious.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdProfitLoss
        '
        Me.grdProfitLoss.AllowUserToAddRows = False
        Me.grdProfitLoss.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdProfitLoss.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdProfitLoss.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdProfitLoss.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colAcctCode, Me.colDescription, Me.colBuf1, Me.colPresent, Me.colBuf2, Me.colPrev})
        Me.grdProfitLoss.Location = New System.Drawing.Point(36, 189)
        Me.grdProfitLoss.Name = "grdProfitLoss"
        Me.grdProfitLoss.RowHeadersVisible = False
        Me.grdProfitLoss.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdProfitLoss.Size = New System.Drawing.Size(718, 436)
        Me.grdProfitLoss.TabIndex = 5
        '
        'colAcctCode
        '
        Me.colAcctCode.HeaderText = "Acct Code"
        Me.colAcctCode.Name = "colAcctCode"
        Me.colAcctCode.Visible = False
        '
        'colDescription
        '
        Me.colDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle2
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        '
        'colBuf1
        '
        Me.colBuf1.HeaderText = ""
        Me.colBuf1.Name = "colBuf1"
        Me.colBuf1.Width = 50
        '
        'colPresent
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colPresent.DefaultCellStyle = DataGridViewCellStyle3
        Me.colPresent.HeaderText = "Present"
        Me.colPresent.Name = "colPresent"
        Me.colPresent.Width = 150
        '
        'colBuf2
        '
        Me.colBuf2.HeaderText = ""
        Me.colBuf2.Name = "colBuf2"
        Me.colBuf2.Width = 50
        '
        'colPrev
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colPrev.DefaultCellStyle = DataGridViewCellStyle4
        Me.colPrev.HeaderText = "Previous"
        Me.colPrev.Name = "colPrev"
        Me.colPrev.Width = 150
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(624, 631)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(130, 42)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "Close"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(289, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(226, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Profit and Loss Account"
        '
        'fraCurrent
        '
        Me.fraCurrent.Controls.Add(Me.lblCurTo)
        Me.fraCurrent.Controls.Add(Me.txtCurPeriodTo)
        Me.fraCurrent.Controls.Add(Me.txtCurPeriodFrom)
        Me.fraCurrent.Controls.Add(Me.lblCurPeriod)
        Me.fraCurrent.Controls.Add(Me.cmdCurMthNoLu)
        Me.fraCurrent.Controls.Add(Me.txtCurMonthDesc)
        Me.fraCurrent.Controls.Add(Me.txtCurMonthNo)
        Me.fraCurrent.Controls.Add(Me.lblCurMonthNo)
        Me.fraCurrent.Location = New System.Drawing.Point(36, 77)
        Me.fraCurrent.Name = "fraCurrent"
        Me.fraCurrent.Size = New System.Drawing.Size(349, 96)
        Me.fraCurrent.TabIndex = 3
        Me.fraCurrent.TabStop = False
        Me.fraCurrent.Text = "Current Report"
        '
        'lblCurTo
        '
        Me.lblCurTo.AutoSize = True
        Me.lblCurTo.Location = New System.Drawing.Point(198, 72)
        Me.lblCurTo.Name = "lblCurTo"
        Me.lblCurTo.Size = New System.Drawing.Size(20, 13)
        Me.lblCurTo.TabIndex = 6
        Me.lblCurTo.Text = "To"
        '
        'txtCurPeriodTo
        '
        Me.txtCurPeriodTo.BackColor = System.Drawing.Color.White
        Me.txtCurPeriodTo.Location = New System.Drawing.Point(229, 69)
        Me.txtCurPeriodTo.Name = "txtCurPeriodTo"
        Me.txtCurPeriodTo.ReadOnly = True
        Me.txtCurPeriodTo.Size = New System.Drawing.Size(100, 20)
        Me.txtCurPeriodTo.TabIndex = 7
        Me.txtCurPeriodTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCurPeriodFrom
        '
        Me.txtCurPeriodFrom.BackColor = System.Drawing.Color.White
        Me.txtCurPeriodFrom.Location = New System.Drawing.Point(87, 69)
        Me.txtCurPeriodFrom.Name = "txtCurPeriodFrom"
        Me.txtCurPeriodFrom.ReadOnly = True
        Me.txtCurPeriodFrom.Size = New System.Drawing.Size(100, 20)
        Me.txtCurPeriodFrom.TabIndex = 5
        Me.txtCurPeriodFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCurPeriod
        '
        Me.lblCurPeriod.AutoSize = True
        Me.lblCurPeriod.Location = New System.Drawing.Point(19, 72)
        Me.lblCurPeriod.Name = "lblCurPeriod"
        Me.lblCurPeriod.Size = New System.Drawing.Size(37, 13)
        Me.lblCurPeriod.TabIndex = 4
        Me.lblCurPeriod.Text = "Period"
        '
        'cmdCurMthNoLu
        '
        Me.cmdCurMthNoLu.Location = New System.Drawing.Point(193, 15)
        Me.cmdCurMthNoLu.Name = "cmdCurMthNoLu"
        Me.cmdCurMthNoLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdCurMthNoLu.TabIndex = 2
        Me.cmdCurMthNoLu.Text = "..."
        Me.cmdCurMthNoLu.UseVisualStyleBackColor = True
        '
        'txtCurMonthDesc
        '
        Me.txtCurMonthDesc.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCurMonthDesc.Location = New System.Drawing.Point(87, 43)
        Me.txtCurMonthDesc.Name = "txtCurMonthDesc"
        Me.txtCurMonthDesc.ReadOnly = True
        Me.txtCurMonthDesc.Size = New System.Drawing.Size(242, 20)
        Me.txtCurMonthDesc.TabIndex = 3
        '
        'txtCurMonthNo
        '
        Me.txtCurMonthNo.Location = New System.Drawing.Point(87, 17)
        Me.txtCurMonthNo.Name = "txtCurMonthNo"
        Me.txtCurMonthNo.Size = New System.Drawing.Size(100, 20)
        Me.txtCurMonthNo.TabIndex = 1
        Me.txtCurMonthNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCurMonthNo
        '
        Me.lblCurMonthNo.AutoSize = True
        Me.lblCurMonthNo.Location = New System.Drawing.Point(19, 20)
        Me.lblCurMonthNo.Name = "lblCurMonthNo"
        Me.lblCurMonthNo.Size = New System.Drawing.Size(54, 13)
        Me.lblCurMonthNo.TabIndex = 0
        Me.lblCurMonthNo.Text = "Month No"
        '
        'fraPrevious
        '
        Me.fraPrevious.Controls.Add(Me.Label1)
        Me.fraPrevious.Controls.Add(Me.txtPrevPeriodTo)
        Me.fraPrevious.Controls.Add(Me.txtPrevPeriodFrom)
        Me.fraPrevious.Controls.Add(Me.lblPrevPeriod)
        Me.fraPrevious.Controls.Add(Me.cmdPrevMthNoLu)
        Me.fraPrevious.Controls.Add(Me.txtPrevMonthDesc)
        Me.fraPrevious.Controls.Add(Me.txtPrevMonthNo)
        Me.fraPrevious.Controls.Add(Me.lblPrevMonthNo)
        Me.fraPrevious.Location = New System.Drawing.Point(406, 77)
        Me.fraPrevious.Name = "fraPrevious"
        Me.fraPrevious.Size = New System.Drawing.Size(348, 96)
        Me.fraPrevious.TabIndex = 4
        Me.fraPrevious.TabStop = False
        Me.fraPrevious.Text = "Previous Report"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(197, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "To"
        '
        'txtPrevPeriodTo
        '
        Me.txtPrevPeriodTo.BackColor = System.Drawing.Color.White
        Me.txtPrevPeriodTo.Location = New System.Drawing.Point(228, 69)
        Me.txtPrevPeriodTo.Name = "txtPrevPeriodTo"
        Me.txtPrevPeriodTo.ReadOnly = True
        Me.txtPrevPeriodTo.Size = New System.Drawing.Size(100, 20)
        Me.txtPrevPeriodTo.TabIndex = 7
        Me.txtPrevPeriodTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPrevPeriodFrom
        '
        Me.txtPrevPeriodFrom.BackColor = System.Drawing.Color.White
        Me.txtPrevPeriodFrom.Location = New System.Drawing.Point(86, 69)
        Me.txtPrevPeriodFrom.Name = "txtPrevPeriodFrom"
        Me.txtPrevPeriodFrom.ReadOnly = True
        Me.txtPrevPeriodFrom.Size = New System.Drawing.Size(100, 20)
        Me.txtPrevPeriodFrom.TabIndex = 5
        Me.txtPrevPeriodFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrevPeriod
        '
        Me.lblPrevPeriod.AutoSize = True
        Me.lblPrevPeriod.Location = New System.Drawing.Point(18, 72)
        Me.lblPrevPeriod.Name = "lblPrevPeriod"
        Me.lblPrevPeriod.Size = New System.Drawing.Size(37, 13)
        Me.lblPrevPeriod.TabIndex = 4
        Me.lblPrevPeriod.Text = "Period"
        '
        'cmdPrevMthNoLu
        '
        Me.cmdPrevMthNoLu.Location = New System.Drawing.Point(192, 15)
        Me.cmdPrevMthNoLu.Name = "cmdPrevMthNoLu"
        Me.cmdPrevMthNoLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdPrevMthNoLu.TabIndex = 2
        Me.cmdPrevMthNoLu.Text = "..."
        Me.cmdPrevMthNoLu.UseVisualStyleBackColor = True
        '
        'txtPrevMonthDesc
        '
        Me.txtPrevMonthDesc.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtPrevMonthDesc.Location = New System.Drawing.Point(86, 43)
        Me.txtPrevMonthDesc.Name = "txtPrevMonthDesc"
        Me.txtPrevMonthDesc.ReadOnly = True
        Me.txtPrevMonthDesc.Size = New System.Drawing.Size(242, 20)
        Me.txtPrevMonthDesc.TabIndex = 3
        '
        'txtPrevMonthNo
        '
        Me.txtPrevMonthNo.Location = New System.Drawing.Point(86, 17)
        Me.txtPrevMonthNo.Name = "txtPrevMonthNo"
        Me.txtPrevMonthNo.Size = New System.Drawing.Size(100, 20)
        Me.txtPrevMonthNo.TabIndex = 1
        Me.txtPrevMonthNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPrevMonthNo
        '
        Me.lblPrevMonthNo.AutoSize = True
        Me.lblPrevMonthNo.Location = New System.Drawing.Point(18, 20)
        Me.lblPrevMonthNo.Name = "lblPrevMonthNo"
        Me.lblPrevMonthNo.Size = New System.Drawing.Size(54, 13)
        Me.lblPrevMonthNo.TabIndex = 0
        Me.lblPrevMonthNo.Text = "Month No"
        '
        'lblWh
        '
        Me.lblWh.AutoSize = True
        Me.lblWh.Location = New System.Drawing.Point(33, 49)
        Me.lblWh.Name = "lblWh"
        Me.lblWh.Size = New System.Drawing.Size(62, 13)
        Me.lblWh.TabIndex = 1
        Me.lblWh.Text = "Warehouse"
        '
        'txtWh
        '
        Me.txtWh.Location = New System.Drawing.Point(123, 49)
        Me.txtWh.Name = "txtWh"
        Me.txtWh.Size = New System.Drawing.Size(100, 20)
        Me.txtWh.TabIndex = 2
        Me.txtWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 676)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(790, 22)
        Me.ssInfo.TabIndex = 19
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(133, 17)
        Me.tssInfo.Text = "Profit and Loss Account"
        '
        'rptProfitLossAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(790, 698)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.txtWh)
        Me.Controls.Add(Me.lblWh)
        Me.Controls.Add(Me.fraPrevious)
        Me.Controls.Add(Me.fraCurrent)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.grdProfitLoss)
        Me.Name = "rptProfitLossAccount"
        Me.Text = "Profit And Loss Account"
        CType(Me.grdProfitLoss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraCurrent.ResumeLayout(False)
        Me.fraCurrent.PerformLayout()
        Me.fraPrevious.ResumeLayout(False)
        Me.fraPrevious.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdProfitLoss As System.Windows.Forms.DataGridView
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraCurrent As System.Windows.Forms.GroupBox
    Friend WithEvents fraPrevious As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurMonthNo As System.Windows.Forms.Label
    Friend WithEvents lblWh As System.Windows.Forms.Label
    Friend WithEvents txtWh As System.Windows.Forms.TextBox
    Friend WithEvents txtCurMonthDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtCurMonthNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevMonthDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevMonthNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPrevMonthNo As System.Windows.Forms.Label
    Friend WithEvents cmdCurMthNoLu As System.Windows.Forms.Button
    Friend WithEvents cmdPrevMthNoLu As System.Windows.Forms.Button
    Friend WithEvents colAcctCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuf1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPresent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBuf2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPrev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtCurPeriodTo As System.Windows.Forms.TextBox
    Friend WithEvents txtCurPeriodFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblCurPeriod As System.Windows.Forms.Label
    Friend WithEvents lblCurTo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrevPeriodTo As System.Windows.Forms.TextBox
    Friend WithEvents txtPrevPeriodFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblPrevPeriod As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
End Class
