Public Class frmStoreMaster
    ''' <summary>
    ''' Holds the master-action list loaded on form load. The combo text and the key lookup in
    ''' cboAction_SelectedIndexChanged both go through it, so it must be set before any selection.
    ''' </summary>
    Dim enumMasterActions As clsEnumerate
    ''' <summary>
    ''' Current mode. fnValidateFields, subSave and txtStoreId_LostFocus all branch on it, and only
    ''' subSetFormState changes it.
    ''' </summary>
    Dim intFormState As eFormState = eFormState.statView

    Public Sub showForm()
        On Error GoTo errHandler
        ' Any access type lets the form open; the finer View, Edit and Delete rights then decide
        ' which actions the load handler offers.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
        Exit Sub
errHandler:
        frmError.showForm()
    End Sub
    Private Sub frmStoreMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandler
        ' The action list must be loaded before any items are added, because each item is the
        ' display text for an eFormState value.
        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        cboAction.Items.Clear()
        ' Items are added in a fixed order of View, New, Edit, Delete, each only if the user holds
        ' the matching right; New and Edit both depend on Edit access.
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
        ' Moving the index from -1 to 0 raises SelectedIndexChanged, so the first permitted action
        ' becomes the starting mode. With no rights the list stays empty and the mode stays View.
        If cboAction.Items.Count > 0 Then
            cboAction.SelectedIndex = 0
        End If
        LocalizeContainer(Me)
        Exit Sub
errHandler:
        frmError.showForm()
    End Sub
    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        On Error GoTo errHandler
        ' The selected text is mapped back to its key, and Val turns that key into the number
        ' passed as the eFormState; a key of "2" becomes 2.
        subSetFormState(Val(enumMasterActions.getKey(cboAction.SelectedItem)))
        Exit Sub
errHandler:
        frmError.showForm()
    End Sub
    Private Sub subSetFormState(ByVal v_intState As eFormState)
        ' Every branch clears the fields, so switching mode drops anything typed. The cases differ
        ' in whether the fields are editable and whether the store lookup button works, which is
        ' off only for New because a new id is typed rather than picked.
        Select Case v_intState
            Case eFormState.statNew
                subEnableDisableControls(True)
                cmdStoreLu.Enabled = False
                subClearAllFields()
            Case eFormState.statView
                subEnableDisableControls(False)
                cmdStoreLu.Enabled = True
                subClearAllFields()
            Case eFormState.statEdit
                subEnableDisableControls(True)
                cmdStoreLu.Enabled = True
                subClearAllFields()
            Case eFormState.statDelete
                subEnableDisableControls(False)
                cmdStoreLu.Enabled = True
                ' Delete keeps the fields read-only but still needs the save button, since
                ' cmdSave_Click is what carries out the delete.
                cmdSave.Enabled = True
                subClearAllFields()
        End Select
        ' The state is recorded after the controls are set, so everything that reads intFormState
        ' sees the mode the screen now shows.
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
        txtWhId.Enabled = v_blnEnableFlag
        txtWareHouseName.Enabled = v_blnEnableFlag
    End Sub
    Private Sub txtWhId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWhId.LostFocus
        Dim objWh As clsWarehouse = Nothing
        ' A non-empty message means the id did not resolve to a warehouse, so the name box is
        ' cleared rather than left showing an older warehouse.
        If fnValidateWh(txtWhId.Text, objWh, False, True) <> "" Then
            txtWareHouseName.Clear()
            Exit Sub
        End If
        subShowWh(objWh)
    End Sub

    Private Sub cmdWhLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWhLu.Click
        On Error GoTo errHandler
        Dim objWh As New clsWarehouse
        objWh = fnWarehouseLookup()
        If objWh IsNot Nothing Then
            ' Focus moves past the lookup button before the found warehouse is shown.
            cmdWhLu.SelectNextControl(cmdWhLu, True, True, True, True)
            subShowWh(objWh)
        End If
        Exit Sub
errHandler:
        frmError.showForm()
    End Sub
    Private Sub subShowWh(ByVal objWh As clsWarehouse)
        txtWhId.Text = objWh.Wh
        txtWareHouseName.Text = objWh.wh_name
    End Sub
    Private Sub subClearAllFields()
        txtStoreId.Clear()
        txtName.Clear()
        txtAddLine1.Clear()
        txtAddLine2.Clear()
        txtCity.Clear()
        txtState.Clear()
        txtPinNo.Clear()
        txtPhoneNo.Clear()
        txtMobileNo.Clear()
        txtWhId.Clear()
        txtWareHouseName.Clear()
    End Sub
    Private Sub subShowStore(ByVal objStore As clsStore)
        With objStore
            txtStoreId.Text = .Store
            txtName.Text = .StoreName
            txtAddLine1.Text = .AddressLine1
            txtAddLine2.Text = .AddressLine2
            txtCity.Text = .City
            txtState.Text = .State
            txtPinNo.Text = .Pin
            txtPhoneNo.Text = .Phone
            txtMobileNo.Text = .Mobile
            ' The store holds only the warehouse id, so a warehouse object is built from that id
            ' to fill both warehouse boxes.
            subShowWh(New clsWarehouse(.WarehouseID))
        End With
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo errHandler
        ' Validation shows its own messages, so a failed check just returns with nothing written.
        If fnValidateFields() = False Then
            Exit Sub
        End If
        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        ' Fields are cleared only after the commit; on error the handler runs instead and the
        ' typed values stay on screen.
        subClearAllFields()
        cboAction.Focus()
        Exit Sub
