<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserEdit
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
        Me.fraUserMain = New System.Windows.Forms.GroupBox
        Me.cmdUserLu = New System.Windows.Forms.Button
        Me.cboUserType = New System.Windows.Forms.ComboBox
        Me.lblUserType = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.lblUserName = New System.Windows.Forms.Label
        Me.txtUserId = New System.Windows.Forms.TextBox
        Me.lblUserId = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraPassword = New System.Windows.Forms.GroupBox
        Me.txtConfirmPasswd = New System.Windows.Forms.TextBox
        Me.lblConfirmPasswd = New System.Windows.Forms.Label
        Me.txtNewPassword = New System.Windows.Forms.TextBox
        Me.lblNewPassword = New System.Windows.Forms.Label
        Me.txtOldPasswd = New System.Windows.Forms.TextBox
        Me.lblOldPassword = New System.Windows.Forms.Label
        Me.tabAccess = New System.Windows.Forms.TabControl
        Me.tpForms = New System.Windows.Forms.TabPage
        Me.fraFormPermission = New System.Windows.Forms.GroupBox
        Me.chkFrmViewAll = New System.Windows.Forms.CheckBox
        Me.chkFrmViewSelf = New System.Windows.Forms.CheckBox
        Me.chkFrmTsfAll = New System.Windows.Forms.CheckBox
        Me.chkFrmTsfIn = New System.Windows.Forms.CheckBox
        Me.chkFrmCountAll = New System.Windows.Forms.CheckBox
        Me.chkFrmCountSelf = New System.Windows.Forms.CheckBox
        Me.chkFrmApprove = New System.Windows.Forms.CheckBox
        Me.chkFrmDelete = New System.Windows.Forms.CheckBox
        Me.chkFrmEdit = New System.Windows.Forms.CheckBox
        Me.chkFrmView = New System.Windows.Forms.CheckBox
        Me.tvwFormList = New System.Windows.Forms.TreeView
        Me.tpReports = New System.Windows.Forms.TabPage
        Me.fraReportPermissions = New System.Windows.Forms.GroupBox
        Me.chkRptPrint = New System.Windows.Forms.CheckBox
        Me.chkRptSave = New System.Windows.Forms.CheckBox
        Me.chkRptView = New System.Windows.Forms.CheckBox
        Me.tvwReports = New System.Windows.Forms.TreeView
        Me.fraRegisterAccess = New System.Windows.Forms.GroupBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.chkCardProvider = New System.Windows.Forms.CheckBox
        Me.chkBank = New System.Windows.Forms.CheckBox
        Me.chkCashRegister = New System.Windows.Forms.CheckBox
        Me.chkPos = New System.Windows.Forms.CheckBox
        Me.chkFrmPostVoid = New System.Windows.Forms.CheckBox
        Me.ssInfo.SuspendLayout()
        Me.fraAction.SuspendLayout()
        Me.fraUserMain.SuspendLayout()
        Me.fraPassword.SuspendLayout()
        Me.tabAccess.SuspendLayout()
        Me.tpForms.SuspendLayout()
        Me.fraFormPermission.SuspendLayout()
        Me.tpReports.SuspendLayout()
        Me.fraReportPermissions.SuspendLayout()
        Me.fraRegisterAccess.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 594)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(809, 22)
        Me.ssInfo.TabIndex = 0
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(93, 17)
        Me.tssInfo.Text = "User Maintenance"
        '
        'fraAction
        '
        Me.fraAction.Controls.Add(Me.cboAction)
        Me.fraAction.Controls.Add(Me.lblAction)
        Me.fraAction.Location = New System.Drawing.Point(242, 41)
        Me.fraAction.Name = "fraAction"
        Me.fraAction.Size = New System.Drawing.Size(325, 34)
        Me.fraAction.TabIndex = 1
        Me.fraAction.TabStop = False
        Me.fraAction.Text = "Action"
        '
        'cboAction
        '
        Me.cboAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(117, 11)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(121, 21)
        Me.cboAction.TabIndex = 1
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(50, 15)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(37, 13)
        Me.lblAction.TabIndex = 0
        Me.lblAction.Text = "Action"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(326, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(172, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "User Maintenance"
        '
        'fraUserMain
        '
        Me.fraUserMain.Controls.Add(Me.cmdUserLu)
        Me.fraUserMain.Controls.Add(Me.cboUserType)
        Me.fraUserMain.Controls.Add(Me.lblUserType)
        Me.fraUserMain.Controls.Add(Me.txtUserName)
        Me.fraUserMain.Controls.Add(Me.lblUserName)
        Me.fraUserMain.Controls.Add(Me.txtUserId)
        Me.fraUserMain.Controls.Add(Me.lblUserId)
        Me.fraUserMain.Location = New System.Drawing.Point(45, 81)
        Me.fraUserMain.Name = "fraUserMain"
        Me.fraUserMain.Size = New System.Drawing.Size(719, 41)
        Me.fraUserMain.TabIndex = 2
        Me.fraUserMain.TabStop = False
        Me.fraUserMain.Text = "User"
        '
        'cmdUserLu
        '
        Me.cmdUserLu.Location = New System.Drawing.Point(205, 12)
        Me.cmdUserLu.Name = "cmdUserLu"
        Me.cmdUserLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdUserLu.TabIndex = 2
        Me.cmdUserLu.Text = "..."
        '
        'cboUserType
        '
        Me.cboUserType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUserType.FormattingEnabled = True
        Me.cboUserType.Location = New System.Drawing.Point(591, 13)
        Me.cboUserType.Name = "cboUserType"
        Me.cboUserType.Size = New System.Drawing.Size(100, 21)
        Me.cboUserType.TabIndex = 6
        '
        'lblUserType
        '
        Me.lblUserType.AutoSize = True
        Me.lblUserType.Location = New System.Drawing.Point(520, 17)
        Me.lblUserType.Name = "lblUserType"
        Me.lblUserType.Size = New System.Drawing.Size(56, 13)
        Me.lblUserType.TabIndex = 5
        Me.lblUserType.Text = "User Type"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(311, 13)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(186, 20)
        Me.txtUserName.TabIndex = 4
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(251, 17)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(35, 13)
        Me.lblUserName.TabIndex = 3
        Me.lblUserName.Text = "Name"
        '
        'txtUserId
        '
        Me.txtUserId.Location = New System.Drawing.Point(99, 14)
        Me.txtUserId.Name = "txtUserId"
        Me.txtUserId.Size = New System.Drawing.Size(100, 20)
        Me.txtUserId.TabIndex = 1
        '
        'lblUserId
        '
        Me.lblUserId.AutoSize = True
        Me.lblUserId.Location = New System.Drawing.Point(21, 17)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Size = New System.Drawing.Size(43, 13)
        Me.lblUserId.TabIndex = 0
        Me.lblUserId.Text = "User ID"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(640, 534)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(504, 532)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "&Save"
        '
        'fraPassword
        '
        Me.fraPassword.Controls.Add(Me.txtConfirmPasswd)
        Me.fraPassword.Controls.Add(Me.lblConfirmPasswd)
        Me.fraPassword.Controls.Add(Me.txtNewPassword)
        Me.fraPassword.Controls.Add(Me.lblNewPassword)
        Me.fraPassword.Controls.Add(Me.txtOldPasswd)
        Me.fraPassword.Controls.Add(Me.lblOldPassword)
        Me.fraPassword.Location = New System.Drawing.Point(45, 133)
        Me.fraPassword.Name = "fraPassword"
        Me.fraPassword.Size = New System.Drawing.Size(719, 41)
        Me.fraPassword.TabIndex = 3
        Me.fraPassword.TabStop = False
        Me.fraPassword.Text = "User Password"
        '
        'txtConfirmPasswd
        '
        Me.txtConfirmPasswd.Location = New System.Drawing.Point(591, 14)
        Me.txtConfirmPasswd.Name = "txtConfirmPasswd"
        Me.txtConfirmPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPasswd.Size = New System.Drawing.Size(100, 20)
        Me.txtConfirmPasswd.TabIndex = 5
        '
        'lblConfirmPasswd
        '
        Me.lblConfirmPasswd.AutoSize = True
        Me.lblConfirmPasswd.Location = New System.Drawing.Point(485, 18)
        Me.lblConfirmPasswd.Name = "lblConfirmPasswd"
        Me.lblConfirmPasswd.Size = New System.Drawing.Size(91, 13)
        Me.lblConfirmPasswd.TabIndex = 4
        Me.lblConfirmPasswd.Text = "Confirm Password"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(354, 14)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtNewPassword.TabIndex = 3
        '
        'lblNewPassword
        '
        Me.lblNewPassword.AutoSize = True
        Me.lblNewPassword.Location = New System.Drawing.Point(270, 18)
        Me.lblNewPassword.Name = "lblNewPassword"
        Me.lblNewPassword.Size = New System.Drawing.Size(78, 13)
        Me.lblNewPassword.TabIndex = 2
        Me.lblNewPassword.Text = "New Password"
        '
        'txtOldPasswd
        '
        Me.txtOldPasswd.Location = New System.Drawing.Point(99, 16)
        Me.txtOldPasswd.Name = "txtOldPasswd"
        Me.txtOldPasswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPasswd.Size = New System.Drawing.Size(100, 20)
        Me.txtOldPasswd.TabIndex = 1
        '
        'lblOldPassword
        '
        Me.lblOldPassword.AutoSize = True
        Me.lblOldPassword.Location = New System.Drawing.Point(21, 21)
        Me.lblOldPassword.Name = "lblOldPassword"
        Me.lblOldPassword.Size = New System.Drawing.Size(72, 13)
        Me.lblOldPassword.TabIndex = 0
        Me.lblOldPassword.Text = "Old Password"
        '
        'tabAccess
        '
        Me.tabAccess.Controls.Add(Me.tpForms)
        Me.tabAccess.Controls.Add(Me.tpReports)
        Me.tabAccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAccess.Location = New System.Drawing.Point(45, 229)
        Me.tabAccess.Name = "tabAccess"
        Me.tabAccess.SelectedIndex = 0
        Me.tabAccess.Size = New System.Drawing.Size(596, 286)
        Me.tabAccess.TabIndex = 6
        '
        'tpForms
        '
        Me.tpForms.Controls.Add(Me.fraFormPermission)
        Me.tpForms.Controls.Add(Me.tvwFormList)
        Me.tpForms.Location = New System.Drawing.Point(4, 29)
        Me.tpForms.Name = "tpForms"
        Me.tpForms.Padding = New System.Windows.Forms.Padding(3)
        Me.tpForms.Size = New System.Drawing.Size(588, 253)
        Me.tpForms.TabIndex = 0
        Me.tpForms.Text = "Forms"
        Me.tpForms.UseVisualStyleBackColor = True
        '
        'fraFormPermission
        '
        Me.fraFormPermission.Controls.Add(Me.chkFrmPostVoid)
        Me.fraFormPermission.Controls.Add(Me.chkFrmViewAll)
        Me.fraFormPermission.Controls.Add(Me.chkFrmViewSelf)
        Me.fraFormPermission.Controls.Add(Me.chkFrmTsfAll)
        Me.fraFormPermission.Controls.Add(Me.chkFrmTsfIn)
        Me.fraFormPermission.Controls.Add(Me.chkFrmCountAll)
        Me.fraFormPermission.Controls.Add(Me.chkFrmCountSelf)
        Me.fraFormPermission.Controls.Add(Me.chkFrmApprove)
        Me.fraFormPermission.Controls.Add(Me.chkFrmDelete)
        Me.fraFormPermission.Controls.Add(Me.chkFrmEdit)
        Me.fraFormPermission.Controls.Add(Me.chkFrmView)
        Me.fraFormPermission.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFormPermission.Location = New System.Drawing.Point(339, 6)
        Me.fraFormPermission.Name = "fraFormPermission"
        Me.fraFormPermission.Size = New System.Drawing.Size(233, 241)
        Me.fraFormPermission.TabIndex = 1
        Me.fraFormPermission.TabStop = False
        Me.fraFormPermission.Text = "Permissions"
        '
        'chkFrmViewAll
        '
        Me.chkFrmViewAll.AutoSize = True
        Me.chkFrmViewAll.Location = New System.Drawing.Point(11, 147)
        Me.chkFrmViewAll.Name = "chkFrmViewAll"
        Me.chkFrmViewAll.Size = New System.Drawing.Size(82, 20)
        Me.chkFrmViewAll.TabIndex = 7
        Me.chkFrmViewAll.Text = "View (All)"
        Me.chkFrmViewAll.UseVisualStyleBackColor = True
        '
        'chkFrmViewSelf
        '
        Me.chkFrmViewSelf.AutoSize = True
        Me.chkFrmViewSelf.Location = New System.Drawing.Point(11, 129)
        Me.chkFrmViewSelf.Name = "chkFrmViewSelf"
        Me.chkFrmViewSelf.Size = New System.Drawing.Size(90, 20)
        Me.chkFrmViewSelf.TabIndex = 6
        Me.chkFrmViewSelf.Text = "View (Self)"
        Me.chkFrmViewSelf.UseVisualStyleBackColor = True
        '
        'chkFrmTsfAll
        '
        Me.chkFrmTsfAll.AutoSize = True
        Me.chkFrmTsfAll.Location = New System.Drawing.Point(11, 182)
        Me.chkFrmTsfAll.Name = "chkFrmTsfAll"
        Me.chkFrmTsfAll.Size = New System.Drawing.Size(95, 20)
        Me.chkFrmTsfAll.TabIndex = 9
        Me.chkFrmTsfAll.Text = "Transfer All"
        Me.chkFrmTsfAll.UseVisualStyleBackColor = True
        '
        'chkFrmTsfIn
        '
        Me.chkFrmTsfIn.AutoSize = True
        Me.chkFrmTsfIn.Location = New System.Drawing.Point(11, 164)
        Me.chkFrmTsfIn.Name = "chkFrmTsfIn"
        Me.chkFrmTsfIn.Size = New System.Drawing.Size(90, 20)
        Me.chkFrmTsfIn.TabIndex = 8
        Me.chkFrmTsfIn.Text = "Transfer In"
        Me.chkFrmTsfIn.UseVisualStyleBackColor = True
        '
        'chkFrmCountAll
        '
        Me.chkFrmCountAll.AutoSize = True
        Me.chkFrmCountAll.Location = New System.Drawing.Point(11, 111)
        Me.chkFrmCountAll.Name = "chkFrmCountAll"
        Me.chkFrmCountAll.Size = New System.Drawing.Size(87, 20)
        Me.chkFrmCountAll.TabIndex = 5
        Me.chkFrmCountAll.Text = "Count (All)"
        Me.chkFrmCountAll.UseVisualStyleBackColor = True
        '
        'chkFrmCountSelf
        '
        Me.chkFrmCountSelf.AutoSize = True
        Me.chkFrmCountSelf.Location = New System.Drawing.Point(11, 93)
        Me.chkFrmCountSelf.Name = "chkFrmCountSelf"
        Me.chkFrmCountSelf.Size = New System.Drawing.Size(95, 20)
        Me.chkFrmCountSelf.TabIndex = 4
        Me.chkFrmCountSelf.Text = "Count (Self)"
        Me.chkFrmCountSelf.UseVisualStyleBackColor = True
        '
        'chkFrmApprove
        '
        Me.chkFrmApprove.AutoSize = True
        Me.chkFrmApprove.Location = New System.Drawing.Point(11, 75)
        Me.chkFrmApprove.Name = "chkFrmApprove"
        Me.chkFrmApprove.Size = New System.Drawing.Size(131, 20)
        Me.chkFrmApprove.TabIndex = 3
        Me.chkFrmApprove.Text = "Approve / Cancel"
        Me.chkFrmApprove.UseVisualStyleBackColor = True
        '
        'chkFrmDelete
        '
        Me.chkFrmDelete.AutoSize = True
        Me.chkFrmDelete.Location = New System.Drawing.Point(11, 57)
        Me.chkFrmDelete.Name = "chkFrmDelete"
        Me.chkFrmDelete.Size = New System.Drawing.Size(67, 20)
        Me.chkFrmDelete.TabIndex = 2
        Me.chkFrmDelete.Text = "Delete"
        Me.chkFrmDelete.UseVisualStyleBackColor = True
        '
        'chkFrmEdit
        '
        Me.chkFrmEdit.AutoSize = True
        Me.chkFrmEdit.Location = New System.Drawing.Point(11, 39)
        Me.chkFrmEdit.Name = "chkFrmEdit"
        Me.chkFrmEdit.Size = New System.Drawing.Size(100, 20)
        Me.chkFrmEdit.TabIndex = 1
        Me.chkFrmEdit.Text = "Create / Edit"
        Me.chkFrmEdit.UseVisualStyleBackColor = True
        '
        'chkFrmView
        '
        Me.chkFrmView.AutoSize = True
        Me.chkFrmView.Location = New System.Drawing.Point(11, 21)
        Me.chkFrmView.Name = "chkFrmView"
        Me.chkFrmView.Size = New System.Drawing.Size(56, 20)
        Me.chkFrmView.TabIndex = 0
        Me.chkFrmView.Text = "View"
        Me.chkFrmView.UseVisualStyleBackColor = True
        '
        'tvwFormList
        '
        Me.tvwFormList.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.tvwFormList.Location = New System.Drawing.Point(6, 6)
        Me.tvwFormList.Name = "tvwFormList"
        Me.tvwFormList.Size = New System.Drawing.Size(320, 241)
        Me.tvwFormList.TabIndex = 0
        '
        'tpReports
        '
        Me.tpReports.Controls.Add(Me.fraReportPermissions)
        Me.tpReports.Controls.Add(Me.tvwReports)
        Me.tpReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpReports.Location = New System.Drawing.Point(4, 29)
        Me.tpReports.Name = "tpReports"
        Me.tpReports.Padding = New System.Windows.Forms.Padding(3)
        Me.tpReports.Size = New System.Drawing.Size(588, 253)
        Me.tpReports.TabIndex = 1
        Me.tpReports.Text = "Reports"
        Me.tpReports.UseVisualStyleBackColor = True
        '
        'fraReportPermissions
        '
        Me.fraReportPermissions.Controls.Add(Me.chkRptPrint)
        Me.fraReportPermissions.Controls.Add(Me.chkRptSave)
        Me.fraReportPermissions.Controls.Add(Me.chkRptView)
        Me.fraReportPermissions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraReportPermissions.Location = New System.Drawing.Point(342, 65)
        Me.fraReportPermissions.Name = "fraReportPermissions"
        Me.fraReportPermissions.Size = New System.Drawing.Size(233, 124)
        Me.fraReportPermissions.TabIndex = 3
        Me.fraReportPermissions.TabStop = False
        Me.fraReportPermissions.Text = "Permissions"
        '
        'chkRptPrint
        '
        Me.chkRptPrint.AutoSize = True
        Me.chkRptPrint.Location = New System.Drawing.Point(24, 90)
        Me.chkRptPrint.Name = "chkRptPrint"
        Me.chkRptPrint.Size = New System.Drawing.Size(53, 20)
        Me.chkRptPrint.TabIndex = 2
        Me.chkRptPrint.Text = "Print"
        Me.chkRptPrint.UseVisualStyleBackColor = True
        '
        'chkRptSave
        '
        Me.chkRptSave.AutoSize = True
        Me.chkRptSave.Location = New System.Drawing.Point(24, 61)
        Me.chkRptSave.Name = "chkRptSave"
        Me.chkRptSave.Size = New System.Drawing.Size(115, 20)
        Me.chkRptSave.TabIndex = 1
        Me.chkRptSave.Text = "Save To Excel"
        Me.chkRptSave.UseVisualStyleBackColor = True
        '
        'chkRptView
        '
        Me.chkRptView.AutoSize = True
        Me.chkRptView.Location = New System.Drawing.Point(24, 32)
        Me.chkRptView.Name = "chkRptView"
        Me.chkRptView.Size = New System.Drawing.Size(56, 20)
        Me.chkRptView.TabIndex = 0
        Me.chkRptView.Text = "View"
        Me.chkRptView.UseVisualStyleBackColor = True
        '
        'tvwReports
        '
        Me.tvwReports.Location = New System.Drawing.Point(10, 7)
        Me.tvwReports.Name = "tvwReports"
        Me.tvwReports.Size = New System.Drawing.Size(320, 241)
        Me.tvwReports.TabIndex = 2
        '
        'fraRegisterAccess
        '
        Me.fraRegisterAccess.Controls.Add(Me.chkOther)
        Me.fraRegisterAccess.Controls.Add(Me.chkCardProvider)
        Me.fraRegisterAccess.Controls.Add(Me.chkBank)
        Me.fraRegisterAccess.Controls.Add(Me.chkCashRegister)
        Me.fraRegisterAccess.Controls.Add(Me.chkPos)
        Me.fraRegisterAccess.Location = New System.Drawing.Point(45, 180)
        Me.fraRegisterAccess.Name = "fraRegisterAccess"
        Me.fraRegisterAccess.Size = New System.Drawing.Size(719, 41)
        Me.fraRegisterAccess.TabIndex = 5
        Me.fraRegisterAccess.TabStop = False
        Me.fraRegisterAccess.Text = "Register Access"
        '
        'chkOther
        '
        Me.chkOther.AutoSize = True
        Me.chkOther.Location = New System.Drawing.Point(621, 17)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(52, 17)
        Me.chkOther.TabIndex = 4
        Me.chkOther.Text = "Other"
        Me.chkOther.UseVisualStyleBackColor = True
        '
        'chkCardProvider
        '
        Me.chkCardProvider.AutoSize = True
        Me.chkCardProvider.Location = New System.Drawing.Point(452, 17)
        Me.chkCardProvider.Name = "chkCardProvider"
        Me.chkCardProvider.Size = New System.Drawing.Size(90, 17)
        Me.chkCardProvider.TabIndex = 3
        Me.chkCardProvider.Text = "Card Provider"
        Me.chkCardProvider.UseVisualStyleBackColor = True
        '
        'chkBank
        '
        Me.chkBank.AutoSize = True
        Me.chkBank.Location = New System.Drawing.Point(322, 17)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(51, 17)
        Me.chkBank.TabIndex = 2
        Me.chkBank.Text = "Bank"
        Me.chkBank.UseVisualStyleBackColor = True
        '
        'chkCashRegister
        '
        Me.chkCashRegister.AutoSize = True
        Me.chkCashRegister.Location = New System.Drawing.Point(151, 17)
        Me.chkCashRegister.Name = "chkCashRegister"
        Me.chkCashRegister.Size = New System.Drawing.Size(92, 17)
        Me.chkCashRegister.TabIndex = 1
        Me.chkCashRegister.Text = "Cash Register"
        Me.chkCashRegister.UseVisualStyleBackColor = True
        '
        'chkPos
        '
        Me.chkPos.AutoSize = True
        Me.chkPos.Location = New System.Drawing.Point(24, 17)
        Me.chkPos.Name = "chkPos"
        Me.chkPos.Size = New System.Drawing.Size(48, 17)
        Me.chkPos.TabIndex = 0
        Me.chkPos.Text = "POS"
        Me.chkPos.UseVisualStyleBackColor = True
        '
        'chkFrmPostVoid
        '
        Me.chkFrmPostVoid.AutoSize = True
        Me.chkFrmPostVoid.Location = New System.Drawing.Point(11, 200)
        Me.chkFrmPostVoid.Name = "chkFrmPostVoid"
        Me.chkFrmPostVoid.Size = New System.Drawing.Size(85, 20)
        Me.chkFrmPostVoid.TabIndex = 10
        Me.chkFrmPostVoid.Text = "Post Void"
        Me.chkFrmPostVoid.UseVisualStyleBackColor = True
        '
        'frmUserEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(809, 616)
        Me.Controls.Add(Me.fraRegisterAccess)
        Me.Controls.Add(Me.tabAccess)
        Me.Controls.Add(Me.fraPassword)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraUserMain)
        Me.Controls.Add(Me.fraAction)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.ssInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmUserEdit"
        Me.Text = "User Maintenance"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.fraAction.ResumeLayout(False)
        Me.fraAction.PerformLayout()
        Me.fraUserMain.ResumeLayout(False)
        Me.fraUserMain.PerformLayout()
        Me.fraPassword.ResumeLayout(False)
        Me.fraPassword.PerformLayout()
        Me.tabAccess.ResumeLayout(False)
        Me.tpForms.ResumeLayout(False)
        Me.fraFormPermission.ResumeLayout(False)
        Me.fraFormPermission.PerformLayout()
        Me.tpReports.ResumeLayout(False)
        Me.fraReportPermissions.ResumeLayout(False)
        Me.fraReportPermissions.PerformLayout()
        Me.fraRegisterAccess.ResumeLayout(False)
        Me.fraRegisterAccess.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fraAction As System.Windows.Forms.GroupBox
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraUserMain As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUserLu As System.Windows.Forms.Button
    Friend WithEvents cboUserType As System.Windows.Forms.ComboBox
    Friend WithEvents lblUserType As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserId As System.Windows.Forms.TextBox
    Friend WithEvents lblUserId As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents fraPassword As System.Windows.Forms.GroupBox
    Friend WithEvents txtOldPasswd As System.Windows.Forms.TextBox
    Friend WithEvents lblOldPassword As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword As System.Windows.Forms.Label
    Friend WithEvents tabAccess As System.Windows.Forms.TabControl
    Friend WithEvents tpForms As System.Windows.Forms.TabPage
    Friend WithEvents tpReports As System.Windows.Forms.TabPage
    Friend WithEvents fraFormPermission As System.Windows.Forms.GroupBox
    Friend WithEvents tvwFormList As System.Windows.Forms.TreeView
    Friend WithEvents fraReportPermissions As System.Windows.Forms.GroupBox
    Friend WithEvents tvwReports As System.Windows.Forms.TreeView
    Friend WithEvents chkRptPrint As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptSave As System.Windows.Forms.CheckBox
    Friend WithEvents chkRptView As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmApprove As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmDelete As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmEdit As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmView As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmCountAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmCountSelf As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmTsfAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmTsfIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmViewAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmViewSelf As System.Windows.Forms.CheckBox
    Friend WithEvents txtConfirmPasswd As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmPasswd As System.Windows.Forms.Label
    Friend WithEvents fraRegisterAccess As System.Windows.Forms.GroupBox
    Friend WithEvents chkOther As System.Windows.Forms.CheckBox
    Friend WithEvents chkCardProvider As System.Windows.Forms.CheckBox
    Friend WithEvents chkBank As System.Windows.Forms.CheckBox
    Friend WithEvents chkCashRegister As System.Windows.Forms.CheckBox
    Friend WithEvents chkPos As System.Windows.Forms.CheckBox
    Friend WithEvents chkFrmPostVoid As System.Windows.Forms.CheckBox
End Class
