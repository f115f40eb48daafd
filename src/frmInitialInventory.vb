''' <summary>
''' Lets the user set minimum, maximum, initial available quantity and location per SKU for the
''' current warehouse, staging edits in a grid before writing them all at once. Load fills the grid
''' from existing inventory, appends SKUs that have none, and takes a snapshot of the form as the
''' unsaved-change baseline. The edit region above the grid is filled by typing a SKU or using the
''' lookup, validated, then upserted into the grid by SKU. fnSave writes every grid row with a
''' minimum quantity inside one transaction, and refreshes the snapshot so closing after a save does
''' not prompt. On close, a differing snapshot triggers a save/discard/cancel prompt.
''' </summary>
Public Class frmInitialInventory

    ''' <summary>
    ''' Baseline form state for change detection; Nothing means Load never completed, and
    ''' FormClosing then skips the unsaved-data prompt.
    ''' </summary>
    Private objPrevSnapshot As clsSnapShot = Nothing
    'Initialize the Form
    Public Sub showForm()
        On Error GoTo ErrorHandler

        ' The access check runs before the form is attached or shown, so a user without rights
        ' sees only the message.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain

        Me.Show()

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmInitialInventory_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler

        'Abort the save, if the form was never initialized.
        If objPrevSnapshot Is Nothing Then Exit Sub

        'Check for unsaved data.
        Dim objCurrSnapshot As New clsSnapShot(Me)
        ' No prompt when the current form state matches the last snapshot, taken at load or after
        ' a successful save.
        If objCurrSnapshot.isIdentical(objPrevSnapshot) Then Exit Sub
        'Ask to confirm saving on close ESC or window close.
        Dim intRetval As MsgBoxResult = mesgHandler("Do you want to save the unsaved data?", eMesgType.QuestionYesNoCancel)

        ' Yes closes only if the save succeeds, Cancel always keeps the form open, and No closes
        ' and drops the edits.
        Select Case intRetval
            Case MsgBoxResult.Yes
                If Not fnSave() Then
                    e.Cancel = True
                End If
            Case MsgBoxResult.Cancel
                e.Cancel = True
            Case MsgBoxResult.No
                'Ignore the changes and exit
        End Select

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmInitialInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        ' Set Warehouse
        Dim objWarehouse As clsWarehouse = New clsWarehouse(rv_global.CurWhId)
        txtWhId.Text = objWarehouse.Wh
        txtWhDesc.Text = objWarehouse.wh_name


        ' Existing inventory goes through the upsert, so a SKU returned twice ends up in one row
        ' holding the later values.
        For Each objItemLoc As clsInventory In clsInventory.getAllInventory(rv_global.CurWhId)
            With objItemLoc
                subUpsertGrid(.SkuNo, .SkuDescription, .MinimumQty, .MaxQty, .AvailableQty, .LocationRef)
            End With
        Next

        ' SKUs with no inventory get a row with only SKU and description; their minimum-quantity
        ' cell stays empty, so fnSave skips them until a minimum is entered.
        For Each objItemLoc As clsInventory In clsInventory.getAllMissingInventory(rv_global.CurWhId)
            With objItemLoc
                grdItems.Rows.Add(objItemLoc.SkuNo, objItemLoc.SkuDescription)
            End With
        Next

        'Localize window
        LocalizeContainer(Me)

        'Take a snapshot state of the current child variables.
        objPrevSnapshot = New clsSnapShot(Me)

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub txtSku_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.GotFocus
        'Select the item on focus
        txtSku.SelectAll()
    End Sub

    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        On Error GoTo ErrorHandler

        Dim objProduct As clsProduct = Nothing
        Dim strMessage As String = ""
        ' The flags passed here differ from the ones used in fnValidateEditRegion.
        Dim strValErr As String = fnValidateSku(txtSku.Text, objProduct, False, True)

        ' On a validation error the method returns without a message, leaving the typed text and
        ' the focus as they are.
        If strValErr <> "" Then Exit Sub

        subShowSku(objProduct)
        txtMinQty.Focus()

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdSkuLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSkuLookup.Click
        On Error GoTo ErrorHandler

        ' Prompts for SKU look up form
        Dim objProduct As clsProduct = fnSkuLookup("")

        ' A Nothing result from the lookup leaves the edit region unchanged.
        If objProduct Is Nothing Then Exit Sub

        txtSku.Text = objProduct.SkuNo
        ' Moves focus past the lookup button to the next control in tab order.
        Me.cmdSkuLookup.SelectNextControl(cmdSkuLookup, True, True, True, True)

        subShowSku(objProduct)

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub subShowSku(ByVal objProduct As clsProduct)
        txtSku.Text = objProduct.SkuNo
        txtLongDesc.Text = objProduct.longDesc

        ' SKU and description are always shown, but the quantity and location boxes are refilled
        ' only when an inventory record exists for this SKU and warehouse; otherwise they keep
        ' their current text.
        If Not isInventoryExist(objProduct.SkuNo, CInt(Val(txtWhId.Text))) Then Exit Sub
        Dim objInventory As clsInventory = New clsInventory(objProduct.SkuNo, CInt(Val(txtWhId.Text)))

        ' Quantities use the product's own display format.
        txtMinQty.Text = Format(objInventory.MinimumQty, objProduct.QtyFormat)
        txtMaxQty.Text = Format(objInventory.MaxQty, objProduct.QtyFormat)
        txtAvailQty.Text = Format(objInventory.AvailableQty, objProduct.QtyFormat)
        txtLocation.Text = objInventory.LocationRef
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler

        ' A rejected entry or a rolled-back save has already been reported by fnSave.
        If Not fnSave() Then Exit Sub

        subResetForm()
        mesgHandler("Inventory Saved successfully.", eMesgType.Informative)
        txtSku.Focus()

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Clears only the edit region; grid rows are not touched.
    ''' </summary>
    Private Sub subClearEditRegion()
        txtSku.Clear()
        txtLongDesc.Clear()
        txtMinQty.Clear()
        txtMaxQty.Clear()
        txtAvailQty.Clear()
        txtLocation.Clear()
    End Sub

    Private Sub subResetForm()
    End Sub

    Private Sub subUpsertGrid(ByVal v_sku As Integer, ByVal v_LongDesc As String, ByVal v_dblMinQty As Double, ByVal v_dblMaxQty As Double, ByVal v_dblAvailQty As Double, ByVal v_strLocation As String)

        'Get the row number
        Dim intRow As Integer = CInt(fnGetRowNum(v_sku))
        ' A negative row index means the SKU is not in the grid yet, so a blank row is appended
        ' and then filled. Example: adding SKU 1005 while it sits in row 3 overwrites row 3
        ' instead of creating a duplicate.
        If intRow < 0 Then
            ' Need to insert a new Row
            intRow = grdItems.Rows.Add()
        End If

        grdItems.Item(colSku.Index, intRow).Value = v_sku
        grdItems.Item(colDesc.Index, intRow).Value = v_LongDesc
        grdItems.Item(colMinQty.Index, intRow).Value = v_dblMinQty
        grdItems.Item(colMaxQty.Index, intRow).Value = v_dblMaxQty
        grdItems.Item(colAvailQty.Index, intRow).Value = v_dblAvailQty
        grdItems.Item(colLocation.Index, intRow).Value = v_strLocation

    End Sub

    'Get the Index
    Private Function fnGetRowNum(ByVal v_intSku As Integer)
        For intCount As Integer = 0 To grdItems.RowCount - 1
            ' Val turns the cell value into a number, so the comparison is numeric, and the first
            ' matching row wins.
            If Val(grdItems.Item(colSku.Index, intCount).Value) = v_intSku Then
                Return intCount
            End If
        Next

        ' -1 tells subUpsertGrid to append a new row. With no declared return type the function
        ' returns Object, which is why callers wrap it in CInt.
        Return -1
    End Function

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        On Error GoTo ErrorHandler

        'validate the input
        If Not fnValidateEditRegion() Then Exit Sub

        ' Val reads the leading numeric part of the text, so "12abc" becomes 12 and empty text
        ' becomes 0.
        subUpsertGrid(CInt(Val(txtSku.Text)), txtLongDesc.Text, Val(txtMinQty.Text), Val(txtMaxQty.Text), Val(txtAvailQty.Text), txtLocation.Text.Trim)
        subClearEditRegion()
        txtSku.Focus()

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Function fnValidateEditRegion() As Boolean
        Dim strMessage As String = ""
        Dim strValErr As String = ""
        Dim objSku As clsProduct = Nothing
        Dim objMainReason As clsReason = Nothing

        ' Errors are collected rather than returned at once, so a single message lists every
        ' failing field.
        strValErr = fnValidateSku(txtSku.Text, objSku, False, False)
        If strValErr <> "" Then
            ' strMessage is empty only until the first failure, so focus lands on the first
            ' invalid field. Example: if min and max both fail, focus goes to min and the message
            ' holds two lines.
            If strMessage = "" Then txtSku.Focus()
            strMessage &= vbCrLf & strValErr
        End If

        strValErr = fnValidateNumeric(txtMinQty.Text, strValErr, "0", lblMinQty.Text, False, False)
        If strValErr <> "" Then
            If strMessage = "" Then txtMinQty.Focus()
            strMessage &= vbCrLf & strValErr
        End If

        strValErr = fnValidateNumeric(txtMaxQty.Text, strValErr, "0", lblMaxQty.Text, False, False)
        If strValErr <> "" Then
            If strMessage = "" Then txtMaxQty.Focus()
            strMessage &= vbCrLf & strValErr
        End If

        strValErr = fnValidateNumeric(txtAvailQty.Text, strValErr, "0", lblAvailQty.Text, False, False)
        If strValErr <> "" Then
            If strMessage = "" Then txtAvailQty.Focus()
            strMessage &= vbCrLf & strValErr
        End If

        ' Each appended error starts with a line break, so a non-empty message always begins with
        ' one.
        If strMessage = "" Then
            Return True
        Else
            mesgHandler(strMessage, eMesgType.Blocking)
            Return False
        End If

    End Function

    Private Sub grdItemLoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdItems.KeyDown
        On Error GoTo ErrorHandler

        ' Support Delete Keys
        If e.KeyCode = Keys.Delete Then
            ' Delete toggles the row's delete flag instead of removing the row; flagged rows are
            ' deleted from the database on save.
            grdItems.CurrentRow.Cells(colDelete.Index).Value = Not grdItems.CurrentRow.Cells(colDelete.Index).Value
            ' Committing right away pushes the new flag value into the cell before the next read.
            grdItems.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If

        Exit Sub

