' Start-up, login, licence, session and window jobs, through the classes the forms call.
' Own data: POS registers 71-73, account_tran_data rows 7000001 (rolled back).
<Collection("db")>
Public Class StartupTests

    ' A POS in store 1, as Register Master saves it (once per run).
    Private Shared Function NewPos(ByVal intId As Integer) As clsRegister
        If DbFixture.Scalar("select 1 from register where register_id = " & intId) Is Nothing Then
            Dim objReg As New clsRegister()
            objReg.RegisterId = intId
            objReg.Description = "POS " & intId
            objReg.Store = 1
            objReg.Save()
        End If
        Return New clsRegister(intId)
    End Function

    ' The licence status the splash (tick 9) and frmLicence.OK compute, with the first
    ' transaction v_intDaysAgo days back; the row is rolled back.
    Private Shared Function LicenceStatusFor(ByVal v_intDaysAgo As Integer, ByVal strKey As String) As clsUserLic.eLicenceStatus
        Dim intOld As clsUserLic.eLicenceStatus = rv_global.LicenceStatus
        rv_global.StartTransaction()
        Try
            execCmd("insert into account_tran_data (acct_tran_no, party_id, acct_code, tran_type, tran_date, tran_amount, pend_amount, wh)" & _
                    " values (7000001, -1, 1, 1, current_date - " & v_intDaysAgo & ", 0, 0, 1)")
            Return clsUserLic.isLicenceValid(strKey)
        Finally
            rv_global.RollbackTransaction()
            rv_global.LicenceStatus = intOld
        End Try
    End Function

    ' Tick 2 opens the saved connection (no dialog when it works); tick 9 lets a fresh
    ' database through to the login in its trial period.
    <Fact>
    Public Sub StartConnectsAndGoesOnToLogin()
        Dim strCon As String = Environment.GetEnvironmentVariable("WELNOLIN_TEST_CONNECTION")
        Dim objSet As Global.WELNOLIN.Settings = Global.WELNOLIN.Settings.Default
        Dim strOld() As String = {objSet.dbDSN, objSet.dbPassword}
        objSet.dbDSN = Text.RegularExpressions.Regex.Match(strCon, "Database=([^;]+)").Groups(1).Value & "_dsn"
        objSet.dbPassword = Text.RegularExpressions.Regex.Match(strCon, "Pwd=([^;]+)").Groups(1).Value
        Try
            ' Opened by hand first, so a failure fails here instead of opening the settings dialog.
            Dim objCon As New ADODB.Connection
            objCon.Open("dsn=" & objSet.dbDSN & ";uid=" & objSet.dbUserId & ";pwd=" & objSet.dbPassword)
            objCon.Close()
            objCon = New frmDbConnection().getDbConnection()
            Assert.NotNull(objCon)
            objCon.Close()
        Finally
            objSet.dbDSN = strOld(0) : objSet.dbPassword = strOld(1)
        End Try
        Dim intOld As clsUserLic.eLicenceStatus = rv_global.LicenceStatus
        Assert.NotEqual(clsUserLic.eLicenceStatus.Expired, clsUserLic.isLicenceValid(rvDbFunct.getLicenceKey(My.Computer.Name.ToLower)))
        rv_global.LicenceStatus = intOld
        ' The customer id row frmLicence reads and saves.
        Assert.NotNull(rv_global.getSysParam("custId"))
    End Sub

    ' The product key and the trial window from the first transaction: a wrong key is never Valid, so the
    ' licence screen says "Invalid Product key" and after 60 days the login is replaced.
    <Theory>
    <InlineData(10, clsUserLic.eLicenceStatus.Trial)>
    <InlineData(45, clsUserLic.eLicenceStatus.PartiallyExpired)>
    <InlineData(90, clsUserLic.eLicenceStatus.Expired)>
    Public Sub WrongKeyFallsToTrialWindow(ByVal intDays As Integer, ByVal intStatus As clsUserLic.eLicenceStatus)
        Dim strTyped As String = "XABCDEFGH".Trim.ToLower.Substring(1)
        Assert.Equal(intStatus, LicenceStatusFor(intDays, strTyped))
    End Sub

    ' frmLogin's checks, then the current user/POS recorded as OK_Click does.
    <Fact>
    Public Sub LoginSetsCurrentUserAndPos()
        Dim objUser As clsUser = Nothing, objPos As clsRegister = Nothing
        NewPos(71)
        Try
            Assert.Equal("", modValidation.fnValidateUser("iAdmin", objUser, False, False))
            Assert.False(objUser.isModelUser)
            Assert.True(objUser.isPasswordCorrect("iRetail"))
            Assert.Equal("", modValidation.fnValidatePos("POS71", objPos, False, False))
            Assert.Equal("", objPos.CurrentUser)
            rv_global.StartTransaction()
            rv_global.setCurUser(objUser)
            rv_global.setCurPOS(objPos)
            objPos.setCurrentUser(objUser)
            rv_global.CommitTransaction()
            clsAudit.Login()
            Assert.Equal(71, rv_global.CurPosId)
            Assert.Equal("iAdmin", DbFixture.Scalar("select cur_user from register where register_id = 71"))
            Assert.Equal(1, CInt(DbFixture.Scalar("select count(*) from audit_log where register_id = 71 and audit_type = 1")))
            ' The next login there is refused unless forced.
            modValidation.fnValidatePos("pos71", objPos, False, False)
            Assert.Equal("iAdmin", objPos.CurrentUser)
        Finally
            objPos.resetCurrentUser()
            DbFixture.Login("iAdmin", 101)
        End Try
    End Sub

    ' Login rules: a model user is refused, Force Login needs Edit on frmLogoutUser.
    <Fact>
    Public Sub ModelUserAndForceLoginRights()
        Dim objUser As clsUser = Nothing
        modValidation.fnValidateUser("Admin", objUser, False, False)
        Assert.True(objUser.isModelUser)
        Assert.True(New clsUser("iAdmin").getFormAccess(GetType(frmLogoutUser).Name).hasAccess(clsUserAccess.eAccessTypes.Edit))
        Assert.False(New clsUser("Clerk").getFormAccess(GetType(frmLogoutUser).Name).hasAccess(clsUserAccess.eAccessTypes.Edit))
    End Sub

    ' Login rule: the POS id is the prefix (any case) and a number of a POS register.
    <Fact>
    Public Sub PosIdParsing()
        Dim objPos As clsRegister = Nothing
        Assert.Equal("POS ID must start with POS", modValidation.fnValidatePos("101", objPos, False, False))
        Assert.Equal("POS ID doesnt exist", modValidation.fnValidatePos("POS999", objPos, False, False))
        Assert.Equal("POS ID doesnt exist", modValidation.fnValidatePos("POS5", objPos, False, False))
        Assert.Null(objPos)
        Assert.Equal("", modValidation.fnValidatePos("pos101", objPos, False, False))
        Assert.Equal(101, objPos.RegisterId)
    End Sub

    ' frmChangePassword checks the old password, then setPassword/Save (rolled back).
    <Fact>
    Public Sub ChangePassword()
        Dim objUser As New clsUser("iAdmin")
        Assert.False(objUser.isPasswordCorrect("wrong"))
        rv_global.StartTransaction()
        Try
            objUser.setPassword("Secret70")
            objUser.Save()
            Assert.True(clsUser.isPasswordCorrect("iAdmin", "Secret70"))
            Assert.False(clsUser.isPasswordCorrect("iAdmin", "iRetail"))
        Finally
            rv_global.RollbackTransaction()
        End Try
        Assert.True(clsUser.isPasswordCorrect("iAdmin", "iRetail"))
    End Sub

    ' frmLogoutUser lists the logged-in POS and frees the ticked one.
    <Fact>
    Public Sub LogoutOtherUser()
        NewPos(72).setCurrentUser(New clsUser("iAdmin"))
        Dim lst As New List(Of Integer)
        For Each objReg As clsRegister In rvDbFunct.getLoggedInRegisters()
            lst.Add(objReg.RegisterId)
        Next
        Assert.Contains(72, lst)
        Dim objReg72 As New clsRegister(72)
        objReg72.resetCurrentUser()
        Assert.Equal("", DbFixture.Scalar("select cur_user from register where register_id = 72"))
        Assert.True(IsDBNull(DbFixture.Scalar("select login_time from register where register_id = 72")))
    End Sub

    ' Closing the main window audits the logout and frees the POS (mdiMain_FormClosed).
    <Fact>
    Public Sub CloseFreesTheRegister()
        Dim objPos As clsRegister = NewPos(73)
        Try
            rv_global.setCurPOS(objPos)
            objPos.setCurrentUser(rv_global.getCurUser)
            clsAudit.Logout()
            rv_global.LogoutUser()
            Assert.Equal("", DbFixture.Scalar("select cur_user from register where register_id = 73"))
            Assert.Equal(1, CInt(DbFixture.Scalar("select count(*) from audit_log where register_id = 73 and audit_type = 2")))
        Finally
            DbFixture.Login("iAdmin", 101)
        End Try
    End Sub

    ' A main window of the test's own, so other tests' windows are not touched. Dispose does not
    ' run mdiMain_FormClosed (no logout).
    Private Shared Function NewMain() As mdiMain
        Dim objMain As New mdiMain
        objMain.showForm()
        Return objMain
    End Function

    ' The menu opens the form with the saved settings; Cancel closes it unsaved.
    <Fact>
    Public Sub DatabaseConnectionShowsSettings()
        Dim objMain As mdiMain = NewMain()
        Try
            objMain.DatabaseConnectionToolStripMenuItem.PerformClick()
            Dim frm As frmDbConnection = Global.WELNOLIN.My.MyProject.Forms.frmDbConnection
            Assert.Same(objMain, frm.MdiParent)
            Assert.Equal(Global.WELNOLIN.Settings.Default.dbDSN, frm.txtDsn.Text)
            Assert.Equal(Global.WELNOLIN.Settings.Default.dbUserId, frm.txtUserId.Text)
            frm.cmdCancel.PerformClick()
            Assert.True(frm.IsDisposed)
        Finally
            objMain.Dispose()
        End Try
    End Sub

    ' About shows the splash without its timer, so no start-up step runs again.
    <Fact>
    Public Sub AboutShowsSplashWithoutStartup()
        Dim objMain As mdiMain = NewMain()
        Try
            objMain.AboutToolStripMenuItem.PerformClick()
            Dim frm As frmSplash = Global.WELNOLIN.My.MyProject.Forms.frmSplash
            Assert.True(frm.Visible)
            Assert.False(frm.tmrInitialize.Enabled)
            frm.Close()
        Finally
            objMain.Dispose()
        End Try
    End Sub

    ' The Windows menu and Help (the build puts the help file that Load names next to the program).
    <Fact>
    Public Sub WindowsAndHelp()
        Dim objMain As mdiMain = NewMain()
        Try
            Dim strHelp As String = IO.Path.GetFileName(objMain.hpMain.HelpNamespace.Replace("\", "/"))
            Assert.True(IO.File.Exists(IO.Path.Combine(IO.Path.GetDirectoryName(New Uri(GetType(mdiMain).Assembly.CodeBase).LocalPath), strHelp)))
            Dim frmA As New frmChangePassword, frmB As New frmChangePassword
            frmA.MdiParent = objMain : frmA.Show()
            frmB.MdiParent = objMain : frmB.Show()
            ' The Windows menu lists both; choosing the unchecked one brings it to the front.
            Dim lstWin = objMain.WindowsMenu.DropDownItems.OfType(Of ToolStripMenuItem).Where(Function(i) i.Text.EndsWith(frmA.Text)).ToList
            Assert.Equal(2, lstWin.Count)
            lstWin.First(Function(i) Not i.Checked).PerformClick()
            Assert.Same(frmA, objMain.ActiveMdiChild)
            objMain.TileVerticalToolStripMenuItem.PerformClick()
            Assert.Equal(frmA.Top, frmB.Top)
            Assert.NotEqual(frmA.Left, frmB.Left)
            objMain.CloseAllToolStripMenuItem.PerformClick()
            Assert.Empty(objMain.MdiChildren)
        Finally
            objMain.Dispose()
        End Try
    End Sub
End Class