errHandler:
        frmError.showForm()
        ' The error form is shown first, and then the transaction is rolled back.
        rv_global.RollbackTransaction()
    End Sub

    Private Function fnValidateFields() As Boolean
        ' Resume Next lets each check run even if an earlier one raised an error, so every problem
        ' found is gathered into one message.
        On Error Resume Next
        Dim strMesg As String = ""
        Dim strReturnMsg As String = ""
        Dim objStore As clsStore = Nothing
        Dim objWh As clsWarehouse = Nothing

        ' For View, Edit and Delete the id must name an existing store; for New it must be numeric
        ' and is then looked up to block duplicates.
        If intFormState <> eFormState.statNew Then
            strReturnMsg = fnValidateStore(txtStoreId.Text, objStore, False, False)
        Else
            strReturnMsg = fnValidateNumeric(txtStoreId.Text, strReturnMsg, "0", lblStoreId.Text, False, True)
            If strReturnMsg = "" Then
                objStore = New clsStore(Val(txtStoreId.Text))
                If objStore IsNot Nothing Then
                    strReturnMsg = lblStoreId.Text & " Already Exists."
                End If
            End If
        End If
        If strReturnMsg <> "" Then
            ' Each failing check takes focus in turn, so the cursor ends on the last failing
            ' field. Each message is prefixed with a line break, so a blank name and a blank
            ' address give two lines.
            txtStoreId.Focus()
            strMesg = strMesg & vbCrLf & strReturnMsg
        End If
        If Trim(txtName.Text) = "" Then
            txtName.Focus()
            strMesg = strMesg & vbCrLf & "Store name is needed"
        End If
        If Trim(txtAddLine1.Text) = "" Then
            txtAddLine1.Focus()
            strMesg = strMesg & vbCrLf & "Address Line 1 is needed"
        End If
        strReturnMsg = fnValidateWh(txtWhId.Text, objWh, False, False)
        If strReturnMsg <> "" Then
            txtWhId.Focus()
            strMesg = strMesg & vbCrLf & strReturnMsg
        End If
        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function
    Private Sub subSave()
        On Error GoTo errHandler
        ' StartTransaction is called here as well as in cmdSave_Click, and each exit path below
        ' pairs it with a commit or a rollback.
        rv_global.StartTransaction()
        Dim objStore As clsStore
        ' New creates a store with the typed id; the other modes load the existing record by id so
        ' the edited values overwrite it.
        If intFormState = eFormState.statNew Then
            objStore = New clsStore
            objStore.Store = Val(txtStoreId.Text)
        Else
            objStore = New clsStore(Val(txtStoreId.Text))
        End If
        With objStore
            .StoreName = Trim(txtName.Text)
            .AddressLine1 = Trim(txtAddLine1.Text)
            .AddressLine2 = Trim(txtAddLine2.Text)
            .City = Trim(txtCity.Text)
            .State = Trim(txtState.Text)
            .Pin = Trim(txtPinNo.Text)
            .Phone = Trim(txtPhoneNo.Text)
            .Mobile = Trim(txtMobileNo.Text)
            ' Val reads the leading number from the text, so "12" gives 12 and non-numeric text
            ' gives 0.
            .WarehouseID = Val(txtWhId.Text)
            ' Delete mode still copies the field values onto the object before deleting it.
            If intFormState = eFormState.statDelete Then .Delete() Else .Save()
        End With
        objStore = Nothing
        rv_global.CommitTransaction()
        Exit Sub
errHandler:
        ' The exception is captured before the rollback, so the original error, not one from the
        ' rollback, is rethrown to cmdSave_Click.
        Dim exSave As Exception = Err.GetException()
        rv_global.RollbackTransaction()
        Throw exSave
    End Sub

    Private Sub cmdStoreLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStoreLu.Click
        Dim objStore As clsStore = fnStoreLookup()
        If objStore IsNot Nothing Then
            subShowStore(objStore)
        End If
    End Sub

    Private Sub txtStoreId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStoreId.LostFocus
        Dim objStore As clsStore = Nothing
        ' In New mode this only warns about a non-numeric or already-used id and leaves the text
        ' as typed; fnValidateFields checks the id again at save.
        If intFormState = eFormState.statNew Then
            If Not IsNumeric(txtStoreId.Text) Then
                mesgHandler(lblStoreId.Text & " should be numeric.", eMesgType.Informative)
                Exit Sub
            End If
            If rvDbFunct.isStoreExists(Val(txtStoreId.Text)) = True Then
                mesgHandler(lblStoreId.Text & " already exists.", eMesgType.Informative)
                Exit Sub
            End If
        Else
            ' In the other modes a valid id fills the whole form from the stored record.
            If fnValidateStore(txtStoreId.Text, objStore, False, True) <> "" Then Exit Sub
            subShowStore(objStore)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
