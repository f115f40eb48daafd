Option Explicit On

Public Class frmChangePassword

    ''' <summary>
    ''' The form opens as a non-modal child of mdiMain, and focus is set only after Show, because a
    ''' control on a hidden form cannot take it.
    ''' </summary>
    Public Sub showForm()
        Me.MdiParent = mdiMain
        Me.Show()
        txtOldPasswd.Focus()
    End Sub

    Private Sub frmChangePassword_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The user id always comes from the logged-in user, so only that user's own password can
        ' be changed here.
        txtUserId.Text = rv_global.CurUserId
        subClearFields()
    End Sub

    Private Sub subClearFields()
        txtOldPasswd.Clear()
        txtNewPassword.Clear()
        txtConfirmPasswd.Clear()
    End Sub

    ''' <summary>
    ''' Collects every failure into one message, as frmUserEdit does for the same fields.
    ''' </summary>
    Private Function fnValidateInputs(ByVal objUser As clsUser) As Boolean
        Dim strMesg As String = ""
        ' The old password is checked against the current user's record by isPasswordCorrect,
        ' using the trimmed text.
        If objUser.isPasswordCorrect(txtOldPasswd.Text.Trim) = False Then
            txtOldPasswd.Focus()
            strMesg &= vbCrLf & "Old Password is incorrect"
        End If
        If txtNewPassword.Text.Trim = "" Then
            ' An empty strMesg means no earlier check failed, so focus lands on the first bad
            ' field only.
            If strMesg = "" Then txtNewPassword.Focus()
            strMesg &= vbCrLf & "New Password is mandatory"
        ElseIf txtNewPassword.Text.Trim <> txtConfirmPasswd.Text.Trim Then
            If strMesg = "" Then txtConfirmPasswd.Focus()
            strMesg &= vbCrLf & "New Password and Confirm Password are different."
        End If
        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        End If
        Return True
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        On Error GoTo errhandler
        Dim objUser As clsUser = rv_global.getCurUser()

        If Not fnValidateInputs(objUser) Then Exit Sub

        ' The new password and the save share one transaction, and any error goes to errhandler,
        ' which shows it and rolls back; the fields are cleared only after the commit.
        rv_global.StartTransaction()
        objUser.setPassword(txtNewPassword.Text)
        objUser.Save()
        rv_global.CommitTransaction()

        subClearFields()
        mesgHandler("Password changed successfully.", eMesgType.Informative)
        Exit Sub
errhandler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
