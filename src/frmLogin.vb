''' <summary>
''' Signs a user into a point of sale. On OK, fnValidateInputs looks up the typed user and POS
''' through modValidation, checks the password and access rights, and passes both objects back by
''' reference. Only when every check passes does OK_Click record them in rv_global and on the
''' register inside one transaction. It then saves the entered IDs in My.Settings, writes an audit
''' entry and opens mdiMain. The Load handler prefills the fields from those same settings.
''' </summary>
Public Class frmLogin
    Private Const DEFAULT_USERID As String = "iAdmin"

    Public Sub showForm()
        Me.Show()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        On Error GoTo error_handler
        Dim objUser As clsUser = Nothing
        Dim objPOS As clsRegister = Nothing
        ' When validation fails, no transaction has started yet, so leaving here needs no
        ' rollback.
        If fnValidateInputs(objUser, objPOS) = False Then
            Exit Sub
        End If
        rv_global.StartTransaction()
        rv_global.setCurUser(objUser)
        rv_global.setCurPOS(objPOS)
        ' The register keeps its current user, and fnValidateInputs reads that value on a later
        ' login to block a second user.
        objPOS.setCurrentUser(objUser)
        rv_global.CommitTransaction()
        'save the last user info for the next screen...
        If My.Settings.defaultPos <> txtLocation.Text.Trim Then
            My.Settings.defaultPos = txtLocation.Text.Trim
        End If
        If My.Settings.defaultUser <> txtUserId.Text.Trim Then
            My.Settings.defaultUser = txtUserId.Text.Trim
        End If

        clsAudit.Login()

        mdiMain.showForm()
        Me.Close()
        Exit Sub
' Any runtime error after On Error lands here, including one inside the transaction, so the
' rollback undoes partial setCurUser or setCurPOS work.
error_handler:
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    '---------------------------------------------------------------------------------
    '   Routine Name     : frmLogin_Load
    '
    '   Input Parameters :
    '                    sender (object)
    '                    e (EventArgs)
    '
    '   Functionality    : This Function is used when the form is loading
    '
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtUserId.Text = My.Settings.defaultUser
        ' With a remembered user id, focus starts on the password box instead.
        If txtUserId.Text.Trim.Length > 0 Then
            Me.ActiveControl = txtPassword
        End If
        txtLocation.Text = My.Settings.defaultPos
        toolTipLocation.SetToolTip(txtLocation, "Enter the POS ID (eg: " & PREFIX_POS & "1, " & PREFIX_POS & "12 etc)")
    End Sub
    '---------------------------------------------------------------------------------
    '   Routine Name     : fnValidateInputs
    '
    '   Input Parameters : None
    '
    '   Output Parameters:
    '                    objUser (clsUser)     : the validated user
    '                    objPos (clsRegister)  : the validated POS
    '
    '   Functionality    : This Function is used for Validating the Inputs
    '
    Private Function fnValidateInputs(ByRef objUser As clsUser, ByRef objPos As clsRegister) As Boolean
        ' Failure texts are joined, each starting with a line break, and shown in one blocking
        ' message. Only the first failing field gets focus, because later checks find the message
        ' already non-empty.
        Dim strValidationMessage As String = ""
        Dim strVal As String
        strVal = modValidation.fnValidateUser(txtUserId.Text.Trim, objUser, False, False)
        If strVal <> "" Then
            If strValidationMessage = "" Then txtUserId.Focus()
            strValidationMessage = strValidationMessage & vbCrLf & strVal
        Else
            ' The checks below use objUser, so they run only when the user lookup returned no
            ' error text.
            If objUser.isModelUser Then
                If strValidationMessage = "" Then txtUserId.Focus()
                strValidationMessage = strValidationMessage & vbCrLf & objUser.UserId & " is a model user, cannot login."
            End If
            If chkForceLogin.Checked Then
                Dim objAccess As clsUserAccess
                ' Force login is allowed only to users with Edit access on the frmLogoutUser form.
                objAccess = objUser.getFormAccess(frmLogoutUser.Name)
                If objAccess.hasAccess(clsUserAccess.eAccessTypes.Edit) = False Then
                    strValidationMessage = strValidationMessage & vbCrLf & "This user cannot force login."
                End If
            End If
            If txtPassword.Text.Trim = "" Then
                If strValidationMessage = "" Then txtPassword.Focus()
                strValidationMessage = strValidationMessage & vbCrLf & "Password is mandatory"
            Else
                If objUser.isPasswordCorrect(txtPassword.Text) = False Then
                    If strValidationMessage = "" Then txtPassword.Focus()
                    strValidationMessage = strValidationMessage & vbCrLf & "Password is incorrect"
                End If
            End If
            strVal = modValidation.fnValidatePos(txtLocation.Text.Trim, objPos, False, False)
            If strVal <> "" Then
                If strValidationMessage = "" Then txtLocation.Focus()
                strValidationMessage = strValidationMessage & vbCrLf & strVal
            Else
                '---- matching already logged user
                If objPos.CurrentUser <> "" And chkForceLogin.Checked = False And objPos.CurrentUser.ToLower <> txtUserId.Text.Trim.ToLower Then
                    If strValidationMessage = "" Then txtLocation.Focus()
                    strValidationMessage = strValidationMessage & vbCrLf & "User : " & objPos.CurrentUser & " is already logged into this POS"
                End If
            End If
        End If
        ' True is returned only when no message was collected, so objUser and objPos are then
        ' filled for OK_Click.
        If strValidationMessage <> "" Then
            mesgHandler(strValidationMessage, eMesgType.Blocking)
            Return False
        End If
        Return True
    End Function

    Private Sub txtUserId_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserId.GotFocus
        ' Selecting all text on focus lets retyping replace the value; the two handlers below do
        ' the same.
        txtUserId.SelectAll()
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        txtPassword.SelectAll()
    End Sub

    Private Sub txtLocation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocation.GotFocus
        txtLocation.SelectAll()
    End Sub
End Class
