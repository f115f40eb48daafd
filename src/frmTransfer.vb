''' <summary>
''' A Windows Forms screen for creating and maintaining stock transfers between two warehouses, with
''' the line items kept in the grid grdTsfDetails. showForm opens a blank transfer, or loads an
''' existing clsTransfer into the header fields and the grid. The edit frame (SKU and quantity) and
''' the auto-fill button both feed the grid through subUpsertGrid, which holds one row per SKU and
''' keeps the subtotal current. Saving, executing and cancelling all go through fnSave with status
''' "W", "T" or "X". After a save the form reloads itself from the returned transfer, so the number,
''' status, enabled controls and action menu match what was stored.
''' </summary>
Public Class frmTransfer
    Private DELETE_COLOR As Color = Color.Gray
    Private strQtyFormat As String = "0.000"
    Dim enumTransferStatus As clsEnumerate
    ''' <summary>
    ''' Opens the screen for a new transfer. The Load handler, fired by Show, sets the "New ID"
    ''' placeholder and the "W" status text. All three action menu items stay disabled because there
    ''' is no saved transfer yet to act on.
    ''' </summary>
    Public Sub showForm()
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            Me.Show()
            WorksheetToolStripMenuItem.Enabled = False
            ExecuteToolStripMenuItem.Enabled = False
            CancelToolStripMenuItem.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Runs once, on the first Show. It fills enumTransferStatus, which both showForm overloads use
    ''' after calling Show, so status lookups must come after Show.
    ''' </summary>
    Private Sub frmTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        txtTransferNo.Text = "New ID"
        LocalizeContainer(Me)
        LocalizeGrid(grdTsfDetails)

        enumTransferStatus = rv_global.getEnumerate(clsEnumList.eEnumList.TransferStatus)

        ' A new transfer always starts in status "W", the only status subRefreshActionMenu and
        ' showForm treat as editable.
        txtStatus.Text = enumTransferStatus.getValue("W")
    End Sub

    ''' <summary>
    ''' Loads a saved transfer into the form. The save, execute and cancel handlers also call it to
    ''' refresh the screen after fnSave returns. The header comes first, then the grid is rebuilt
    ''' row by row from the details. The subtotal is recomputed from Qty * Cost of each detail. Only
    ''' status "W" leaves the inputs enabled.
    ''' </summary>
    Public Sub showForm(objTransfer As clsTransfer)
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Dim objWh As clsWarehouse
            Dim dblTransferTotal As Double = 0
            Dim objSku As clsProduct
            Dim objTFDetail As clsTransferDetail
            Me.MdiParent = mdiMain
            Me.Show()
            txtTransferNo.Text = objTransfer.TransferNo
            txtStatus.Text = enumTransferStatus.getValue(objTransfer.Status)

            objWh = New clsWarehouse(objTransfer.FromWh)
            Call subShowFromWh(objWh)

            objWh = New clsWarehouse(objTransfer.ToWh)
            Call subShowToWh(objWh)

            txtComment.Text = objTransfer.Comment

            ' 01-Jan-1900 is treated as "no date", so the text box stays blank instead of showing
            ' that value.
            If objTransfer.PlannedDate <> CDate("01-Jan-1900") Then
                txtPlannedDate.Text = displayDate(objTransfer.PlannedDate)
            End If
            If objTransfer.ActualDate <> CDate("01-Jan-1900") Then
                txtActualDate.Text = displayDate(objTransfer.ActualDate)
            End If

            ' Clearing first means the stored details replace any rows left from earlier editing.
            ' subUpsertGrid then adds one row per SKU, using the stored cost instead of the
            ' product's current cost.
            grdTsfDetails.Rows.Clear()
            For Each objTFDetail In objTransfer.TransferDetails
                objSku = New clsProduct(objTFDetail.SKU)
                Call subUpsertGrid(objSku, objTFDetail.Qty, objTFDetail.Cost)
                dblTransferTotal += objTFDetail.Qty * objTFDetail.Cost
            Next

            txtSubTotal.Text = Format(dblTransferTotal, CURRENCY_FORMAT)

            Call subRefreshActionMenu(objTransfer.Status)

            If objTransfer.Status = "W" Then
                Call subEnableDisableControls(True)
                txtFromWh.Focus()
            Else
                Call subEnableDisableControls(False)
            End If
            Call subRefreshActionMenu(objTransfer.Status)
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates the grid row for a SKU, and removes it when the quantity is below
    ''' 0.00999. That lets a zero quantity act as a delete. A cost of -1 means "use the product's
    ''' current cost". Example: qty 2.5 with cost 4 puts 10 in the total column. Qty 0 on an
    ''' existing SKU removes that row, and the RowsRemoved handler then refreshes the subtotal.
    ''' </summary>
    Private Sub subUpsertGrid(objSku As clsProduct, v_dblTsfQty As Double, Optional v_dblCost As Double = -1)
        Dim dblCost As Double
        Dim intRowIdx As Integer
        If v_dblCost = -1 Then
            dblCost = objSku.Cost
        Else
            dblCost = v_dblCost
        End If

        intRowIdx = fnGetRow(objSku.SkuNo)
        If intRowIdx < 0 Then
            ' When no row exists one is added first. With a quantity under the threshold it is
            ' removed again straight away, so the grid ends up unchanged.
            intRowIdx = grdTsfDetails.Rows.Add()
        End If
        If v_dblTsfQty < 0.00999 Then
            grdTsfDetails.Rows.Remove(grdTsfDetails.Rows.Item(intRowIdx))
        Else
            grdTsfDetails.Item(colSku.Index, intRowIdx).Value = objSku.SkuNo
            grdTsfDetails.Item(colDescription.Index, intRowIdx).Value = objSku.longDesc
            grdTsfDetails.Item(colQty.Index, intRowIdx).Value = Format(v_dblTsfQty, objSku.QtyFormat)
            grdTsfDetails.Item(colUOM.Index, intRowIdx).Value = objSku.UOM
            grdTsfDetails.Item(colCost.Index, intRowIdx).Value = Format(dblCost, CURRENCY_FORMAT)
            grdTsfDetails.Item(colTotal.Index, intRowIdx).Value = Format(dblCost * v_dblTsfQty, CURRENCY_FORMAT)
            Call subRefreshTotal()
        End If
    End Sub

    ''' <summary>
    ''' Linear search for the row whose SKU cell, read through Val, equals the given SKU number.
    ''' Returns -1 when none matches, which subUpsertGrid uses to decide between insert and update.
    ''' An empty cell reads as 0.
    ''' </summary>
    Private Function fnGetRow(v_intSku As Integer) As Integer
        Dim intRowIdx As Integer
        For intRowIdx = 0 To grdTsfDetails.RowCount - 1
            If v_intSku = Val(grdTsfDetails.Item(colSku.Index, intRowIdx).Value) Then
                Return intRowIdx
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Switches every editable header field, the grid, the edit frame, Save and Auto Fill together.
    ''' showForm calls it with True only for status "W".
    ''' </summary>
    Private Sub subEnableDisableControls(v_blnEnable As Boolean)
        txtFromWh.Enabled = v_blnEnable
        cmdFromWhLu.Enabled = v_blnEnable
        txtToWh.Enabled = v_blnEnable
        cmdToWhLu.Enabled = v_blnEnable
        txtPlannedDate.Enabled = v_blnEnable
        cmdPlannedDateLu.Enabled = v_blnEnable
        txtActualDate.Enabled = v_blnEnable
        cmdActualDateLu.Enabled = v_blnEnable
        txtComment.Enabled = v_blnEnable

        grdTsfDetails.Enabled = v_blnEnable

        txtSku.Enabled = v_blnEnable
        cmdSkuLu.Enabled = v_blnEnable
        txtTransferQty.Enabled = v_blnEnable
        cmdUpdateGrid.Enabled = v_blnEnable

        cmdSave.Enabled = v_blnEnable
        cmdAutoFill.Enabled = v_blnEnable
    End Sub

    ''' <summary>
    ''' Sets the action menu from the status. "W" allows Execute and Cancel. "X" allows only
    ''' returning to worksheet. "T" allows nothing. Any other status leaves the items as they were.
    ''' A user without Approve access always has all three disabled, whatever the status.
    ''' </summary>
    Private Sub subRefreshActionMenu(v_strStatus As String)
        Select Case v_strStatus
            Case "W"
                WorksheetToolStripMenuItem.Enabled = False
                ExecuteToolStripMenuItem.Enabled = True
                CancelToolStripMenuItem.Enabled = True
            Case "T"
                WorksheetToolStripMenuItem.Enabled = False
                ExecuteToolStripMenuItem.Enabled = False
                CancelToolStripMenuItem.Enabled = False
            Case "X"
                WorksheetToolStripMenuItem.Enabled = True
                ExecuteToolStripMenuItem.Enabled = False
                CancelToolStripMenuItem.Enabled = False
        End Select
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Approve) Then
            WorksheetToolStripMenuItem.Enabled = False
            ExecuteToolStripMenuItem.Enabled = False
            CancelToolStripMenuItem.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' Checks the edit frame before a grid update. Errors are joined line by line into one blocking
    ''' message, and focus goes to the first failing field. Zero is accepted as a quantity, and
    ''' subUpsertGrid treats it as removing the line.
    ''' </summary>
    Private Function fnValidateEditFrame() As Boolean
        Dim strErrMesg As String = ""
        Dim strTsfQty As String = ""
        Dim objSku As clsProduct = Nothing

        Dim strReturnMesg As String = fnValidateSku(txtSku.Text, objSku, False, False)

        If strReturnMesg <> "" Then
            If strErrMesg = "" Then
                txtSku.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & strReturnMesg
        Else
            ' The quantity format from the last valid SKU is kept in the field. If the SKU fails,
            ' the quantity is checked against the previous format, or "0.000" at first.
            strQtyFormat = objSku.QtyFormat
        End If

        strReturnMesg = fnValidateNumeric(txtTransferQty.Text, strTsfQty, strQtyFormat, lblTsfQty.Text, False, False)

        If strReturnMesg <> "" Then
            If strErrMesg = "" Then
                txtTransferQty.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & strReturnMesg
        Else
            If Val(strTsfQty) < 0 Then
                If strErrMesg = "" Then
                    txtTransferQty.Focus()
                End If
                strErrMesg = strErrMesg & vbNewLine & lblTsfQty.Text & " must be as positive value"
            End If
        End If

        If strErrMesg <> "" Then
            mesgHandler(strErrMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Only the edit frame is cleared. The grid and header fields stay as they are.
    ''' </summary>
    Private Sub subClearEditFrame()
        txtSku.Text = ""
        txtDescription.Text = ""
        txtTransferQty.Text = ""
    End Sub

    ''' <summary>
    ''' Recomputes the subtotal by adding the formatted total column of each row through Val. It
    ''' therefore depends on the numbers that CURRENCY_FORMAT writes into that column being readable
    ''' by Val.
    ''' </summary>
    Private Sub subRefreshTotal()
        Dim dblTransferTotal As Double = 0
        Dim intRowIdx As Integer
        For intRowIdx = 0 To grdTsfDetails.RowCount - 1
            dblTransferTotal += Val(grdTsfDetails.Item(colTotal.Index, intRowIdx).Value)
        Next

        txtSubTotal.Text = Format(dblTransferTotal, CURRENCY_FORMAT)

    End Sub

    ''' <summary>
    ''' Checks the header and grid before any save or execute. Every failure is collected into one
    ''' message, and the first failing control takes focus. Returns False after showing the message.
    ''' </summary>
    Private Function fnValidateFields() As Boolean
        Dim strErrMesg As String = ""
        Dim strReturnMesg As String

        Dim objParty As clsParty = Nothing
        Dim objFromWh As clsWarehouse = Nothing
        Dim objToWh As clsWarehouse = Nothing
        ' Only receives the parsed dates. Its value is never used afterwards.
        Dim dtDate As Date = CDate("01-Jan-1900")

        strReturnMesg = fnValidateWh(txtFromWh.Text, objFromWh, False, False)
        If strReturnMesg <> "" Then
            If strErrMesg = "" Then
                txtFromWh.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & strReturnMesg
        End If

        strReturnMesg = fnValidateWh(txtToWh.Text, objToWh, False, False)

        If strReturnMesg <> "" Then
            If strErrMesg = "" Then
                txtToWh.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & strReturnMesg
        End If

        ' The same-warehouse check runs only when both lookups succeeded, because otherwise
        ' objFromWh or objToWh may still be Nothing.
        If strErrMesg = "" Then
            If objFromWh.Wh = objToWh.Wh Then
                If strErrMesg = "" Then
                    txtToWh.Focus()
                End If
                strErrMesg = strErrMesg & vbNewLine & "To location can not be same as From location"
            End If
        End If

        strReturnMesg = fnValidateDate(txtPlannedDate.Text, dtDate, True, False, lblPlannedDate.Text)

        If strReturnMesg <> "" Then
            If strErrMesg = "" Then
                txtPlannedDate.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & strReturnMesg
        End If

        strReturnMesg = fnValidateDate(txtActualDate.Text, dtDate, True, False, lblActualDate.Text)

        If strReturnMesg <> "" Then
            If strErrMesg = "" Then
                txtActualDate.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & strReturnMesg
        End If

        ' A transfer needs at least one line. Rows are removed from the grid by entering a
        ' quantity under 0.00999.
        If grdTsfDetails.RowCount = 0 Then
            If strErrMesg = "" Then
                txtSku.Focus()
            End If
            strErrMesg = strErrMesg & vbNewLine & "The Transfer doesnt have any Items in it."
        End If

        If strErrMesg <> "" Then
            mesgHandler(strErrMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Run only before executing (status "T"). For each grid row it checks three things. The SKU
    ''' must have an inventory record in the source warehouse, with AvailableQty at least the row
    ''' quantity. The SKU must also have an inventory record in the destination warehouse. Example:
    ''' available 5 and row quantity 6 adds a message. All problems are shown together and execution
    ''' stops.
    ''' </summary>
    Private Function fnValidateForExecution() As Boolean
        Dim intRowIdx As Integer
        Dim dblQty As Double
        Dim strMessage As String = ""
        Dim intSku As Integer
        ' Warehouses are read straight from the text boxes. fnValidateFields has already checked
        ' them against the warehouse master.
        Dim intFromWh As Integer = Val(txtFromWh.Text)
        Dim intToWh As Integer = Val(txtToWh.Text)
        Dim objInventory As clsInventory
        For intRowIdx = 0 To grdTsfDetails.RowCount - 1
            intSku = Val(grdTsfDetails.Item(colSku.Index, intRowIdx).Value)
            dblQty = Val(grdTsfDetails.Item(colQty.Index, intRowIdx).Value)

            If Not rvDbFunct.isInventoryExist(intSku, intFromWh) Then
                strMessage = strMessage & vbNewLine & "Item = " & intSku & ", Warehouse = " & intFromWh & " combination doesnt exist. Please add it in SKU master."
            Else
                objInventory = New clsInventory(intSku, intFromWh)

                If objInventory.AvailableQty < dblQty Then
                    strMessage = strMessage & vbNewLine & "For Item = " & intSku & "in Warehouse = " & intFromWh & " there arent enough inventory for transfer. Count the inventory before transfer."
                End If
            End If

            If Not rvDbFunct.isInventoryExist(intSku, intToWh) Then
                strMessage = strMessage & vbNewLine & "Item = " & intSku & ", Warehouse = " & intToWh & " combination doesnt exist. Please add it in SKU master."
            End If

        Next

        If strMessage <> "" Then
            mesgHandler(strMessage, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Showing the source warehouse moves focus on to the destination field, which keeps data entry
    ''' flowing from field to field.
    ''' </summary>
    Private Sub subShowFromWh(objWh As clsWarehouse)
        txtFromWh.Text = objWh.Wh
        txtFromWhDesc.Text = objWh.wh_name
        txtToWh.Focus()
    End Sub

    ''' <summary>
    ''' After the destination warehouse, focus goes to Auto Fill, the next step in entering a
    ''' transfer.
    ''' </summary>
    Private Sub subShowToWh(objWh As clsWarehouse)
        txtToWh.Text = objWh.Wh
        txtToWhDesc.Text = objWh.wh_name
        cmdAutoFill.Focus()
    End Sub

    ''' <summary>
    ''' Validates the typed warehouse when the field loses focus. On success it replaces the text
    ''' with the stored code and name. On failure the text is left for the user to correct.
    ''' </summary>
    Private Sub txtFromWh_LostFocus(sender As Object, e As System.EventArgs) Handles txtFromWh.LostFocus
        Dim objWh As clsWarehouse = Nothing

        If fnValidateWh(txtFromWh.Text, objWh, False, True) = "" Then
            Call subShowFromWh(objWh)
        End If
    End Sub

    Private Sub txtToWh_LostFocus(sender As Object, e As System.EventArgs) Handles txtToWh.LostFocus
        Dim objWh As clsWarehouse = Nothing

        If fnValidateWh(txtToWh.Text, objWh, False, True) = "" Then
            Call subShowToWh(objWh)
        End If
    End Sub

    ''' <summary>
    ''' A cancelled lookup returns Nothing and leaves the field unchanged.
    ''' </summary>
    Private Sub cmdFromWhLu_Click(sender As System.Object, e As System.EventArgs) Handles cmdFromWhLu.Click
        Dim objWh As clsWarehouse = Nothing

        objWh = fnWarehouseLookup()

        If objWh Is Nothing Then
            Exit Sub
        End If

        Call subShowFromWh(objWh)
    End Sub
    Private Sub cmdToWhLu_Click(sender As System.Object, e As System.EventArgs) Handles cmdToWhLu.Click
        Dim objWh As clsWarehouse = Nothing

        objWh = fnWarehouseLookup()

        If objWh Is Nothing Then
            Exit Sub
        End If

        Call subShowToWh(objWh)
    End Sub
    ''' <summary>
    ''' A valid entry is rewritten in the display format and focus moves on. A Date equal to Nothing
    ''' (the default value) means the box was blank, so the text is left alone.
    ''' </summary>
    Private Sub txtPlannedDate_LostFocus(sender As Object, e As System.EventArgs) Handles txtPlannedDate.LostFocus
        Dim dtDate As Date
        If fnValidateDate(txtPlannedDate.Text, dtDate, True, True, lblPlannedDate.Text) <> "" Then
            Exit Sub
        End If

        If dtDate <> Nothing Then
            txtPlannedDate.Text = Format(dtDate, rv_global.DateDisplayFormat)
            txtActualDate.Focus()
        End If

    End Sub

    Private Sub txtActualDate_LostFocus(sender As Object, e As System.EventArgs) Handles txtActualDate.LostFocus
        Dim dtDate As Date
        If fnValidateDate(txtActualDate.Text, dtDate, True, True, lblActualDate.Text) <> "" Then
            Exit Sub
        End If

        If dtDate <> Nothing Then
            txtActualDate.Text = Format(dtDate, rv_global.DateDisplayFormat)
            txtComment.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the date picker on the current value when the text parses as a date, and otherwise
    ''' without a starting date. A result of Nothing means the picker was dismissed.
    ''' </summary>
    Private Sub cmdPlannedDateLu_Click(sender As System.Object, e As System.EventArgs) Handles cmdPlannedDateLu.Click
        Dim dtDate As Date = Nothing
        If IsDate(txtPlannedDate.Text) Then
            dtDate = fnDateLookup(CDate(txtPlannedDate.Text), Nothing, Nothing)
        Else
            dtDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        If dtDate = Nothing Then
            Exit Sub
        End If

        txtPlannedDate.Text = Format(dtDate, rv_global.DateDisplayFormat)

    End Sub
    Private Sub cmdActualDateLu_Click(sender As System.Object, e As System.EventArgs) Handles cmdActualDateLu.Click
        Dim dtDate As Date = Nothing
        If IsDate(txtActualDate.Text) Then
            dtDate = fnDateLookup(CDate(txtActualDate.Text), Nothing, Nothing)
        Else
            dtDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        If dtDate = Nothing Then
            Exit Sub
        End If

        txtActualDate.Text = Format(dtDate, rv_global.DateDisplayFormat)

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab, so the LostFocus validation runs and focus moves to the next field.
    ''' </summary>
    Private Sub txtSku_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSku.KeyDown
        If e.KeyCode = Keys.Enter And txtSku.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' When the SKU is valid, the description is filled in and focus moves to the quantity.
    ''' </summary>
    Private Sub txtSku_LostFocus(sender As Object, e As System.EventArgs) Handles txtSku.LostFocus
        Dim objSku As clsProduct = Nothing

        If fnValidateSku(txtSku.Text, objSku, False, True) = "" Then
            Call subShowSku(objSku)
        End If
    End Sub

    Private Sub subShowSku(objSku As clsProduct)
        txtSku.Text = objSku.SkuNo
        txtDescription.Text = objSku.longDesc
        txtTransferQty.Focus()
    End Sub

    Private Sub cmdSkuLu_Click(sender As Object, e As System.EventArgs) Handles cmdSkuLu.Click
        Dim objSku As clsProduct = fnSkuLookup("")

        If objSku Is Nothing Then
            Exit Sub
        End If

        Call subShowSku(objSku)
    End Sub

    ''' <summary>
    ''' Adds or updates the line for the entered SKU at the product's current cost (cost -1).
    ''' Because subUpsertGrid matches by SKU, entering an existing SKU replaces its quantity instead
    ''' of adding a second row.
    ''' </summary>
    Private Sub cmdUpdateGrid_Click(sender As System.Object, e As System.EventArgs) Handles cmdUpdateGrid.Click
        If Not fnValidateEditFrame() Then
            Exit Sub
        End If
        Dim objSku As clsProduct = New clsProduct(Trim(txtSku.Text))
        Call subUpsertGrid(objSku, Val(txtTransferQty.Text), -1)
        txtSku.Focus()
        Call subClearEditFrame()
    End Sub

    ''' <summary>
    ''' Saves as worksheet "W" and then reloads the form from the returned transfer. That replaces
    ''' "New ID" with the assigned number, so the next save updates the same transfer.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        If Not fnValidateFields() Then
            Exit Sub
        End If

        Dim objTransfer As clsTransfer = fnSave("W")
        If objTransfer Is Nothing Then
            Exit Sub
        End If

        Call showForm(objTransfer)

        mesgHandler("Transfer Saved Successfully.", eMesgType.Informative)


    End Sub

    ''' <summary>
    ''' Builds a clsTransfer from the form and stores it with the given status inside a transaction.
    ''' A numeric transfer number loads the existing transfer, and anything else, such as "New ID",
    ''' creates a new one. For any runtime error, On Error jumps to L0. That path shows frmError,
    ''' rolls back and returns the never-assigned objReturnTransfer, which is Nothing. Callers check
    ''' for Nothing and stop.
    ''' </summary>
    Private Function fnSave(v_strStatus As String) As clsTransfer
        On Error GoTo L0
        Dim intRowIdx As Integer
        Dim dblQty As Double
        Dim dblCost As Double
        Dim intSkuNo As Integer
        Dim objTransferDetail As clsTransferDetail

        Dim objTransfer As clsTransfer
        Dim objReturnTransfer As clsTransfer

        If IsNumeric(txtTransferNo.Text) Then
            objTransfer = New clsTransfer(Val(txtTransferNo.Text))
        Else
            objTransfer = New clsTransfer
        End If

        objTransfer.FromWh = Val(txtFromWh.Text)
        objTransfer.ToWh = Val(txtToWh.Text)

        If IsDate(txtPlannedDate.Text) Then
            ' Dates are set only when the text parses, so a blank box leaves the object's own
            ' value in place.
            objTransfer.PlannedDate = CDate(txtPlannedDate.Text)
        End If

        If IsDate(txtActualDate.Text) Then
            objTransfer.ActualDate = CDate(txtActualDate.Text)
        End If

        objTransfer.Comment = Trim(txtComment.Text)

        ' Detail changes are bracketed by startUpdateAll and endUpdateAll. Inside, each grid row
        ' is matched by SKU with getDetail to choose between updating an existing detail and
        ' adding a new one.
        objTransfer.startUpdateAll()

        For intRowIdx = 0 To grdTsfDetails.RowCount - 1
            intSkuNo = Val(grdTsfDetails.Item(colSku.Index, intRowIdx).Value)
            dblQty = Val(grdTsfDetails.Item(colQty.Index, intRowIdx).Value)
            dblCost = Val(grdTsfDetails.Item(colCost.Index, intRowIdx).Value)

            objTransferDetail = objTransfer.getDetail(intSkuNo)
            If objTransferDetail Is Nothing Then
                objTransfer.AddDetail(intSkuNo, dblQty, dblCost)
            Else
                objTransfer.UpdateDetail(intSkuNo, dblQty, dblCost)
            End If

        Next

        objTransfer.endUpdateAll()

        ' The status is set after the details are in place, just before the transactional save.
        objTransfer.Status = v_strStatus

        rv_global.StartTransaction()

        objTransfer.Save()

        rv_global.CommitTransaction()

        Return objTransfer

L0:
        frmError.showForm()

        rv_global.RollbackTransaction()

        Return objReturnTransfer


    End Function

    Private Sub WorksheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WorksheetToolStripMenuItem.Click
        If Not fnValidateFields() Then
            Exit Sub
        End If

        Dim objTransfer As clsTransfer = fnSave("W")
        If objTransfer Is Nothing Then
            Exit Sub
        End If

        Call showForm(objTransfer)

        mesgHandler("Transfer Saved Successfully.", eMesgType.Informative)
    End Sub

    ''' <summary>
    ''' Execution needs both the general field checks and the inventory checks to pass. Only then is
    ''' the transfer saved with status "T".
    ''' </summary>
    Private Sub ExecuteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExecuteToolStripMenuItem.Click
        Dim objTransfer As clsTransfer

        If Not fnValidateFields() Then
            Exit Sub
        End If

        If Not fnValidateForExecution() Then
            Exit Sub
        End If

        objTransfer = fnSave("T")
        If objTransfer Is Nothing Then
            Exit Sub
        End If

        Call showForm(objTransfer)

        mesgHandler("Transfer Saved Successfully.", eMesgType.Informative)

    End Sub

    ''' <summary>
    ''' Cancelling saves the current form contents with status "X" without running fnValidateFields.
    ''' showForm then disables editing and leaves only the worksheet menu item available.
    ''' </summary>
    Private Sub CancelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CancelToolStripMenuItem.Click
        Dim objTransfer As clsTransfer

        objTransfer = fnSave("X")
        If objTransfer Is Nothing Then
            Exit Sub
        End If

        Call showForm(objTransfer)

        mesgHandler("Transfer Saved Successfully.", eMesgType.Informative)

    End Sub
    ''' <summary>
    ''' Copies the selected row back into the edit frame so its quantity can be changed. Pressing
    ''' update then overwrites the same row, because rows are matched by SKU.
    ''' </summary>
    Private Sub grdTsfDetails_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTsfDetails.CellDoubleClick
        If grdTsfDetails.SelectedRows.Count > 0 Then
            txtSku.Text = grdTsfDetails.SelectedRows(0).Cells(colSku.Index).Value
            txtDescription.Text = grdTsfDetails.SelectedRows(0).Cells(colDescription.Index).Value
            txtTransferQty.Text = grdTsfDetails.SelectedRows(0).Cells(colQty.Index).Value
            txtTransferQty.SelectAll()
            txtTransferQty.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every removal, including the zero-quantity path in subUpsertGrid, keeps the subtotal in step
    ''' with the grid.
    ''' </summary>
    Private Sub grdTsfDetails_RowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdTsfDetails.RowsRemoved
        Call subRefreshTotal()
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtTransferQty_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTransferQty.KeyDown
        If e.KeyCode = Keys.Enter And txtTransferQty.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from clsTransfer.getAutoXferDetails for the chosen pair of warehouses. First
    ''' it checks that both warehouses are valid and different. Blank planned date, actual date and
    ''' comment are set to today's date and a default text. Each suggested SKU is merged through
    ''' subUpsertGrid at the product's current cost. A SKU already in the grid is overwritten with
    ''' the suggested quantity, and a suggestion under 0.00999 removes that SKU's row.
    ''' </summary>
    Private Sub cmdAutoFill_Click(sender As System.Object, e As System.EventArgs) Handles cmdAutoFill.Click
        Dim objFromWh As clsWarehouse = Nothing
        Dim objToWh As clsWarehouse = Nothing
        Dim strMesg As String = fnValidateWh(txtFromWh.Text, objFromWh, False, True)
        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            txtFromWh.Focus()
            Exit Sub
        End If
        strMesg = fnValidateWh(txtToWh.Text, objToWh, False, True)
        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            txtToWh.Focus()
            Exit Sub
        End If
        If objFromWh.Wh = objToWh.Wh Then
            mesgHandler("From and To warehouses are same. Please select the correct warehouses.", eMesgType.Blocking)
            Exit Sub
        End If

        If txtPlannedDate.Text.Trim = "" Then
            txtPlannedDate.Text = displayDate(Today())
        End If
        If txtActualDate.Text.Trim = "" Then
            txtActualDate.Text = displayDate(Today())
        End If
        If txtComment.Text.Trim = "" Then
            txtComment.Text = "Inventory auto transfer - " & displayDate(Today())
        End If

        For Each objADetail As clsAutoXferDetail In clsTransfer.getAutoXferDetails(objFromWh.Wh, objToWh.Wh)
            Call subUpsertGrid(New clsProduct(objADetail.SKU), objADetail.Qty, -1)
        Next


    End Sub

End Class
