''' <summary>
''' Drives a step-by-step setup wizard on one form, built from group-box frames stacked at one spot
''' and shown one at a time by subShowFrame. Choosing a new installation leads through database
''' install, restore from a backup, ODBC driver install, DSN creation and a completed frame;
''' otherwise the wizard starts at the ODBC driver frame. Each step's button validates its fields,
''' copies them onto the clsSetup object from getObject and calls that object's action, moving on
''' only when it returns True; a ticked "complete" box skips the action and clears the matching
''' flag. Port and password stored during install are read back to prefill the connection frame, and
''' the flags decide whether closing asks for confirmation.
''' </summary>
Public Class frmSetup

#Region "Database Installation"
    ''' <summary>
    ''' If the step is not marked done, a failed or aborted install leaves the user on this frame;
    ''' otherwise the flag records whether this run installed the database, which
    ''' subInitializeDbConnection later uses to lock the connection fields.
    ''' </summary>
    Private Sub cmdDbInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbInstall.Click
        Dim objSetup As clsSetup = clsSetup.getObject()
        If chkDbInstallComplete.Checked = False Then
            If Not fnDbInstall() Then Exit Sub
            objSetup.isDatabaseInstalled = True
        Else
            'Because user haven't installed himself the database coz it was already insallled
            'He is just reinstalling his IRetail application
            objSetup.isDatabaseInstalled = False
        End If
        ' The restore frame follows in both branches, with its backup path reset to the default by
        ' subInitializeDbSetup.
        subShowFrame(fraDbSetup)
        subInitializeDbSetup()
    End Sub
    'Credentials and Data for DBInstall
    'DatabaseInstallablePath
    'DatabaseInstallPath
    'DatabasePassword
    'DatabasePort
    'Return value
    'True - Install complete
    'False - Install abort since user can do further action
    'No support for back off
    Private Function fnDbInstall() As Boolean
        Dim objSetup As clsSetup = clsSetup.getObject

        ' Every Exit Function here leaves the return value at its default False, so the caller
        ' stays on the install frame.
        If Not objSetup.isAdmin Then
            MsgBox("Please run this setup with Administrator account (or Right Click -> Run As)." & _
                vbCrLf & "In Vista, you need to right click the executable and select ""Run As Administrator"" option.", MsgBoxStyle.Exclamation, "Insufficient permissions")
            ' isForceClosing must be set before Application.Exit, which raises FormClosing;
            ' frmSetup_FormClosing then skips its exit confirmation.
            objSetup.isForceClosing = True
            subOpenBaseFolder()
            Application.Exit()
            Exit Function
        End If

        If Not fnValidateDbInstall() Then Exit Function

        ' Fields are copied only after validation, so the CInt below cannot overflow: the port has
        ' already been checked as numeric and between 1024 and Integer.MaxValue.
        objSetup.DatabaseInstallablePath = txtDbInstallablePath.Text
        objSetup.DatabaseInstallPath = txtDbInstallPath.Text
        objSetup.DatabasePassword = txtDbSuperPassword.Text
        objSetup.DatabasePort = CInt(txtDbPort.Text)

        ' The busy label stays up while DBInstall runs and is hidden again on both outcomes.
        lblInstallMessage.Visible = True
        If Not objSetup.DBInstall Then
            MsgBox("Database Installation failed, unable to proceed with installation.", MsgBoxStyle.Critical, "Setup abort")
            fnDbInstall = False
            lblInstallMessage.Visible = False
        Else
            lblInstallMessage.Visible = False
            fnDbInstall = True
        End If

    End Function

    ''' <summary>
    ''' Collects every problem into one message instead of stopping at the first; focus lands on the
    ''' first failing field because later checks only take focus while sMessage is still empty.
    ''' Returns True only when no message was built.
    ''' </summary>
    Private Function fnValidateDbInstall() As Boolean
        Dim sMessage As String = ""

        If Not My.Computer.FileSystem.FileExists(txtDbInstallablePath.Text) Then
            sMessage = "The installable does not exist in the path. Please point to the correct installable or download the executable."
            txtDbInstallablePath.Focus()
        End If
        If txtDbSuperPassword.Text.Trim.Length < 8 Then
            If sMessage = "" Then txtDbSuperPassword.Focus()
            ' Messages after the first are prefixed with a line break, so a message whose first
            ' problem is here starts with a blank line. Trim makes a password of spaces count as
            ' empty.
            sMessage &= vbCrLf & "Password must be atleast 8 character long."
        End If
        If Not IsNumeric(txtDbPort.Text) Then
            If sMessage = "" Then txtDbPort.Focus()
            sMessage &= vbCrLf & "The database port must be numeric (suggested value: 5432)."
        ElseIf CDbl(txtDbPort.Text) < 1024 Then
            If sMessage = "" Then txtDbPort.Focus()
            sMessage &= vbCrLf & "The database port must be higher to 1024 (suggested value: 5432)."
        ElseIf CDbl(txtDbPort.Text) > Integer.MaxValue Then
            If sMessage = "" Then txtDbPort.Focus()
            sMessage &= vbCrLf & "The database port is too large (suggested value: 5432)."
        End If

        If sMessage <> "" Then
            fnValidateDbInstall = False
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Invalid Data")
        Else
            fnValidateDbInstall = True
        End If
    End Function
