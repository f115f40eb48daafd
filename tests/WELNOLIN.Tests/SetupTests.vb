' The first-run set-up wizard (frmSetup) through clsSetup as its Next buttons call it, with the Windows
' programs it runs standing in from stubs/setup (on PATH, as scripts/start.sh puts them). Own data:
' the user DSN <test database>_setup in ~/.odbc.ini and a scratch APPDATA / install folder.
<Collection("db")>
Public Class SetupTests
    Private Shared ReadOnly STUBS As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/setup"))
    Private Shared ReadOnly CON As New Data.Odbc.OdbcConnectionStringBuilder(Environment.GetEnvironmentVariable("WELNOLIN_TEST_CONNECTION"))

    Public Sub New()
        Dim strPath As String = Environment.GetEnvironmentVariable("PATH")
        If Not strPath.StartsWith(STUBS) Then Environment.SetEnvironmentVariable("PATH", STUBS & ":" & strPath)
    End Sub

    ' Existing installation: ODBC driver, DSN (one user), then the test the splash makes with the
    ' settings the DSN step keeps.
    <Fact>
    Public Sub ExistingInstallationEndsWithAWorkingDsn()
        Dim objSetup As clsSetup = clsSetup.getObject()
        objSetup.OdbcDriverPath = STUBS & "\psqlodbc.msi"
        Assert.True(objSetup.OdbcDriverInstall())
        objSetup.DsnName = CON("Database") & "_setup" : objSetup.isSysDSN = False
        objSetup.DatabaseName = CON("Database") : objSetup.DatabaseServer = "localhost"
        objSetup.DatabasePort = CInt(CON("Port")) : objSetup.DatabaseUserId = "postgres"
        objSetup.DatabasePassword = CStr(CON("Pwd"))
        Assert.True(objSetup.CreateDsn())
        Dim objSet As Global.WELNOLIN.Settings = Global.WELNOLIN.Settings.Default
        Dim strOld() As String = {objSet.dbDSN, objSet.dbUserId, objSet.dbPassword}
        objSet.dbDSN = objSetup.DsnName : objSet.dbUserId = objSetup.DatabaseUserId : objSet.dbPassword = objSetup.DatabasePassword
        Try
            Assert.True(clsSetup.isSetupComplete())
        Finally
            objSet.dbDSN = strOld(0) : objSet.dbUserId = strOld(1) : objSet.dbPassword = strOld(2)
        End Try
    End Sub

    ' New installation, server step: the installer runs against the local server's port (its
    ' password stays the one it has), pgpass.conf is written and pg_restore.exe is where the restore
    ' step looks for it, also for a path without a drive letter.
    <Fact>
    Public Sub NewInstallationInstallsServerForTheRestore()
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "welnolin_setup_" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(strDir & "/appdata/postgresql")
        Environment.SetEnvironmentVariable("APPDATA", strDir & "/appdata")
        Dim objSetup As clsSetup = clsSetup.getObject()
        objSetup.DatabaseInstallablePath = STUBS & "\" & clsSetup.DEFAULT_DBINSTALLER_NAME
        objSetup.DatabaseInstallPath = strDir.Replace("/", "\") & "\Postgres"
        objSetup.DatabasePassword = CStr(CON("Pwd")) : objSetup.DatabasePort = CInt(CON("Port"))
        Try
            Assert.True(objSetup.DBInstall())
            Assert.Equal("localhost:" & CON("Port") & ":*:postgres:" & CStr(CON("Pwd")), IO.File.ReadAllText(strDir & "/appdata/postgresql/pgpass.conf").Trim())
            Assert.True(IO.File.Exists(objSetup.DatabaseRestoreExecutable))
        Finally
            IO.Directory.Delete(strDir, True)
        End Try
    End Sub

    ' The server step's rules at their bounds: 8 characters (after trimming) and port 1024 pass.
    <Fact>
    Public Sub PasswordOfEightAndPort1024AreAccepted()
        Using frm As New frmSetup()
            frm.txtDbInstallablePath.Text = STUBS & "\" & clsSetup.DEFAULT_DBINSTALLER_NAME
            frm.txtDbSuperPassword.Text = " abcd1234 "
            frm.txtDbPort.Text = "1024"
            Assert.True(CBool(GetType(frmSetup).GetMethod("fnValidateDbInstall", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)))
        End Using
    End Sub
End Class
