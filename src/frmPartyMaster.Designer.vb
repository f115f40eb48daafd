<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartyMaster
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
        Me.fraAction = New System.Windows.Forms.GroupBox
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.lblAction = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraPartyMain = New System.Windows.Forms.GroupBox
        Me.cmdPartyLu = New System.Windows.Forms.Button
        Me.cboPartyType = New System.Windows.Forms.ComboBox
        Me.lblPartyType = New System.Windows.Forms.Label
        Me.txtPartyName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtPartyId = New System.Windows.Forms.TextBox
        Me.lblPartyId = New System.Windows.Forms.Label
        Me.fraAddress = New System.Windows.Forms.GroupBox
        Me.txtPinNo = New System.Windows.Forms.TextBox
        Me.lblPin = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txtAddLine2 = New System.Windows.Forms.TextBox
        Me.lblAddLine2 = New System.Windows.Forms.Label
        Me.txtAddLine1 = New System.Windows.Forms.TextBox
        Me.lblAddLine1 = New System.Windows.Forms.Label
        Me.fraContactInfo = New System.Windows.Forms.GroupBox
        Me.txtEmailId = New System.Windows.Forms.TextBox
        Me.lblEmailId = New System.Windows.Forms.Label
        Me.txtMobileNo = New System.Windows.Forms.TextBox
        Me.lblMobileNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.fraOthers = New System.Windows.Forms.GroupBox
        Me.chkCreditFlag = New System.Windows.Forms.CheckBox
        Me.txtVatRegNo = New System.Windows.Forms.TextBox
        Me.lblVatRegNo = New System.Windows.Forms.Label
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.fraAction.SuspendLayout()
        Me.fraPartyMain.SuspendLayout()
        Me.fraAddress.SuspendLayout()
        Me.fraContactInfo.SuspendLayout()
        Me.fraOthers.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(182, 47)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(365, 52)
        Me.fraAction.TabIndex = 1
        Me.fraAction.TabStop = False
        Me.fraAction.Text = "Action"
        '
        'cboAction
        '
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(117, 20)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(121, 21)
        Me.cboAction.TabIndex = 1
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(50, 24)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(37, 13)
        Me.lblAction.TabIndex = 0
        Me.lblAction.Text = "Action"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(303, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(128, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Party Master"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(558, 458)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(422, 456)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "&Save"
        '
        'fraPartyMain
        '
        Me.fraPartyMain.Controls.Add(Me.cmdPartyLu)
        Me.fraPartyMain.Controls.Add(Me.cboPartyType)
        Me.fraPartyMain.Controls.Add(Me.lblPartyType)
        Me.fraPartyMain.Controls.Add(Me.txtPartyName)
        Me.fraPartyMain.Controls.Add(Me.lblName)
        Me.fraPartyMain.Controls.Add(Me.txtPartyId)
        Me.fraPartyMain.Controls.Add(Me.lblPartyId)
        Me.fraPartyMain.Location = New System.Drawing.Point(33, 124)
        Me.fraPartyMain.Name = "fraPartyMain"
        Me.fraPartyMain.Size = New System.Drawing.Size(645, 59)
        Me.fraPartyMain.TabIndex = 2
        Me.fraPartyMain.TabStop = False
        Me.fraPartyMain.Text = "Party Details"
        '
        'cmdPartyLu
        '
        Me.cmdPartyLu.Location = New System.Drawing.Point(179, 22)
        Me.cmdPartyLu.Name = "cmdPartyLu"
        Me.cmdPartyLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdPartyLu.TabIndex = 2
        Me.cmdPartyLu.Text = "..."
        '
        'cboPartyType
        '
        Me.cboPartyType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPartyType.FormattingEnabled = True
        Me.cboPartyType.Location = New System.Drawing.Point(532, 23)
        Me.cboPartyType.Name = "cboPartyType"
        Me.cboPartyType.Size = New System.Drawing.Size(92, 21)
        Me.cboPartyType.TabIndex = 6
        '
        'lblPartyType
        '
        Me.lblPartyType.AutoSize = True
        Me.lblPartyType.Location = New System.Drawing.Point(468, 27)
        Me.lblPartyType.Name = "lblPartyType"
        Me.lblPartyType.Size = New System.Drawing.Size(58, 13)
        Me.lblPartyType.TabIndex = 5
        Me.lblPartyType.Text = "Party Type"
        '
        'txtPartyName
        '
        Me.txtPartyName.Location = New System.Drawing.Point(264, 23)
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.Size = New System.Drawing.Size(186, 20)
        Me.txtPartyName.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(223, 27)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Name"
        '
        'txtPartyId
        '
        Me.txtPartyId.Location = New System.Drawing.Point(68, 23)
        Me.txtPartyId.Name = "txtPartyId"
        Me.txtPartyId.Size = New System.Drawing.Size(100, 20)
        Me.txtPartyId.TabIndex = 1
        Me.txtPartyId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPartyId
        '
        Me.lblPartyId.AutoSize = True
        Me.lblPartyId.Location = New System.Drawing.Point(17, 27)
        Me.lblPartyId.Name = "lblPartyId"
        Me.lblPartyId.Size = New System.Drawing.Size(45, 13)
        Me.lblPartyId.TabIndex = 0
        Me.lblPartyId.Text = "Party ID"
        '
        'fraAddress
        '
        Me.fraAddress.Controls.Add(Me.txtPinNo)
        Me.fraAddress.Controls.Add(Me.lblPin)
        Me.fraAddress.Controls.Add(Me.txtState)
        Me.fraAddress.Controls.Add(Me.lblState)
        Me.fraAddress.Controls.Add(Me.txtCity)
        Me.fraAddress.Controls.Add(Me.lblCity)
        Me.fraAddress.Controls.Add(Me.txtAddLine2)
        Me.fraAddress.Controls.Add(Me.lblAddLine2)
        Me.fraAddress.Controls.Add(Me.txtAddLine1)
        Me.fraAddress.Controls.Add(Me.lblAddLine1)
        Me.fraAddress.Location = New System.Drawing.Point(33, 198)
        Me.fraAddress.Name = "fraAddress"
        Me.fraAddress.Size = New System.Drawing.Size(645, 105)
        Me.fraAddress.TabIndex = 3
        Me.fraAddress.TabStop = False
        Me.fraAddress.Text = "Address Details"
        '
        'txtPinNo
        '
        Me.txtPinNo.Location = New System.Drawing.Point(68, 71)
        Me.txtPinNo.Name = "txtPinNo"
        Me.txtPinNo.Size = New System.Drawing.Size(218, 20)
        Me.txtPinNo.TabIndex = 9
        '
        'lblPin
        '
        Me.lblPin.AutoSize = True
        Me.lblPin.Location = New System.Drawing.Point(15, 75)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Size = New System.Drawing.Size(25, 13)
        Me.lblPin.TabIndex = 8
        Me.lblPin.Text = "PIN"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(406, 49)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(218, 20)
        Me.txtState.TabIndex = 7
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(357, 52)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(32, 13)
        Me.lblState.TabIndex = 6
        Me.lblState.Text = "State"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(68, 45)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(218, 20)
        Me.txtCity.TabIndex = 5
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(15, 49)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(24, 13)
        Me.lblCity.TabIndex = 4
        Me.lblCity.Text = "City"
        '
        'txtAddLine2
        '
        Me.txtAddLine2.Location = New System.Drawing.Point(406, 20)
        Me.txtAddLine2.Name = "txtAddLine2"
        Me.txtAddLine2.Size = New System.Drawing.Size(218, 20)
        Me.txtAddLine2.TabIndex = 3
        '
        'lblAddLine2
        '
        Me.lblAddLine2.AutoSize = True
        Me.lblAddLine2.Location = New System.Drawing.Point(353, 24)
        Me.lblAddLine2.Name = "lblAddLine2"
        Me.lblAddLine2.Size = New System.Drawing.Size(36, 13)
        Me.lblAddLine2.TabIndex = 2
        Me.lblAddLine2.Text = "Line 2"
        '
        'txtAddLine1
        '
        Me.txtAddLine1.Location = New System.Drawing.Point(68, 19)
        Me.txtAddLine1.Name = "txtAddLine1"
        Me.txtAddLine1.Size = New System.Drawing.Size(218, 20)
        Me.txtAddLine1.TabIndex = 1
        '
        'lblAddLine1
        '
        Me.lblAddLine1.AutoSize = True
        Me.lblAddLine1.Location = New System.Drawing.Point(15, 23)
        Me.lblAddLine1.Name = "lblAddLine1"
        Me.lblAddLine1.Size = New System.Drawing.Size(36, 13)
        Me.lblAddLine1.TabIndex = 0
        Me.lblAddLine1.Text = "Line 1"
        '
        'fraContactInfo
        '
        Me.fraContactInfo.Controls.Add(Me.txtEmailId)
        Me.fraContactInfo.Controls.Add(Me.lblEmailId)
        Me.fraContactInfo.Controls.Add(Me.txtMobileNo)
        Me.fraContactInfo.Controls.Add(Me.lblMobileNo)
        Me.fraContactInfo.Controls.Add(Me.txtPhoneNo)
        Me.fraContactInfo.Controls.Add(Me.lblPhoneNo)
        Me.fraContactInfo.Location = New System.Drawing.Point(33, 314)
        Me.fraContactInfo.Name = "fraContactInfo"
        Me.fraContactInfo.Size = New System.Drawing.Size(645, 58)
        Me.fraContactInfo.TabIndex = 4
        Me.fraContactInfo.TabStop = False
        Me.fraContactInfo.Text = "Contact Information"
        '
        'txtEmailId
        '
        Me.txtEmailId.Location = New System.Drawing.Point(489, 22)
        Me.txtEmailId.Name = "txtEmailId"
        Me.txtEmailId.Size = New System.Drawing.Size(138, 20)
        Me.txtEmailId.TabIndex = 5
        '
        'lblEmailId
        '
        Me.lblEmailId.AutoSize = True
        Me.lblEmailId.Location = New System.Drawing.Point(438, 26)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(46, 13)
        Me.lblEmailId.TabIndex = 4
        Me.lblEmailId.Text = "Email ID"
        '
        'txtMobileNo
        '
        Me.txtMobileNo.Location = New System.Drawing.Point(274, 22)
        Me.txtMobileNo.Name = "txtMobileNo"
        Me.txtMobileNo.Size = New System.Drawing.Size(138, 20)
        Me.txtMobileNo.TabIndex = 3
        Me.txtMobileNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMobileNo
        '
        Me.lblMobileNo.AutoSize = True
        Me.lblMobileNo.Location = New System.Drawing.Point(223, 26)
        Me.lblMobileNo.Name = "lblMobileNo"
        Me.lblMobileNo.Size = New System.Drawing.Size(38, 13)
        Me.lblMobileNo.TabIndex = 2
        Me.lblMobileNo.Text = "Mobile"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(68, 23)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(138, 20)
        Me.txtPhoneNo.TabIndex = 1
        Me.txtPhoneNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.AutoSize = True
        Me.lblPhoneNo.Location = New System.Drawing.Point(17, 26)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(38, 13)
        Me.lblPhoneNo.TabIndex = 0
        Me.lblPhoneNo.Text = "Phone"
        '
        'fraOthers
        '
        Me.fraOthers.Controls.Add(Me.chkCreditFlag)
        Me.fraOthers.Controls.Add(Me.txtVatRegNo)
        Me.fraOthers.Controls.Add(Me.lblVatRegNo)
        Me.fraOthers.Location = New System.Drawing.Point(121, 383)
        Me.fraOthers.Name = "fraOthers"
        Me.fraOthers.Size = New System.Drawing.Size(487, 58)
        Me.fraOthers.TabIndex = 5
        Me.fraOthers.TabStop = False
        Me.fraOthers.Text = "Other Details"
        '
        'chkCreditFlag
        '
        Me.chkCreditFlag.AutoSize = True
        Me.chkCreditFlag.Location = New System.Drawing.Point(20, 26)
        Me.chkCreditFlag.Name = "chkCreditFlag"
        Me.chkCreditFlag.Size = New System.Drawing.Size(196, 17)
        Me.chkCreditFlag.TabIndex = 0
        Me.chkCreditFlag.Text = "Credit Allowed ( for Customers Only )"
        Me.chkCreditFlag.UseVisualStyleBackColor = True
        '
        'txtVatRegNo
        '
        Me.txtVatRegNo.Location = New System.Drawing.Point(329, 22)
        Me.txtVatRegNo.Name = "txtVatRegNo"
        Me.txtVatRegNo.Size = New System.Drawing.Size(138, 20)
        Me.txtVatRegNo.TabIndex = 2
        '
        'lblVatRegNo
        '
        Me.lblVatRegNo.AutoSize = True
        Me.lblVatRegNo.Location = New System.Drawing.Point(262, 26)
        Me.lblVatRegNo.Name = "lblVatRegNo"
        Me.lblVatRegNo.Size = New System.Drawing.Size(61, 13)
        Me.lblVatRegNo.TabIndex = 1
        Me.lblVatRegNo.Text = "VAT Reg #"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 531)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(728, 22)
        Me.ssInfo.TabIndex = 8
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(69, 17)
        Me.tssInfo.Text = "Party Master"
        '
        'frmPartyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 553)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.fraOthers)
        Me.Controls.Add(Me.fraContactInfo)
        Me.Controls.Add(Me.fraAddress)
        Me.Controls.Add(Me.fraPartyMain)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmPartyMaster"
        Me.Text = "Party Master"
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.fraPartyMain.ResumeLayout(False)
        Me.fraPartyMain.PerformLayout()
        Me.fraAddress.ResumeLayout(False)
        Me.fraAddress.PerformLayout()
        Me.fraContactInfo.ResumeLayout(False)
        Me.fraContactInfo.PerformLayout()
        Me.fraOthers.ResumeLayout(False)
        Me.fraOthers.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraPartyMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtPartyId As System.Windows.Forms.TextBox
    Friend WithEvents lblPartyId As System.Windows.Forms.Label
    Friend WithEvents txtPartyName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents cboPartyType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPartyType As System.Windows.Forms.Label
    Friend WithEvents fraAddress As System.Windows.Forms.GroupBox
    Friend WithEvents txtAddLine2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddLine2 As System.Windows.Forms.Label
    Friend WithEvents txtAddLine1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddLine1 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtPinNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPin As System.Windows.Forms.Label
    Friend WithEvents fraContactInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmailId As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailId As System.Windows.Forms.Label
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents fraOthers As System.Windows.Forms.GroupBox
    Friend WithEvents txtVatRegNo As System.Windows.Forms.TextBox
    Friend WithEvents lblVatRegNo As System.Windows.Forms.Label
    Friend WithEvents chkCreditFlag As System.Windows.Forms.CheckBox
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdPartyLu As System.Windows.Forms.Button
End Class
