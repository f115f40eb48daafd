' Holds the settings and steps for setting up the database. The steps install a PostgreSQL server,
' restore a backup into it, install the ODBC driver, create a DSN and test the connection. One
' shared instance from getObject carries the chosen paths, port, password and DSN options between
' steps. Each step method reads those public fields, starts an external program, waits for it to
' finish and returns True only on exit code 0. The shared isSetupComplete checks whether the saved
' application settings already open a connection.
Imports System.Security.Principal
Public Class clsSetup
    Public Const DEFAULT_DBINSTALLER_URL As String = "http://www.enterprisedb.com/products/pgdownload.do#windows"
    Public Const DEFAULT_DBINSTALLER_NAME As String = "postgresql-8.3.5-2-windows.exe"
    Public Const BACKUP_FILENAME As String = "iRetail.backup"
    Public Const DEFAULT_ODBC_INSTALLER As String = "psqlodbc.msi"

    Public isNewInstallation As Boolean = True
    Public DatabaseInstallPath As String = ""
    ''' <summary>
    ''' DBInstall passes this password and the port below to the installer. It also writes them to
    ''' pgpass.conf, which DbRestore depends on.
    ''' </summary>
    Public DatabasePassword As String = "postgres"
    Public DatabasePort As Int32 = 5432
    Public DatabaseInstallablePath As String = ""
    Public isDatabaseInstalled As Boolean = False
    Public BackupFilePath As String = ""
    Public isDatabaseRestored As Boolean = False
    Public DsnName As String = "iRetail"
    Public isSysDSN As Boolean = False
    Public DatabaseName As String = "postgres"
    Public DatabaseServer As String = "localhost"
    Public DatabaseUserId As String = "postgres"
    Public isDsnSetup As Boolean = False
    Public isForceClosing As Boolean = False

    Public OdbcDriverPath As String = ""
    Public isOdbcDriverInstalled As Boolean = False


    ''' <summary>
    ''' Private, so getObject is the only way to obtain an instance.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function getObject() As clsSetup
        ' The Static local keeps the single instance across calls, so every caller sees the same
        ' field values.
        Static objSetup As clsSetup = Nothing
        If objSetup Is Nothing Then
            objSetup = New clsSetup
        End If
        Return objSetup
    End Function


    Public Shared Function IRETAIL_BASE_DIRECTORY() As String
        Return Application.StartupPath
    End Function


    Public Shared Function DEFAULT_DATABASE_PATH() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Postgres"
    End Function


    Public Shared Function isSetupComplete() As Boolean

        Dim objConnection As ADODB.Connection = New ADODB.Connection
        Dim strUserName As String = ""
        Dim strPassword As String = ""
        Dim strDsn As String = ""

        ' Any error while reading settings or opening the connection jumps to notDone and returns
        ' False.
        On Error GoTo notDone

        strDsn = My.Settings.dbDSN
        strUserName = My.Settings.dbUserId
        strPassword = My.Settings.dbPassword
        ' The password is masked in the debug line but is sent unmasked in the connection string.
        modCommon.rvDebug("dsn=" & _
                            strDsn & ";uid=" & _
                            strUserName & ";pwd=" & _
                            "*****", eDebugLevel.Exhaustive)
        objConnection.Open("dsn=" & _
                  strDsn & ";uid=" & _
                  strUserName & ";pwd=" & _
                  strPassword)

        objConnection.Close()
        Return True

