<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterRegisterXfers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterRegisterXfers))
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdTransfer = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraFromRegister = New System.Windows.Forms.GroupBox
        Me.chkFromRegUpdateOpeningBal = New System.Windows.Forms.CheckBox
        Me.cmdFromRegLu = New System.Windows.Forms.Button
        Me.txtFromCurBal = New System.Windows.Forms.TextBox
        Me.lblFromCurBalance = New System.Windows.Forms.Label
        Me.txtFromType = New System.Windows.Forms.TextBox
        Me.lblFromType = New System.Windows.Forms.Label
        Me.txtFromDesc = New System.Windows.Forms.TextBox
        Me.lblFromDesc = New System.Windows.Forms.Label
        Me.txtFromRegisterId = New System.Windows.Forms.TextBox
        Me.lblFromRegister = New System.Windows.Forms.Label
        Me.fraToRegister = New System.Windows.Forms.GroupBox
        Me.chkToRegUpdateOpeningBal = New System.Windows.Forms.CheckBox
        Me.cmdToRegLu = New System.Windows.Forms.Button
        Me.txtToCurBal = New System.Windows.Forms.TextBox
        Me.lblToCurBalance = New System.Windows.Forms.Label
        Me.txtToType = New System.Windows.Forms.TextBox
        Me.lblToType = New System.Windows.Forms.Label
        Me.txtToDesc = New System.Windows.Forms.TextBox
        Me.lblToDesc = New System.Windows.Forms.Label
        Me.txtToRegisterId = New System.Windows.Forms.TextBox
        Me.lblToRegister = New System.Windows.Forms.Label
        Me.fraTransferDetails = New System.Windows.Forms.GroupBox
        Me.txtTender = New System.Windows.Forms.TextBox
        Me.lblTender = New System.Windows.Forms.Label
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.lblComment = New System.Windows.Forms.Label
        Me.txtTransferAmt = New System.Windows.Forms.TextBox
        Me.lblTransferAmount = New System.Windows.Forms.Label
        Me.pctArrow = New System.Windows.Forms.PictureBox
        Me.ssInfo.SuspendLayout()
        Me.fraFromRegister.SuspendLayout()
        Me.fraToRegister.SuspendLayout()
        Me.fraTransferDetails.SuspendLayout()
        CType(Me.pctArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 458)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(757, 22)
        Me.ssInfo.TabIndex = 6
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(124, 17)
        Me.tssInfo.Text = "Inter-Register Transfers"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(600, 400)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdTransfer
        '
        Me.cmdTransfer.Location = New System.Drawing.Point(464, 398)
        Me.cmdTransfer.Name = "cmdTransfer"
        Me.cmdTransfer.Size = New System.Drawing.Size(120, 40)
        Me.cmdTransfer.TabIndex = 4
        Me.cmdTransfer.Text = "&Transfer"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(220, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(281, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Register To Register Transfers"
        '
        'fraFromRegister
        '
        Me.fraFromRegister.Controls.Add(Me.chkFromRegUpdateOpeningBal)
        Me.fraFromRegister.Controls.Add(Me.cmdFromRegLu)
        Me.fraFromRegister.Controls.Add(Me.txtFromCurBal)
        Me.fraFromRegister.Controls.Add(Me.lblFromCurBalance)
        Me.fraFromRegister.Controls.Add(Me.txtFromType)
        Me.fraFromRegister.Controls.Add(Me.lblFromType)
        Me.fraFromRegister.Controls.Add(Me.txtFromDesc)
        Me.fraFromRegister.Controls.Add(Me.lblFromDesc)
        Me.fraFromRegister.Controls.Add(Me.txtFromRegisterId)
        Me.fraFromRegister.Controls.Add(Me.lblFromRegister)
        Me.fraFromRegister.Location = New System.Drawing.Point(40, 77)
        Me.fraFromRegister.Name = "fraFromRegister"
        Me.fraFromRegister.Size = New System.Drawing.Size(296, 232)
        Me.fraFromRegister.TabIndex = 1
        Me.fraFromRegister.TabStop = False
        Me.fraFromRegister.Text = "From Register"
        '
        'chkFromRegUpdateOpeningBal
        '
        Me.chkFromRegUpdateOpeningBal.AutoSize = True
        Me.chkFromRegUpdateOpeningBal.Location = New System.Drawing.Point(22, 206)
        Me.chkFromRegUpdateOpeningBal.Name = "chkFromRegUpdateOpeningBal"
        Me.chkFromRegUpdateOpeningBal.Size = New System.Drawing.Size(225, 17)
        Me.chkFromRegUpdateOpeningBal.TabIndex = 9
        Me.chkFromRegUpdateOpeningBal.Text = "Set the Opening Balance after the transfer"
        Me.chkFromRegUpdateOpeningBal.UseVisualStyleBackColor = True
        '
        'cmdFromRegLu
        '
        Me.cmdFromRegLu.Location = New System.Drawing.Point(203, 30)
        Me.cmdFromRegLu.Name = "cmdFromRegLu"
        Me.cmdFromRegLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdFromRegLu.TabIndex = 2
        Me.cmdFromRegLu.Text = "..."
        Me.cmdFromRegLu.UseVisualStyleBackColor = True
        '
        'txtFromCurBal
        '
        Me.txtFromCurBal.Location = New System.Drawing.Point(97, 167)
        Me.txtFromCurBal.Name = "txtFromCurBal"
        Me.txtFromCurBal.ReadOnly = True
        Me.txtFromCurBal.Size = New System.Drawing.Size(100, 20)
        Me.txtFromCurBal.TabIndex = 8
        Me.txtFromCurBal.TabStop = False
        Me.txtFromCurBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromCurBalance
        '
        Me.lblFromCurBalance.AutoSize = True
        Me.lblFromCurBalance.Location = New System.Drawing.Point(19, 170)
        Me.lblFromCurBalance.Name = "lblFromCurBalance"
        Me.lblFromCurBalance.Size = New System.Drawing.Size(68, 13)
        Me.lblFromCurBalance.TabIndex = 7
        Me.lblFromCurBalance.Text = "Cur. Balance"
        '
        'txtFromType
        '
        Me.txtFromType.Location = New System.Drawing.Point(97, 122)
        Me.txtFromType.Name = "txtFromType"
        Me.txtFromType.ReadOnly = True
        Me.txtFromType.Size = New System.Drawing.Size(100, 20)
        Me.txtFromType.TabIndex = 6
        Me.txtFromType.TabStop = False
        '
        'lblFromType
        '
        Me.lblFromType.AutoSize = True
        Me.lblFromType.Location = New System.Drawing.Point(19, 125)
        Me.lblFromType.Name = "lblFromType"
        Me.lblFromType.Size = New System.Drawing.Size(31, 13)
        Me.lblFromType.TabIndex = 5
        Me.lblFromType.Text = "Type"
        '
        'txtFromDesc
        '
        Me.txtFromDesc.Location = New System.Drawing.Point(97, 77)
        Me.txtFromDesc.Name = "txtFromDesc"
        Me.txtFromDesc.ReadOnly = True
        Me.txtFromDesc.Size = New System.Drawing.Size(178, 20)
        Me.txtFromDesc.TabIndex = 4
        Me.txtFromDesc.TabStop = False
        '
        'lblFromDesc
        '
        Me.lblFromDesc.AutoSize = True
        Me.lblFromDesc.Location = New System.Drawing.Point(19, 80)
        Me.lblFromDesc.Name = "lblFromDesc"
        Me.lblFromDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblFromDesc.TabIndex = 3
        Me.lblFromDesc.Text = "Description"
        '
        'txtFromRegisterId
        '
        Me.txtFromRegisterId.Location = New System.Drawing.Point(97, 32)
        Me.txtFromRegisterId.Name = "txtFromRegisterId"
        Me.txtFromRegisterId.Size = New System.Drawing.Size(100, 20)
        Me.txtFromRegisterId.TabIndex = 1
        Me.txtFromRegisterId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromRegister
        '
        Me.lblFromRegister.AutoSize = True
        Me.lblFromRegister.Location = New System.Drawing.Point(19, 35)
        Me.lblFromRegister.Name = "lblFromRegister"
        Me.lblFromRegister.Size = New System.Drawing.Size(72, 13)
        Me.lblFromRegister.TabIndex = 0
        Me.lblFromRegister.Text = "From Register"
        '
        'fraToRegister
        '
        Me.fraToRegister.Controls.Add(Me.chkToRegUpdateOpeningBal)
        Me.fraToRegister.Controls.Add(Me.cmdToRegLu)
        Me.fraToRegister.Controls.Add(Me.txtToCurBal)
        Me.fraToRegister.Controls.Add(Me.lblToCurBalance)
        Me.fraToRegister.Controls.Add(Me.txtToType)
        Me.fraToRegister.Controls.Add(Me.lblToType)
        Me.fraToRegister.Controls.Add(Me.txtToDesc)
        Me.fraToRegister.Controls.Add(Me.lblToDesc)
        Me.fraToRegister.Controls.Add(Me.txtToRegisterId)
        Me.fraToRegister.Controls.Add(Me.lblToRegister)
        Me.fraToRegister.Location = New System.Drawing.Point(424, 77)
        Me.fraToRegister.Name = "fraToRegister"
        Me.fraToRegister.Size = New System.Drawing.Size(296, 232)
        Me.fraToRegister.TabIndex = 2
        Me.fraToRegister.TabStop = False
        Me.fraToRegister.Text = "To Register"
        '
        'chkToRegUpdateOpeningBal
        '
        Me.chkToRegUpdateOpeningBal.AutoSize = True
        Me.chkToRegUpdateOpeningBal.Location = New System.Drawing.Point(22, 206)
        Me.chkToRegUpdateOpeningBal.Name = "chkToRegUpdateOpeningBal"
        Me.chkToRegUpdateOpeningBal.Size = New System.Drawing.Size(225, 17)
        Me.chkToRegUpdateOpeningBal.TabIndex = 10
        Me.chkToRegUpdateOpeningBal.Text = "Set the Opening Balance after the transfer"
        Me.chkToRegUpdateOpeningBal.UseVisualStyleBackColor = True
        '
        'cmdToRegLu
        '
        Me.cmdToRegLu.Location = New System.Drawing.Point(203, 30)
        Me.cmdToRegLu.Name = "cmdToRegLu"
        Me.cmdToRegLu.Size = New System.Drawing.Size(25, 23)
        Me.cmdToRegLu.TabIndex = 2
        Me.cmdToRegLu.Text = "..."
        Me.cmdToRegLu.UseVisualStyleBackColor = True
        '
        'txtToCurBal
        '
        Me.txtToCurBal.Location = New System.Drawing.Point(97, 167)
        Me.txtToCurBal.Name = "txtToCurBal"
        Me.txtToCurBal.ReadOnly = True
        Me.txtToCurBal.Size = New System.Drawing.Size(100, 20)
        Me.txtToCurBal.TabIndex = 8
        Me.txtToCurBal.TabStop = False
        Me.txtToCurBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToCurBalance
        '
        Me.lblToCurBalance.AutoSize = True
        Me.lblToCurBalance.Location = New System.Drawing.Point(19, 170)
        Me.lblToCurBalance.Name = "lblToCurBalance"
        Me.lblToCurBalance.Size = New System.Drawing.Size(68, 13)
        Me.lblToCurBalance.TabIndex = 7
        Me.lblToCurBalance.Text = "Cur. Balance"
        '
        'txtToType
        '
        Me.txtToType.Location = New System.Drawing.Point(97, 122)
        Me.txtToType.Name = "txtToType"
        Me.txtToType.ReadOnly = True
        Me.txtToType.Size = New System.Drawing.Size(100, 20)
        Me.txtToType.TabIndex = 6
        Me.txtToType.TabStop = False
        '
        'lblToType
        '
        Me.lblToType.AutoSize = True
        Me.lblToType.Location = New System.Drawing.Point(19, 125)
        Me.lblToType.Name = "lblToType"
        Me.lblToType.Size = New System.Drawing.Size(31, 13)
        Me.lblToType.TabIndex = 5
        Me.lblToType.Text = "Type"
        '
        'txtToDesc
        '
        Me.txtToDesc.Location = New System.Drawing.Point(97, 77)
        Me.txtToDesc.Name = "txtToDesc"
        Me.txtToDesc.ReadOnly = True
        Me.txtToDesc.Size = New System.Drawing.Size(178, 20)
        Me.txtToDesc.TabIndex = 4
        Me.txtToDesc.TabStop = False
        '
        'lblToDesc
        '
        Me.lblToDesc.AutoSize = True
        Me.lblToDesc.Location = New System.Drawing.Point(19, 80)
        Me.lblToDesc.Name = "lblToDesc"
        Me.lblToDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblToDesc.TabIndex = 3
        Me.lblToDesc.Text = "Description"
        '
        'txtToRegisterId
        '
        Me.txtToRegisterId.Location = New System.Drawing.Point(97, 32)
        Me.txtToRegisterId.Name = "txtToRegisterId"
        Me.txtToRegisterId.Size = New System.Drawing.Size(100, 20)
        Me.txtToRegisterId.TabIndex = 1
        Me.txtToRegisterId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToRegister
        '
        Me.lblToRegister.AutoSize = True
        Me.lblToRegister.Location = New System.Drawing.Point(19, 35)
        Me.lblToRegister.Name = "lblToRegister"
        Me.lblToRegister.Size = New System.Drawing.Size(62, 13)
        Me.lblToRegister.TabIndex = 0
        Me.lblToRegister.Text = "To Register"
        '
        'fraTransferDetails
        '
        Me.fraTransferDetails.Controls.Add(Me.txtTender)
        Me.fraTransferDetails.Controls.Add(Me.lblTender)
        Me.fraTransferDetails.Controls.Add(Me.txtComment)
        Me.fraTransferDetails.Controls.Add(Me.lblComment)
        Me.fraTransferDetails.Controls.Add(Me.txtTransferAmt)
        Me.fraTransferDetails.Controls.Add(Me.lblTransferAmount)
        Me.fraTransferDetails.Location = New System.Drawing.Point(40, 315)
        Me.fraTransferDetails.Name = "fraTransferDetails"
        Me.fraTransferDetails.Size = New System.Drawing.Size(680, 67)
        Me.fraTransferDetails.TabIndex = 3
        Me.fraTransferDetails.TabStop = False
        Me.fraTransferDetails.Text = "Transfer Details"
        '
        'txtTender
        '
        Me.txtTender.Enabled = False
        Me.txtTender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTender.Location = New System.Drawing.Point(559, 27)
        Me.txtTender.Name = "txtTender"
        Me.txtTender.Size = New System.Drawing.Size(100, 20)
        Me.txtTender.TabIndex = 5
        Me.txtTender.Text = "Cash"
        Me.txtTender.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTender
        '
        Me.lblTender.AutoSize = True
        Me.lblTender.Location = New System.Drawing.Point(496, 30)
        Me.lblTender.Name = "lblTender"
        Me.lblTender.Size = New System.Drawing.Size(41, 13)
        Me.lblTender.TabIndex = 4
        Me.lblTender.Text = "Tender"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(276, 27)
        Me.txtComment.MaxLength = 20
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(195, 20)
        Me.txtComment.TabIndex = 3
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(212, 30)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 2
        Me.lblComment.Text = "Comment"
        '
        'txtTransferAmt
        '
        Me.txtTransferAmt.Location = New System.Drawing.Point(88, 27)
        Me.txtTransferAmt.Name = "txtTransferAmt"
        Me.txtTransferAmt.Size = New System.Drawing.Size(100, 20)
        Me.txtTransferAmt.TabIndex = 1
        Me.txtTransferAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTransferAmount
        '
        Me.lblTransferAmount.AutoSize = True
        Me.lblTransferAmount.Location = New System.Drawing.Point(10, 30)
        Me.lblTransferAmount.Name = "lblTransferAmount"
        Me.lblTransferAmount.Size = New System.Drawing.Size(67, 13)
        Me.lblTransferAmount.TabIndex = 0
        Me.lblTransferAmount.Text = "Transfer Amt"
        '
        'pctArrow
        '
        Me.pctArrow.BackColor = System.Drawing.SystemColors.Control
        Me.pctArrow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pctArrow.ErrorImage = Nothing
        Me.pctArrow.Image = CType(resources.GetObject("pctArrow.Image"), System.Drawing.Image)
        Me.pctArrow.InitialImage = Nothing
        Me.pctArrow.Location = New System.Drawing.Point(349, 169)
        Me.pctArrow.Name = "pctArrow"
        Me.pctArrow.Size = New System.Drawing.Size(63, 50)
        Me.pctArrow.TabIndex = 7
        Me.pctArrow.TabStop = False
        '
        'frmInterRegisterXfers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 480)
        Me.Controls.Add(Me.pctArrow)
        Me.Controls.Add(Me.fraTransferDetails)
        Me.Controls.Add(Me.fraToRegister)
        Me.Controls.Add(Me.fraFromRegister)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdTransfer)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmInterRegisterXfers"
        Me.Text = "Register To Register Money Transfers"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraFromRegister.ResumeLayout(False)
        Me.fraFromRegister.PerformLayout()
        Me.fraToRegister.ResumeLayout(False)
        Me.fraToRegister.PerformLayout()
        Me.fraTransferDetails.ResumeLayout(False)
        Me.fraTransferDetails.PerformLayout()
        CType(Me.pctArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdTransfer As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraFromRegister As System.Windows.Forms.GroupBox
    Friend WithEvents txtFromRegisterId As System.Windows.Forms.TextBox
    Friend WithEvents lblFromRegister As System.Windows.Forms.Label
    Friend WithEvents txtFromDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblFromDesc As System.Windows.Forms.Label
    Friend WithEvents txtFromCurBal As System.Windows.Forms.TextBox
    Friend WithEvents lblFromCurBalance As System.Windows.Forms.Label
    Friend WithEvents txtFromType As System.Windows.Forms.TextBox
    Friend WithEvents lblFromType As System.Windows.Forms.Label
    Friend WithEvents cmdFromRegLu As System.Windows.Forms.Button
    Friend WithEvents fraToRegister As System.Windows.Forms.GroupBox
    Friend WithEvents cmdToRegLu As System.Windows.Forms.Button
    Friend WithEvents txtToCurBal As System.Windows.Forms.TextBox
    Friend WithEvents lblToCurBalance As System.Windows.Forms.Label
    Friend WithEvents txtToType As System.Windows.Forms.TextBox
    Friend WithEvents lblToType As System.Windows.Forms.Label
    Friend WithEvents txtToDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblToDesc As System.Windows.Forms.Label
    Friend WithEvents txtToRegisterId As System.Windows.Forms.TextBox
    Friend WithEvents lblToRegister As System.Windows.Forms.Label
    Friend WithEvents fraTransferDetails As System.Windows.Forms.GroupBox
    Friend WithEvents txtTransferAmt As System.Windows.Forms.TextBox
    Friend WithEvents lblTransferAmount As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents pctArrow As System.Windows.Forms.PictureBox
    Friend WithEvents txtTender As System.Windows.Forms.TextBox
    Friend WithEvents lblTender As System.Windows.Forms.Label
    Friend WithEvents chkFromRegUpdateOpeningBal As System.Windows.Forms.CheckBox
    Friend WithEvents chkToRegUpdateOpeningBal As System.Windows.Forms.CheckBox
End Class
