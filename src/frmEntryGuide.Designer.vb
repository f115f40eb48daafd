<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryGuide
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
        Me.lblAcctCode = New System.Windows.Forms.Label()
        Me.txtAcctCode = New System.Windows.Forms.TextBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.txtAcctDesc = New System.Windows.Forms.TextBox()
        Me.lblPartyId = New System.Windows.Forms.Label()
        Me.txtPartyId = New System.Windows.Forms.TextBox()
        Me.cmdPartyLookup = New System.Windows.Forms.Button()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdAcctCodeLookup = New System.Windows.Forms.Button()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tsInfoMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtPartyName = New System.Windows.Forms.TextBox()
        Me.lblPartyName = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtAcctTranNo = New System.Windows.Forms.TextBox()
        Me.lblAcctTranNo = New System.Windows.Forms.Label()
        Me.txtTranDate = New System.Windows.Forms.TextBox()
        Me.lblTranDate = New System.Windows.Forms.Label()
        Me.cmdTranDateLu = New System.Windows.Forms.Button()
        Me.cmdTender = New System.Windows.Forms.Button()
        Me.fraGeneral = New System.Windows.Forms.GroupBox()
        Me.fraAccountDetails = New System.Windows.Forms.GroupBox()
        Me.fraPayment = New System.Windows.Forms.GroupBox()
        Me.fraOthers = New System.Windows.Forms.GroupBox()
        Me.ssInfo.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me.fraAccountDetails.SuspendLayout()
        Me.fraPayment.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAcctCode
        '
        Me.lblAcctCode.AutoSize = True
        Me.lblAcctCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcctCode.Location = New System.Drawing.Point(41, 23)
        Me.lblAcctCode.Name = "lblAcctCode"
        Me.lblAcctCode.Size = New System.Drawing.Size(75, 13)
        Me.lblAcctCode.TabIndex = 0
        Me.lblAcctCode.Text = "&Account Code"
        '
        'txtAcctCode
        '
        Me.txtAcctCode.Location = New System.Drawing.Point(131, 19)
        Me.txtAcctCode.Name = "txtAcctCode"
        Me.txtAcctCode.Size = New System.Drawing.Size(100, 20)
        Me.txtAcctCode.TabIndex = 1
        Me.txtAcctCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescription.Location = New System.Drawing.Point(298, 23)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Description"
        '
        'txtAcctDesc
        '
        Me.txtAcctDesc.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtAcctDesc.Location = New System.Drawing.Point(388, 19)
        Me.txtAcctDesc.Name = "txtAcctDesc"
        Me.txtAcctDesc.ReadOnly = True
        Me.txtAcctDesc.Size = New System.Drawing.Size(211, 20)
        Me.txtAcctDesc.TabIndex = 4
        Me.txtAcctDesc.TabStop = False
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPartyId.Location = New System.Drawing.Point(41, 60)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(43, 13)
        Me.lblPartyId.TabIndex = 5
        Me.lblPartyId.Text = "&Party Id"
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(131, 56)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyId.TabIndex = 6
        Me.txtPartyId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPartyLookup
        '
        Me.cmdPartyLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPartyLookup.Location = New System.Drawing.Point(237, 55)
        Me.cmdPartyLookup.Name = "cmdPartyLookup"
        Me.cmdPartyLookup.Size = New System.Drawing.Size(24, 23)
        Me.cmdPartyLookup.TabIndex = 7
        Me.cmdPartyLookup.Text = "..."
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAmount.Location = New System.Drawing.Point(41, 23)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(43, 13)
        Me.lblAmount.TabIndex = 0
        Me.lblAmount.Text = "A&mount"
        '
        'txtAmount
        '
        Me.txtAmount.AcceptsTab = True
        Me.txtAmount.Location = New System.Drawing.Point(131, 19)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(99, 20)
        Me.txtAmount.TabIndex = 1
        Me.txtAmount.Text = "0.00"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdOk
        '
        Me.cmdOk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdOk.Location = New System.Drawing.Point(430, 314)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(109, 40)
        Me.cmdOk.TabIndex = 100
        Me.cmdOk.Text = "&O K"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdCancel.Location = New System.Drawing.Point(558, 314)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(109, 40)
        Me.cmdCancel.TabIndex = 101
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdAcctCodeLookup
        '
        Me.cmdAcctCodeLookup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdAcctCodeLookup.Location = New System.Drawing.Point(237, 18)
        Me.cmdAcctCodeLookup.Name = "cmdAcctCodeLookup"
        Me.cmdAcctCodeLookup.Size = New System.Drawing.Size(24, 23)
        Me.cmdAcctCodeLookup.TabIndex = 2
        Me.cmdAcctCodeLookup.Text = "..."
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsInfoMessage})
        Me.ssInfo.Location = New System.Drawing.Point(0, 377)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(714, 22)
        Me.ssInfo.TabIndex = 6
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tsInfoMessage
        '
        Me.tsInfoMessage.Name = "tsInfoMessage"
        Me.tsInfoMessage.Size = New System.Drawing.Size(100, 17)
        Me.tsInfoMessage.Text = "General Accounting"
        '
        'txtPartyName
        '
        Me.txtPartyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPartyName.Location = New System.Drawing.Point(388, 56)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.ReadOnly = True
        Me.txtPartyName.Size = New System.Drawing.Size(211, 20)
        Me.txtPartyName.TabIndex = 9
        Me.txtPartyName.TabStop = False
        '
        'lblPartyName
        '
        Me.lblPartyName.AutoSize = True
        Me.lblPartyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPartyName.Location = New System.Drawing.Point(298, 60)
        Me.lblPartyName.Name = "lblPartyName"
        Me.lblPartyName.Size = New System.Drawing.Size(35, 13)
        Me.lblPartyName.TabIndex = 8
        Me.lblPartyName.Text = "Name"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(263, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(188, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "General Accounting"
        '
        'txtAcctTranNo
        '
        Me.txtAcctTranNo.Enabled = False
        Me.txtAcctTranNo.Location = New System.Drawing.Point(131, 17)
        Me.txtAcctTranNo.Name = "txtAcctTranNo"
        Me.txtAcctTranNo.Size = New System.Drawing.Size(100, 20)
        Me.txtAcctTranNo.TabIndex = 1
        Me.txtAcctTranNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAcctTranNo
        '
        Me.lblAcctTranNo.AutoSize = True
        Me.lblAcctTranNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAcctTranNo.Location = New System.Drawing.Point(41, 21)
        Me.lblAcctTranNo.Name = "lblAcctTranNo"
        Me.lblAcctTranNo.Size = New System.Drawing.Size(71, 13)
        Me.lblAcctTranNo.TabIndex = 0
        Me.lblAcctTranNo.Text = "Acct Tran No"
        '
        'txtTranDate
        '
        Me.txtTranDate.Location = New System.Drawing.Point(374, 17)
        Me.txtTranDate.Name = "txtTranDate"
        Me.txtTranDate.Size = New System.Drawing.Size(100, 20)
        Me.txtTranDate.TabIndex = 3
        Me.txtTranDate.TabStop = False
        Me.txtTranDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTranDate
        '
        Me.lblTranDate.AutoSize = True
        Me.lblTranDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTranDate.Location = New System.Drawing.Point(298, 21)
        Me.lblTranDate.Name = "lblTranDate"
        Me.lblTranDate.Size = New System.Drawing.Size(55, 13)
        Me.lblTranDate.TabIndex = 2
        Me.lblTranDate.Text = "Tran Date"
        '
        'cmdTranDateLu
        '
        Me.cmdTranDateLu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTranDateLu.Location = New System.Drawing.Point(480, 16)
        Me.cmdTranDateLu.Name = "cmdTranDateLu"
        Me.cmdTranDateLu.Size = New System.Drawing.Size(24, 23)
        Me.cmdTranDateLu.TabIndex = 4
        Me.cmdTranDateLu.TabStop = False
        Me.cmdTranDateLu.Text = "..."
        '
        'cmdTender
        '
        Me.cmdTender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdTender.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdTender.Location = New System.Drawing.Point(237, 18)
        Me.cmdTender.Name = "cmdTender"
        Me.cmdTender.Size = New System.Drawing.Size(24, 23)
        Me.cmdTender.TabIndex = 2
        Me.cmdTender.TabStop = False
        Me.cmdTender.Text = "..."
        '
        'fraGeneral
        '
        Me.fraGeneral.Controls.Add(Me.lblAcctTranNo)
        Me.fraGeneral.Controls.Add(Me.txtAcctTranNo)
        Me.fraGeneral.Controls.Add(Me.cmdTranDateLu)
        Me.fraGeneral.Controls.Add(Me.lblTranDate)
        Me.fraGeneral.Controls.Add(Me.txtTranDate)
        Me.fraGeneral.Location = New System.Drawing.Point(30, 49)
        Me.fraGeneral.Name = "fraGeneral"
        Me.fraGeneral.Size = New System.Drawing.Size(637, 48)
        Me.fraGeneral.TabIndex = 1
        Me.fraGeneral.TabStop = False
        Me.fraGeneral.Text = "General Information"
        '
        'fraAccountDetails
        '
        Me.fraAccountDetails.Controls.Add(Me.lblAcctCode)
        Me.fraAccountDetails.Controls.Add(Me.txtAcctCode)
        Me.fraAccountDetails.Controls.Add(Me.lblDescription)
        Me.fraAccountDetails.Controls.Add(Me.txtAcctDesc)
        Me.fraAccountDetails.Controls.Add(Me.txtPartyName)
        Me.fraAccountDetails.Controls.Add(Me.lblPartyId)
        Me.fraAccountDetails.Controls.Add(Me.lblPartyName)
        Me.fraAccountDetails.Controls.Add(Me.txtPartyId)
        Me.fraAccountDetails.Controls.Add(Me.cmdAcctCodeLookup)
        Me.fraAccountDetails.Controls.Add(Me.cmdPartyLookup)
        Me.fraAccountDetails.Location = New System.Drawing.Point(30, 103)
        Me.fraAccountDetails.Name = "fraAccountDetails"
        Me.fraAccountDetails.Size = New System.Drawing.Size(637, 86)
        Me.fraAccountDetails.TabIndex = 2
        Me.fraAccountDetails.TabStop = False
        Me.fraAccountDetails.Text = "Account Details"
        '
        'fraPayment
        '
        Me.fraPayment.Controls.Add(Me.txtAmount)
        Me.fraPayment.Controls.Add(Me.lblAmount)
        Me.fraPayment.Controls.Add(Me.cmdTender)
        Me.fraPayment.Location = New System.Drawing.Point(30, 195)
        Me.fraPayment.Name = "fraPayment"
        Me.fraPayment.Size = New System.Drawing.Size(299, 48)
        Me.fraPayment.TabIndex = 3
        Me.fraPayment.TabStop = False
        Me.fraPayment.Text = "Payment Information"
        '
        'fraOthers
        '
        Me.fraOthers.Location = New System.Drawing.Point(30, 249)
        Me.fraOthers.Name = "fraOthers"
        Me.fraOthers.Size = New System.Drawing.Size(637, 50)
        Me.fraOthers.TabIndex = 4
        Me.fraOthers.TabStop = False
        Me.fraOthers.Text = "Other Details"
        '
        'frmEntryGuide
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(714, 399)
        Me.Controls.Add(Me.fraOthers)
        Me.Controls.Add(Me.fraPayment)
        Me.Controls.Add(Me.fraAccountDetails)
        Me.Controls.Add(Me.fraGeneral)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmEntryGuide"
        Me.Text = "Entry Guide"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraGeneral.ResumeLayout(False)
        Me.fraGeneral.PerformLayout()
        Me.fraAccountDetails.ResumeLayout(False)
        Me.fraAccountDetails.PerformLayout()
        Me.fraPayment.ResumeLayout(False)
        Me.fraPayment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAcctCode As System.Windows.Forms.Label
    Friend WithEvents txtAcctCode As System.Windows.Forms.TextBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtAcctDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents cmdPartyLookup As System.Windows.Forms.Button
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdAcctCodeLookup As System.Windows.Forms.Button
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tsInfoMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyName As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtAcctTranNo As System.Windows.Forms.TextBox
    Friend WithEvents lblAcctTranNo As System.Windows.Forms.Label
    Friend WithEvents txtTranDate As System.Windows.Forms.TextBox
    Friend WithEvents lblTranDate As System.Windows.Forms.Label
    Friend WithEvents cmdTranDateLu As System.Windows.Forms.Button
    Friend WithEvents cmdTender As System.Windows.Forms.Button
    Friend WithEvents fraGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents fraAccountDetails As System.Windows.Forms.GroupBox
    Friend WithEvents fraPayment As System.Windows.Forms.GroupBox
    Friend WithEvents fraOthers As System.Windows.Forms.GroupBox
End Class
