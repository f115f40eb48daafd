' Maintains warehouse master records on one form whose mode (view, new, edit or delete) is picked
' from a combo that is filled according to the user's access rights. The chosen mode is kept in
' intFormState, which decides which fields are editable, how the warehouse ID is checked when it
' loses focus, what validation runs, and whether saving writes or deletes the record. A record
' reaches the screen either by typing its ID or through the lookup button, and both paths fill the
' fields through subShowWh. Saving validates first, then runs subSave inside a transaction that
' cmdSave_Click commits or rolls back.
Option Explicit On

Public Class frmWhMaster

#Region " Class level variables "
    ''' <summary>
    ''' Maps the display text of each master action to its key; it is filled in the Load handler and
    ''' later read back when the combo selection changes.
    ''' </summary>
    Private enumMasterActions As clsEnumerate
    ''' <summary>
    ''' Current mode of the form, set only by subSetFormState; starts as view until the combo's
    ''' first selection is applied.
    ''' </summary>
    Private intFormState As eFormState = eFormState.statView
#End Region

#Region " Methods "
    Public Sub showForm()
        On Error GoTo L0
        'check for permission for view screen
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        '-- Show the screen
        Me.MdiParent = mdiMain
        Me.Show()
        Exit Sub
L0:
        frmError.showForm()
    End Sub
#End Region

#Region " Event Handlers "
    Private Sub frmWhMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        '-- Initialize the view type
        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        ' Entries are added in the order view, new, edit, delete, so index 0 is the first mode the
        ' user is allowed.
        cboAction.Items.Clear()
        'check for permission
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.View) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statView))
        End If
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statNew))
        End If
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statEdit))
        End If
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Delete) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statDelete))
        End If
        ' Setting the index raises SelectedIndexChanged, which applies the mode, so
        ' enumMasterActions must already be loaded here.
        cboAction.SelectedIndex = 0
        '-- Localize the screen
        LocalizeContainer(Me)
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub cboAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        On Error GoTo L0
        ' The selected display text is turned back into its key; Val gives 0 for text that is not
        ' numeric, and CInt then turns the result into the state passed on.
        subSetFormState(CInt(Val(enumMasterActions.getKey(CStr(cboAction.SelectedItem)))))
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    ''' <summary>
    ''' Every branch clears all fields, so switching mode always drops whatever record was on
    ''' screen.
    ''' </summary>
    Private Sub subSetFormState(ByVal v_intState As eFormState)
        Select Case v_intState
            Case eFormState.statNew
                subEnableDisableControls(True)
                ' New mode turns off the lookup because the user types a fresh ID instead of
                ' picking an existing one.
                cmdWhLu.Enabled = False
                subClearAllFields()
            Case eFormState.statView
                subEnableDisableControls(False)
                cmdWhLu.Enabled = True
                subClearAllFields()
            Case eFormState.statEdit
                subEnableDisableControls(True)
                cmdWhLu.Enabled = True
                subClearAllFields()
            Case eFormState.statDelete
                subEnableDisableControls(False)
                cmdWhLu.Enabled = True
                ' Delete leaves the fields read-only but turns Save on explicitly, since Save is
                ' the button that performs the delete.
                cmdSave.Enabled = True
                subClearAllFields()
        End Select
        intFormState = v_intState
    End Sub
    Private Sub subEnableDisableControls(ByVal v_blnEnableFlag As Boolean)
        txtName.Enabled = v_blnEnableFlag
        txtAddLine1.Enabled = v_blnEnableFlag
        txtAddLine2.Enabled = v_blnEnableFlag
        txtCity.Enabled = v_blnEnableFlag
        txtState.Enabled = v_blnEnableFlag
        txtPinNo.Enabled = v_blnEnableFlag
        txtPhoneNo.Enabled = v_blnEnableFlag
        txtMobileNo.Enabled = v_blnEnableFlag
    End Sub
    Private Sub txtWhId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWhId.LostFocus
        On Error GoTo L0
        Dim objWh As clsWarehouse = Nothing
        Dim strMessage As String = ""

        ' Outside new mode the typed ID must resolve to an existing warehouse, which is then
        ' loaded; if it fails, the fields are cleared.
        If intFormState <> eFormState.statNew Then
            If fnValidateWh(txtWhId.Text, objWh, False, True) <> "" Then
                subClearAllFields()
                Exit Sub
            End If
            subShowWh(objWh)
        Else
            '-- Check if Warehouse exists
            If Not (IsNumeric(txtWhId.Text)) Then
                mesgHandler("Warehouse ID should be numeric.", eMesgType.Informative)
                Exit Sub
            End If
            If rvDbFunct.WarehouseExists(CInt(Val(txtWhId.Text))) Then
                mesgHandler("Warehouse already exists.", eMesgType.Informative)
                Exit Sub
            End If
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub cmdWhLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWhLu.Click
        On Error GoTo L0
        Dim objWh As clsWarehouse = fnWarehouseLookup()
        If Not (objWh Is Nothing) Then
            txtWhId.Text = CStr(objWh.Wh)
            txtName.Text = objWh.wh_name
            ' Moves focus forward from the lookup button to the next tab-stop control, wrapping if
            ' needed, before the full record is shown.
            cmdWhLu.SelectNextControl(cmdWhLu, True, True, True, True)
            subShowWh(objWh)
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub subShowWh(ByVal objWh As clsWarehouse)
        ' ID and name are written again here even when the lookup has just set them, so this
        ' method alone fills a complete record.
        txtWhId.Text = CStr(objWh.Wh)
        txtName.Text = objWh.wh_name
        txtAddLine1.Text = objWh.add_line1
        txtAddLine2.Text = objWh.add_line2
        txtCity.Text = objWh.city
        txtState.Text = objWh.state
        txtPinNo.Text = objWh.pin
        txtPhoneNo.Text = objWh.phone
        txtMobileNo.Text = objWh.mobile
    End Sub
    Private Sub subClearAllFields()
        txtWhId.Text = ""
        txtName.Text = ""
        txtAddLine1.Text = ""
        txtAddLine2.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtPinNo.Text = ""
        txtPhoneNo.Text = ""
        txtMobileNo.Text = ""
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        On Error GoTo L0

        '-- Validate the fields
        If Not (fnValidateFields()) Then Exit Sub

        ' The transaction spans subSave only; fields are cleared only after the commit, so a
        ' failed save keeps the entry on screen.
        rv_global.StartTransaction()
        '-- No errors, save
        subSave()
        rv_global.CommitTransaction()

        '-- All ok, reset the screen
        subClearAllFields()
        cboAction.Focus()

        Exit Sub
