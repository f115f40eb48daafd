''' <summary>
''' Records a physical count of a register against its system balance. The user picks a register by
''' typing its id or through the lookup, enters the counted balance and a reason, and the form shows
''' the difference between the two. The lookup and LostFocus handlers fill the read-only fields, and
''' subRefreshTotal recalculates the difference whenever the register or the actual balance changes.
''' Saving runs fnValidateInputs and then subSave inside a transaction, which is rolled back if an
''' error is raised. enumRegisterType is loaded on Load and must be set before any register is
''' shown.
''' </summary>
Public Class frmRegisterCount
    ''' <summary>
    ''' Turns a register's type value into display text for txtRegisterType.
    ''' </summary>
    Dim enumRegisterType As clsEnumerate

    ''' <summary>
    ''' The form opens as an MDI child only for users with some access to it. Anyone else gets a
    ''' blocking message instead.
    ''' </summary>
    Public Sub showForm()
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            Me.Show()
        End If
    End Sub

    'Allows user to tab out or click anywhere else in the form and still displays the desc. based on key
    Private Sub txtFromRegisterId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegisterId.LostFocus
        Dim objRegister As clsRegister = Nothing

        ' A non-empty result means the id failed validation, so the displayed fields are left as
        ' they were.
        If fnValidateRegister(txtRegisterId.Text, objRegister, False, True) <> "" Then
            Exit Sub
        End If

        subShowFromRegister(objRegister)
    End Sub

    Private Sub subShowFromRegister(ByVal objRegister As clsRegister)
        txtRegisterId.Text = objRegister.RegisterId
        txtRegisterDesc.Text = objRegister.Description

        txtRegisterType.Text = enumRegisterType.getValue(objRegister.RegisterType)
        txtCurBal.Text = Format(objRegister.CurrentBalance, CURRENCY_FORMAT)

        ' The actual balance starts out equal to the system balance, so the difference shows 0
        ' until the user enters a count.
        txtActualBal.Text = txtCurBal.Text
        subRefreshTotal()
    End Sub

    Private Sub subClearAllFields()
        txtRegisterId.Text = ""
        txtRegisterDesc.Text = ""
        txtRegisterType.Text = ""
        txtCurBal.Text = ""
        txtActualBal.Text = ""
        txtDifference.Text = ""

        txtReasonCode.Text = ""
        txtReasonDesc.Text = ""
        txtNarration.Text = ""
    End Sub

    Private Sub frmRegisterCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        enumRegisterType = rv_global.getEnumerate(clsEnumList.eEnumList.RegisterType)
    End Sub

    Private Sub cmdRegLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRegLu.Click
        Dim objRegister As clsRegister = Nothing

        'call the lookup form
        objRegister = fnRegisterLookup()

        If objRegister Is Nothing Then
            Exit Sub
        End If

        subShowFromRegister(objRegister)
        ' Moves focus past the lookup button to the next control in tab order, wrapping around at
        ' the end.
        cmdRegLu.SelectNextControl(cmdRegLu, True, True, True, True)
    End Sub

    Private Sub txtActualBal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualBal.LostFocus
        Dim strTemp As String = ""

        If fnValidateNumeric(txtActualBal.Text, strTemp, CURRENCY_FORMAT, txtActualBal.Text, False, True) <> "" Then
            Exit Sub
        End If

        ' Rewrites the accepted entry in the currency format before recalculating the difference.
        txtActualBal.Text = Format(Val(txtActualBal.Text), CURRENCY_FORMAT)
        subRefreshTotal()
    End Sub

    Private Sub subRefreshTotal()
        Dim dblActualBal As Double
        Dim dblCurBal As Double
        Dim dblDiff As Double

        ' When the actual balance is blank or not numeric, the difference already on screen is
        ' left unchanged.
        If Not IsNumeric(txtActualBal.Text) Then
            Exit Sub
        End If

        dblCurBal = Val(txtCurBal.Text)
        dblActualBal = Val(txtActualBal.Text)
        ' The difference is the system balance minus the counted balance. For example, a system
        ' balance of 200 and a count of 185 gives 15, while a count above the system balance gives
        ' a negative difference.
        dblDiff = dblCurBal - dblActualBal

        txtDifference.Text = Format(dblDiff, CURRENCY_FORMAT)
    End Sub

    Private Sub cmdReasonLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReasonLu.Click
        Dim objReason As clsReason = Nothing

        'call lu for reason
        objReason = fnReasonLookup(2)

        If objReason Is Nothing Then
            Exit Sub
        End If

        txtReasonCode.Text = objReason.ReasonCode
        txtReasonDesc.Text = objReason.ReasonDescription
    End Sub

    Private Sub txtReasonCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReasonCode.LostFocus
        Dim objReason As clsReason = Nothing

        If fnValidateReasonCode(txtReasonCode.Text, objReason, False, True) <> "" Then
            Exit Sub
        End If

        txtReasonDesc.Text = objReason.ReasonDescription

        ' This is only a warning at this point. fnValidateInputs blocks the same condition when
        ' saving.
        If Not objReason.MatchFilter(clsReason.eReasonFilters.FinancialReason) Then
            mesgHandler("This reason can not be used for Financial Transactions", eMesgType.Informative)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' An error in validation, saving or committing jumps to RouteError, which shows the error
        ' form and rolls back.
        On Error GoTo RouteError

        If Not fnValidateInputs() Then
            Exit Sub
        End If

        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        ' Fields are cleared only after the commit succeeds, so a failed save keeps the user's
        ' entries.
        subClearAllFields()
        txtRegisterId.Focus()

        Exit Sub
