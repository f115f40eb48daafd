<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetup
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblSetupType = New System.Windows.Forms.Label
        Me.cmdDBCheckNext = New System.Windows.Forms.Button
        Me.rdoExistingInstallation = New System.Windows.Forms.RadioButton
        Me.rdoNewInstallation = New System.Windows.Forms.RadioButton
        Me.lblDbCheck = New System.Windows.Forms.Label
        Me.txtDbPort = New System.Windows.Forms.TextBox
        Me.lblDbPort = New System.Windows.Forms.Label
        Me.txtDbSuperPassword = New System.Windows.Forms.TextBox
        Me.lblDbSuperPassword = New System.Windows.Forms.Label
        Me.cmdDbInstallPath = New System.Windows.Forms.Button
        Me.txtDbInstallPath = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdDbInstallLookup = New System.Windows.Forms.Button
        Me.txtDbInstallablePath = New System.Windows.Forms.TextBox
        Me.lblDbInstallablePath = New System.Windows.Forms.Label
        Me.lblDbInstallLink = New System.Windows.Forms.LinkLabel
        Me.lblDbExeMessage = New System.Windows.Forms.Label
        Me.cmdDbInstall = New System.Windows.Forms.Button
        Me.lblDbInstallPath = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdBackuFileOpen = New System.Windows.Forms.Button
        Me.txtBackupFilePath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdDbRestore = New System.Windows.Forms.Button
        Me.lblDbSetup = New System.Windows.Forms.Label
        Me.cmdDsnSetup = New System.Windows.Forms.Button
        Me.lblServerComment = New System.Windows.Forms.Label
        Me.txtDbPassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDbUserId = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtServerPort = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtServer = New System.Windows.Forms.TextBox
        Me.lblDbServer = New System.Windows.Forms.Label
        Me.txtDatabase = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDsn = New System.Windows.Forms.TextBox
        Me.lblDsn = New System.Windows.Forms.Label
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog
        Me.cmdClose = New System.Windows.Forms.Button
        Me.fraInstallType = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.fraDbInstall = New System.Windows.Forms.GroupBox
        Me.chkDbInstallComplete = New System.Windows.Forms.CheckBox
        Me.fraDbSetup = New System.Windows.Forms.GroupBox
        Me.chkDbRestoreComplete = New System.Windows.Forms.CheckBox
        Me.fraDbConnection = New System.Windows.Forms.GroupBox
        Me.chkDsnSetupComplete = New System.Windows.Forms.CheckBox
        Me.chkSysDSN = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.fraOdbcDriver = New System.Windows.Forms.GroupBox
        Me.chkOdbcDriveComplete = New System.Windows.Forms.CheckBox
        Me.lblInstallMessage = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdOdbcInstallerFind = New System.Windows.Forms.Button
        Me.txtOdbcInstallable = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdOdbcInstall = New System.Windows.Forms.Button
        Me.fraCompleted = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmdCompleted = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.fbdPath = New System.Windows.Forms.FolderBrowserDialog
        Me.fraInstallType.SuspendLayout()
        Me.fraDbInstall.SuspendLayout()
        Me.fraDbSetup.SuspendLayout()
        Me.fraDbConnection.SuspendLayout()
        Me.fraOdbcDriver.SuspendLayout()
        Me.fraCompleted.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(217, 18)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(134, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "iRetail Setup"
        '
        'lblSetupType
        '
        Me.lblSetupType.AutoSize = True
        Me.lblSetupType.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetupType.Location = New System.Drawing.Point(146, 20)
        Me.lblSetupType.Name = "lblSetupType"
        Me.lblSetupType.Size = New System.Drawing.Size(160, 24)
        Me.lblSetupType.TabIndex = 0
        Me.lblSetupType.Text = "iRetail Initial Setup"
        '
        'cmdDBCheckNext
        '
        Me.cmdDBCheckNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDBCheckNext.Location = New System.Drawing.Point(375, 303)
        Me.cmdDBCheckNext.Name = "cmdDBCheckNext"
        Me.cmdDBCheckNext.Size = New System.Drawing.Size(88, 33)
        Me.cmdDBCheckNext.TabIndex = 4
        Me.cmdDBCheckNext.Text = "Next"
        Me.cmdDBCheckNext.UseVisualStyleBackColor = True
        '
        'rdoExistingInstallation
        '
        Me.rdoExistingInstallation.AutoSize = True
        Me.rdoExistingInstallation.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoExistingInstallation.Location = New System.Drawing.Point(26, 244)
        Me.rdoExistingInstallation.Name = "rdoExistingInstallation"
        Me.rdoExistingInstallation.Size = New System.Drawing.Size(331, 40)
        Me.rdoExistingInstallation.TabIndex = 3
        Me.rdoExistingInstallation.Text = "iRetail is already installed in a machine in LAN. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This computer will use tha" & _
            "t database."
        Me.rdoExistingInstallation.UseVisualStyleBackColor = True
        '
        'rdoNewInstallation
        '
        Me.rdoNewInstallation.AutoSize = True
        Me.rdoNewInstallation.Checked = True
        Me.rdoNewInstallation.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoNewInstallation.Location = New System.Drawing.Point(26, 208)
        Me.rdoNewInstallation.Name = "rdoNewInstallation"
        Me.rdoNewInstallation.Size = New System.Drawing.Size(189, 22)
        Me.rdoNewInstallation.TabIndex = 2
        Me.rdoNewInstallation.TabStop = True
        Me.rdoNewInstallation.Text = "This is a new installation."
        Me.rdoNewInstallation.UseVisualStyleBackColor = True
        '
        'lblDbCheck
        '
        Me.lblDbCheck.AutoSize = True
        Me.lblDbCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDbCheck.Location = New System.Drawing.Point(23, 150)
        Me.lblDbCheck.Name = "lblDbCheck"
        Me.lblDbCheck.Size = New System.Drawing.Size(415, 36)
        Me.lblDbCheck.TabIndex = 1
        Me.lblDbCheck.Text = "Is it your first installation of iRetail or you are adding one more " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "computer " & _
            "(i.e. this  computer) to existing iRetail setup?"
        '
        'txtDbPort
        '
        Me.txtDbPort.Location = New System.Drawing.Point(112, 141)
        Me.txtDbPort.Name = "txtDbPort"
        Me.txtDbPort.Size = New System.Drawing.Size(83, 24)
        Me.txtDbPort.TabIndex = 7
        Me.txtDbPort.Text = "5432"
        Me.txtDbPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDbPort
        '
        Me.lblDbPort.AutoSize = True
        Me.lblDbPort.Location = New System.Drawing.Point(34, 144)
        Me.lblDbPort.Name = "lblDbPort"
        Me.lblDbPort.Size = New System.Drawing.Size(36, 18)
        Me.lblDbPort.TabIndex = 6
        Me.lblDbPort.Text = "Port"
        '
        'txtDbSuperPassword
        '
        Me.txtDbSuperPassword.Location = New System.Drawing.Point(112, 110)
        Me.txtDbSuperPassword.Name = "txtDbSuperPassword"
        Me.txtDbSuperPassword.Size = New System.Drawing.Size(83, 24)
        Me.txtDbSuperPassword.TabIndex = 5
        Me.txtDbSuperPassword.Text = ""
        Me.txtDbSuperPassword.UseSystemPasswordChar = True
        '
        'lblDbSuperPassword
        '
        Me.lblDbSuperPassword.AutoSize = True
        Me.lblDbSuperPassword.Location = New System.Drawing.Point(34, 113)
        Me.lblDbSuperPassword.Name = "lblDbSuperPassword"
        Me.lblDbSuperPassword.Size = New System.Drawing.Size(75, 18)
        Me.lblDbSuperPassword.TabIndex = 4
        Me.lblDbSuperPassword.Text = "Password"
        '
        'cmdDbInstallPath
        '
        Me.cmdDbInstallPath.Location = New System.Drawing.Point(425, 72)
        Me.cmdDbInstallPath.Name = "cmdDbInstallPath"
        Me.cmdDbInstallPath.Size = New System.Drawing.Size(36, 23)
        Me.cmdDbInstallPath.TabIndex = 3
        Me.cmdDbInstallPath.Text = "..."
        Me.cmdDbInstallPath.UseVisualStyleBackColor = True
        '
        'txtDbInstallPath
        '
        Me.txtDbInstallPath.Location = New System.Drawing.Point(112, 72)
        Me.txtDbInstallPath.Name = "txtDbInstallPath"
        Me.txtDbInstallPath.Size = New System.Drawing.Size(307, 24)
        Me.txtDbInstallPath.TabIndex = 2
        Me.txtDbInstallPath.Text = "C:\Postgres"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(175, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 24)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Database Install"
        '
        'cmdDbInstallLookup
        '
        Me.cmdDbInstallLookup.Location = New System.Drawing.Point(425, 254)
        Me.cmdDbInstallLookup.Name = "cmdDbInstallLookup"
        Me.cmdDbInstallLookup.Size = New System.Drawing.Size(36, 23)
        Me.cmdDbInstallLookup.TabIndex = 12
        Me.cmdDbInstallLookup.Text = "..."
        Me.cmdDbInstallLookup.UseVisualStyleBackColor = True
        '
        'txtDbInstallablePath
        '
        Me.txtDbInstallablePath.Location = New System.Drawing.Point(37, 255)
        Me.txtDbInstallablePath.Name = "txtDbInstallablePath"
        Me.txtDbInstallablePath.Size = New System.Drawing.Size(382, 24)
        Me.txtDbInstallablePath.TabIndex = 11
        Me.txtDbInstallablePath.Text = "C:\iRetail\postgresql-8.3.5-2-windows.exe"
        '
        'lblDbInstallablePath
        '
        Me.lblDbInstallablePath.AutoSize = True
        Me.lblDbInstallablePath.Location = New System.Drawing.Point(34, 236)
        Me.lblDbInstallablePath.Name = "lblDbInstallablePath"
        Me.lblDbInstallablePath.Size = New System.Drawing.Size(348, 18)
        Me.lblDbInstallablePath.TabIndex = 10
        Me.lblDbInstallablePath.Text = "Database Installer (postgresql-8.3.5-2-windows.exe)"
        '
        'lblDbInstallLink
        '
        Me.lblDbInstallLink.AutoSize = True
        Me.lblDbInstallLink.Location = New System.Drawing.Point(297, 209)
        Me.lblDbInstallLink.Name = "lblDbInstallLink"
        Me.lblDbInstallLink.Size = New System.Drawing.Size(41, 18)
        Me.lblDbInstallLink.TabIndex = 9
        Me.lblDbInstallLink.TabStop = True
        Me.lblDbInstallLink.Text = "here."
        '
        'lblDbExeMessage
        '
        Me.lblDbExeMessage.AutoSize = True
        Me.lblDbExeMessage.Location = New System.Drawing.Point(34, 173)
        Me.lblDbExeMessage.Name = "lblDbExeMessage"
        Me.lblDbExeMessage.Size = New System.Drawing.Size(388, 54)
        Me.lblDbExeMessage.TabIndex = 8
        Me.lblDbExeMessage.Text = "The Postgres Database installable needs to be separately " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "downloaded. Please " & _
            "locate the installable to proceed. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The installable can be down" & _
            "loaded from"
        '
        'cmdDbInstall
        '
        Me.cmdDbInstall.Location = New System.Drawing.Point(357, 290)
        Me.cmdDbInstall.Name = "cmdDbInstall"
        Me.cmdDbInstall.Size = New System.Drawing.Size(113, 33)
        Me.cmdDbInstall.TabIndex = 14
        Me.cmdDbInstall.Text = "&Next"
        Me.cmdDbInstall.UseVisualStyleBackColor = True
        '
        'lblDbInstallPath
        '
        Me.lblDbInstallPath.AutoSize = True
        Me.lblDbInstallPath.Location = New System.Drawing.Point(34, 75)
        Me.lblDbInstallPath.Name = "lblDbInstallPath"
        Me.lblDbInstallPath.Size = New System.Drawing.Size(79, 18)
        Me.lblDbInstallPath.TabIndex = 1
        Me.lblDbInstallPath.Text = "Install Path"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(163, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Database Setup"
        '
        'cmdBackuFileOpen
        '
        Me.cmdBackuFileOpen.Location = New System.Drawing.Point(400, 200)
        Me.cmdBackuFileOpen.Name = "cmdBackuFileOpen"
        Me.cmdBackuFileOpen.Size = New System.Drawing.Size(36, 23)
        Me.cmdBackuFileOpen.TabIndex = 4
        Me.cmdBackuFileOpen.Text = "..."
        Me.cmdBackuFileOpen.UseVisualStyleBackColor = True
        '
        'txtBackupFilePath
        '
        Me.txtBackupFilePath.Location = New System.Drawing.Point(12, 201)
        Me.txtBackupFilePath.Name = "txtBackupFilePath"
        Me.txtBackupFilePath.Size = New System.Drawing.Size(382, 24)
        Me.txtBackupFilePath.TabIndex = 3
        Me.txtBackupFilePath.Text = "C:\iRetail\iRetail.backup"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 175)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(241, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Database Setup file (iRetail.backup)"
        '
        'cmdDbRestore
        '
        Me.cmdDbRestore.Location = New System.Drawing.Point(342, 294)
        Me.cmdDbRestore.Name = "cmdDbRestore"
        Me.cmdDbRestore.Size = New System.Drawing.Size(113, 33)
        Me.cmdDbRestore.TabIndex = 6
        Me.cmdDbRestore.Text = "&Next"
        Me.cmdDbRestore.UseVisualStyleBackColor = True
        '
        'lblDbSetup
        '
        Me.lblDbSetup.AutoSize = True
        Me.lblDbSetup.Location = New System.Drawing.Point(7, 89)
        Me.lblDbSetup.Name = "lblDbSetup"
        Me.lblDbSetup.Size = New System.Drawing.Size(450, 54)
        Me.lblDbSetup.TabIndex = 1
        Me.lblDbSetup.Text = "The database needs to be setup for use by iRetail. The installation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bundle cont" & _
            "ains iRetail.backup file. By loading this file, the database " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be r" & _
            "eady for use."
        '
        'cmdDsnSetup
        '
        Me.cmdDsnSetup.Location = New System.Drawing.Point(321, 304)
        Me.cmdDsnSetup.Name = "cmdDsnSetup"
        Me.cmdDsnSetup.Size = New System.Drawing.Size(113, 33)
        Me.cmdDsnSetup.TabIndex = 16
        Me.cmdDsnSetup.Text = "&Next"
        Me.cmdDsnSetup.UseVisualStyleBackColor = True
        '
        'lblServerComment
        '
        Me.lblServerComment.AutoSize = True
        Me.lblServerComment.Location = New System.Drawing.Point(23, 142)
        Me.lblServerComment.Name = "lblServerComment"
        Me.lblServerComment.Size = New System.Drawing.Size(455, 36)
        Me.lblServerComment.TabIndex = 5
        Me.lblServerComment.Text = "Details of the computer in which database is installed. If it is in LAN, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mention its" & _
            " IP Address or Name. If it is this machine, use ""localhost""."
        '
        'txtDbPassword
        '
        Me.txtDbPassword.Location = New System.Drawing.Point(160, 267)
        Me.txtDbPassword.Name = "txtDbPassword"
        Me.txtDbPassword.Size = New System.Drawing.Size(138, 24)
        Me.txtDbPassword.TabIndex = 13
        Me.txtDbPassword.Text = "postgres"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 270)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 18)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Password"
        '
        'txtDbUserId
        '
        Me.txtDbUserId.Location = New System.Drawing.Point(160, 226)
        Me.txtDbUserId.Name = "txtDbUserId"
        Me.txtDbUserId.Size = New System.Drawing.Size(138, 24)
        Me.txtDbUserId.TabIndex = 11
        Me.txtDbUserId.Text = "postgres"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 18)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "User Id"
        '
        'txtServerPort
        '
        Me.txtServerPort.Location = New System.Drawing.Point(365, 190)
        Me.txtServerPort.Name = "txtServerPort"
        Me.txtServerPort.Size = New System.Drawing.Size(69, 24)
        Me.txtServerPort.TabIndex = 9
        Me.txtServerPort.Text = "5432"
        Me.txtServerPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(327, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Port"
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(160, 190)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(138, 24)
        Me.txtServer.TabIndex = 7
        Me.txtServer.Text = "localhost"
        '
        'lblDbServer
        '
        Me.lblDbServer.AutoSize = True
        Me.lblDbServer.Location = New System.Drawing.Point(23, 193)
        Me.lblDbServer.Name = "lblDbServer"
        Me.lblDbServer.Size = New System.Drawing.Size(51, 18)
        Me.lblDbServer.TabIndex = 6
        Me.lblDbServer.Text = "Server"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(160, 100)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(138, 24)
        Me.txtDatabase.TabIndex = 4
        Me.txtDatabase.Text = "postgres"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Database"
        '
        'txtDsn
        '
        Me.txtDsn.Location = New System.Drawing.Point(160, 57)
        Me.txtDsn.Name = "txtDsn"
        Me.txtDsn.Size = New System.Drawing.Size(138, 24)
        Me.txtDsn.TabIndex = 2
        Me.txtDsn.Text = "iRetail"
        '
        'lblDsn
        '
        Me.lblDsn.AutoSize = True
        Me.lblDsn.Location = New System.Drawing.Point(23, 60)
        Me.lblDsn.Name = "lblDsn"
        Me.lblDsn.Size = New System.Drawing.Size(135, 18)
        Me.lblDsn.TabIndex = 1
        Me.lblDsn.Text = "Data Source Name"
        '
        'ofdOpen
        '
        Me.ofdOpen.FileName = "postgresql-8.3.5-2-windows.exe"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(411, 444)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(118, 43)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Exit Setup"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'fraInstallType
        '
        Me.fraInstallType.Controls.Add(Me.Label14)
        Me.fraInstallType.Controls.Add(Me.lblSetupType)
        Me.fraInstallType.Controls.Add(Me.lblDbCheck)
        Me.fraInstallType.Controls.Add(Me.cmdDBCheckNext)
        Me.fraInstallType.Controls.Add(Me.rdoNewInstallation)
        Me.fraInstallType.Controls.Add(Me.rdoExistingInstallation)
        Me.fraInstallType.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraInstallType.Location = New System.Drawing.Point(24, 66)
        Me.fraInstallType.Name = "fraInstallType"
        Me.fraInstallType.Size = New System.Drawing.Size(484, 356)
        Me.fraInstallType.TabIndex = 1
        Me.fraInstallType.TabStop = False
        Me.fraInstallType.Text = "Type of Installation"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(23, 75)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(427, 36)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "This setup will guide you through the initial setup necessary for   " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "us" & _
            "ing iRetail. "
        '
        'fraDbInstall
        '
        Me.fraDbInstall.Controls.Add(Me.chkDbInstallComplete)
        Me.fraDbInstall.Controls.Add(Me.lblDbInstallLink)
        Me.fraDbInstall.Controls.Add(Me.txtDbPort)
        Me.fraDbInstall.Controls.Add(Me.txtDbInstallPath)
        Me.fraDbInstall.Controls.Add(Me.lblDbPort)
        Me.fraDbInstall.Controls.Add(Me.lblDbInstallPath)
        Me.fraDbInstall.Controls.Add(Me.txtDbSuperPassword)
        Me.fraDbInstall.Controls.Add(Me.cmdDbInstall)
        Me.fraDbInstall.Controls.Add(Me.lblDbSuperPassword)
        Me.fraDbInstall.Controls.Add(Me.lblDbExeMessage)
        Me.fraDbInstall.Controls.Add(Me.cmdDbInstallPath)
        Me.fraDbInstall.Controls.Add(Me.lblDbInstallablePath)
        Me.fraDbInstall.Controls.Add(Me.Label3)
        Me.fraDbInstall.Controls.Add(Me.txtDbInstallablePath)
        Me.fraDbInstall.Controls.Add(Me.cmdDbInstallLookup)
        Me.fraDbInstall.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDbInstall.Location = New System.Drawing.Point(535, 315)
        Me.fraDbInstall.Name = "fraDbInstall"
        Me.fraDbInstall.Size = New System.Drawing.Size(484, 356)
        Me.fraDbInstall.TabIndex = 2
        Me.fraDbInstall.TabStop = False
        Me.fraDbInstall.Text = "Database Installation"
        '
        'chkDbInstallComplete
        '
        Me.chkDbInstallComplete.AutoSize = True
        Me.chkDbInstallComplete.Location = New System.Drawing.Point(37, 296)
        Me.chkDbInstallComplete.Name = "chkDbInstallComplete"
        Me.chkDbInstallComplete.Size = New System.Drawing.Size(269, 22)
        Me.chkDbInstallComplete.TabIndex = 13
        Me.chkDbInstallComplete.Text = "Already Completed, bypass this step."
        Me.chkDbInstallComplete.UseVisualStyleBackColor = True
        '
        'fraDbSetup
        '
        Me.fraDbSetup.Controls.Add(Me.chkDbRestoreComplete)
        Me.fraDbSetup.Controls.Add(Me.Label7)
        Me.fraDbSetup.Controls.Add(Me.cmdDbRestore)
        Me.fraDbSetup.Controls.Add(Me.cmdBackuFileOpen)
        Me.fraDbSetup.Controls.Add(Me.lblDbSetup)
        Me.fraDbSetup.Controls.Add(Me.txtBackupFilePath)
        Me.fraDbSetup.Controls.Add(Me.Label1)
        Me.fraDbSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDbSetup.Location = New System.Drawing.Point(599, 256)
        Me.fraDbSetup.Name = "fraDbSetup"
        Me.fraDbSetup.Size = New System.Drawing.Size(484, 356)
        Me.fraDbSetup.TabIndex = 3
        Me.fraDbSetup.TabStop = False
        Me.fraDbSetup.Text = "Database Setup"
        '
        'chkDbRestoreComplete
        '
        Me.chkDbRestoreComplete.AutoSize = True
        Me.chkDbRestoreComplete.Location = New System.Drawing.Point(12, 293)
        Me.chkDbRestoreComplete.Name = "chkDbRestoreComplete"
        Me.chkDbRestoreComplete.Size = New System.Drawing.Size(269, 22)
        Me.chkDbRestoreComplete.TabIndex = 5
        Me.chkDbRestoreComplete.Text = "Already Completed, bypass this step."
        Me.chkDbRestoreComplete.UseVisualStyleBackColor = True
        '
        'fraDbConnection
        '
        Me.fraDbConnection.Controls.Add(Me.chkDsnSetupComplete)
        Me.fraDbConnection.Controls.Add(Me.chkSysDSN)
        Me.fraDbConnection.Controls.Add(Me.Label8)
        Me.fraDbConnection.Controls.Add(Me.cmdDsnSetup)
        Me.fraDbConnection.Controls.Add(Me.txtDsn)
        Me.fraDbConnection.Controls.Add(Me.lblServerComment)
        Me.fraDbConnection.Controls.Add(Me.lblDsn)
        Me.fraDbConnection.Controls.Add(Me.txtDbPassword)
        Me.fraDbConnection.Controls.Add(Me.Label2)
        Me.fraDbConnection.Controls.Add(Me.Label6)
        Me.fraDbConnection.Controls.Add(Me.txtDatabase)
        Me.fraDbConnection.Controls.Add(Me.txtDbUserId)
        Me.fraDbConnection.Controls.Add(Me.lblDbServer)
        Me.fraDbConnection.Controls.Add(Me.Label5)
        Me.fraDbConnection.Controls.Add(Me.txtServer)
        Me.fraDbConnection.Controls.Add(Me.txtServerPort)
        Me.fraDbConnection.Controls.Add(Me.Label4)
        Me.fraDbConnection.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDbConnection.Location = New System.Drawing.Point(714, 131)
        Me.fraDbConnection.Name = "fraDbConnection"
        Me.fraDbConnection.Size = New System.Drawing.Size(484, 356)
        Me.fraDbConnection.TabIndex = 5
        Me.fraDbConnection.TabStop = False
        Me.fraDbConnection.Text = "Database Connection"
        '
        'chkDsnSetupComplete
        '
        Me.chkDsnSetupComplete.AutoSize = True
        Me.chkDsnSetupComplete.Location = New System.Drawing.Point(26, 310)
        Me.chkDsnSetupComplete.Name = "chkDsnSetupComplete"
        Me.chkDsnSetupComplete.Size = New System.Drawing.Size(269, 22)
        Me.chkDsnSetupComplete.TabIndex = 15
        Me.chkDsnSetupComplete.Text = "Already Completed, bypass this step."
        Me.chkDsnSetupComplete.UseVisualStyleBackColor = True
        '
        'chkSysDSN
        '
        Me.chkSysDSN.AutoSize = True
        Me.chkSysDSN.Checked = True
        Me.chkSysDSN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSysDSN.Location = New System.Drawing.Point(319, 269)
        Me.chkSysDSN.Name = "chkSysDSN"
        Me.chkSysDSN.Size = New System.Drawing.Size(150, 22)
        Me.chkSysDSN.TabIndex = 14
        Me.chkSysDSN.Text = "Setup for All Users"
        Me.chkSysDSN.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(179, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(190, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Database Connection"
        '
        'fraOdbcDriver
        '
        Me.fraOdbcDriver.Controls.Add(Me.chkOdbcDriveComplete)
        Me.fraOdbcDriver.Controls.Add(Me.Label11)
        Me.fraOdbcDriver.Controls.Add(Me.Label9)
        Me.fraOdbcDriver.Controls.Add(Me.cmdOdbcInstallerFind)
        Me.fraOdbcDriver.Controls.Add(Me.txtOdbcInstallable)
        Me.fraOdbcDriver.Controls.Add(Me.Label10)
        Me.fraOdbcDriver.Controls.Add(Me.cmdOdbcInstall)
        Me.fraOdbcDriver.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOdbcDriver.Location = New System.Drawing.Point(666, 207)
        Me.fraOdbcDriver.Name = "fraOdbcDriver"
        Me.fraOdbcDriver.Size = New System.Drawing.Size(484, 356)
        Me.fraOdbcDriver.TabIndex = 4
        Me.fraOdbcDriver.TabStop = False
        Me.fraOdbcDriver.Text = "ODBC Driver"
        '
        'chkOdbcDriveComplete
        '
        Me.chkOdbcDriveComplete.AutoSize = True
        Me.chkOdbcDriveComplete.Location = New System.Drawing.Point(38, 310)
        Me.chkOdbcDriveComplete.Name = "chkOdbcDriveComplete"
        Me.chkOdbcDriveComplete.Size = New System.Drawing.Size(269, 22)
        Me.chkOdbcDriveComplete.TabIndex = 14
        Me.chkOdbcDriveComplete.Text = "Already Completed, bypass this step."
        Me.chkOdbcDriveComplete.UseVisualStyleBackColor = True
        '
        'lblInstallMessage
        '
        Me.lblInstallMessage.AutoSize = True
        Me.lblInstallMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstallMessage.ForeColor = System.Drawing.Color.Red
        Me.lblInstallMessage.Location = New System.Drawing.Point(20, 435)
        Me.lblInstallMessage.Name = "lblInstallMessage"
        Me.lblInstallMessage.Size = New System.Drawing.Size(250, 40)
        Me.lblInstallMessage.TabIndex = 5
        Me.lblInstallMessage.Text = "Processing ..., it will few moments. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Do not terminate the setup."
        Me.lblInstallMessage.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(35, 100)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(413, 36)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "ODBC Driver is needed for connecting to the iRetail database " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that is inst" & _
            "alled in a computer in LAN (Local Area Network)."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(140, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(204, 24)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "ODBC Driver Instalation"
        '
        'cmdOdbcInstallerFind
        '
        Me.cmdOdbcInstallerFind.Location = New System.Drawing.Point(426, 198)
        Me.cmdOdbcInstallerFind.Name = "cmdOdbcInstallerFind"
        Me.cmdOdbcInstallerFind.Size = New System.Drawing.Size(36, 23)
        Me.cmdOdbcInstallerFind.TabIndex = 4
        Me.cmdOdbcInstallerFind.Text = "..."
        Me.cmdOdbcInstallerFind.UseVisualStyleBackColor = True
        '
        'txtOdbcInstallable
        '
        Me.txtOdbcInstallable.Location = New System.Drawing.Point(38, 199)
        Me.txtOdbcInstallable.Name = "txtOdbcInstallable"
        Me.txtOdbcInstallable.Size = New System.Drawing.Size(382, 24)
        Me.txtOdbcInstallable.TabIndex = 3
        Me.txtOdbcInstallable.Text = "C:\iRetail\psqlodbc.msi"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(35, 173)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(219, 18)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "ODBC Driver file (psqlodbc.msi)"
        '
        'cmdOdbcInstall
        '
        Me.cmdOdbcInstall.Location = New System.Drawing.Point(349, 299)
        Me.cmdOdbcInstall.Name = "cmdOdbcInstall"
        Me.cmdOdbcInstall.Size = New System.Drawing.Size(113, 33)
        Me.cmdOdbcInstall.TabIndex = 6
        Me.cmdOdbcInstall.Text = "&Next"
        Me.cmdOdbcInstall.UseVisualStyleBackColor = True
        '
        'fraCompleted
        '
        Me.fraCompleted.Controls.Add(Me.Label12)
        Me.fraCompleted.Controls.Add(Me.cmdCompleted)
        Me.fraCompleted.Controls.Add(Me.Label13)
        Me.fraCompleted.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCompleted.Location = New System.Drawing.Point(605, 72)
        Me.fraCompleted.Name = "fraCompleted"
        Me.fraCompleted.Size = New System.Drawing.Size(484, 356)
        Me.fraCompleted.TabIndex = 6
        Me.fraCompleted.TabStop = False
        Me.fraCompleted.Text = "Setup Completed"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(163, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(156, 24)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Setup Completed"
        '
        'cmdCompleted
        '
        Me.cmdCompleted.Location = New System.Drawing.Point(342, 294)
        Me.cmdCompleted.Name = "cmdCompleted"
        Me.cmdCompleted.Size = New System.Drawing.Size(113, 33)
        Me.cmdCompleted.TabIndex = 2
        Me.cmdCompleted.Text = "Close"
        Me.cmdCompleted.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(427, 54)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Congratulations!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "You have successfully installed and setup iR" & _
            "etail your computer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Start using iRetail now."
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(967, 864)
        Me.Controls.Add(Me.fraDbInstall)
        Me.Controls.Add(Me.lblInstallMessage)
        Me.Controls.Add(Me.fraCompleted)
        Me.Controls.Add(Me.fraOdbcDriver)
        Me.Controls.Add(Me.fraDbConnection)
        Me.Controls.Add(Me.fraDbSetup)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.fraInstallType)
        Me.Name = "frmSetup"
        Me.Text = "iRetail Setup"
        Me.fraInstallType.ResumeLayout(False)
        Me.fraInstallType.PerformLayout()
        Me.fraDbInstall.ResumeLayout(False)
        Me.fraDbInstall.PerformLayout()
        Me.fraDbSetup.ResumeLayout(False)
        Me.fraDbSetup.PerformLayout()
        Me.fraDbConnection.ResumeLayout(False)
        Me.fraDbConnection.PerformLayout()
        Me.fraOdbcDriver.ResumeLayout(False)
        Me.fraOdbcDriver.PerformLayout()
        Me.fraCompleted.ResumeLayout(False)
        Me.fraCompleted.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents rdoNewInstallation As System.Windows.Forms.RadioButton
    Friend WithEvents lblDbCheck As System.Windows.Forms.Label
    Friend WithEvents cmdDBCheckNext As System.Windows.Forms.Button
    Friend WithEvents rdoExistingInstallation As System.Windows.Forms.RadioButton
    Friend WithEvents lblDbInstallPath As System.Windows.Forms.Label
    Friend WithEvents cmdDbInstall As System.Windows.Forms.Button
    Friend WithEvents lblDbExeMessage As System.Windows.Forms.Label
    Friend WithEvents lblDbInstallLink As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdDbInstallLookup As System.Windows.Forms.Button
    Friend WithEvents txtDbInstallablePath As System.Windows.Forms.TextBox
    Friend WithEvents lblDbInstallablePath As System.Windows.Forms.Label
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblDbSetup As System.Windows.Forms.Label
    Friend WithEvents cmdBackuFileOpen As System.Windows.Forms.Button
    Friend WithEvents txtBackupFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDbRestore As System.Windows.Forms.Button
    Friend WithEvents txtDsn As System.Windows.Forms.TextBox
    Friend WithEvents lblDsn As System.Windows.Forms.Label
    Friend WithEvents txtDbPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDbUserId As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtServerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents lblDbServer As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblServerComment As System.Windows.Forms.Label
    Friend WithEvents cmdDsnSetup As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblSetupType As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdDbInstallPath As System.Windows.Forms.Button
    Friend WithEvents txtDbInstallPath As System.Windows.Forms.TextBox
    Friend WithEvents txtDbPort As System.Windows.Forms.TextBox
    Friend WithEvents lblDbPort As System.Windows.Forms.Label
    Friend WithEvents txtDbSuperPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDbSuperPassword As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents fraInstallType As System.Windows.Forms.GroupBox
    Friend WithEvents fraDbInstall As System.Windows.Forms.GroupBox
    Friend WithEvents fraDbSetup As System.Windows.Forms.GroupBox
    Friend WithEvents fraDbConnection As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents fraOdbcDriver As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOdbcInstall As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdOdbcInstallerFind As System.Windows.Forms.Button
    Friend WithEvents txtOdbcInstallable As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblInstallMessage As System.Windows.Forms.Label
    Friend WithEvents chkSysDSN As System.Windows.Forms.CheckBox
    Friend WithEvents fraCompleted As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdCompleted As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents fbdPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkDbInstallComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkDbRestoreComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdbcDriveComplete As System.Windows.Forms.CheckBox
    Friend WithEvents chkDsnSetupComplete As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