L0:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub
    Private Function fnValidateFields() As Boolean
        ' Any runtime error skips to the next statement, so all checks still run and their
        ' messages are collected.
        On Error Resume Next

        Dim strMessage As String = ""
        Dim strRetValidate As String = ""
        Dim objWh As clsWarehouse = Nothing

        If intFormState <> eFormState.statNew Then
            strRetValidate = fnValidateWh(txtWhId.Text, objWh, False, False)
        Else
            ' New mode requires a numeric ID; the flag values passed here differ from those in the
            ' other modes.
            strRetValidate = fnValidateNumeric(txtWhId.Text, strRetValidate, "0", lblWhId.Text, False, True)
            If strRetValidate = "" Then
                objWh = New clsWarehouse(CInt(Val(txtWhId.Text)))
                If Not (objWh Is Nothing) Then
                    strRetValidate = lblWhId.Text & " Already Exists."
                End If
            End If
        End If

        If strRetValidate <> "" Then
            txtWhId.Focus()
            ' Messages are joined with line breaks, so the combined text starts with a blank line.
            strMessage = strMessage & vbNewLine & strRetValidate
        End If
        If Trim(txtName.Text) = "" Then
            txtName.Focus()
            strMessage = strMessage + vbNewLine & "Warehouse name is needed"
        End If
        If Trim(txtAddLine1.Text) = "" Then
            txtAddLine1.Focus()
            strMessage = strMessage + vbNewLine & "Address Line 1 is needed"
        End If

        If strMessage <> "" Then
            mesgHandler(strMessage, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub subSave()
        On Error GoTo L0

        rv_global.StartTransaction()
        Dim objWh As clsWarehouse
        ' New mode builds an empty object and assigns the typed ID; the other modes construct the
        ' object from that ID.
        If intFormState = eFormState.statNew Then
            objWh = New clsWarehouse
            objWh.Wh = CInt(Val(txtWhId.Text))
        Else
            objWh = New clsWarehouse(CInt(Val(txtWhId.Text)))
        End If
        '-- Set the warehouse object
        With objWh
            .wh_name = Trim(txtName.Text)
            .add_line1 = Trim(txtAddLine1.Text)
            .add_line2 = Trim(txtAddLine2.Text)
            .city = Trim(txtCity.Text)
            .state = Trim(txtState.Text)
            .pin = Trim(txtPinNo.Text)
            .phone = Trim(txtPhoneNo.Text)
            .mobile = Trim(txtMobileNo.Text)
            ' In delete mode the field values are still copied from the disabled text boxes before
            ' Delete is called.
            If intFormState = eFormState.statDelete Then .Delete() Else .Save()
        End With

        objWh = Nothing
        rv_global.CommitTransaction()
        Exit Sub
L0:
        ' The error goes back to cmdSave_Click, which shows it and keeps the entry on screen.
        Dim exSave As Exception = Err.GetException()
        rv_global.RollbackTransaction()
        Throw exSave
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region
End Class
