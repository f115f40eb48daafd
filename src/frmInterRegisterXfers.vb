' Runs a screen that moves an amount from one register to another. A register id is picked by
' typing it, which is checked when the box loses focus, or through a lookup button. Either way the
' id is validated, the user's access to its register type is checked, and the matching
' description, type and balance boxes are filled. The Transfer button checks every input again,
' posts the transfer from the From register inside a database transaction, and then clears the
' screen. Users without transfer-all access get the To side fixed to the register whose id is
' rv_global.CurPosId, and that side is locked.
Option Strict Off
Option Explicit On

Public Class frmInterRegisterXfers
    ''' <summary>
    ''' Register type lookup loaded in the Load handler. It turns a RegisterType code into the text
    ''' shown in the type boxes and access messages, so nothing that displays a register may run
    ''' before Load.
    ''' </summary>
    Private enumRegisterType As clsEnumerate

    Public Sub showForm()
        On Error GoTo Error1

        'Check user access permissions for this form
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        ' Show triggers Load on first display, and Load fills enumRegisterType. The
        ' restricted-user branch below depends on that order because subShowToRegister reads it.
        Me.Show()

        'Hide the to register pos info if user doesn't have access to transfer from other registers.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.TransferAll) = False Then
            subShowToRegister(New clsRegister(rv_global.CurPosId))

            ' A disabled box cannot take focus, so its LostFocus validation does not run for the
            ' fixed To register.
            txtToRegisterId.Enabled = False
        End If

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    Private Sub frmInterRegisterXfers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Error1

        enumRegisterType = rv_global.getEnumerate(clsEnumList.eEnumList.RegisterType)

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    Private Sub txtFromRegisterId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromRegisterId.LostFocus
        On Error GoTo Error1

        Dim objReg As clsRegister = Nothing

        ' A non-empty return is an error text. The code relies on objReg being set whenever the
        ' return is empty, and on error it leaves without filling the other boxes.
        If fnValidateRegister(txtFromRegisterId.Text, objReg, False, True) <> "" Then
            Exit Sub
        End If

        'Check User Access of the entered register
        If rv_global.getCurUser.hasRegisterAccess(objReg.RegisterType) = False Then
            ' A register the user may not access is wiped from the box before the blocking
            ' message.
            txtFromRegisterId.Text = ""
            mesgHandler("You cannot access the registers of type : " & enumRegisterType.getValue(objReg.RegisterType), eMesgType.Blocking)
            Exit Sub
        End If

        subShowFromRegister(objReg)
        ' Moves focus forward from the lookup button to the next tab stop, wrapping if needed, so
        ' entry continues past the register fields.
        cmdFromRegLu.SelectNextControl(cmdFromRegLu, True, True, True, True)

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    Private Sub txtToRegisterId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToRegisterId.LostFocus
        On Error GoTo Error1

        Dim objReg As clsRegister = Nothing

        ' Same flow as the From box, applied to the To side.
        If fnValidateRegister(txtToRegisterId.Text, objReg, False, True) <> "" Then
            Exit Sub
        End If

        'Check User Access of the entered register
        If rv_global.getCurUser.hasRegisterAccess(objReg.RegisterType) = False Then
            txtToRegisterId.Text = ""
            mesgHandler("You cannot access the registers of type : " & enumRegisterType.getValue(objReg.RegisterType), eMesgType.Blocking)
            Exit Sub
        End If

        subShowToRegister(objReg)
        cmdToRegLu.SelectNextControl(cmdToRegLu, True, True, True, True)

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    Private Sub cmdFromRegLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFromRegLu.Click
        On Error GoTo Error1
        Dim objReg As clsRegister = Nothing

        ' fnRegisterLookup returns Nothing when no register is chosen, which ends the handler with
        ' no change.
        objReg = fnRegisterLookup()

        If objReg Is Nothing Then
            Exit Sub
        End If

        'Check User Access of the entered register
        If rv_global.getCurUser.hasRegisterAccess(objReg.RegisterType) = False Then
            ' Unlike the typed path, a denied lookup leaves the id box as it was.
            mesgHandler("You cannot access the registers of type " & enumRegisterType.getValue(objReg.RegisterType), eMesgType.Blocking)
            Exit Sub
        End If

        subShowFromRegister(objReg)
        cmdFromRegLu.SelectNextControl(cmdFromRegLu, True, True, True, True)

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Mirrors cmdFromRegLu_Click for the To side.
    ''' </summary>
    Private Sub cmdToRegLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToRegLu.Click
        On Error GoTo Error1
        Dim objReg As clsRegister = Nothing

        objReg = fnRegisterLookup()

        If objReg Is Nothing Then
            Exit Sub
        End If

        'Check User Access of the entered register
        If rv_global.getCurUser.hasRegisterAccess(objReg.RegisterType) = False Then
            mesgHandler("You cannot access the registers of type " & enumRegisterType.getValue(objReg.RegisterType), eMesgType.Blocking)
            Exit Sub
        End If

        subShowToRegister(objReg)
        cmdToRegLu.SelectNextControl(cmdToRegLu, True, True, True, True)

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    Private Sub subShowFromRegister(ByVal objRegister As clsRegister)
        'Description: Displays register information
        'Parameter List:
        '   objRegister: register object whose info will be displayed on screen

        txtFromRegisterId.Text = objRegister.RegisterId
        txtFromDesc.Text = objRegister.Description
        ' The type code is shown through enumRegisterType, so this needs Load to have run.
        txtFromType.Text = enumRegisterType.getValue(objRegister.RegisterType)
        txtFromCurBal.Text = Format(objRegister.CurrentBalance, CURRENCY_FORMAT)
    End Sub

    Private Sub subShowToRegister(ByVal objRegister As clsRegister)
        'Description: Displays register information
        'Parameter List:
        '   objRegister: register object whose info will be displayed on screen

        txtToRegisterId.Text = objRegister.RegisterId
        txtToDesc.Text = objRegister.Description
        txtToType.Text = enumRegisterType.getValue(objRegister.RegisterType)
        txtToCurBal.Text = Format(objRegister.CurrentBalance, CURRENCY_FORMAT)
    End Sub

    Private Sub txtTransferAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTransferAmt.LostFocus
        On Error GoTo Error1

        Dim strFormattedTransferAmt As String = ""

        ' On success the formatted value comes back in strFormattedTransferAmt and replaces the
        ' typed text. On failure the text is left for the user to correct.
        If fnValidateNumeric(txtTransferAmt.Text, strFormattedTransferAmt, CURRENCY_FORMAT, lblTransferAmount.Text, False, True) <> "" Then
            Exit Sub
        End If

        txtTransferAmt.Text = strFormattedTransferAmt

        Exit Sub

