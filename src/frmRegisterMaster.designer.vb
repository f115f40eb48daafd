<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegisterMaster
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
        Me.fraAction = New System.Windows.Forms.GroupBox
        Me.cboAction = New System.Windows.Forms.ComboBox
        Me.lblAction = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraRegisterMain = New System.Windows.Forms.GroupBox
        Me.cmdRegisterLu = New System.Windows.Forms.Button
        Me.cboRegisterType = New System.Windows.Forms.ComboBox
        Me.lblRegisterType = New System.Windows.Forms.Label
        Me.txtRegisterDesc = New System.Windows.Forms.TextBox
        Me.lblRegisterDesc = New System.Windows.Forms.Label
        Me.txtRegisterId = New System.Windows.Forms.TextBox
        Me.lblRegiserId = New System.Windows.Forms.Label
        Me.fraOtherDetails = New System.Windows.Forms.GroupBox
        Me.txtOpenBal = New System.Windows.Forms.TextBox
        Me.lblOpeningBalance = New System.Windows.Forms.Label
        Me.txtCurBal = New System.Windows.Forms.TextBox
        Me.lblCurBal = New System.Windows.Forms.Label
        Me.txtCurUser = New System.Windows.Forms.TextBox
        Me.lblCurUser = New System.Windows.Forms.Label
        Me.fraStore = New System.Windows.Forms.GroupBox
        Me.txtStoreName = New System.Windows.Forms.TextBox
        Me.cmdStoreLu = New System.Windows.Forms.Button
        Me.txtStoreNo = New System.Windows.Forms.TextBox
        Me.lblStoreNo = New System.Windows.Forms.Label
        Me.fraTenders = New System.Windows.Forms.GroupBox
        Me.chkTendOther = New System.Windows.Forms.CheckBox
        Me.chkTendCheque = New System.Windows.Forms.CheckBox
        Me.chkTendCard = New System.Windows.Forms.CheckBox
        Me.chkTendCash = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraPrinting = New System.Windows.Forms.GroupBox
        Me.cboGeneralPrinter = New System.Windows.Forms.ComboBox
        Me.lblGeneralPrinter = New System.Windows.Forms.Label
        Me.cboRTVTemplate = New System.Windows.Forms.ComboBox
        Me.lblRTVTemplate = New System.Windows.Forms.Label
        Me.cboRTVPrinter = New System.Windows.Forms.ComboBox
        Me.lblRTVPrinter = New System.Windows.Forms.Label
        Me.cboRcptTemplate = New System.Windows.Forms.ComboBox
        Me.lblRcptTemplate = New System.Windows.Forms.Label
        Me.cboRcptPrinter = New System.Windows.Forms.ComboBox
        Me.lblRcptPrinter = New System.Windows.Forms.Label
        Me.cboPOTemplate = New System.Windows.Forms.ComboBox
        Me.lblPOTemplate = New System.Windows.Forms.Label
        Me.cboPOPrinter = New System.Windows.Forms.ComboBox
        Me.lblPOPrinter = New System.Windows.Forms.Label
        Me.cboBillTemplate = New System.Windows.Forms.ComboBox
        Me.lblBillTemplate = New System.Windows.Forms.Label
        Me.cboBillPrinter = New System.Windows.Forms.ComboBox
        Me.lblBillPrinter = New System.Windows.Forms.Label
        Me.ssInfo.SuspendLayout()
        Me.fraAction.SuspendLayout()
        Me.fraRegisterMain.SuspendLayout()
        Me.fraOtherDetails.SuspendLayout()
        Me.fraStore.SuspendLayout()
        Me.fraTenders.SuspendLayout()
        Me.fraPrinting.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 631)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(839, 22)
        Me.ssInfo.TabIndex = 9
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(83, 17)
        Me.tssInfo.Text = "Register Master"
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(267, 47)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(304, 52)
        Me.fraAction.TabIndex = 11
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
        Me.lblTitle.Location = New System.Drawing.Point(343, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(152, 24)
        Me.lblTitle.TabIndex = 10
        Me.lblTitle.Text = "Register Master"
        '
        'fraRegisterMain
        '
        Me.fraRegisterMain.Controls.Add(Me.cmdRegisterLu)
        Me.fraRegisterMain.Controls.Add(Me.cboRegisterType)
        Me.fraRegisterMain.Controls.Add(Me.lblRegisterType)
        Me.fraRegisterMain.Controls.Add(Me.txtRegisterDesc)
        Me.fraRegisterMain.Controls.Add(Me.lblRegisterDesc)
        Me.fraRegisterMain.Controls.Add(Me.txtRegisterId)
        Me.fraRegisterMain.Controls.Add(Me.lblRegiserId)
        Me.fraRegisterMain.Location = New System.Drawing.Point(54, 116)
        Me.fraRegisterMain.Name = "fraRegisterMain"
        Me.fraRegisterMain.Size = New System.Drawing.Size(719, 59)
        Me.fraRegisterMain.TabIndex = 12
        Me.fraRegisterMain.TabStop = False
        Me.fraRegisterMain.Text = "Register"
        '
        'cmdRegisterLu
        '
        Me.cmdRegisterLu.Location = New System.Drawing.Point(193, 22)
        Me.cmdRegisterLu.Name = "cmdRegisterLu"
        Me.cmdRegisterLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdRegisterLu.TabIndex = 2
        Me.cmdRegisterLu.Text = "..."
        '
        'cboRegisterType
        '
        Me.cboRegisterType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRegisterType.FormattingEnabled = True
        Me.cboRegisterType.Location = New System.Drawing.Point(599, 23)
        Me.cboRegisterType.Name = "cboRegisterType"
        Me.cboRegisterType.Size = New System.Drawing.Size(92, 21)
        Me.cboRegisterType.TabIndex = 6
        '
        'lblRegisterType
        '
        Me.lblRegisterType.AutoSize = True
        Me.lblRegisterType.Location = New System.Drawing.Point(520, 27)
        Me.lblRegisterType.Name = "lblRegisterType"
        Me.lblRegisterType.Size = New System.Drawing.Size(73, 13)
        Me.lblRegisterType.TabIndex = 5
        Me.lblRegisterType.Text = "Register Type"
        '
        'txtRegisterDesc
        '
        Me.txtRegisterDesc.Location = New System.Drawing.Point(311, 23)
        Me.txtRegisterDesc.Name = "txtRegisterDesc"
        Me.txtRegisterDesc.Size = New System.Drawing.Size(186, 20)
        Me.txtRegisterDesc.TabIndex = 4
        '
        'lblRegisterDesc
        '
        Me.lblRegisterDesc.AutoSize = True
        Me.lblRegisterDesc.Location = New System.Drawing.Point(245, 27)
        Me.lblRegisterDesc.Name = "lblRegisterDesc"
        Me.lblRegisterDesc.Size = New System.Drawing.Size(60, 13)
        Me.lblRegisterDesc.TabIndex = 3
        Me.lblRegisterDesc.Text = "Description"
        '
        'txtRegisterId
        '
        Me.txtRegisterId.Location = New System.Drawing.Point(87, 23)
        Me.txtRegisterId.Name = "txtRegisterId"
        Me.txtRegisterId.Size = New System.Drawing.Size(100, 20)
        Me.txtRegisterId.TabIndex = 1
        Me.txtRegisterId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRegiserId
        '
        Me.lblRegiserId.AutoSize = True
        Me.lblRegiserId.Location = New System.Drawing.Point(21, 27)
        Me.lblRegiserId.Name = "lblRegiserId"
        Me.lblRegiserId.Size = New System.Drawing.Size(60, 13)
        Me.lblRegiserId.TabIndex = 0
        Me.lblRegiserId.Text = "Register ID"
        '
        'fraOtherDetails
        '
        Me.fraOtherDetails.Controls.Add(Me.txtOpenBal)
        Me.fraOtherDetails.Controls.Add(Me.lblOpeningBalance)
        Me.fraOtherDetails.Controls.Add(Me.txtCurBal)
        Me.fraOtherDetails.Controls.Add(Me.lblCurBal)
        Me.fraOtherDetails.Controls.Add(Me.txtCurUser)
        Me.fraOtherDetails.Controls.Add(Me.lblCurUser)
        Me.fraOtherDetails.Location = New System.Drawing.Point(54, 188)
        Me.fraOtherDetails.Name = "fraOtherDetails"
        Me.fraOtherDetails.Size = New System.Drawing.Size(719, 62)
        Me.fraOtherDetails.TabIndex = 13
        Me.fraOtherDetails.TabStop = False
        Me.fraOtherDetails.Text = "Other Details"
        '
        'txtOpenBal
        '
        Me.txtOpenBal.Location = New System.Drawing.Point(599, 25)
        Me.txtOpenBal.Name = "txtOpenBal"
        Me.txtOpenBal.Size = New System.Drawing.Size(100, 20)
        Me.txtOpenBal.TabIndex = 7
        Me.txtOpenBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOpeningBalance
        '
        Me.lblOpeningBalance.AutoSize = True
        Me.lblOpeningBalance.Location = New System.Drawing.Point(504, 29)
        Me.lblOpeningBalance.Name = "lblOpeningBalance"
        Me.lblOpeningBalance.Size = New System.Drawing.Size(89, 13)
        Me.lblOpeningBalance.TabIndex = 6
        Me.lblOpeningBalance.Text = "Opening Balance"
        '
        'txtCurBal
        '
        Me.txtCurBal.Location = New System.Drawing.Point(337, 25)
        Me.txtCurBal.Name = "txtCurBal"
        Me.txtCurBal.Size = New System.Drawing.Size(100, 20)
        Me.txtCurBal.TabIndex = 5
        Me.txtCurBal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCurBal
        '
        Me.lblCurBal.AutoSize = True
        Me.lblCurBal.Location = New System.Drawing.Point(245, 29)
        Me.lblCurBal.Name = "lblCurBal"
        Me.lblCurBal.Size = New System.Drawing.Size(83, 13)
        Me.lblCurBal.TabIndex = 4
        Me.lblCurBal.Text = "Current Balance"
        '
        'txtCurUser
        '
        Me.txtCurUser.Location = New System.Drawing.Point(93, 25)
        Me.txtCurUser.Name = "txtCurUser"
        Me.txtCurUser.Size = New System.Drawing.Size(100, 20)
        Me.txtCurUser.TabIndex = 3
        '
        'lblCurUser
        '
        Me.lblCurUser.AutoSize = True
        Me.lblCurUser.Location = New System.Drawing.Point(21, 29)
        Me.lblCurUser.Name = "lblCurUser"
        Me.lblCurUser.Size = New System.Drawing.Size(66, 13)
        Me.lblCurUser.TabIndex = 2
        Me.lblCurUser.Text = "Current User"
        '
        'fraStore
        '
        Me.fraStore.Controls.Add(Me.txtStoreName)
        Me.fraStore.Controls.Add(Me.cmdStoreLu)
        Me.fraStore.Controls.Add(Me.txtStoreNo)
        Me.fraStore.Controls.Add(Me.lblStoreNo)
        Me.fraStore.Location = New System.Drawing.Point(54, 263)
        Me.fraStore.Name = "fraStore"
        Me.fraStore.Size = New System.Drawing.Size(456, 53)
        Me.fraStore.TabIndex = 14
        Me.fraStore.TabStop = False
        Me.fraStore.Text = "Store (Location of Register)"
        '
        'txtStoreName
        '
        Me.txtStoreName.Enabled = False
        Me.txtStoreName.Location = New System.Drawing.Point(240, 21)
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.Size = New System.Drawing.Size(186, 20)
        Me.txtStoreName.TabIndex = 8
        '
        'cmdStoreLu
        '
        Me.cmdStoreLu.Location = New System.Drawing.Point(198, 20)
        Me.cmdStoreLu.Name = "cmdStoreLu"
        Me.cmdStoreLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdStoreLu.TabIndex = 7
        Me.cmdStoreLu.Text = "..."
        '
        'txtStoreNo
        '
        Me.txtStoreNo.Location = New System.Drawing.Point(92, 21)
        Me.txtStoreNo.Name = "txtStoreNo"
        Me.txtStoreNo.Size = New System.Drawing.Size(100, 20)
        Me.txtStoreNo.TabIndex = 5
        '
        'lblStoreNo
        '
        Me.lblStoreNo.AutoSize = True
        Me.lblStoreNo.Location = New System.Drawing.Point(21, 24)
        Me.lblStoreNo.Name = "lblStoreNo"
        Me.lblStoreNo.Size = New System.Drawing.Size(49, 13)
        Me.lblStoreNo.TabIndex = 4
        Me.lblStoreNo.Text = "Store No"
        '
        'fraTenders
        '
        Me.fraTenders.Controls.Add(Me.chkTendOther)
        Me.fraTenders.Controls.Add(Me.chkTendCheque)
        Me.fraTenders.Controls.Add(Me.chkTendCard)
        Me.fraTenders.Controls.Add(Me.chkTendCash)
        Me.fraTenders.Location = New System.Drawing.Point(54, 329)
        Me.fraTenders.Name = "fraTenders"
        Me.fraTenders.Size = New System.Drawing.Size(719, 53)
        Me.fraTenders.TabIndex = 15
        Me.fraTenders.TabStop = False
        Me.fraTenders.Text = "Tenders Applicable"
        '
        'chkTendOther
        '
        Me.chkTendOther.AutoSize = True
        Me.chkTendOther.Location = New System.Drawing.Point(474, 19)
        Me.chkTendOther.Name = "chkTendOther"
        Me.chkTendOther.Size = New System.Drawing.Size(193, 17)
        Me.chkTendOther.TabIndex = 3
        Me.chkTendOther.Text = "Other (Gift Card, Food Coupon etc.)"
        Me.chkTendOther.UseVisualStyleBackColor = True
        '
        'chkTendCheque
        '
        Me.chkTendCheque.AutoSize = True
        Me.chkTendCheque.Location = New System.Drawing.Point(332, 19)
        Me.chkTendCheque.Name = "chkTendCheque"
        Me.chkTendCheque.Size = New System.Drawing.Size(63, 17)
        Me.chkTendCheque.TabIndex = 2
        Me.chkTendCheque.Text = "Cheque"
        Me.chkTendCheque.UseVisualStyleBackColor = True
        '
        'chkTendCard
        '
        Me.chkTendCard.AutoSize = True
        Me.chkTendCard.Location = New System.Drawing.Point(205, 19)
        Me.chkTendCard.Name = "chkTendCard"
        Me.chkTendCard.Size = New System.Drawing.Size(48, 17)
        Me.chkTendCard.TabIndex = 1
        Me.chkTendCard.Text = "Card"
        Me.chkTendCard.UseVisualStyleBackColor = True
        '
        'chkTendCash
        '
        Me.chkTendCash.AutoSize = True
        Me.chkTendCash.Location = New System.Drawing.Point(76, 19)
        Me.chkTendCash.Name = "chkTendCash"
        Me.chkTendCash.Size = New System.Drawing.Size(50, 17)
        Me.chkTendCash.TabIndex = 0
        Me.chkTendCash.Text = "Cash"
        Me.chkTendCash.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(653, 576)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 17
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(517, 576)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.Text = "&Save"
        '
        'fraPrinting
        '
        Me.fraPrinting.Controls.Add(Me.cboGeneralPrinter)
        Me.fraPrinting.Controls.Add(Me.lblGeneralPrinter)
        Me.fraPrinting.Controls.Add(Me.cboRTVTemplate)
        Me.fraPrinting.Controls.Add(Me.lblRTVTemplate)
        Me.fraPrinting.Controls.Add(Me.cboRTVPrinter)
        Me.fraPrinting.Controls.Add(Me.lblRTVPrinter)
        Me.fraPrinting.Controls.Add(Me.cboRcptTemplate)
        Me.fraPrinting.Controls.Add(Me.lblRcptTemplate)
        Me.fraPrinting.Controls.Add(Me.cboRcptPrinter)
        Me.fraPrinting.Controls.Add(Me.lblRcptPrinter)
        Me.fraPrinting.Controls.Add(Me.cboPOTemplate)
        Me.fraPrinting.Controls.Add(Me.lblPOTemplate)
        Me.fraPrinting.Controls.Add(Me.cboPOPrinter)
        Me.fraPrinting.Controls.Add(Me.lblPOPrinter)
        Me.fraPrinting.Controls.Add(Me.cboBillTemplate)
        Me.fraPrinting.Controls.Add(Me.lblBillTemplate)
        Me.fraPrinting.Controls.Add(Me.cboBillPrinter)
        Me.fraPrinting.Controls.Add(Me.lblBillPrinter)
        Me.fraPrinting.Location = New System.Drawing.Point(54, 395)
        Me.fraPrinting.Name = "fraPrinting"
        Me.fraPrinting.Size = New System.Drawing.Size(719, 165)
        Me.fraPrinting.TabIndex = 16
        Me.fraPrinting.TabStop = False
        Me.fraPrinting.Text = "Printing Options"
        '
        'cboGeneralPrinter
        '
        Me.cboGeneralPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGeneralPrinter.FormattingEnabled = True
        Me.cboGeneralPrinter.Location = New System.Drawing.Point(575, 20)
        Me.cboGeneralPrinter.Name = "cboGeneralPrinter"
        Me.cboGeneralPrinter.Size = New System.Drawing.Size(105, 21)
        Me.cboGeneralPrinter.TabIndex = 17
        '
        'lblGeneralPrinter
        '
        Me.lblGeneralPrinter.AutoSize = True
        Me.lblGeneralPrinter.Location = New System.Drawing.Point(492, 24)
        Me.lblGeneralPrinter.Name = "lblGeneralPrinter"
        Me.lblGeneralPrinter.Size = New System.Drawing.Size(77, 13)
        Me.lblGeneralPrinter.TabIndex = 16
        Me.lblGeneralPrinter.Text = "General Printer"
        '
        'cboRTVTemplate
        '
        Me.cboRTVTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRTVTemplate.FormattingEnabled = True
        Me.cboRTVTemplate.Location = New System.Drawing.Point(317, 126)
        Me.cboRTVTemplate.Name = "cboRTVTemplate"
        Me.cboRTVTemplate.Size = New System.Drawing.Size(104, 21)
        Me.cboRTVTemplate.TabIndex = 15
        '
        'lblRTVTemplate
        '
        Me.lblRTVTemplate.AutoSize = True
        Me.lblRTVTemplate.Location = New System.Drawing.Point(229, 129)
        Me.lblRTVTemplate.Name = "lblRTVTemplate"
        Me.lblRTVTemplate.Size = New System.Drawing.Size(76, 13)
        Me.lblRTVTemplate.TabIndex = 14
        Me.lblRTVTemplate.Text = "RTV Template"
        '
        'cboRTVPrinter
        '
        Me.cboRTVPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRTVPrinter.FormattingEnabled = True
        Me.cboRTVPrinter.Location = New System.Drawing.Point(88, 126)
        Me.cboRTVPrinter.Name = "cboRTVPrinter"
        Me.cboRTVPrinter.Size = New System.Drawing.Size(105, 21)
        Me.cboRTVPrinter.TabIndex = 13
        '
        'lblRTVPrinter
        '
        Me.lblRTVPrinter.AutoSize = True
        Me.lblRTVPrinter.Location = New System.Drawing.Point(21, 131)
        Me.lblRTVPrinter.Name = "lblRTVPrinter"
        Me.lblRTVPrinter.Size = New System.Drawing.Size(62, 13)
        Me.lblRTVPrinter.TabIndex = 12
        Me.lblRTVPrinter.Text = "RTV Printer"
        '
        'cboRcptTemplate
        '
        Me.cboRcptTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRcptTemplate.FormattingEnabled = True
        Me.cboRcptTemplate.Location = New System.Drawing.Point(316, 89)
        Me.cboRcptTemplate.Name = "cboRcptTemplate"
        Me.cboRcptTemplate.Size = New System.Drawing.Size(104, 21)
        Me.cboRcptTemplate.TabIndex = 11
        '
        'lblRcptTemplate
        '
        Me.lblRcptTemplate.AutoSize = True
        Me.lblRcptTemplate.Location = New System.Drawing.Point(228, 92)
        Me.lblRcptTemplate.Name = "lblRcptTemplate"
        Me.lblRcptTemplate.Size = New System.Drawing.Size(77, 13)
        Me.lblRcptTemplate.TabIndex = 10
        Me.lblRcptTemplate.Text = "Rcpt Template"
        '
        'cboRcptPrinter
        '
        Me.cboRcptPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRcptPrinter.FormattingEnabled = True
        Me.cboRcptPrinter.Location = New System.Drawing.Point(87, 89)
        Me.cboRcptPrinter.Name = "cboRcptPrinter"
        Me.cboRcptPrinter.Size = New System.Drawing.Size(105, 21)
        Me.cboRcptPrinter.TabIndex = 9
        '
        'lblRcptPrinter
        '
        Me.lblRcptPrinter.AutoSize = True
        Me.lblRcptPrinter.Location = New System.Drawing.Point(20, 95)
        Me.lblRcptPrinter.Name = "lblRcptPrinter"
        Me.lblRcptPrinter.Size = New System.Drawing.Size(63, 13)
        Me.lblRcptPrinter.TabIndex = 8
        Me.lblRcptPrinter.Text = "Rcpt Printer"
        '
        'cboPOTemplate
        '
        Me.cboPOTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPOTemplate.FormattingEnabled = True
        Me.cboPOTemplate.Location = New System.Drawing.Point(317, 53)
        Me.cboPOTemplate.Name = "cboPOTemplate"
        Me.cboPOTemplate.Size = New System.Drawing.Size(104, 21)
        Me.cboPOTemplate.TabIndex = 7
        '
        'lblPOTemplate
        '
        Me.lblPOTemplate.AutoSize = True
        Me.lblPOTemplate.Location = New System.Drawing.Point(229, 56)
        Me.lblPOTemplate.Name = "lblPOTemplate"
        Me.lblPOTemplate.Size = New System.Drawing.Size(69, 13)
        Me.lblPOTemplate.TabIndex = 6
        Me.lblPOTemplate.Text = "PO Template"
        '
        'cboPOPrinter
        '
        Me.cboPOPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPOPrinter.FormattingEnabled = True
        Me.cboPOPrinter.Location = New System.Drawing.Point(88, 53)
        Me.cboPOPrinter.Name = "cboPOPrinter"
        Me.cboPOPrinter.Size = New System.Drawing.Size(105, 21)
        Me.cboPOPrinter.TabIndex = 5
        '
        'lblPOPrinter
        '
        Me.lblPOPrinter.AutoSize = True
        Me.lblPOPrinter.Location = New System.Drawing.Point(21, 59)
        Me.lblPOPrinter.Name = "lblPOPrinter"
        Me.lblPOPrinter.Size = New System.Drawing.Size(55, 13)
        Me.lblPOPrinter.TabIndex = 4
        Me.lblPOPrinter.Text = "PO Printer"
        '
        'cboBillTemplate
        '
        Me.cboBillTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillTemplate.FormattingEnabled = True
        Me.cboBillTemplate.Location = New System.Drawing.Point(317, 19)
        Me.cboBillTemplate.Name = "cboBillTemplate"
        Me.cboBillTemplate.Size = New System.Drawing.Size(104, 21)
        Me.cboBillTemplate.TabIndex = 3
        '
        'lblBillTemplate
        '
        Me.lblBillTemplate.AutoSize = True
        Me.lblBillTemplate.Location = New System.Drawing.Point(229, 23)
        Me.lblBillTemplate.Name = "lblBillTemplate"
        Me.lblBillTemplate.Size = New System.Drawing.Size(67, 13)
        Me.lblBillTemplate.TabIndex = 2
        Me.lblBillTemplate.Text = "Bill Template"
        '
        'cboBillPrinter
        '
        Me.cboBillPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillPrinter.FormattingEnabled = True
        Me.cboBillPrinter.Location = New System.Drawing.Point(88, 19)
        Me.cboBillPrinter.Name = "cboBillPrinter"
        Me.cboBillPrinter.Size = New System.Drawing.Size(105, 21)
        Me.cboBillPrinter.TabIndex = 1
        '
        'lblBillPrinter
        '
        Me.lblBillPrinter.AutoSize = True
        Me.lblBillPrinter.Location = New System.Drawing.Point(21, 23)
        Me.lblBillPrinter.Name = "lblBillPrinter"
        Me.lblBillPrinter.Size = New System.Drawing.Size(53, 13)
        Me.lblBillPrinter.TabIndex = 0
        Me.lblBillPrinter.Text = "Bill Printer"
        '
        'frmRegisterMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 653)
        Me.Controls.Add(Me.fraPrinting)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraTenders)
        Me.Controls.Add(Me.fraStore)
        Me.Controls.Add(Me.fraOtherDetails)
        Me.Controls.Add(Me.fraRegisterMain)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.Name = "frmRegisterMaster"
        Me.Text = "Register Master"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.fraRegisterMain.ResumeLayout(False)
        Me.fraRegisterMain.PerformLayout()
        Me.fraOtherDetails.ResumeLayout(False)
        Me.fraOtherDetails.PerformLayout()
        Me.fraStore.ResumeLayout(False)
        Me.fraStore.PerformLayout()
        Me.fraTenders.ResumeLayout(False)
        Me.fraTenders.PerformLayout()
        Me.fraPrinting.ResumeLayout(False)
        Me.fraPrinting.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraRegisterMain As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRegisterLu As System.Windows.Forms.Button
    Friend WithEvents cboRegisterType As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegisterType As System.Windows.Forms.Label
    Friend WithEvents txtRegisterDesc As System.Windows.Forms.TextBox
    Friend WithEvents lblRegisterDesc As System.Windows.Forms.Label
    Friend WithEvents txtRegisterId As System.Windows.Forms.TextBox
    Friend WithEvents lblRegiserId As System.Windows.Forms.Label
    Friend WithEvents fraOtherDetails As System.Windows.Forms.GroupBox
    Friend WithEvents txtCurUser As System.Windows.Forms.TextBox
    Friend WithEvents lblCurUser As System.Windows.Forms.Label
    Friend WithEvents txtCurBal As System.Windows.Forms.TextBox
    Friend WithEvents lblCurBal As System.Windows.Forms.Label
    Friend WithEvents txtOpenBal As System.Windows.Forms.TextBox
    Friend WithEvents lblOpeningBalance As System.Windows.Forms.Label
    Friend WithEvents fraStore As System.Windows.Forms.GroupBox
    Friend WithEvents fraTenders As System.Windows.Forms.GroupBox
    Friend WithEvents txtStoreName As System.Windows.Forms.TextBox
    Friend WithEvents cmdStoreLu As System.Windows.Forms.Button
    Friend WithEvents txtStoreNo As System.Windows.Forms.TextBox
    Friend WithEvents lblStoreNo As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents chkTendOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkTendCheque As System.Windows.Forms.CheckBox
    Friend WithEvents chkTendCard As System.Windows.Forms.CheckBox
    Friend WithEvents chkTendCash As System.Windows.Forms.CheckBox
    Friend WithEvents fraPrinting As System.Windows.Forms.GroupBox
    Friend WithEvents lblBillTemplate As System.Windows.Forms.Label
    Friend WithEvents cboBillPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblBillPrinter As System.Windows.Forms.Label
    Friend WithEvents cboRcptTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lblRcptTemplate As System.Windows.Forms.Label
    Friend WithEvents cboRcptPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblRcptPrinter As System.Windows.Forms.Label
    Friend WithEvents cboPOTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lblPOTemplate As System.Windows.Forms.Label
    Friend WithEvents cboPOPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblPOPrinter As System.Windows.Forms.Label
    Friend WithEvents cboBillTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents cboRTVTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lblRTVTemplate As System.Windows.Forms.Label
    Friend WithEvents cboRTVPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblRTVPrinter As System.Windows.Forms.Label
    Friend WithEvents cboGeneralPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents lblGeneralPrinter As System.Windows.Forms.Label
End Class