#End Region

#Region "Database Setup"
    ''' <summary>
    ''' Same pattern as the install step: restore from the chosen backup unless ticked as done, stay
    ''' on this frame on failure, then move to the ODBC driver frame.
    ''' </summary>
    Private Sub cmdDbRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbRestore.Click
        Dim objSetup As clsSetup = clsSetup.getObject
        If chkDbRestoreComplete.Checked = False Then
            If Not fnValidateRestore() Then Exit Sub
            objSetup.BackupFilePath = txtBackupFilePath.Text
            lblInstallMessage.Visible = True
            If Not objSetup.DbRestore() Then
                MsgBox("Database Setup failed, unable to proceed with installation.", MsgBoxStyle.Critical, "Setup abort")
                lblInstallMessage.Visible = False
                Exit Sub
            Else
                lblInstallMessage.Visible = False
                objSetup.isDatabaseRestored = True
            End If
        Else
            objSetup.isDatabaseRestored = False
        End If
        subShowFrame(fraOdbcDriver)
        subInitializeOdbcInstall()
    End Sub

    ''' <summary>
    ''' Only the file's existence is checked; its content is left to DbRestore.
    ''' </summary>
    Private Function fnValidateRestore() As Boolean
        Dim sMessage As String = ""

        If Not My.Computer.FileSystem.FileExists(txtBackupFilePath.Text) Then
            sMessage = "The backup file does not exist in the path. Please point to the correct backup file."
            txtBackupFilePath.Focus()
        End If

        If sMessage <> "" Then
            fnValidateRestore = False
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Invalid Data")
        Else
            fnValidateRestore = True
        End If
    End Function
#End Region

#Region "DSN Setup"
    Private Sub cmdDsnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDsnSetup.Click
        Dim objSetup As clsSetup = clsSetup.getObject
        ' Setting isDsnSetup makes FormClosing create the base directory and close without asking.
        If Not fnDsnSetup() Then Exit Sub
        objSetup.isDsnSetup = True
        subShowFrame(fraCompleted)
    End Sub

    ''' <summary>
    ''' Returns True only when validation passes, the DSN is created or marked as already present,
    ''' and the connection test succeeds; any earlier exit leaves the default False.
    ''' </summary>
    Private Function fnDsnSetup() As Boolean
        If Not fnValidateDSNSetup() Then Exit Function

        Dim objSetup As clsSetup = clsSetup.getObject
        ' All values go onto the setup object before CreateDsn; DatabasePassword and DatabasePort
        ' replace whatever the install step stored there.
        objSetup.DsnName = txtDsn.Text
        objSetup.isSysDSN = chkSysDSN.Checked
        objSetup.DatabaseName = txtDatabase.Text
        objSetup.DatabaseServer = txtServer.Text
        objSetup.DatabaseUserId = txtDbUserId.Text
        objSetup.DatabasePassword = txtDbPassword.Text
        objSetup.DatabasePort = CInt(txtServerPort.Text)

        ' A ticked complete box skips creation, but the connection is still tested with the
        ' entered values.
        If chkDsnSetupComplete.Checked = False Then
            If Not objSetup.CreateDsn Then
                MsgBox("DSN create failed, unable to proceed with installation.", MsgBoxStyle.Critical, "Setup abort")
                Exit Function
            End If
        End If

        If objSetup.CheckConnection = False Then
            MsgBox("DSN created succesfully. Test connection failed.", MsgBoxStyle.Critical, "Setup abort")
        Else
            ' Connection details are written to My.Settings only after a successful test, so a
            ' failed test leaves the saved settings unchanged.
            My.Settings.dbDSN = objSetup.DsnName
            My.Settings.dbUserId = objSetup.DatabaseUserId
            My.Settings.dbPassword = objSetup.DatabasePassword
            fnDsnSetup = True
        End If

    End Function

    Private Function fnValidateDSNSetup() As Boolean
        Dim sMessage As String = ""

        If txtDsn.Text.Trim = "" Then
            sMessage = "Incorrect Data Source Name (DSN)."
            txtDsn.Focus()
        End If
        ' Unlike the DSN name, these are not trimmed, so a value of only spaces passes.
        If txtDatabase.Text = "" Then
            If sMessage = "" Then txtDatabase.Focus()
            sMessage &= vbCrLf & "Database cannot be blank, please provide a valid database name"
        End If
        If txtServer.Text = "" Then
            If sMessage = "" Then txtServer.Focus()
            sMessage &= vbCrLf & "Server name or IP must be provided."
        End If
        If Not IsNumeric(txtServerPort.Text) Then
            If sMessage = "" Then txtServerPort.Focus()
            sMessage &= vbCrLf & "Server port must be provided."
        ElseIf Math.Abs(CDbl(txtServerPort.Text)) > Integer.MaxValue Then
            If sMessage = "" Then txtServerPort.Focus()
            sMessage &= vbCrLf & "Server port is too large (suggested value: 5432)."
        End If

        If sMessage <> "" Then
            fnValidateDSNSetup = False
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Invalid Data")
        Else
            fnValidateDSNSetup = True
        End If
    End Function

#End Region

#Region "ODCB"
    ''' <summary>
    ''' Installs the driver unless marked done, then moves to the connection frame, which
    ''' subInitializeDbConnection prefills from the database install step.
    ''' </summary>
    Private Sub cmdOdbcInstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdbcInstall.Click
        Dim objSetup As clsSetup = clsSetup.getObject

        If chkOdbcDriveComplete.Checked = False Then
            If Not fnOdbcInstall() Then Exit Sub
            objSetup.isOdbcDriverInstalled = True
        Else
            'Because user haven't installed himself the odbc was already insallled
            'He is just reinstalling his IRetail application
            objSetup.isOdbcDriverInstalled = False
        End If

        subShowFrame(fraDbConnection)
        subInitializeDbConnection()
    End Sub

    Private Function fnOdbcInstall() As Boolean
        'Validate for Odbc Install
        If Not fnValidateOdbcInstall() Then Exit Function

        Dim objSetup As clsSetup = clsSetup.getObject

        objSetup.OdbcDriverPath = txtOdbcInstallable.Text

        lblInstallMessage.Visible = True
        ' The busy label is hidden on both outcomes; on failure the user stays on the driver
        ' frame.
        If Not objSetup.OdbcDriverInstall Then
            MsgBox("ODBC Driver installation failed, unable to proceed with installation.", MsgBoxStyle.Critical, "Setup abort")
            lblInstallMessage.Visible = False
            Return False
        Else
            lblInstallMessage.Visible = False
            Return True
        End If

    End Function

    Private Function fnValidateOdbcInstall() As Boolean
        Dim sMessage As String = ""

        'Validating the ODBC Installable Path
        If Not My.Computer.FileSystem.FileExists(txtOdbcInstallable.Text) Then
            sMessage = "The Odbc installer file does not exist in the path. Please point to the correct installer."
            txtOdbcInstallable.Focus()
        End If


        'Return values
        If sMessage <> "" Then
            fnValidateOdbcInstall = False
            MsgBox(sMessage, MsgBoxStyle.Exclamation, "Invalid Data")
        Else
            'Passed all the tests, so everything is OK
            fnValidateOdbcInstall = True
        End If

    End Function

#End Region

    Private Sub frmSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are ignored so that a failure creating the directory never blocks closing.
        On Error Resume Next
        Dim objSetup As clsSetup = clsSetup.getObject
        ' A finished wizard creates a fixed directory on drive C before the form closes.
        If objSetup.isDsnSetup Then
            My.Computer.FileSystem.CreateDirectory("C:\iRetail")
        End If
        ' No prompt once the DSN step is done or when the admin check forced the exit; otherwise
        ' answering No cancels the close.
        If objSetup.isDsnSetup Or objSetup.isForceClosing Then Exit Sub
        If MsgBox("Do you wish to exit the setup?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Exit?") = vbNo Then e.Cancel = True
    End Sub

    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every step frame is moved onto the install type frame's position and hidden, so only
        ' that frame shows at start and each later frame appears in the same place.
        fraDbSetup.Location = fraInstallType.Location
        fraDbInstall.Location = fraInstallType.Location
        fraOdbcDriver.Location = fraInstallType.Location
        fraDbConnection.Location = fraInstallType.Location
        fraCompleted.Location = fraInstallType.Location

        fraDbSetup.Visible = False
        fraDbInstall.Visible = False
        fraOdbcDriver.Visible = False
        fraDbConnection.Visible = False
        fraCompleted.Visible = False

        Me.Size = New Point(622, 551)
    End Sub

#Region "Setup Type"
    Private Sub cmdDBCheckNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDBCheckNext.Click
        Dim objSetup As clsSetup = clsSetup.getObject

        ' Stored before the admin check, so it is recorded even when setup exits.
        objSetup.isNewInstallation = rdoNewInstallation.Checked

        If Not objSetup.isAdmin Then
            MsgBox("Please run this setup with Administrator account (or Right Click -> Run As)." & _
                vbCrLf & "In Vista, you need to right click the executable and select ""Run As Administrator"" option.", MsgBoxStyle.Exclamation, "Insufficient permissions")
            objSetup.isForceClosing = True
            subOpenBaseFolder()
            Application.Exit()
            Exit Sub
        ElseIf rdoNewInstallation.Checked Then
            subShowFrame(fraDbInstall)
            subInitializeDbInstall()
        Else
            subShowFrame(fraOdbcDriver)
            subInitializeOdbcInstall()
        End If

    End Sub

    ''' <summary>
    ''' fraInstallType is never hidden here; since every frame shares its position, BringToFront is
    ''' what draws the chosen frame over it.
    ''' </summary>
    Private Sub subShowFrame(ByVal objFrame As GroupBox)
        fraDbSetup.Visible = False
        fraDbInstall.Visible = False
        fraOdbcDriver.Visible = False
        fraDbConnection.Visible = False
        fraCompleted.Visible = False

        objFrame.Visible = True
        objFrame.BringToFront()

    End Sub
#End Region

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDbInstallPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbInstallPath.Click
        ' While the path is still the default, browsing starts at the Program Files root;
        ' otherwise the dialog opens with the current path selected.
        If txtDbInstallPath.Text = clsSetup.DEFAULT_DATABASE_PATH Then
            fbdPath.RootFolder = Environment.SpecialFolder.ProgramFiles
        Else
            fbdPath.SelectedPath = txtDbInstallPath.Text
        End If
        ' The empty branch ignores a cancelled dialog, an empty choice or the unchanged path. Any
        ' other folder except the default gets a fixed subfolder name appended, e.g. choosing
        ' D:\Apps yields D:\Apps\ followed by that name.
        If fbdPath.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse fbdPath.SelectedPath = "" OrElse fbdPath.SelectedPath = txtDbInstallPath.Text Then
        ElseIf fbdPath.SelectedPath <> clsSetup.DEFAULT_DATABASE_PATH Then
            txtDbInstallPath.Text = fbdPath.SelectedPath & "\Postgres"
        End If
    End Sub

    Private Sub lblDbInstallLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDbInstallLink.LinkClicked
        Dim IE As Object
        ' Opens the download page in a browser started through COM late binding.
        IE = CreateObject("InternetExplorer.Application")
        IE.Visible = True
        IE.Navigate("http://www.enterprisedb.com/products/pgdownload.do#windows")
    End Sub

    Private Sub cmdDbInstallLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbInstallLookup.Click
        ' The dialog accepts only existing files and suggests the expected installer name in the
        ' base directory; the empty Then branch ignores a cancelled dialog.
        ofdOpen.CheckFileExists = True
        ofdOpen.FileName = "postgresql-8.3.5-2-windows.exe"
        ofdOpen.Multiselect = False
        ofdOpen.InitialDirectory = clsSetup.IRETAIL_BASE_DIRECTORY
        If ofdOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse ofdOpen.FileName = "" Then
        Else
            txtDbInstallablePath.Text = ofdOpen.FileName
        End If
    End Sub

    ''' <summary>
    ''' Resets both paths to defaults each time the frame is entered, discarding earlier edits.
    ''' </summary>
    Private Sub subInitializeDbInstall()
        txtDbInstallPath.Text = clsSetup.DEFAULT_DATABASE_PATH
        txtDbInstallablePath.Text = clsSetup.IRETAIL_BASE_DIRECTORY & "\postgresql-8.3.5-2-windows.exe"
    End Sub

    Private Sub subInitializeOdbcInstall()
        txtOdbcInstallable.Text = clsSetup.IRETAIL_BASE_DIRECTORY & "\psqlodbc.msi"
    End Sub

    Private Sub subInitializeDbSetup()
        txtBackupFilePath.Text = clsSetup.IRETAIL_BASE_DIRECTORY & "\iRetail.backup"
    End Sub

    ''' <summary>
    ''' After an install done in this run, the port and password entered at install time are copied
    ''' in and the connection fields locked, so the DSN points at that install; otherwise nothing
    ''' here changes the fields.
    ''' </summary>
    Private Sub subInitializeDbConnection()
        Dim objSetup As clsSetup = clsSetup.getObject
        If objSetup.isDatabaseInstalled Then
            txtDatabase.ReadOnly = True
            txtServer.ReadOnly = True
            txtServerPort.Text = CStr(objSetup.DatabasePort)
            txtServerPort.ReadOnly = True
            txtServer.ReadOnly = True
            txtDbUserId.ReadOnly = True
            txtDbPassword.ReadOnly = True
            txtDbPassword.Text = objSetup.DatabasePassword
        End If
    End Sub

    ''' <summary>
    ''' Same dialog pattern as the installer lookup, for the backup file.
    ''' </summary>
    Private Sub cmdBackuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackuFileOpen.Click
        ofdOpen.CheckFileExists = True
        ofdOpen.FileName = "iRetail.backup"
        ofdOpen.Multiselect = False
        ofdOpen.InitialDirectory = clsSetup.IRETAIL_BASE_DIRECTORY
        If ofdOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse ofdOpen.FileName = "" Then
        Else
            txtBackupFilePath.Text = ofdOpen.FileName
        End If
    End Sub

    ''' <summary>
    ''' Same dialog pattern, for the ODBC driver installer.
    ''' </summary>
    Private Sub cmdOdbcInstallerFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdbcInstallerFind.Click
        ofdOpen.CheckFileExists = True
        ofdOpen.FileName = "psqlodbc.msi"
        ofdOpen.Multiselect = False
        ofdOpen.InitialDirectory = clsSetup.IRETAIL_BASE_DIRECTORY
        If ofdOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK OrElse ofdOpen.FileName = "" Then
        Else
            txtOdbcInstallable.Text = ofdOpen.FileName
        End If
    End Sub

    Private Sub cmdCompleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompleted.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the base directory in a browser window after the admin-rights message; On Error Resume
    ''' Next lets the exit continue if the browser cannot be started.
    ''' </summary>
    Private Sub subOpenBaseFolder()
        On Error Resume Next

        Dim IE As Object
        IE = CreateObject("Internetexplorer.application")
        IE.visible = True
        IE.navigate(clsSetup.IRETAIL_BASE_DIRECTORY)

    End Sub

End Class