Error1:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' The transfer is committed as soon as it is posted, before the screen is cleared and
    ''' refilled, so success is reported only for a committed transfer. An error while posting or
    ''' committing reaches ERROR1 and rolls the transfer back.
    ''' </summary>
    Private Sub cmdTransfer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTransfer.Click
        On Error GoTo ERROR1

        If fnValidateInputs() = False Then
            Exit Sub
        End If

        rv_global.StartTransaction()

        subPostTransfer()

        rv_global.CommitTransaction()

        ' Clearing empties the To side as well, so the restricted-user setup from showForm is
        ' repeated below.
        subClearAllFields()

        mesgHandler("Transfer successful.", eMesgType.Informative)

        'Hide the to register pos info if user doesn't have access to transfer from other registers.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.TransferAll) = False Then
            subShowToRegister(New clsRegister(rv_global.CurPosId))

            txtToRegisterId.Enabled = False
        End If
        txtFromRegisterId.Focus()

        Exit Sub

ERROR1:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    ''' <summary>
    ''' Checks both registers, that they differ, and that the amount is numeric and above zero,
    ''' collecting every failure into one blocking message. A field takes focus only while strErrMsg
    ''' is still empty, so focus lands on the first failing field. Returns True only when no message
    ''' was built.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean

        Dim objReg As clsRegister = Nothing
        Dim strErrMsg As String = ""

        Dim strFromRegErMsg As String = fnValidateRegister(txtFromRegisterId.Text, objReg, False, False)
        If strFromRegErMsg <> "" Then
            If strErrMsg = "" Then
                txtFromRegisterId.Focus()
            End If
            strErrMsg &= vbCrLf & "From Register: " & strFromRegErMsg
        End If

        ' strFromRegErMsg is reused here for the To result. The same-register test below therefore
        ' runs whenever the To register passed, whatever the From result.
        strFromRegErMsg = fnValidateRegister(txtToRegisterId.Text, objReg, False, False)
        If strFromRegErMsg <> "" Then
            If strErrMsg = "" Then
                txtToRegisterId.Focus()
            End If
            strErrMsg &= vbCrLf & "To Register: " & strFromRegErMsg
        End If

        'Validate that From register is not same as To register
        If strFromRegErMsg = "" Then
            ' Ids are compared as numbers through Val, so "12" and "012" both give 12 and count as
            ' the same register.
            If Val(txtFromRegisterId.Text) = Val(txtToRegisterId.Text) Then
                txtToRegisterId.Focus()
                strErrMsg &= vbCrLf & "From and To registers cant be same"
            End If
        End If

        'Validate Transfer Amount
        strFromRegErMsg = fnValidateNumeric(txtTransferAmt.Text, strFromRegErMsg, CURRENCY_FORMAT, lblTransferAmount.Text, False, False)
        If strFromRegErMsg <> "" Then
            If strErrMsg = "" Then
                txtTransferAmt.Focus()
            End If
            strErrMsg &= vbCrLf & strFromRegErMsg
        ElseIf Val(txtTransferAmt.Text) <= 0 Then
            strErrMsg &= vbCrLf & lblTransferAmount.Text & " should be a non-zero positive number."
        End If


        If strErrMsg <> "" Then
            mesgHandler(strErrMsg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Builds the From register from its id and lets its PostTransfer do the posting, passing the
    ''' To id, the trimmed comment, the amount and both check box states. It runs inside the
    ''' transaction started by cmdTransfer_Click, so an error here leads to a rollback there.
    ''' </summary>
    Private Sub subPostTransfer()
        'Description: posts transfers

        Dim objOriginRegister As New clsRegister(Val(txtFromRegisterId.Text))

        'Call post transfer of the originating register
        objOriginRegister.PostTransfer(Val(txtToRegisterId.Text), Trim(txtComment.Text), Val(txtTransferAmt.Text), chkFromRegUpdateOpeningBal.Checked, chkToRegUpdateOpeningBal.Checked)

    End Sub

    ''' <summary>
    ''' Blanks the id, description, type and balance boxes of both sides, plus the amount and
    ''' comment. The two check boxes and the enabled state of the To id box are left as they are.
    ''' </summary>
    Private Sub subClearAllFields()
        'Description: Reinitializes all the fields to empty

        txtFromRegisterId.Text = ""
        txtFromDesc.Text = ""
        txtFromType.Text = ""
        txtFromCurBal.Text = ""

        txtToRegisterId.Text = ""
        txtToDesc.Text = ""
        txtToType.Text = ""
        txtToCurBal.Text = ""
        txtTransferAmt.Text = ""
        txtComment.Text = ""
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes the screen without posting, since posting happens only in cmdTransfer_Click.
        Me.Close()
    End Sub

End Class
