Option Explicit On

''' <summary>
''' The database connection settings (DSN, user and password in My.Settings). It runs before
''' rv_init, so nothing here may use rv_global.
''' </summary>
Public Class frmDbConnection

    ''' <summary>
    ''' Returns an open connection from the saved settings. When it cannot be opened the settings
    ''' are offered for correction and tried again; Nothing when the user cancels.
    ''' </summary>
    Public Function getDbConnection() As ADODB.Connection
        Dim objCon As ADODB.Connection
        Do
            objCon = fnOpenConnection(My.Settings.dbDSN, My.Settings.dbUserId, My.Settings.dbPassword)
            If Not objCon Is Nothing Then Return objCon
            rvDebug("Database connection failed : " & lblError.Text, eDebugLevel.Minimal)
            subLoadSettings()
            If ShowDialog() <> DialogResult.OK Then Return Nothing
        Loop
    End Function

    ''' <summary>
    ''' Shows the saved settings as an MDI child; the caller sets MdiParent.
    ''' </summary>
    Public Sub subShowForm()
        subLoadSettings()
        lblError.Text = ""
        Me.Show()
    End Sub

    Private Function fnOpenConnection(ByVal strDsn As String, ByVal strUserId As String, ByVal strPassword As String) As ADODB.Connection
        Dim objCon As New ADODB.Connection
        On Error GoTo notOpened
        objCon.Open("dsn=" & strDsn & ";uid=" & strUserId & ";pwd=" & strPassword)
        Return objCon
notOpened:
        lblError.Text = Err.Description
        Return Nothing
    End Function

    Private Sub subLoadSettings()
        txtDsn.Text = My.Settings.dbDSN
        txtUserId.Text = My.Settings.dbUserId
        txtPassword.Text = My.Settings.dbPassword
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim objCon As ADODB.Connection

        If txtDsn.Text.Trim = "" Or txtUserId.Text.Trim = "" Then
            MsgBox("DSN and User ID are required.", MsgBoxStyle.Exclamation, "Alert")
            Exit Sub
        End If
        My.Settings.dbDSN = txtDsn.Text.Trim
        My.Settings.dbUserId = txtUserId.Text.Trim
        My.Settings.dbPassword = txtPassword.Text
        My.Settings.Save()

        If Me.Modal Then
            Me.DialogResult = DialogResult.OK
        Else
            ' The running program keeps its connection; the settings are used at the next start.
            objCon = fnOpenConnection(My.Settings.dbDSN, My.Settings.dbUserId, My.Settings.dbPassword)
            If objCon Is Nothing Then
                MsgBox("Settings saved, but the connection failed: " & lblError.Text, MsgBoxStyle.Exclamation, "Alert")
            Else
                objCon.Close()
                lblError.Text = "Settings saved and the connection was tested successfully."
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If Me.Modal Then
            Me.DialogResult = DialogResult.Cancel
        Else
            Me.Close()
        End If
    End Sub
End Class
