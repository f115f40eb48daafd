''' <summary>
''' Edits one purchase order. showForm(objOrder) copies the order's header and detail lines into the
''' text boxes and grid. The edit frame upserts single SKU lines into that grid. fnOrderSave writes
''' the grid back into the shared gObjOrder inside a transaction, sets the status chosen by the
''' menu, and reloads the form through showForm. The status code in gObjOrder.Status, narrowed by
''' the user's Edit and Approve access, decides which menu actions and input controls are enabled. A
''' snapshot taken after each load and save lets FormClosing detect unsaved edits, and printing
''' pages a formatted text string out through pdBill.
''' </summary>
Public Class frmPoEdit
    ''' <summary>
    ''' Filled once by formInit, then used to turn the order's status code into the text shown in
    ''' txtStatus and passed to the audit call.
    ''' </summary>
    Private objOrdStatusEnum As clsEnumerate
    ''' <summary>
    ''' The order being edited. Only showForm(objOrder) assigns it, before Me.Show raises Load, and
    ''' Load reports an invalid invocation while it is still Nothing.
    ''' </summary>
    Private gObjOrder As clsOrder = Nothing
    ''' <summary>
    ''' Stays Nothing until a showForm call finishes, and FormClosing does not prompt while it is
    ''' Nothing. It is replaced after every successful load and save, so it always reflects the last
    ''' persisted state.
    ''' </summary>
    Private objPrevSnapshot As clsSnapShot = Nothing
    ''' <summary>
    ''' Quantity format of the SKU most recently picked, looked up or clicked in the grid. The
    ''' edit-frame validation and txtOrderQty_LostFocus use it, so a quantity is checked against the
    ''' format of whichever SKU was touched last.
    ''' </summary>
    Private strQtyFormat As String = "0.000"
    ''' <summary>
    ''' Holds the text built by the print engine, because pdBill_PrintPage runs once per page and
    ''' reads successive slices of it.
    ''' </summary>
    Private gstrPurOrderOutput As String = ""

    Private Sub frmPoEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        Dim eReturn As MsgBoxResult
        ' A missing snapshot means the form never finished loading, so there is no baseline to
        ' compare against and the close goes ahead without a prompt.
        If objPrevSnapshot Is Nothing Then
            Exit Sub
        ElseIf objPrevSnapshot.isIdentical(Me) Then
            Exit Sub
        Else
            ' Yes saves with the order's current status, so closing never changes the status. A
            ' save that returns False, after a validation failure or a rolled-back error, keeps
            ' the form open. No closes without saving, and Cancel keeps the form open.
            eReturn = mesgHandler("Do you want to save the unsaved data?", eMesgType.QuestionYesNoCancel)
            Select Case eReturn
                Case MsgBoxResult.Yes
                    If fnOrderSave(gObjOrder.Status) = False Then
                        e.Cancel = True
                    End If
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
        Exit Sub

' An error raised in this handler is only reported. e.Cancel stays at whatever it held before, so
' the close normally proceeds.
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmPoEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo errHandler

        Call LocalizeContainer(Me)
        Call LocalizeGrid(grdOrderDetails)

        Me.MdiParent = mdiMain

        'Check for invalid invocation
        If gObjOrder Is Nothing Then
            Call rvErrorHandler(ERROR_USER_DEFINED, "Invalid Invocation of " & Me.Name)
        End If
        ' formInit guards itself with a static flag, so when showForm has already run it this call
        ' does nothing.
        Call formInit()
        ' The status code is shown through the enumerate list, so codes show up as their
        ' descriptive text rather than the letter.
        txtStatus.Text = objOrdStatusEnum.getValue(gObjOrder.Status)

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    Public Sub showForm()
        On Error GoTo errHandler

        ' Any access at all is needed to open the screen. Without it the method returns before the
        ' form is shown or a snapshot is taken.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Call formInit()

        Me.MdiParent = mdiMain

        Me.Show()
        ' Without Approve access all four status-changing menu items are turned off, but Print
        ' keeps whatever state it already has.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Approve) Then
            WorksheetToolStripMenuItem.Enabled = False
            ApproveToolStripMenuItem.Enabled = False
            CancelToolStripMenuItem.Enabled = False
            CompleteToolStripMenuItem.Enabled = False
        End If

        ' The snapshot is taken after Show, so it captures the form as displayed and FormClosing
        ' compares against that.
        objPrevSnapshot = New clsSnapShot(Me)

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub


    Public Sub showForm(ByVal objOrder As clsOrder)
        On Error GoTo errHandler
        Dim objOrderDetail As clsOrderDetail
        Dim objVendor As clsParty
        Dim lngOrdNo As Long

        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        ' Assigned before formInit because formInit calls subRefreshActionMenu, which reads
        ' gObjOrder.Status.
        gObjOrder = objOrder
        Call formInit()

        lngOrdNo = objOrder.OrderNo
        ' NEWID and rcptAdhocOrderNo are special order numbers. They are displayed as words
        ' instead of as a number.
        Select Case lngOrdNo
            Case NEWID
                txtOrderNo.Text = "New ID"
            Case rcptAdhocOrderNo
                txtOrderNo.Text = "Adhoc"
            Case Else
                txtOrderNo.Text = objOrder.OrderNo
        End Select

        ' A zero vendor or warehouse means none is set yet, so those boxes are left untouched.
        ' Only a non-zero vendor triggers a party lookup for its name.
        If objOrder.Vendor <> 0 Then
            txtVendorNo.Text = objOrder.Vendor
            objVendor = New clsParty(CInt(objOrder.Vendor))
            txtVendorName.Text = objVendor.Name
        End If

        If objOrder.WH <> 0 Then
            txtWhId.Text = objOrder.WH
        End If

        txtDeliveryDate.Text = displayDate(objOrder.DeliveryDate)
        ' OrderDate is compared against 1 Jan 1900. A date at or before it is treated as not yet
        ' approved and leaves the approve-date box as it was.
        If objOrder.OrderDate > "01-Jan-1900" Then
            txtApproveDate.Text = displayDate(objOrder.OrderDate)
        End If

        txtComment.Text = objOrder.Comment

        'Load Order Details
        grdOrderDetails.Rows.Clear()
        ' The grid is cleared first because this method also reloads the form after a save, and
        ' the upsert would otherwise match old rows. Each detail goes through the same upsert as
        ' manual entry, so a repeated SKU ends as one row with the later values, and a zero
        ' ordered quantity adds no row.
        For Each objOrderDetail In objOrder.orderDetails
            Call subUpsertGrid(objOrderDetail.SKU, objOrderDetail.OrdQty, objOrderDetail.RecvQty, objOrderDetail.Cost)
        Next

        ' Clears the default selection so that no line looks picked for editing.
        If grdOrderDetails.SelectedRows.Count > 0 Then
            grdOrderDetails.SelectedRows(0).Selected = False
        End If

        Me.MdiParent = mdiMain
        Me.Show()

        ' Totals are recomputed once the grid is full. Input stays editable only while the status
        ' is "W", and every other status locks the header and detail controls.
        subRefreshTotal()
        If objOrder.Status = "W" Then
            subEnableDisableControls(True)
        Else
            subEnableDisableControls(False)
        End If
        Call subRefreshActionMenu()

        ' Taken last, so the snapshot matches the fully loaded form, including totals and control
        ' states.
        objPrevSnapshot = New clsSnapShot(Me)
        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    Private Sub formInit()
        ' A Static local in an instance method keeps its value per form instance, so
        ' initialisation runs once even though both Load and showForm call this.
        Static isInit As Boolean = False

        If isInit Then
            Exit Sub
        End If

        objOrdStatusEnum = rv_global.getEnumerate(clsEnumList.eEnumList.OrderStatus)

        isInit = True
        ' These give a provisional menu and control state. showForm(objOrder) then re-applies both
        ' from the real status after loading.
        Call subRefreshActionMenu()
        subEnableDisableControls(True)
    End Sub

    Private Sub subRefreshActionMenu()

        ' Maps each status to its allowed actions. "W" allows Approve, and Cancel unless the order
        ' is new. "A" allows going back to worksheet or Cancel. "R" allows only Complete. "X"
        ' allows only going back to worksheet, with no printing. Any other code, such as the "C"
        ' set by Complete, allows Worksheet and Cancel but not Print.
        Dim eStatus As String = gObjOrder.Status
        Select Case eStatus
            Case "W"
                WorksheetToolStripMenuItem.Enabled = False
                ApproveToolStripMenuItem.Enabled = True
                ' A NEWID order has never been saved, so there is nothing to cancel yet.
                If gObjOrder.OrderNo = NEWID Then
                    CancelToolStripMenuItem.Enabled = False
                Else
                    CancelToolStripMenuItem.Enabled = True
                End If
                CompleteToolStripMenuItem.Enabled = False
                PrintToolStripMenuItem.Enabled = True
            Case "A"
                WorksheetToolStripMenuItem.Enabled = True
                ApproveToolStripMenuItem.Enabled = False
                CancelToolStripMenuItem.Enabled = True
                CompleteToolStripMenuItem.Enabled = False
                PrintToolStripMenuItem.Enabled = True
            Case "R"
                WorksheetToolStripMenuItem.Enabled = False
                ApproveToolStripMenuItem.Enabled = False
                CancelToolStripMenuItem.Enabled = False
                CompleteToolStripMenuItem.Enabled = True
                PrintToolStripMenuItem.Enabled = True
            Case "X"
                WorksheetToolStripMenuItem.Enabled = True
                ApproveToolStripMenuItem.Enabled = False
                CancelToolStripMenuItem.Enabled = False
                CompleteToolStripMenuItem.Enabled = False
                PrintToolStripMenuItem.Enabled = False
            Case Else
                WorksheetToolStripMenuItem.Enabled = True
                ApproveToolStripMenuItem.Enabled = False
                CancelToolStripMenuItem.Enabled = True
                CompleteToolStripMenuItem.Enabled = False
                PrintToolStripMenuItem.Enabled = False
        End Select

        ' Approve access overrides the status rules. Without it, all four status actions are
        ' disabled whatever the status, while Print keeps the value chosen above.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Approve) Then
            WorksheetToolStripMenuItem.Enabled = False
            ApproveToolStripMenuItem.Enabled = False
            CancelToolStripMenuItem.Enabled = False
            CompleteToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)
        ' Edit access overrides the caller. Without it, every control stays disabled even for a
        ' worksheet order.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            isEnabled = False
        End If

        'Header Area
        txtVendorNo.Enabled = isEnabled
        ' Header controls for vendor, warehouse, delivery date and comment all follow the same
        ' flag.
        cmdVendorLu.Enabled = isEnabled
        txtWhId.Enabled = isEnabled
        txtDeliveryDate.Enabled = isEnabled
        cmdDeliveryDateLu.Enabled = isEnabled
        txtComment.Enabled = isEnabled

        'Detail Area
        grdOrderDetails.Enabled = isEnabled
        txtSku.Enabled = isEnabled
        cmdSkuLu.Enabled = isEnabled
        txtOrderQty.Enabled = isEnabled
        txtCost.Enabled = isEnabled
        cmdUpdateGrid.Enabled = isEnabled
        ' Save shares the flag. On a locked order the only way to save is a status change from the
        ' menu, which still reads these disabled controls.
        cmdSave.Enabled = isEnabled
    End Sub

    Private Sub grdOrderDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdOrderDetails.CellClick
        On Error GoTo errHandler

        Dim intRowNo As Integer
        Dim objSku As clsProduct

        ' Copies the clicked row into the edit frame. Pressing update then upserts over the row
        ' with the same SKU, which is how a line is changed, and a quantity of zero removes it.
        intRowNo = grdOrderDetails.CurrentRow.Index
        txtSku.Text = grdOrderDetails.Item(colSku.Index, intRowNo).Value
        txtDescription.Text = grdOrderDetails.Item(colDescription.Index, intRowNo).Value
        txtOrderQty.Text = grdOrderDetails.Item(colQty.Index, intRowNo).Value
        txtCost.Text = grdOrderDetails.Item(colCost.Index, intRowNo).Value

        ' Focus goes to the edit box that matches the clicked column, so the user can overtype
        ' that value at once.
        Select Case grdOrderDetails.CurrentCell.OwningColumn.Index
            Case colQty.Index
                txtOrderQty.Focus()
                txtOrderQty.SelectAll()
            Case colCost.Index
                txtCost.Focus()
                txtCost.SelectAll()
            Case colSku.Index
                txtSku.Focus()
                txtSku.SelectAll()
            Case Else
        End Select

        ' The product is reloaded so that quantity validation uses this SKU's own format rather
        ' than the one from the last SKU picked.
        objSku = New clsProduct(CInt(txtSku.Text))
        strQtyFormat = objSku.QtyFormat

        Exit Sub

errHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdUpdateGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateGrid.Click
        On Error GoTo errHandler

        If Not fnValidateEditFrame() Then
            Exit Sub
        End If

        ' A received quantity of -1 is not positive, so the received column is left blank. When
        ' the SKU already has a row, this update also blanks that row's received value.
        subUpsertGrid(CInt(Val(txtSku.Text)), Val(txtOrderQty.Text), -1, Val(txtCost.Text))
        ' Removing a row through the upsert already refreshes totals via RowsRemoved. The explicit
        ' refresh covers inserts and in-place updates.
        subClearEditFrame()
        subRefreshTotal()

        If grdOrderDetails.SelectedRows.Count > 0 Then
            grdOrderDetails.SelectedRows(0).Selected = False
        End If
        txtSku.Focus()

        Exit Sub

errHandler:
        frmError.showForm()
    End Sub

    Private Function fnValidateEditFrame() As Boolean
        Dim strMsg As String
        Dim strTemp As String
        Dim strMesg As String = ""
        Dim objSku As clsProduct = Nothing

        ' Every field is checked, and all messages are joined into one blocking message. Only the
        ' first failing field gets focus, because focus is set only while strMsg is still empty.
        strMsg = ""
        'Validate the Sku Field
        strTemp = fnValidateSku(txtSku.Text, objSku, False, False)
        If strTemp <> "" Then
            If strMsg = "" Then txtSku.Focus()
            strMsg = strMsg & vbNewLine & strTemp
        End If

        ' The second argument comes back holding the value, and its sign is tested here. Zero
        ' passes, and a zero quantity then makes the upsert delete that SKU's row. Cost is checked
        ' with two decimals here, while the box itself is formatted with CURRENCY_FORMAT on losing
        ' focus.
        strTemp = fnValidateNumeric(txtCost.Text, strMesg, "0.00", lblCost.Text, False, False)
        If strTemp <> "" Then
            If strMsg = "" Then txtCost.Focus()
            strMsg = strMsg & vbNewLine & strTemp
        ElseIf Val(strMesg) < 0 Then
            If strMsg = "" Then txtCost.Focus()
            strMsg = strMsg & vbNewLine & lblCost.Text & " must be as positive value"
        End If

        ' The quantity is checked against the format of the last SKU picked or clicked, held in
        ' strQtyFormat.
        strTemp = fnValidateNumeric(txtOrderQty.Text, strMesg, strQtyFormat, lblOrdQty.Text, False, False)
        If strTemp <> "" Then
            If strMsg = "" Then txtOrderQty.Focus()
            strMsg = strMsg & vbNewLine & strTemp
        ElseIf Val(strMesg) < 0 Then
            If strMsg = "" Then txtOrderQty.Focus()
            strMsg = strMsg & vbNewLine & lblOrdQty.Text & " must be as positive value"
        End If


        ' Each message is prefixed with a newline, so the combined text begins with an empty line.
        If strMsg <> "" Then
            mesgHandler(strMsg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Inserts or updates the grid row for one SKU. The line total is qty × cost, and VAT is total
    ''' × vatPercent / 100. For example, qty 4 at cost 2.50 with 20% VAT gives a total of 10 and VAT
    ''' of 2.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal v_intSku As Integer, ByVal v_dblOrdQty As Double, ByVal v_dblRcvdQty As Double, ByVal v_dblCost As Double)
        Dim intCount As Integer
        Dim objProduct As clsProduct = Nothing
        Dim strRcvdQty As String = ""

        objProduct = New clsProduct(v_intSku)

        ' The received quantity is shown only when positive, formatted with the product's quantity
        ' format. Zero or -1 leaves the column blank.
        If v_dblRcvdQty > 0 Then
            strRcvdQty = Format(v_dblRcvdQty, objProduct.QtyFormat)
        End If

        'Grid Updation Begins Here
        Dim i As Boolean = True
        ' The flag i starts True and is cleared only when an existing row for the SKU is found.
        ' That decides between updating a row and adding one.
        For intCount = 0 To grdOrderDetails.RowCount - 1
            If v_intSku = Val(grdOrderDetails.Item(colSku.Index, intCount).Value) Then
                ' Only the first row with a matching SKU is updated. SKU cells are compared
                ' through Val, so text and numeric cells match alike. An updated row stores the
                ' raw quantity, while a newly added row stores it formatted.
                grdOrderDetails.Item(colQty.Index, intCount).Value = v_dblOrdQty
                grdOrderDetails.Item(colRcvdQty.Index, intCount).Value = strRcvdQty
                grdOrderDetails.Item(colCost.Index, intCount).Value = v_dblCost
                grdOrderDetails.Item(colTotal.Index, intCount).Value = v_dblOrdQty * v_dblCost
                grdOrderDetails.Item(colVat.Index, intCount).Value = v_dblOrdQty * v_dblCost * objProduct.vatPercent / 100

                ' A quantity under 0.00999, such as zero, deletes the row, which raises
                ' RowsRemoved and refreshes the totals. Exit For follows straight away, so the
                ' removal never disturbs the loop index.
                If v_dblOrdQty < 0.00999 Then
                    grdOrderDetails.Rows.Remove(grdOrderDetails.Rows.Item(intCount))
                End If
                i = False
                Exit For
            End If
        Next
        ' A new row is added only for a positive quantity, so a zero quantity for an unknown SKU
        ' does nothing. The argument order must match the grid's column order: SKU, description,
        ' qty, received, UOM, cost, total, VAT.
        If i = True And v_dblOrdQty > 0 Then
            grdOrderDetails.Rows.Add(v_intSku, objProduct.longDesc, Format(v_dblOrdQty, objProduct.QtyFormat), strRcvdQty, objProduct.UOM, v_dblCost, v_dblOrdQty * v_dblCost, v_dblOrdQty * v_dblCost * objProduct.vatPercent / 100)
            ' The VAT tooltip is set only when a row is added. An updated row keeps the tooltip it
            ' was created with.
            grdOrderDetails.Rows(grdOrderDetails.RowCount - 1).Cells(colVat.Index).ToolTipText = "VAT % = " & objProduct.vatPercent
        End If
    End Sub

    Private Sub subClearEditFrame()
        txtSku.Text = ""
        txtDescription.Text = ""
        txtCost.Text = ""
        txtOrderQty.Text = ""
    End Sub

    ''' <summary>
    ''' Sums the total and VAT columns of every row. Val makes blank or non-numeric cells count as
    ''' zero. The grand total is subtotal plus VAT, so a subtotal of 10 with VAT of 2 shows 12.
    ''' </summary>
    Private Sub subRefreshTotal()
        Dim dblTotal As Double
        Dim dblVatTotal As Double
        Dim intCount As Integer

        dblTotal = 0
        dblVatTotal = 0

        For intCount = 0 To grdOrderDetails.RowCount - 1
            dblTotal = dblTotal + Val(grdOrderDetails.Item(colTotal.Index, intCount).Value)
            dblVatTotal = dblVatTotal + Val(grdOrderDetails.Item(colVat.Index, intCount).Value)
        Next
        txtSubTotal.Text = Format(dblTotal, CURRENCY_FORMAT)
        txtVat.Text = Format(dblVatTotal, CURRENCY_FORMAT)
        txtGrandTotal.Text = Format(dblTotal + dblVatTotal, CURRENCY_FORMAT)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Saves with the current status, so the order's state never changes from here. The success
        ' flag is ignored.
        fnOrderSave(gObjOrder.Status)
    End Sub

    ''' <summary>
    ''' Returns True only after commit and reload. It returns False when validation fails, which
    ''' happens before any transaction starts, or when an error triggers the rollback.
    ''' </summary>
    Private Function fnOrderSave(ByVal v_strOrderStatus As String) As Boolean
        On Error GoTo ErrorHandler

        Dim intCount As Integer
        Dim intSku As Integer
        Dim objOrdrDt As clsOrderDetail
        ' objOrder refers to gObjOrder itself, so every assignment below changes the form's order
        ' object directly.
        Dim objOrder As clsOrder = gObjOrder


        fnOrderSave = False
        ' Validation runs before StartTransaction, so a rejected form opens no transaction.
        If Not fnValidateFields() Then
            Exit Function
        End If


        ' Every step from here to CommitTransaction runs inside the transaction. An error raised
        ' in this routine jumps to ErrorHandler, which rolls back. The commit comes after the
        ' save and the audit call, before the reload.
        rv_global.StartTransaction()
        'saving the header
        objOrder.Vendor = CLng(Val(txtVendorNo.Text))
        objOrder.WH = CInt(Val(txtWhId.Text))

        ' Unparsable date text keeps the order's previous DeliveryDate and only blanks the box.
        If IsDate(txtDeliveryDate.Text) Then
            objOrder.DeliveryDate = CDate(txtDeliveryDate.Text)
        Else
            txtDeliveryDate.Text = ""
        End If
        ' The trimmed comment is written back to the box as well, so the box matches what is
        ' stored.
        txtComment.Text = Trim(txtComment.Text)
        objOrder.Comment = txtComment.Text

        'saving all the details
        objOrder.StartUpdateAll()
        ' StartUpdateAll and EndUpdateAll bracket the whole detail loop. A grid SKU that already
        ' has a detail is updated with the grid's qty and cost. Otherwise a detail is added, with
        ' zero in its two middle amounts.
        For intCount = 0 To grdOrderDetails.Rows.Count - 1
            intSku = CInt(Val(grdOrderDetails.Item(colSku.Index, intCount).Value))
            ' Details are matched by SKU, which the grid keeps unique because every edit goes
            ' through subUpsertGrid.
            objOrdrDt = objOrder.getOrderDetail(intSku)
            If objOrdrDt Is Nothing Then
                objOrder.AddDetail(intSku, CDec(Val(grdOrderDetails.Item(colQty.Index, intCount).Value)), 0D, 0D, CDec(Val(grdOrderDetails.Item(colCost.Index, intCount).Value)))
            Else
                objOrder.UpdateDetail(intSku, CDec(Val(grdOrderDetails.Item(colQty.Index, intCount).Value)), CDec(Val(grdOrderDetails.Item(colCost.Index, intCount).Value)))
            End If
        Next
        objOrder.EndUpdateAll()
        ' The status is set after the details and before Save, so the saved record carries the
        ' status of the chosen action.
        objOrder.Status = v_strOrderStatus

        objOrder.Save()

        ' The order number is read back after Save, so the box shows the number the order holds
        ' once saved.
        txtOrderNo.Text = objOrder.OrderNo
        subRefreshActionMenu()

        If objOrder.Status = "W" Then
            subEnableDisableControls(True)
        Else
            subEnableDisableControls(False)
        End If
        txtStatus.Text = objOrdStatusEnum.getValue(gObjOrder.Status)

        ' The audit call comes before the commit, so a failing audit rolls back the whole save.
        Call clsAudit.POEdit(CInt(objOrder.OrderNo), objOrder.SubTotal, objOrdStatusEnum.getValue(objOrder.Status))
        Call rv_global.CommitTransaction()

        ' Reloading rebuilds the grid, menus and controls from the saved order. It also re-checks
        ' access and takes its own snapshot, which the line below replaces again.
        showForm(gObjOrder)
        mesgHandler("Order Saved Successfully.", eMesgType.Informative)
        fnOrderSave = True

        ' The snapshot is taken last, so closing right after a successful save does not prompt.
        objPrevSnapshot = New clsSnapShot(Me)
        Exit Function

' The error is shown first, then the transaction is rolled back, and the function keeps its False
' result.
ErrorHandler:
        frmError.showForm()
        Call rv_global.RollbackTransaction()
    End Function

    Private Function fnValidateFields() As Boolean
        Dim strMsg As String
        Dim strTemp As String
        Dim dtTemp As Date
        Dim objParty As clsParty = Nothing
        Dim objWh As clsWarehouse = Nothing

        strMsg = ""

        ' The vendor is validated only as a generic party here. The check that the party really is
        ' a vendor happens in txtVendorNo_LostFocus.
        dtTemp = "01-Jan-1900"

        'Validate Vendor field
        strTemp = fnValidateParty(txtVendorNo.Text, objParty, False, False, clsParty.ePartyType.Other)
        ' As in the edit frame, messages are collected for vendor, warehouse, delivery date and an
        ' empty grid, and the first failing field gets focus.
        If strTemp <> "" Then
            If strMsg = "" Then txtVendorNo.Focus()
            strMsg = strMsg & vbNewLine & strTemp
        End If

        'Validate Whid 
        strTemp = fnValidateWh(txtWhId.Text, objWh, False, False)
        If strTemp <> "" Then
            If strMsg = "" Then txtWhId.Focus()
            strMsg = strMsg & vbNewLine & strTemp
        End If


        'Validate Delivery Date for Format, this has to be under this header error list only
        'the validate date business function cannot be used here
        strTemp = fnValidateDate(txtDeliveryDate.Text, dtTemp, False, False, lblDeliveryDate.Text)
        If strTemp <> "" Then
            If strMsg = "" Then txtDeliveryDate.Focus()
            strMsg = strMsg & vbNewLine & strTemp
        End If

        'check if grid line have any data
        If grdOrderDetails.RowCount = 0 Then
            ' An order needs at least one grid row. Rows with a zero quantity never stay in the
            ' grid, because the upsert removes them.
            If strMsg = "" Then txtSku.Focus()
            strMsg = strMsg & vbNewLine & "The order doesnt have any SKUs in it."
        End If
        If strMsg <> "" Then
            mesgHandler(strMsg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtSku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSku.KeyDown
        ' Enter is turned into Tab so focus moves on and LostFocus validation runs.
        ' SuppressKeyPress keeps the Enter key itself from reaching the box.
        If e.KeyCode = Keys.Enter And txtSku.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        On Error GoTo errHandler

        Dim objSku As clsProduct = Nothing

        'Validate Sku Id (checks for existence and validity)
        If fnValidateSku(Trim(txtSku.Text), objSku, False, True) = "" Then
            ' A valid SKU fills description, cost and quantity format from the product, then jumps
            ' to quantity. An invalid SKU clears the description, zeroes the cost and selects the
            ' SKU text, without forcing focus back.
            subShowSku(objSku)
            txtOrderQty.Focus()
        Else
            txtDescription.Text = ""
            txtCost.Text = 0
            txtSku.SelectAll()
        End If

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    Private Sub txtVendorNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVendorNo.LostFocus
        On Error GoTo errHandler

        Dim objVendor As clsParty = Nothing

        ' A valid party that is not a Vendor is rejected with a message and both vendor boxes are
        ' cleared. An id that fails validation clears only the name.
        If fnValidateParty(Trim(txtVendorNo.Text), objVendor, False, True, clsParty.ePartyType.Other) = "" Then
            If objVendor.Type <> clsParty.ePartyType.Vendor Then
                mesgHandler("Party is not a Vendor, select a vendor", eMesgType.Informative)
                txtVendorNo.Text = ""
                txtVendorName.Text = ""
            Else
                txtVendorName.Text = objVendor.Name
                txtWhId.Focus()
            End If
            Exit Sub
        End If
        txtVendorName.Text = ""

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub


    Private Sub cmdVendorLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVendorLu.Click
        On Error GoTo errHandler

        Dim objVendor As clsParty
        'call vendor lookup screen and populate vendor fields

        objVendor = fnPartyLookup(Trim(txtVendorNo.Text), 1)
        ' The lookup starts from whatever vendor id is typed. A cancelled lookup returns Nothing
        ' and leaves the boxes as they are.
        If Not objVendor Is Nothing Then
            txtVendorNo.Text = objVendor.Party_Id
            txtVendorName.Text = objVendor.Name
            mesgHandler("", eMesgType.Informative)
            txtWhId.Focus()
        End If

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        On Error GoTo errHandler

        Dim objSku As clsProduct
        'Get the Sku from the lookup screen
        objSku = fnSkuLookup("")
        ' The SKU lookup always opens unfiltered, whatever is typed in the SKU box.
        If Not objSku Is Nothing Then
            subShowSku(objSku)
            txtOrderQty.Focus()
        End If

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Cost defaults to the product's PoCost. Setting strQtyFormat here makes the next quantity
    ''' check use this product's format.
    ''' </summary>
    Private Sub subShowSku(ByVal objSku As clsProduct)
        txtDescription.Text = objSku.longDesc
        txtSku.Text = objSku.SkuNo
        txtCost.Text = objSku.PoCost
        strQtyFormat = objSku.QtyFormat
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtWhId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWhId.LostFocus
        On Error GoTo errHandler

        Dim objWarehouse As clsWarehouse = Nothing


        ' An invalid warehouse only has its text selected. The box is not cleared and focus is not
        ' moved.
        If fnValidateWh(Trim(txtWhId.Text), objWarehouse, False, True) <> "" Then
            txtWhId.SelectAll()
        End If

        Exit Sub

errHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdDeliveryDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeliveryDateLu.Click
        On Error GoTo errHandler
        Dim dtDeliveryDate As Date

        ' The picker starts at the typed date when it parses. A returned Date.MinValue means
        ' nothing was chosen, so the box is left unchanged.
        If IsDate(txtDeliveryDate.Text) Then
            dtDeliveryDate = fnDateLookup(CDate(txtDeliveryDate.Text), Date.MinValue, Date.MinValue)
        Else
            dtDeliveryDate = fnDateLookup(Date.MinValue, Date.MinValue, Date.MinValue)
        End If

        If dtDeliveryDate <> Date.MinValue Then
            txtDeliveryDate.Text = displayDate(dtDeliveryDate)
            txtComment.Focus()
        End If

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    Private Sub txtDeliveryDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeliveryDate.LostFocus
        On Error GoTo errHandler
        Dim dtDeliveryDate As Date
        dtDeliveryDate = Nothing

        ' A valid date is rewritten through displayDate so the box always shows the same format.
        ' Invalid text is left for fnValidateFields to report on save.
        If fnValidateDate(txtDeliveryDate.Text, dtDeliveryDate, False, True, "Date") = "" Then
            txtDeliveryDate.Text = displayDate(dtDeliveryDate)
            txtComment.Focus()
        End If

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub


    Private Sub WorksheetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorksheetToolStripMenuItem.Click
        ' Each status action saves the whole form with its code: worksheet "W", approve "A",
        ' cancel "X", complete "C". subRefreshActionMenu decides which of these can be clicked.
        fnOrderSave("W")
    End Sub

    Private Sub ApproveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApproveToolStripMenuItem.Click
        fnOrderSave("A")
    End Sub

    Private Sub CancelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        fnOrderSave("X")
    End Sub

    Private Sub CompleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompleteToolStripMenuItem.Click
        fnOrderSave("C")
    End Sub

    Private Sub txtOrderQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrderQty.KeyDown
        If e.KeyCode = Keys.Enter And txtOrderQty.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtOrderQty_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrderQty.LostFocus
        Dim strTemp As String
        strTemp = ""
        ' On valid input the box is replaced with the value formatted by strQtyFormat. Invalid
        ' input is left as typed for the edit-frame validation to catch.
        If fnValidateNumeric(txtOrderQty.Text, strTemp, strQtyFormat, lblOrdQty.Text, False, True) <> "" Then
        Else
            txtOrderQty.Text = strTemp
        End If
        Exit Sub

    End Sub

    Private Sub txtCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCost.KeyDown
        If e.KeyCode = Keys.Enter And txtCost.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtCost_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCost.LostFocus
        Dim strTemp As String
        strTemp = ""
        ' Same as the quantity box, but the cost is formatted with CURRENCY_FORMAT.
        If fnValidateNumeric(txtCost.Text, strTemp, CURRENCY_FORMAT, lblCost.Text, False, True) <> "" Then
        Else
            txtCost.Text = strTemp
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Keeps the totals in step whenever grid rows are removed, including the zero-quantity
    ''' removals done by subUpsertGrid.
    ''' </summary>
    Private Sub grdOrderDetails_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdOrderDetails.RowsRemoved
        subRefreshTotal()
    End Sub


    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim objPrinter As clsPrinter
        Dim objEng As clsPrintEngine
        ' The layout comes from the POS's PO printer. Without one, the default PurchaseOrder
        ' layout is used and the output is passed to LogError instead of being printed.
        objPrinter = rv_global.CurPOS.getPrinter(clsPrinter.ePrinterType.PoPrinter)

        If objPrinter Is Nothing Then
            objEng = New clsPrintEngine(clsPrintEngine.ePrintId.PurchaseOrder, gObjOrder)
        Else
            objEng = New clsPrintEngine(CType(objPrinter.LayoutId, clsPrintEngine.ePrintId), gObjOrder)
        End If

        ' The output is kept in a field because pdBill.Print raises PrintPage once per page, and
        ' each call reads its next slice from here.
        gstrPurOrderOutput = objEng.getFormattedData()
        If objPrinter Is Nothing Then
            rv_global.LogError(gstrPurOrderOutput)
        Else
            ' The document name carries the order number so the print job can be identified.
            pdBill.PrinterSettings.PrinterName = objPrinter.PrinterName
            pdBill.DocumentName = "Order No : " & gObjOrder.OrderNo
            pdBill.Print()
        End If
    End Sub

#Region "Print Preparation Code"
    Private Sub pdBill_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdBill.PrintPage
        ' The Static counter survives across PrintPage calls and holds how many characters are
        ' already printed. It is reset to zero after the last page, so the next print job starts
        ' from the beginning.
        Static gintLastCharPrinted As Integer

        '-------------------------------------------------------
        ' Code to handle the print pcode from file and printer
        '-------------------------------------------------------
        Dim printFont As Font = New Font("Courier New", 10) ' Font
        Dim intCharsInPage As Integer
        Dim intLinesInPage As Integer

        ' Code to find number of characters we can print for each line and the number of lines
        ' Make the RectangleF using default margins.

        Dim intHeight As Integer
        Dim intWidth As Integer
        Dim intLeftMargin As Integer
        Dim intTopMargin As Integer

        ' The printable area is the paper size minus the margins. Width and height are swapped in
        ' landscape so they follow the page orientation.
        With pdBill.DefaultPageSettings
            intHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            intWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
            intLeftMargin = .Margins.Left
            intTopMargin = .Margins.Top
        End With

        If pdBill.DefaultPageSettings.Landscape Then
            Dim intTemp As Integer = intHeight
            intHeight = intWidth
            intWidth = intTemp
        End If

        ' This is only a first estimate, because MeasureString below overwrites both the line and
        ' character counts.
        intLinesInPage = intHeight / printFont.Height

        ' MeasureString with LineLimit counts how many characters fit as whole lines in the area,
        ' starting at the first unprinted character (Mid$ is 1-based, hence the +1). DrawString
        ' then draws the same text into the same area. For example, if 3000 characters fit on page
        ' one, page two starts at Mid$(text, 3001).
        Dim rectPrintingArea As New RectangleF(intLeftMargin, intTopMargin, intWidth, intHeight)

        ' Work out the number of lines of text and characters in those lines that will fit in the rectangle.
        Dim fmt As New StringFormat(StringFormatFlags.LineLimit)

        ' Calculate the number of lines of text, and the number of characters. Based on the printfont and the rectPrintingArea
        e.Graphics.MeasureString(Mid$(gstrPurOrderOutput, gintLastCharPrinted + 1), printFont, New SizeF(intWidth, intHeight), fmt, intCharsInPage, intLinesInPage)

        ' Draw the portion of the text that fits in rectPrintingArea.
        e.Graphics.DrawString(Mid$(gstrPurOrderOutput, gintLastCharPrinted + 1), printFont, Brushes.Black, rectPrintingArea, fmt)

        ' Record the last character printed.
        gintLastCharPrinted = gintLastCharPrinted + intCharsInPage

        ' Check to see if more text to be printed, other wise end print by setting e.HasMorePages = false
        If gintLastCharPrinted < gstrPurOrderOutput.Length Then
            ' Continue printing on the next page.
            e.HasMorePages = True

        Else
            ' End of print, Set gintLastCharPrinted back to zero for Next printing
            e.HasMorePages = False
            ' Without this reset, the next print job would start partway through its text or print
            ' nothing.
            gintLastCharPrinted = 0

        End If
        ' The font is created on every page call, so it is disposed at the end of each call.
        printFont.Dispose()
    End Sub
#End Region


End Class