notDone:
        Return False


    End Function

    ''' <summary>
    ''' Falls back to the default location when no path is set. TrimEnd removes trailing backslashes
    ''' before \bin is appended.
    ''' </summary>
    Public ReadOnly Property DatabaseRestoreExecutable() As String
        Get
            If DatabaseInstallPath <> "" Then
                Return DatabaseInstallPath.TrimEnd("\") & "\bin\pg_restore.exe"
            Else
                Return "C:\Program Files\Postgres\bin\pg_restore.exe"
            End If
        End Get
    End Property

    Public ReadOnly Property OdbcConfExecutable() As String
        Get
            Return "odbcconf"
        End Get
    End Property

    Function DBInstall() As Boolean

        'This class attempts to create local DB cluster
        'and then return focus to installer for restore of db.

        Dim strArgs As String
        Dim prcDBInstall As Process
        Dim objPortal As IO.StreamWriter

        On Error GoTo catchErr

        ' Example: with path C:\PG and port 5432 the arguments read --mode unattended --prefix
        ' "C:\PG" --superpassword "…" --serverport 5432.
        strArgs = "--mode unattended --prefix """ & _
                        DatabaseInstallPath & """"

        strArgs = strArgs & " --superpassword """ & _
                            DatabasePassword & """"
        strArgs = strArgs & " --serverport " & DatabasePort

        prcDBInstall = Process.Start(DatabaseInstallablePath, strArgs)

        ' Blocks until the installer finishes. A nonzero exit code returns False before the
        ' password file is written.
        prcDBInstall.WaitForExit()
        If prcDBInstall.ExitCode <> 0 Then
            Return False
        End If

        ' Overwrites pgpass.conf under APPDATA with one entry for localhost on the chosen port,
        ' matching any database and user postgres. DbRestore relies on this entry because it
        ' passes no password to pg_restore.
        objPortal = My.Computer.FileSystem.OpenTextFileWriter(My.Application.GetEnvironmentVariable("APPDATA") & "\postgresql\pgpass.conf", False, System.Text.Encoding.ASCII)

        objPortal.WriteLine("localhost:" & Me.DatabasePort & ":*:postgres:" & Me.DatabasePassword)
        objPortal.Close()


        Return True

catchErr:
        ' Any runtime error in the steps above, including a failed Process.Start or file write,
        ' ends here with a message box and False.
        MsgBox("Error occured during database setup." & vbCrLf & _
                Err.Description, MsgBoxStyle.Exclamation, _
                "Setup Error")
        Return False
        
    End Function

    Function isAdmin() As Boolean
        Dim objWinPrincipal As New WindowsPrincipal(WindowsIdentity.GetCurrent)
        Return objWinPrincipal.IsInRole(WindowsBuiltInRole.Administrator)

    End Function

    Function DbRestore() As Boolean
        Dim strArgs As String
        Dim prcDbRestore As Process

        ' Example with port 5432 and backup D:\b.backup: -i -h localhost -p 5432 -U postgres -d
        ' postgres -v "D:\b.backup". With no error handler here, an exception from starting
        ' pg_restore reaches the caller.
        strArgs = " -i -h localhost -p " & DatabasePort
        'getting an err so no db passsword in param above.
        strArgs = strArgs & " -U postgres -d postgres -v " & _
                  """" & BackupFilePath & """"

        prcDbRestore = Process.Start(DatabaseRestoreExecutable, strArgs)
        prcDbRestore.WaitForExit()
        If prcDbRestore.ExitCode <> 0 Then
            Return False
        End If


        Return True
    End Function


    Function OdbcDriverInstall() As Boolean

        Dim prcOdbcDriver As Process
        Dim strArgs As String

        ' msiexec's /q shows no interface and /i installs the package at OdbcDriverPath.
        ' allusers=1 installs it for every user on the machine.
        strArgs = "/q /i """ & OdbcDriverPath & """ allusers=1"
        prcOdbcDriver = Process.Start("msiexec", strArgs)

        prcOdbcDriver.WaitForExit()

        If prcOdbcDriver.ExitCode <> 0 Then
            Return False
        End If

        Return True

    End Function

    Public Function CreateDsn() As Boolean

        Dim strArgs As String
        Dim prcInvokeOdbc As Process

        ' A system DSN uses CONFIGSYSDSN and a user DSN uses Configdsn, both with the PostgreSQL
        ' ANSI driver.
        If isSysDSN Then
            strArgs = "CONFIGSYSDSN ""PostgreSQL ANSI"" "
        Else
            strArgs = "Configdsn ""PostgreSQL ANSI"" "
        End If


        ' The attributes are joined with | inside one quoted argument. With the defaults this
        ' gives "DSN=iRetail|Server=localhost|database=postgres|port=5432".
        strArgs = strArgs & """DSN=" & DsnName
        strArgs = strArgs & "|Server=" & DatabaseServer
        strArgs = strArgs & "|database=" & DatabaseName
        strArgs = strArgs & "|port=" & DatabasePort & """"

        prcInvokeOdbc = Process.Start(OdbcConfExecutable, strArgs)

        prcInvokeOdbc.WaitForExit()

        If prcInvokeOdbc.ExitCode <> 0 Then
            Return False
        End If

        Return True

    End Function


    Public Function CheckConnection() As Boolean

        Dim objConnection As ADODB.Connection = New ADODB.Connection
        On Error GoTo notDone
        ' Uses the fields chosen during setup rather than the saved settings that isSetupComplete
        ' reads. On failure it shows the error text before returning False.
        objConnection.Open("dsn=" & _
                  DsnName & ";uid=" & _
                  DatabaseUserId & ";pwd=" & _
                  DatabasePassword)

        objConnection.Close()
        Return True

notDone:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, _
                                        "Connection Error")

        Return False

    End Function

End Class
