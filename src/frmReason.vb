''' <summary>
''' Maintains reason records (numeric code, description, type and enabled flag) through a single MDI
''' child form whose editing mode is chosen from the action combo. Choosing an action calls
''' subSetFormState, which sets which controls are usable and records the mode in intFormState. That
''' mode then steers ID validation on focus loss, the checks before saving and whether subSave
''' builds a new record or one constructed from the typed code. Saving validates first, then wraps
''' subSave in a transaction that is rolled back if any step raises an error.
''' </summary>
Public Class frmReason

    Private enumReasonTypes As clsEnumerate
    Private enumAction As clsEnumerate
    ''' <summary>
    ''' Mode shared by the validation and save routines, changed only through subSetFormState.
    ''' </summary>
    Private intFormState As eFormState = eFormState.statView

    Public Sub showForm(Optional ByVal objReason As clsReason = Nothing)
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            ' Show raises Load on the first display, so the combos and enumerations are filled
            ' before subShowReason looks up the type value.
            Me.Show()
            If Not objReason Is Nothing Then
                subShowReason(objReason)
            End If
        End If
    End Sub

    Private Sub frmReason_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        enumReasonTypes = rv_global.getEnumerate(clsEnumList.eEnumList.ReasonType)
        enumAction = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)

        ' Both lists are filled before cboAction gets an index, because the resulting state change
        ' may call subClearAllFields, which sets cboType.SelectedIndex to 0 and would fail on an
        ' empty list.
        cboAction.Items.AddRange(enumAction.getValueList())
        cboType.Items.AddRange(enumReasonTypes.getValueList())

        ' Setting the index raises SelectedIndexChanged, so the form enters the mode of the first
        ' action.
        cboAction.SelectedIndex = 0
        cboType.SelectedIndex = 0

    End Sub

    Private Sub subShowReason(ByVal objReason As clsReason)
        txtReasonId.Text = objReason.ReasonCode
        txtDescription.Text = objReason.ReasonDescription
        ' The stored type key is turned into the display value listed in cboType.
        cboType.SelectedItem = enumReasonTypes.getValue(objReason.ReasonType)
        chkIsEnabled.Checked = objReason.isEnabled
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub subSetFormState(ByVal v_intState As eFormState)
        Select Case v_intState
            Case eFormState.statNew
                subEnableDisableControls(True)
                subClearAllFields()
                ' A new code is typed, not looked up, so the lookup button is off in this mode
                ' only.
                cmdReasonLu.Enabled = False
                chkIsEnabled.Checked = True
            Case eFormState.statDelete
                subEnableDisableControls(False)
                cmdSave.Enabled = False
                cmdReasonLu.Enabled = True
            Case eFormState.statEdit
                subEnableDisableControls(True)
                cmdReasonLu.Enabled = True
            Case eFormState.statView
                subEnableDisableControls(False)
                cmdReasonLu.Enabled = True
        End Select
        ' Stored after the controls are set, so handlers fired by the steps above still see the
        ' previous mode.
        intFormState = v_intState
    End Sub

    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)
        txtDescription.Enabled = isEnabled
        cboType.Enabled = isEnabled
        chkIsEnabled.Enabled = isEnabled
        cmdSave.Enabled = isEnabled
    End Sub

    Public Sub subClearAllFields()
        txtReasonId.Clear()
        txtDescription.Clear()
        cboType.SelectedIndex = 0
        chkIsEnabled.Checked = False
    End Sub

    Private Sub txtReasonId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReasonId.LostFocus
        Dim objReason As clsReason = Nothing
        If txtReasonId.Text.Trim = "" Then
            mesgHandler("Reason ID is necessary.", eMesgType.Informative)
        ElseIf Not IsNumeric(txtReasonId.Text) Then
            mesgHandler("Reason ID should be numeric.", eMesgType.Informative)
        Else
            If intFormState = eFormState.statNew Then
                ' Val converts the text to a number, so "007" is checked as 7.
                If ReasonCodeExists(Val(txtReasonId.Text)) Then
                    mesgHandler("Reason ID already exists.", eMesgType.Informative)
                    Exit Sub
                End If
            Else
                ' In every mode other than new, an empty result from fnValidateReasonCode counts
                ' as success and the returned record is shown.
                If fnValidateReasonCode(txtReasonId.Text, objReason, False, True) = "" Then
                    subShowReason(objReason)
                End If
            End If
            ' Clears any earlier message; the duplicate case exits before reaching this.
            mesgHandler("", eMesgType.Informative)
        End If
    End Sub

    Private Function fnValidateInputs() As Boolean
        Dim objReason As clsReason = Nothing
        Dim strMessage As String = ""
        Dim tmpMsg As String = ""

        If txtReasonId.Text.Trim = "" Then
            tmpMsg = "Reason ID is necessary."
        ElseIf Not IsNumeric(txtReasonId.Text) Then
            tmpMsg = "Reason ID should be numeric."
        End If

        ' A missing or non-numeric ID stops validation at once, since later checks need a number.
        If tmpMsg <> "" Then
            txtReasonId.Focus()
            fnValidateInputs = False
            mesgHandler(tmpMsg, eMesgType.Blocking)
        Else
            If intFormState = eFormState.statNew Then
                If ReasonCodeExists(Val(txtReasonId.Text)) Then
                    tmpMsg = "Reason ID already exists."
                    ' Focus goes only to the first failing field; for example, a duplicate ID plus
                    ' a blank description focuses the ID and reports both lines.
                    If strMessage = "" Then txtReasonId.Focus()
                    ' Each message is prefixed with a new line, so the combined text starts with a
                    ' blank line.
                    strMessage = strMessage & vbNewLine & tmpMsg
                End If
            Else
                tmpMsg = fnValidateReasonCode(txtReasonId.Text, objReason, False, True)
                If tmpMsg <> "" Then
                    If strMessage = "" Then txtReasonId.Focus()
                    strMessage = strMessage & vbNewLine & tmpMsg
                End If
            End If

            If txtDescription.Text.Trim = "" Then
                If strMessage = "" Then txtDescription.Focus()
                strMessage &= vbNewLine & "Reason Description is needed."
            End If
            If strMessage <> "" Then
                mesgHandler(strMessage, eMesgType.Blocking)
                Return False
            Else
                Return True
            End If
        End If
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        On Error GoTo errhandler

        ' Validation runs before the transaction starts, so a rejected entry is neither committed
        ' nor reported as saved.
        If Not fnValidateInputs() Then Exit Sub

        rv_global.StartTransaction()

        subSave()

        WELNOLIN.rv_global.CommitTransaction()

        mesgHandler("Reason Saved Successfully", eMesgType.Informative)
        ' Returning to the first action resets the mode, but the event fires only if the index
        ' actually changes.
        cboAction.SelectedIndex = 0
        Exit Sub

errhandler:
        frmError.showForm()
        ' Any error from the start of the transaction onward lands here, so a partial save is
        ' undone after the error form is shown.
        rv_global.RollbackTransaction()

    End Sub

    Private Sub subSave()

        Dim objReason As clsReason

        If intFormState = eFormState.statNew Then
            objReason = New clsReason()
            ' A new record gets its code assigned, while other modes pass the code to the
            ' constructor.
            objReason.ReasonCode = Val(txtReasonId.Text)
        Else
            objReason = New clsReason(Val(txtReasonId.Text))
        End If

        objReason.ReasonDescription = txtDescription.Text.Trim
        ' The displayed type is converted back to its key, mirroring subShowReason.
        objReason.ReasonType = enumReasonTypes.getKey(cboType.SelectedItem)
        objReason.isEnabled = chkIsEnabled.Checked

        objReason.Save()
    End Sub

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        ' The action key is converted with Val and used directly as an eFormState value, so the
        ' MasterAction keys must match those enum values.
        subSetFormState(Val(enumAction.getKey(cboAction.SelectedItem)))
    End Sub

    Private Sub cmdReasonLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReasonLu.Click
        Dim objReason As clsReason
        objReason = fnReasonLookup(3)
        ' Nothing is shown when the lookup returns Nothing.
        If Not objReason Is Nothing Then
            subShowReason(objReason)
        End If
    End Sub
End Class