ErrorHandler:
        frmError.showForm()
    End Sub

    Private Function fnValidateInputs() As Boolean
        Return True
    End Function

    Private Function fnSave() As Boolean
        On Error GoTo ErrorHandler
        Dim blnRemove As Boolean
        Dim dblMin As Double
        Dim dblMax As Double
        Dim dblAvail As Double
        Dim blnSuccessFul As Boolean = False

        ' This check runs before the transaction starts, so a rejection leaves nothing to roll
        ' back.
        If Not fnValidateInputs() Then Return blnSuccessFul

        Dim strLocationRef As String
        Dim intWh As Integer = CInt(Val(txtWhId.Text))
        ' Every row's save or delete runs inside this one transaction, so a failure on any row
        ' undoes the earlier rows too.
        rv_global.StartTransaction()
        For intRowNum As Integer = 0 To grdItems.RowCount - 1
            Dim intSkuNo As Integer = CInt(Val(grdItems.Item(colSku.Index, intRowNum).Value))

            ' No Min Qty on every Row then ignore for insertion
            If grdItems.Item(colMinQty.Index, intRowNum).Value Is Nothing Then
                ' Rows with an empty minimum cell, such as the missing-inventory rows added at
                ' load, are neither saved nor deleted.
                Continue For
            End If

            dblMin = Val(grdItems.Item(colMinQty.Index, intRowNum).Value)
            dblMax = Val(grdItems.Item(colMaxQty.Index, intRowNum).Value)
            dblAvail = Val(grdItems.Item(colAvailQty.Index, intRowNum).Value)
            strLocationRef = grdItems.Item(colLocation.Index, intRowNum).Value
            blnRemove = grdItems.Item(colDelete.Index, intRowNum).Value

            Dim objInventory As clsInventory = Nothing

            ' Existing records are loaded and updated field by field; new ones are built from the
            ' row values.
            If isInventoryExist(intSkuNo, intWh) Then
                objInventory = New clsInventory(intSkuNo, intWh)
                objInventory.MinimumQty = dblMin
                objInventory.MaxQty = dblMax
                objInventory.InitialAvailQty = dblAvail
                objInventory.LocationRef = strLocationRef
            Else
                objInventory = New clsInventory(intSkuNo, intWh, dblMin, dblMax, dblAvail, strLocationRef)
            End If

            ' A row flagged for delete has its initial available quantity zeroed before the record
            ' is deleted.
            If Not blnRemove Then
                objInventory.Save()
            Else
                objInventory.InitialAvailQty = 0
                objInventory.Delete()
            End If

        Next

        ' The snapshot is refreshed before the commit, so a later close sees no changes. If the
        ' commit raises, the handler still rolls back and returns False.
        blnSuccessFul = True

        'Take a snapshot state of the current child variables.
        objPrevSnapshot = New clsSnapShot(Me)

        rv_global.CommitTransaction()

        Return blnSuccessFul

ErrorHandler:
        frmError.showForm()

        'Rollback the transaction.
        rv_global.RollbackTransaction()
        ' A rolled-back save returns False, so callers keep the form open and leave the grid as it
        ' was.
        Return blnSuccessFul
    End Function

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing goes through FormClosing, so unsaved changes still trigger the save prompt.
        Me.Close()
    End Sub

End Class
