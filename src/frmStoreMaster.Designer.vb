<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStoreMaster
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
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdStoreLu = New System.Windows.Forms.Button
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtStoreId = New System.Windows.Forms.TextBox
        Me.lblStoreId = New System.Windows.Forms.Label
        Me.fraStoreDetail = New System.Windows.Forms.GroupBox
        Me.cmdWhLu = New System.Windows.Forms.Button
        Me.txtWareHouseName = New System.Windows.Forms.TextBox
        Me.txtWhId = New System.Windows.Forms.TextBox
        Me.lblWhId = New System.Windows.Forms.Label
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
        Me.txtMobileNo = New System.Windows.Forms.TextBox
        Me.lblMobileNo = New System.Windows.Forms.Label
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.lblPhoneNo = New System.Windows.Forms.Label
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.fraAction.SuspendLayout()
        Me.fraStoreDetail.SuspendLayout()
        Me.fraContactInfo.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(212, 42)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(287, 52)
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
        Me.lblTitle.Location = New System.Drawing.Point(266, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(126, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Store Master"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(558, 361)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(120, 40)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(422, 359)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "&Save"
        '
        'cmdStoreLu
        '
        Me.cmdStoreLu.Location = New System.Drawing.Point(179, 26)
        Me.cmdStoreLu.Name = "cmdStoreLu"
        Me.cmdStoreLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdStoreLu.TabIndex = 2
        Me.cmdStoreLu.Text = "..."
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(406, 27)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(218, 20)
        Me.txtName.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(350, 31)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 3
        Me.lblName.Text = "Name"
        '
        'txtStoreId
        '
        Me.txtStoreId.Location = New System.Drawing.Point(68, 27)
        Me.txtStoreId.Name = "txtStoreId"
        Me.txtStoreId.Size = New System.Drawing.Size(100, 20)
        Me.txtStoreId.TabIndex = 1
        Me.txtStoreId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStoreId
        '
        Me.lblStoreId.AutoSize = True
        Me.lblStoreId.Location = New System.Drawing.Point(15, 31)
        Me.lblStoreId.Name = "lblStoreId"
        Me.lblStoreId.Size = New System.Drawing.Size(32, 13)
        Me.lblStoreId.TabIndex = 0
        Me.lblStoreId.Text = "Store"
        '
        'fraStoreDetail
        '
        Me.fraStoreDetail.Controls.Add(Me.cmdWhLu)
        Me.fraStoreDetail.Controls.Add(Me.txtWareHouseName)
        Me.fraStoreDetail.Controls.Add(Me.txtWhId)
        Me.fraStoreDetail.Controls.Add(Me.lblWhId)
        Me.fraStoreDetail.Controls.Add(Me.cmdStoreLu)
        Me.fraStoreDetail.Controls.Add(Me.txtPinNo)
        Me.fraStoreDetail.Controls.Add(Me.lblPin)
        Me.fraStoreDetail.Controls.Add(Me.txtState)
        Me.fraStoreDetail.Controls.Add(Me.txtName)
        Me.fraStoreDetail.Controls.Add(Me.lblName)
        Me.fraStoreDetail.Controls.Add(Me.lblState)
        Me.fraStoreDetail.Controls.Add(Me.txtStoreId)
        Me.fraStoreDetail.Controls.Add(Me.txtCity)
        Me.fraStoreDetail.Controls.Add(Me.lblStoreId)
        Me.fraStoreDetail.Controls.Add(Me.lblCity)
        Me.fraStoreDetail.Controls.Add(Me.txtAddLine2)
        Me.fraStoreDetail.Controls.Add(Me.lblAddLine2)
        Me.fraStoreDetail.Controls.Add(Me.txtAddLine1)
        Me.fraStoreDetail.Controls.Add(Me.lblAddLine1)
        Me.fraStoreDetail.Location = New System.Drawing.Point(33, 107)
        Me.fraStoreDetail.Name = "fraStoreDetail"
        Me.fraStoreDetail.Size = New System.Drawing.Size(645, 168)
        Me.fraStoreDetail.TabIndex = 2
        Me.fraStoreDetail.TabStop = False
        Me.fraStoreDetail.Text = "Store Details"
        '
        'cmdWhLu
        '
        Me.cmdWhLu.Location = New System.Drawing.Point(179, 132)
        Me.cmdWhLu.Name = "cmdWhLu"
        Me.cmdWhLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdWhLu.TabIndex = 17
        Me.cmdWhLu.Text = "..."
        '
        'txtWareHouseName
        '
        Me.txtWareHouseName.Location = New System.Drawing.Point(216, 134)
        Me.txtWareHouseName.Name = "txtWareHouseName"
        Me.txtWareHouseName.ReadOnly = True
        Me.txtWareHouseName.Size = New System.Drawing.Size(218, 20)
        Me.txtWareHouseName.TabIndex = 18
        Me.txtWareHouseName.TabStop = False
        '
        'txtWhId
        '
        Me.txtWhId.Location = New System.Drawing.Point(68, 133)
        Me.txtWhId.Name = "txtWhId"
        Me.txtWhId.Size = New System.Drawing.Size(100, 20)
        Me.txtWhId.TabIndex = 16
        Me.txtWhId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWhId
        '
        Me.lblWhId.AutoSize = True
        Me.lblWhId.Location = New System.Drawing.Point(15, 137)
        Me.lblWhId.Name = "lblWhId"
        Me.lblWhId.Size = New System.Drawing.Size(38, 13)
        Me.lblWhId.TabIndex = 15
        Me.lblWhId.Text = "Wh ID"
        '
        'txtPinNo
        '
        Me.txtPinNo.Location = New System.Drawing.Point(68, 105)
        Me.txtPinNo.Name = "txtPinNo"
        Me.txtPinNo.Size = New System.Drawing.Size(218, 20)
        Me.txtPinNo.TabIndex = 14
        '
        'lblPin
        '
        Me.lblPin.AutoSize = True
        Me.lblPin.Location = New System.Drawing.Point(15, 109)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Size = New System.Drawing.Size(25, 13)
        Me.lblPin.TabIndex = 13
        Me.lblPin.Text = "PIN"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(406, 83)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(218, 20)
        Me.txtState.TabIndex = 12
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(350, 86)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(32, 13)
        Me.lblState.TabIndex = 11
        Me.lblState.Text = "State"
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(68, 79)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(218, 20)
        Me.txtCity.TabIndex = 10
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(15, 83)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(24, 13)
        Me.lblCity.TabIndex = 9
        Me.lblCity.Text = "City"
        '
        'txtAddLine2
        '
        Me.txtAddLine2.Location = New System.Drawing.Point(406, 54)
        Me.txtAddLine2.Name = "txtAddLine2"
        Me.txtAddLine2.Size = New System.Drawing.Size(218, 20)
        Me.txtAddLine2.TabIndex = 8
        '
        'lblAddLine2
        '
        Me.lblAddLine2.AutoSize = True
        Me.lblAddLine2.Location = New System.Drawing.Point(350, 58)
        Me.lblAddLine2.Name = "lblAddLine2"
        Me.lblAddLine2.Size = New System.Drawing.Size(36, 13)
        Me.lblAddLine2.TabIndex = 7
        Me.lblAddLine2.Text = "Line 2"
        '
        'txtAddLine1
        '
        Me.txtAddLine1.Location = New System.Drawing.Point(68, 54)
        Me.txtAddLine1.Name = "txtAddLine1"
        Me.txtAddLine1.Size = New System.Drawing.Size(218, 20)
        Me.txtAddLine1.TabIndex = 6
        '
        'lblAddLine1
        '
        Me.lblAddLine1.AutoSize = True
        Me.lblAddLine1.Location = New System.Drawing.Point(15, 58)
        Me.lblAddLine1.Name = "lblAddLine1"
        Me.lblAddLine1.Size = New System.Drawing.Size(36, 13)
        Me.lblAddLine1.TabIndex = 5
        Me.lblAddLine1.Text = "Line 1"
        '
        'fraContactInfo
        '
        Me.fraContactInfo.Controls.Add(Me.txtMobileNo)
        Me.fraContactInfo.Controls.Add(Me.lblMobileNo)
        Me.fraContactInfo.Controls.Add(Me.txtPhoneNo)
        Me.fraContactInfo.Controls.Add(Me.lblPhoneNo)
        Me.fraContactInfo.Location = New System.Drawing.Point(33, 287)
        Me.fraContactInfo.Name = "fraContactInfo"
        Me.fraContactInfo.Size = New System.Drawing.Size(429, 58)
        Me.fraContactInfo.TabIndex = 3
        Me.fraContactInfo.TabStop = False
        Me.fraContactInfo.Text = "Contact Information"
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
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 425)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(710, 22)
        Me.ssInfo.TabIndex = 8
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(69, 17)
        Me.tssInfo.Text = "Store Master"
        '
        'frmStoreMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 447)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.fraContactInfo)
        Me.Controls.Add(Me.fraStoreDetail)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmStoreMaster"
        Me.Text = "Store Master"
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.fraStoreDetail.ResumeLayout(False)
        Me.fraStoreDetail.PerformLayout()
        Me.fraContactInfo.ResumeLayout(False)
        Me.fraContactInfo.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtStoreId As System.Windows.Forms.TextBox
    Friend WithEvents lblStoreId As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents fraStoreDetail As System.Windows.Forms.GroupBox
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
    Friend WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNo As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdStoreLu As System.Windows.Forms.Button
    Friend WithEvents cmdWhLu As System.Windows.Forms.Button
    Friend WithEvents txtWareHouseName As System.Windows.Forms.TextBox
    Friend WithEvents txtWhId As System.Windows.Forms.TextBox
    Friend WithEvents lblWhId As System.Windows.Forms.Label
End Class
