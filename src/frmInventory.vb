''' <summary>
''' Shows one product's stock in each warehouse (minimum, maximum and available quantity) and lets
''' the user change it in Edit state. Choosing a SKU by typing or lookup loads the grid through
''' subShowSku, which also records a baseline snapshot of the form. In Edit state, a grid row or
''' warehouse id is loaded into the edit region, and cmdAdd writes it back into the grid; nothing is
''' stored until fnSave walks every grid row inside one transaction. gObjSku, intFormState and
''' objPrevSnapshot are shared by most handlers, and FormClosing compares the form against the
''' snapshot to offer saving.
''' </summary>
Public Class frmInventory

  ''' <summary>
  ''' Maps between the action combo's display text and eFormState values, in both directions.
  ''' </summary>
  Private enumMasterActions As clsEnumerate
  ''' <summary>
  ''' Starts in View; FormClosing skips the unsaved-data check in View, and cmdAdd re-enables
  ''' warehouse entry only in Edit.
  ''' </summary>
  Private intFormState As eFormState = eFormState.statView
  ''' <summary>
  ''' Product whose rows are in the grid; Nothing after a failed SKU validation, which makes grid
  ''' clicks do nothing.
  ''' </summary>
  Private gObjSku As clsProduct
  ''' <summary>
  ''' Baseline for unsaved-change detection; stays Nothing until a product has been shown, and then
  ''' closing never prompts.
  ''' </summary>
  Private objPrevSnapshot As clsSnapShot = Nothing

  Public Sub showForm()
    On Error GoTo ErrorHandler
    ' Any access type is enough to open the screen; without one, a blocking message is shown and
    ' the form is never displayed.
    If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
      'Not a permitted user, so notify
      mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
      Exit Sub
    End If
    Me.MdiParent = mdiMain
    Me.Show()
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  Private Sub frmInventory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    On Error GoTo ErrorHandler
    'Do not check for unsaved data on window closing in view mode
    If intFormState = eFormState.statView Then Exit Sub

    ' No product was ever loaded, so there is no baseline to compare against.
    If objPrevSnapshot Is Nothing Then Exit Sub

    Dim objCurrSnapshot As New clsSnapShot(Me)
    If objCurrSnapshot.isIdentical(objPrevSnapshot) Then Exit Sub
    ' Yes keeps the form open if saving fails, No closes without saving, and Cancel always keeps
    ' it open.
    Select Case mesgHandler("Do you want to save the unsaved data?", eMesgType.QuestionYesNoCancel)
      Case MsgBoxResult.Yes
        If Not fnSave() Then
          'if save fails, do not close form
          e.Cancel = True
        End If
      Case MsgBoxResult.No
        'User choose to quit without saving so proceed
      Case MsgBoxResult.Cancel
        'Documet save cancelled: Do not close form and continue working
        e.Cancel = True
    End Select
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  Private Sub frmInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    On Error GoTo ErrorHandler

    enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
    cboAction.Items.Clear()
    ' The View entry must be added first, because both Load and cmdSave_Click select index 0 to
    ' mean View.
    cboAction.Items.Add(enumMasterActions.getValue(eFormState.statView))
    cboAction.Items.Add(enumMasterActions.getValue(eFormState.statEdit))
    ' Setting the index raises SelectedIndexChanged, which runs subSetFormState and disables the
    ' edit controls.
    cboAction.SelectedIndex = 0 'set default to View Action
    Call LocalizeContainer(Me)
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  Private Sub txtSku_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.GotFocus
    txtSku.SelectAll()
  End Sub
  Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
    On Error GoTo ErrorHandler

    Dim objSku As clsProduct = Nothing
    Dim mesgStr As String = ""

    ' Cleared before validating, so an invalid SKU leaves no current product even though the old
    ' grid rows stay visible.
    gObjSku = Nothing
    mesgStr = fnValidateSku(txtSku.Text, objSku, False, True)
    ' Any non-empty message means the SKU was rejected.
    If mesgStr <> "" Then
      Exit Sub
    End If

    gObjSku = objSku

    'display Long Desc, Item Location details
    subShowSku(objSku)
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  Private Sub cmdSkuLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSkuLookup.Click
    On Error GoTo ErrorHandler

    Dim objSku As clsProduct
    ' Returns Nothing when the lookup is cancelled.
    objSku = fnSkuLookup("")

    If objSku Is Nothing Then Exit Sub

    txtSku.Text = objSku.SkuNo
    cmdSkuLookup.SelectNextControl(cmdSkuLookup, True, True, True, True)
    subShowSku(objSku)
    gObjSku = objSku
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  ''' <summary>
  ''' Rebuilds the grid with one row per warehouse entry of the product and resets the
  ''' unsaved-change baseline.
  ''' </summary>
  Private Sub subShowSku(ByVal objProduct As clsProduct)
    txtLongDesc.Text = objProduct.longDesc
    'clear the item location grid
    grdItemLoc.Rows.Clear()

    ' Grid quantities use the product's own quantity format, the same format subEditInventory uses
    ' for the text boxes.
    grdItemLoc.Columns(colMinQty.Index).DefaultCellStyle.Format = objProduct.QtyFormat
    grdItemLoc.Columns(colMaxQty.Index).DefaultCellStyle.Format = objProduct.QtyFormat
    grdItemLoc.Columns(colAvailQty.Index).DefaultCellStyle.Format = objProduct.QtyFormat
    grdItemLoc.Columns(colOrigAvailQty.Index).DefaultCellStyle.Format = objProduct.QtyFormat

    Dim objWarehouse As clsWarehouse
    For Each objInventory As clsInventory In objProduct.getWarehouseList()
      objWarehouse = New clsWarehouse(objInventory.WH)
      ' Available quantity goes into both the original and the current column, with a blank
      ' reason, so an untouched row has equal values and needs no reason.
      grdItemLoc.Rows.Add(objInventory.WH, objWarehouse.wh_name, objInventory.MinimumQty, objInventory.MaxQty, objInventory.AvailableQty, _
                          objInventory.AvailableQty, "")
      'To unselect the current row
      grdItemLoc.Rows(grdItemLoc.RowCount - 1).Selected = False
    Next

    subClearEditRegion()
    ' The snapshot is taken after the edit region is cleared, so a product that is only viewed
    ' never triggers the save prompt.
    objPrevSnapshot = New clsSnapShot(Me)
  End Sub

  Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
    On Error GoTo ErrorHandler

    If Not fnSave() Then Exit Sub
    ' Clears the SKU, grid and edit region but keeps gObjSku and the snapshot that fnSave just
    ' refreshed.
    subResetForm()
    cboAction.Focus()
    ' Returning to index 0 switches back to View through SelectedIndexChanged.
    cboAction.SelectedIndex = 0
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
    On Error GoTo ErrorHandler

    ' Load filled the combo with getValue of eFormState members, so getKey on the selected text
    ' returns that member's number, which is cast back.
    subSetFormState(CType(Val(enumMasterActions.getKey(cboAction.SelectedItem)), eFormState))

    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  ''' <summary>
  ''' View disables editing and Edit enables it; any other state is only recorded.
  ''' </summary>
  Private Sub subSetFormState(ByVal v_intState As eFormState)

    Dim previousState As eFormState
    previousState = intFormState

    Select Case v_intState
      Case eFormState.statView
        subEnableDisableControls(False)
      Case eFormState.statEdit
        subEnableDisableControls(True)
        ' The grid is cleared only when leaving statNew for Edit.
        If previousState = eFormState.statNew Then
          grdItemLoc.Rows.Clear()
        End If
    End Select

    ' Stored last, so previousState above still holds the old state.
    intFormState = v_intState
  End Sub

  ''' <summary>
  ''' SKU entry, its lookup, the action combo and Cancel are not in this list, so they stay usable
  ''' in both states.
  ''' </summary>
  Private Sub subEnableDisableControls(ByVal v_EnableFlag As Boolean)
    grdItemLoc.Enabled = v_EnableFlag
    txtWhId.Enabled = v_EnableFlag
    txtMinQty.Enabled = v_EnableFlag
    txtMaxQty.Enabled = v_EnableFlag
    txtAvailQty.Enabled = v_EnableFlag
    txtReason.Enabled = v_EnableFlag
    cmdReasonLu.Enabled = v_EnableFlag
    cmdWhLookup.Enabled = v_EnableFlag
    cmdAdd.Enabled = v_EnableFlag
    cmdSave.Enabled = v_EnableFlag
  End Sub

  Private Sub cmdReasonLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReasonLu.Click
    Dim objReason As clsReason

    objReason = fnReasonLookup(1)

    ' Nothing means the lookup was cancelled, and the reason boxes keep their values.
    If objReason Is Nothing Then Exit Sub

    subShowReaon(objReason)
  End Sub

  Private Sub subShowReaon(ByVal objReason As clsReason)
    txtReason.Text = objReason.ReasonCode
    txtReasonDesc.Text = objReason.ReasonDescription
  End Sub

  Private Sub txtReason_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReason.LostFocus
    Dim objReason As clsReason = Nothing

    ' An invalid code keeps the typed text but blanks the description; fnValidateEditRegion
    ' reports the error when Add is pressed.
    If fnValidateReasonCode(txtReason.Text, objReason, False, True) <> "" Then
      txtReasonDesc.Text = ""
      Exit Sub
    End If
    subShowReaon(objReason)
  End Sub

  Private Sub cmdWhLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWhLookup.Click

    ' Only fills id and name; unlike txtWhId_LostFocus, it does not load an existing grid row's
    ' quantities.
    Dim objWarehouse As clsWarehouse = fnWarehouseLookup()
    If objWarehouse Is Nothing Then
      'Lookup cancel button was pressed
      Exit Sub
    End If
    txtWhId.Text = objWarehouse.Wh
    txtWhDesc.Text = objWarehouse.wh_name
  End Sub

  Private Sub subEditInventory(ByVal v_objSku As clsProduct, ByVal v_intWh As Integer, _
                Optional ByVal v_intReason As Integer = 11)
    ' Values come from the stored record for this product and warehouse, or from the grid row
    ' when none is stored yet.
    Dim objInventory As clsInventory = getInventoryObject(v_objSku.SkuNo, v_intWh)
    ' When a stored record exists, its values are used instead of the grid's, so quantities
    ' already changed in the grid by Add are not shown here. Callers reach this only for a
    ' warehouse that is already in the grid.
    If objInventory Is Nothing Then
      Dim intRow As Integer = fnGetRowNum(v_intWh)
      objInventory = New clsInventory(v_objSku.SkuNo, v_intWh, Val(grdItemLoc.Item(colMinQty.Index, intRow).Value), _
                        Val(grdItemLoc.Item(colMaxQty.Index, intRow).Value), Val(grdItemLoc.Item(colAvailQty.Index, intRow).Value), "")
    End If

    txtWhId.Text = objInventory.WH
    txtWhDesc.Text = objInventory.getWhObject.wh_name

    txtMinQty.Text = Format(objInventory.MinimumQty, v_objSku.QtyFormat)
    txtMaxQty.Text = Format(objInventory.MaxQty, v_objSku.QtyFormat)

    ' Original and current available quantities start equal, and cmdAdd treats them as unchanged
    ' while they stay equal.
    txtOrigAvailQty.Text = Format(objInventory.AvailableQty, v_objSku.QtyFormat)
    txtAvailQty.Text = Format(objInventory.AvailableQty, v_objSku.QtyFormat)

    ' Callers pass -1 when the grid row has no reason, which leaves the reason boxes untouched.
    If v_intReason >= 0 Then
      txtReason.Text = v_intReason

      Dim objReason As New clsReason(v_intReason)
      txtReasonDesc.Text = objReason.ReasonDescription
    End If
    txtAvailQty.Focus()
    ' The warehouse is locked while one row is being edited; cmdAdd unlocks it again in Edit
    ' state.
    txtWhId.Enabled = False
    cmdWhLookup.Enabled = False
  End Sub

  Private Sub subClearEditRegion()
    txtWhId.Text = ""
    txtWhDesc.Text = ""

    txtMinQty.Text = ""
    txtMaxQty.Text = ""

    ' An empty original quantity marks a new warehouse entry, and fnValidateEditRegion then
    ' requires the reason to be empty.
    txtOrigAvailQty.Text = ""
    txtAvailQty.Text = ""

    txtReason.Text = ""
    txtReasonDesc.Text = ""
  End Sub

  Private Sub subResetForm()
    'clear all fields and enter the processing state of data entering
    txtSku.Text = ""
    txtLongDesc.Text = ""
    grdItemLoc.Rows.Clear()
    subClearEditRegion()
  End Sub

  Private Sub grdItemLoc_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdItemLoc.CellClick
    On Error GoTo ErrorHandler
    ' Rows cannot be edited or marked for deletion until a valid product is loaded.
    If gObjSku Is Nothing Then Exit Sub

    If grdItemLoc.CurrentCell.ColumnIndex = colDelete.Index Then
      'toggle delete column value
      grdItemLoc.CurrentRow.Cells(colDelete.Index).Value = Not grdItemLoc.CurrentRow.Cells(colDelete.Index).Value
      grdItemLoc.CommitEdit(DataGridViewDataErrorContexts.Commit)
    Else
      'Make the clicked Row to the edit mode to update min, max and avail qty
      If CStr(grdItemLoc.Item(colReason.Index, grdItemLoc.CurrentRow.Index).Value) = "" Then
        'No previous reason existed...show as no reason value in the lookup list
        subEditInventory(gObjSku, Val(grdItemLoc.CurrentRow.Cells(colWhId.Index).Value), -1)
      Else
        subEditInventory(gObjSku, Val(grdItemLoc.CurrentRow.Cells(colWhId.Index).Value), _
                          Val(grdItemLoc.CurrentRow.Cells(colReason.Index).Value))
      End If
      ' Puts the cursor on the available quantity, the field whose change requires a reason code.
      txtAvailQty.Focus()
    End If

    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  ''' <summary>
  ''' Writes edit-region values into the grid: a warehouse not yet in the grid gets a new row, and
  ''' an existing row is overwritten in place.
  ''' </summary>
  Private Sub subUpsertRecord(ByVal objSku As clsProduct, ByVal v_intWh As Integer, ByVal v_dblMinQty As Double, _
            ByVal v_dblMaxQty As Double, ByVal v_dblOrigAvailQty As Double, ByVal v_dblAvailQty As Double, _
            ByVal v_intReason As Integer)
    Dim intCurrRowNum As Integer
    Dim objReason As clsReason
    Dim objWarehouse As clsWarehouse
    Dim strReasonCode As String = ""
    Dim strReasonDesc As String = ""

    intCurrRowNum = fnGetRowNum(v_intWh)
    If intCurrRowNum < 0 Then
      objWarehouse = New clsWarehouse(v_intWh)
      ' A reason of 0 or less, for example Val of an empty text box, leaves the reason cell and
      ' its tooltip blank.
      If v_intReason > 0 Then
        objReason = New clsReason(v_intReason)
        strReasonCode = objReason.ReasonCode
        strReasonDesc = objReason.ReasonDescription
      End If
      grdItemLoc.Rows.Add(objWarehouse.Wh, objWarehouse.wh_name, v_dblMinQty, _
                           v_dblMaxQty, v_dblOrigAvailQty, v_dblAvailQty, strReasonCode)
      grdItemLoc.Item(colReason.Index, grdItemLoc.RowCount - 1).ToolTipText = strReasonDesc
    Else
      grdItemLoc.Item(colMinQty.Index, intCurrRowNum).Value = v_dblMinQty
      grdItemLoc.Item(colMaxQty.Index, intCurrRowNum).Value = v_dblMaxQty
      grdItemLoc.Item(colOrigAvailQty.Index, intCurrRowNum).Value = v_dblOrigAvailQty
      grdItemLoc.Item(colAvailQty.Index, intCurrRowNum).Value = v_dblAvailQty

      If v_intReason > 0 Then
        ' Existing rows store the reason number in the cell, with the description shown as the
        ' tooltip.
        grdItemLoc.Item(colReason.Index, intCurrRowNum).Value = v_intReason
        objReason = New clsReason(v_intReason)
        grdItemLoc.Item(colReason.Index, intCurrRowNum).ToolTipText = objReason.ReasonDescription
      Else
        grdItemLoc.Item(colReason.Index, intCurrRowNum).Value = ""
        objReason = New clsReason(v_intReason)
        grdItemLoc.Item(colReason.Index, intCurrRowNum).ToolTipText = ""
      End If
    End If
  End Sub

  Private Function fnGetRowNum(ByVal v_intWh As Integer)
    'This function checks whether the Warehouse exists in the Grid and return its row number
    'otherwise this returns -1 showing that the Warehouse is not in the Inventory
    Dim i As Integer
    ' Linear scan that returns the first row whose warehouse matches numerically, so a cell of
    ' "007" matches 7.
    For i = 0 To grdItemLoc.RowCount - 1
      If Val(grdItemLoc.Item(colWhId.Index, i).Value) = v_intWh Then
        Return i
      End If
    Next
    Return -1
  End Function

  Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
    On Error GoTo ErrorHandler

    'validate the input first
    If Not fnValidateEditRegion() Then Exit Sub

    'If there is no change in the record do not add it to the grid
    If Val(txtOrigAvailQty.Text) = Val(txtAvailQty.Text) Then
      subClearEditRegion()
      'Do not reset the Form State when the Add button is clicked
      If intFormState = eFormState.statEdit Then
        ' subEditInventory locked warehouse entry; it is unlocked again so the next warehouse can
        ' be chosen.
        txtWhId.Enabled = True
        cmdWhLookup.Enabled = True
      End If
      Exit Sub
    End If

    ' An empty reason box gives 0, which subUpsertRecord stores as no reason.
    subUpsertRecord(gObjSku, Val(txtWhId.Text), Val(txtMinQty.Text), Val(txtMaxQty.Text), _
            Val(txtOrigAvailQty.Text), Val(txtAvailQty.Text), Val(txtReason.Text))

    subClearEditRegion()
    txtWhId.Focus()
    'Do not reset the Form State when the Add button is clicked
    If intFormState = eFormState.statEdit Then
      txtWhId.Enabled = True
      cmdWhLookup.Enabled = True
    End If
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  ''' <summary>
  ''' Collects every failing check into one blocking message and puts focus on the first failing
  ''' field.
  ''' </summary>
  Private Function fnValidateEditRegion() As Boolean
    Dim mesgStr As String = ""
    Dim mesgLine As String = ""
    Dim objReason As clsReason = Nothing
    Dim objWarehouse As clsWarehouse = Nothing

    'Check Warehouse
    mesgLine = fnValidateWh(txtWhId.Text, objWarehouse, False, False)
    If mesgLine <> "" Then
      ' mesgStr is still empty only for the first failure, so focus goes to the earliest bad
      ' field.
      If mesgStr = "" Then txtWhId.Focus()
      mesgStr &= vbNewLine & mesgLine
    End If

    'Check Min Qty
    mesgLine = fnValidateNumeric(txtMinQty.Text, mesgLine, "0", lblMinQty.Text, False, False)
    If mesgLine <> "" Then
      If mesgStr = "" Then txtMinQty.Focus()
      mesgStr &= vbNewLine & mesgLine
    End If

    'Check Max Qty
    mesgLine = fnValidateNumeric(txtMaxQty.Text, mesgLine, "0", lblMaxQty.Text, False, False)
    If mesgLine <> "" Then
      If mesgStr = "" Then txtMaxQty.Focus()
      mesgStr &= vbNewLine & mesgLine
    End If

    'Check Avail Qty
    mesgLine = fnValidateNumeric(txtAvailQty.Text, mesgLine, "0", lblAvailQty.Text, False, False)
    If mesgLine <> "" Then
      If mesgStr = "" Then txtAvailQty.Focus()
      mesgStr &= vbNewLine & mesgLine
    End If

    'Check Reason Code
    If txtOrigAvailQty.Text <> "" And txtOrigAvailQty.Text <> txtAvailQty.Text Then
      'Orig. Avail Qty is different from Avail Qty so check Reason Code
      mesgLine = fnValidateReasonCode(txtReason.Text, objReason, False, False)
      If mesgLine <> "" Then
        If mesgStr = "" Then txtReason.Focus()
        mesgStr &= vbNewLine & mesgLine
      End If
    Else
      'Orig. Avail Qty is same as Avail Qty
      'Reason code must be empty when the Inventory is not updated
      'Check Reason Code is empty
      If Trim(txtReason.Text) <> "" Then
        If mesgStr = "" Then txtReason.Focus()
        mesgStr &= vbNewLine & "When Inventory is not updated (i.e when Orig. Avail Qty <> Avail Qty), reason code should be empty"
      End If
    End If

    If mesgStr = "" Then Return True 'Successful Validation

    'Validation failure
    Call mesgHandler(mesgStr, eMesgType.Blocking)
    Return False
  End Function


  Private Sub txtWhId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWhId.LostFocus
    'when Warehouse loses focus, look for existing record for the product, warehouse
    On Error GoTo ErrorHandler

    Dim objWarehouse As clsWarehouse = Nothing
    ' An invalid warehouse clears the whole edit region, including the typed id.
    If fnValidateWh(txtWhId.Text, objWarehouse, False, True) <> "" Then
      'No Warehouse object exists
      subClearEditRegion()
      Exit Sub
    End If

    txtWhDesc.Text = objWarehouse.wh_name
    Dim intRowNum As Integer = fnGetRowNum(objWarehouse.Wh)
    ' For a warehouse not yet in the grid, the typed quantities are left as they are for a new
    ' entry.
    If intRowNum < 0 Then
      'record is new
      Exit Sub
    End If

    ' A Nothing cell converts to Nothing, which VB compares equal to "", so such a row is treated
    ' as having no reason.
    Dim strReason As String = grdItemLoc.Item(colReason.Index, intRowNum).Value
    If strReason = "" Then
      subEditInventory(gObjSku, objWarehouse.Wh, -1)
    Else
      subEditInventory(gObjSku, objWarehouse.Wh, Val(strReason))
    End If

    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  Private Sub grdItemLoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdItemLoc.KeyDown
    On Error GoTo ErrorHandler
    ' Delete toggles the same flag as clicking the delete column, so pressing it twice restores
    ' the row. Rows are only flagged here; fnSave performs the deletion.
    If e.KeyCode = Keys.Delete Then
      'delete the current item
      grdItemLoc.CurrentRow.Cells(colDelete.Index).Value = Not grdItemLoc.CurrentRow.Cells(colDelete.Index).Value
      grdItemLoc.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End If
    Exit Sub
ErrorHandler:
    frmError.showForm()
  End Sub

  ''' <summary>
  ''' Checks that the SKU box still holds a valid SKU and that it is the product whose rows are in
  ''' the grid.
  ''' </summary>
  Private Function fnValidateInputs() As Boolean
    Dim mesgStr As String = ""
    Dim objSku As clsProduct = Nothing
    Dim intSku As Integer = -1
    Dim mesgLine As String

    'Check Sku
    If IsNumeric(txtSku.Text) Then intSku = Val(txtSku.Text)
    mesgLine = fnValidateSku(txtSku.Text, objSku, False, False)
    If mesgLine <> "" Then
      If mesgStr = "" Then txtSku.Focus()
      mesgStr &= vbNewLine & mesgLine
      ' Skips the comparison below, which reads gObjSku.
      GoTo checkSaveStatus
    End If
    If intSku <> gObjSku.SkuNo Then
      If mesgStr = "" Then txtSku.Focus()
      mesgStr &= vbNewLine & lblSku.Text & " has changed, please refresh"
    End If

checkSaveStatus:
    If mesgStr = "" Then Return True 'Successful saving

    'Saving failure
    Call mesgHandler(mesgStr, eMesgType.Blocking)
    Return False
  End Function

  Private Function fnSave() As Boolean

    On Error GoTo ErrorHandler

    ' Stays False unless every step below, including the commit, completes.
    fnSave = False
    If Not fnValidateInputs() Then Exit Function
    rv_global.StartTransaction()

    Dim i As Integer
    Dim intWh As Integer
    Dim dblMinQty As Double, dblMaxQty As Double, dblOrigAvailQty As Double, dblAvailQty As Double
    Dim intReason As Integer
    Dim blnDeleted As Boolean
    Dim objInventory As clsInventory

    For i = 0 To grdItemLoc.RowCount - 1
      intWh = Val(grdItemLoc.Item(colWhId.Index, i).Value)
      dblMinQty = Val(grdItemLoc.Item(colMinQty.Index, i).Value)
      dblMaxQty = Val(grdItemLoc.Item(colMaxQty.Index, i).Value)
      dblOrigAvailQty = Val(grdItemLoc.Item(colOrigAvailQty.Index, i).Value)
      dblAvailQty = Val(grdItemLoc.Item(colAvailQty.Index, i).Value)
      intReason = Val(grdItemLoc.Item(colReason.Index, i).Value)
      ' The delete flag set by the grid handlers; an unchecked row converts to False.
      blnDeleted = grdItemLoc.Item(colDelete.Index, i).Value

      objInventory = Nothing
      ' Nothing means no stored record could be loaded for this product and warehouse.
      objInventory = getInventoryObject(gObjSku.SkuNo, intWh)
      If objInventory Is Nothing Then
        ' A new row that was flagged for deletion writes nothing.
        If Not blnDeleted Then
          'create a new record with the entered values
          objInventory = New clsInventory(gObjSku.SkuNo, intWh, dblMinQty, dblMaxQty, dblAvailQty, "")
          objInventory.Save()
        End If
      Else
        If Not blnDeleted Then
          objInventory.MinimumQty = dblMinQty
          objInventory.MaxQty = dblMaxQty
          ' A changed available quantity goes through InventoryCount with the row's reason, plus
          ' an audit entry holding the old and new quantities. Otherwise only min and max are
          ' saved, through Save.
          If dblOrigAvailQty <> dblAvailQty Then
            objInventory.InventoryCount(dblAvailQty, intReason)
            clsAudit.InventoryCount(objInventory.SkuNo, objInventory.SkuCost, objInventory.WH, dblOrigAvailQty, dblAvailQty)
          Else
            objInventory.Save()
          End If
        Else
          objInventory.Delete()
        End If
      End If
    Next

    ' The baseline snapshot is refreshed before commit, so closing after a successful save does
    ' not prompt again.
    'Get the Current Snapshot as the Data entry is saved
    objPrevSnapshot = New clsSnapShot(Me)
    rv_global.CommitTransaction()
    fnSave = True
    Exit Function
ErrorHandler:
    ' Any error during validation or the row loop shows the error form, rolls back, and returns
    ' False, so FormClosing keeps the form open.
    frmError.showForm()
    rv_global.RollbackTransaction()
  End Function

  Private Function getInventoryObject(ByVal v_intSku As Integer, ByVal v_intWh As Integer) As clsInventory
    ' Any error raised while constructing leaves objInventory as Nothing, which callers read as no
    ' stored record.
    On Error Resume Next

    Dim objInventory As clsInventory = Nothing
    objInventory = New clsInventory(v_intSku, v_intWh)

    Return objInventory
  End Function

  Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
    'CloseForm
    Me.Close()
  End Sub

End Class