RouteError:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    ''' <summary>
    ''' Every check runs and its message is appended to strMesg. Focus goes to the field of the
    ''' first failure, which is detected while strMesg is still empty.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strMesg As String = ""
        Dim objRegister As clsRegister = Nothing
        Dim objReason As clsReason = Nothing
        Dim strTemp As String

        strTemp = fnValidateRegister(txtRegisterId.Text, objRegister, False, False)
        If strTemp <> "" Then
            If strMesg = "" Then
                txtRegisterId.Focus()
            End If
            strMesg &= vbNewLine & strTemp
        End If

        strTemp = fnValidateNumeric(txtActualBal.Text, strTemp, CURRENCY_FORMAT, lblActualBal.Text, False, False)
        If strTemp <> "" Then
            If strMesg = "" Then
                txtActualBal.Focus()
            End If
            strMesg &= vbNewLine & strTemp
        ElseIf Val(txtCurBal.Text) = Val(txtActualBal.Text) Then
            If strMesg = "" Then
                txtActualBal.Focus()
            End If
            strMesg &= vbNewLine & "There is no need to count the register when the Actual and System balances are equal"
        End If

        strTemp = fnValidateReasonCode(txtReasonCode.Text, objReason, False, False)
        If strTemp <> "" Then
            If strMesg = "" Then
                txtReasonCode.Focus()
            End If
            strMesg &= vbNewLine & strTemp
        ElseIf Not objReason.MatchFilter(clsReason.eReasonFilters.FinancialReason) Then
            If strMesg = "" Then
                txtReasonCode.Focus()
            End If
            strMesg &= vbNewLine & "This reason can not be used for Financial Transactions"
        End If

        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub subSave()
        Dim objRegister As clsRegister

        ' The register is rebuilt from the id text that passed validation.
        objRegister = New clsRegister(CInt(Val(txtRegisterId.Text)))

        ' Hands the counted balance, reason code and trimmed narration to the register, which
        ' records the count.
        objRegister.RegisterCount(Val(txtActualBal.Text), CInt(Val(txtReasonCode.Text)), Trim(txtNarration.Text))
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
