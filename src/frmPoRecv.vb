''' <summary>
''' Records goods received for a purchase order, or as an ad hoc receipt with no order, and lets the
''' user edit a receipt that was already saved. One of the three public show methods must run before
''' the form loads, because each one sets gobjReceipt and formLoadMethod, and Load stops when
''' gobjReceipt is Nothing. The grid holds one row per SKU, and rows are added or replaced through
''' subUpsertGrid from the edit frame (txtSku, txtRecvQty, txtCost, txtItemVat). subUpdateTotals
''' recomputes the header totals from the grid after each change. subSave copies the header fields
''' and grid rows into gobjReceipt, then saves it and writes an audit entry inside one transaction;
''' the status menu items save with a new status and reload the form. The receipt status "R", "X" or
''' "C" decides which controls and actions are enabled.
''' </summary>
Public Class frmPoRecv
    ''' <summary>
    ''' Bit flags kept in gobjReceipt.intFlag. isVatEdited marks that the header VAT was typed by
    ''' the user, so subUpdateTotals stops replacing it with the sum of the grid VAT column.
    ''' </summary>
    Private Enum eRcptFlags
        isVatEdited = 1
    End Enum
    ''' <summary>
    ''' Records which show method opened the form. subSave uses it to decide which OrderNo to store,
    ''' and fnValidateInputs uses it to decide whether an order is mandatory.
    ''' </summary>
    Private Enum eFormLoadMethod
        loadExisting = 0
        loadCreateAdhoc
        loadCreatePORecv
    End Enum
    ''' <summary>
    ''' Turns status codes such as "R" into display text for txtStatus and the audit entry; it is
    ''' filled once by formInit.
    ''' </summary>
    Private objRcptStatusEnum As clsEnumerate
    ''' <summary>
    ''' The order being received against. It is Nothing for ad hoc receipts, and also in PO mode
    ''' until the user picks an order.
    ''' </summary>
    Private gobjOrder As clsOrder = Nothing
    ''' <summary>
    ''' The receipt being created or edited. Every public show method sets it, and Load,
    ''' subRefreshActions, subRefreshEditControls and subSave all read it.
    ''' </summary>
    Private gobjReceipt As clsReceipt = Nothing
    ''' <summary>
    ''' Starts as ad hoc, is overwritten by each show method, and becomes loadExisting after a
    ''' successful save.
    ''' </summary>
    Private formLoadMethod As eFormLoadMethod = eFormLoadMethod.loadCreateAdhoc
    ''' <summary>
    ''' Quantity format of the SKU last shown in the edit frame; txtRecvQty_LostFocus validates
    ''' against it. It stays at three decimals until a SKU is picked.
    ''' </summary>
    Private strQtyFormat As String = "0.000"
    ''' <summary>
    ''' SKU currently in the edit frame, kept so subRefreshVAT can apply its VAT percent whenever
    ''' the cost or quantity changes.
    ''' </summary>
    Private objCurrentSku As clsProduct = Nothing

    ''' <summary>
    ''' The Static flag belongs to this form instance, so the enumeration is fetched once. Later
    ''' calls from Load and the show methods return at once.
    ''' </summary>
    Public Sub formInit()
        Static blnInit As Boolean = False
        If blnInit = True Then Exit Sub

        objRcptStatusEnum = rv_global.getEnumerate(clsEnumList.eEnumList.RcptStatus)

        blnInit = True
    End Sub

    Private Sub txtOrderNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNo.LostFocus
        Dim objOrder As clsOrder = Nothing
        Dim strError As String = fnValidateOrder(txtOrderNo.Text, objOrder, False, True)
        If strError <> "" Then
            ' message is already displayed, no need for more actions( just pick up the return if necessary) 
            Exit Sub
        End If

        ' Reached only when the typed order number is valid; an invalid number leaves the current
        ' order and grid untouched.
        subSetNewOrder(objOrder)
    End Sub

    ''' <summary>
    ''' Only orders in status "A" or "R" are accepted. With no order loaded, the screen is filled at
    ''' once. With a different order loaded, the user is asked first, and answering No puts the old
    ''' number back in txtOrderNo. Choosing the order that is already loaded does nothing.
    ''' </summary>
    Private Sub subSetNewOrder(ByVal objOrder As clsOrder)
        If objOrder.Status <> "A" And objOrder.Status <> "R" Then
            mesgHandler("Order is not in Approved Status, so merchanise cant be received for it.", eMesgType.Informative)
            Exit Sub
        End If

        If (gobjOrder Is Nothing = False) Then
            If (objOrder.OrderNo <> gobjOrder.OrderNo) Then
                If mesgHandler("Order # changed, do you want to refresh the screen?", eMesgType.QuestionYesNo) = MsgBoxResult.Yes Then
                    subRefreshScreen(objOrder)
                Else
                    txtOrderNo.Text = gobjOrder.OrderNo
                End If
            End If
            Exit Sub
        End If

        subRefreshScreen(objOrder)
    End Sub


    ''' <summary>
    ''' Makes the given order current and rebuilds the grid from its details with zero received
    ''' quantity and zero VAT, so any lines already entered are discarded.
    ''' </summary>
    Private Sub subRefreshScreen(ByVal v_objOrder As clsOrder)
        Dim objOrderDet As clsOrderDetail

        gobjOrder = v_objOrder

        txtOrderNo.Text = gobjOrder.OrderNo
        txtVendorNo.Text = gobjOrder.Vendor

        Dim objParty As clsParty = New clsParty(CInt(gobjOrder.Vendor))
        txtVendorName.Text = objParty.Name

        txtWhId.Text = gobjOrder.WH
        grdRecvItems.Rows.Clear()
        If gobjOrder.orderDetails Is Nothing = False Then
            For Each objOrderDet In gobjOrder.orderDetails
                subUpsertGrid(objOrderDet.SKU, objOrderDet.OrdQty, 0, objOrderDet.Cost, 0)
            Next
        End If

        ' A new receipt against an order starts in status "R", so that status text is shown.
        txtStatus.Text = objRcptStatusEnum.getValue("R")
    End Sub

    ''' <summary>
    ''' Inserts or updates the row for a SKU, matching rows on the numeric value of the SKU column.
    ''' In an existing row every value cell is overwritten. The total is cost × received quantity: a
    ''' cost of 2.50 and a quantity of 4 give 10. The VAT amount is stored as passed in and is not
    ''' recomputed here; the tooltip only shows the product's VAT percent.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal v_intSku As Integer, ByVal v_dblOrdQty As Double, ByVal v_dblRecvQty As Double, ByVal v_dblCost As Double, _
                              ByVal v_dblVat As Double)
        Dim i As Integer
        Dim objSku As clsProduct
        Dim strOrdQty As String = ""
        Dim blnAdd As Boolean = True

        objSku = New clsProduct(v_intSku)

        ' Ordered quantities of 0.001 or less leave the ordered-quantity cell blank, so ad hoc
        ' lines and SKUs that are not on the order show an empty cell rather than 0.
        If v_dblOrdQty > CDbl(0.001) Then
            strOrdQty = Format(v_dblOrdQty, objSku.QtyFormat)
        End If

        ' A SKU stays on a single row as long as rows are added only through this method.
        For i = 0 To grdRecvItems.RowCount - 1
            If v_intSku = Val(grdRecvItems.Item(colSku.Index, i).Value) Then
                blnAdd = False
                grdRecvItems.Item(colOrdQty.Index, i).Value = strOrdQty
                grdRecvItems.Item(colRecvQty.Index, i).Value = Format(v_dblRecvQty, objSku.QtyFormat)
                grdRecvItems.Item(colCost.Index, i).Value = v_dblCost
                grdRecvItems.Item(colTotal.Index, i).Value = v_dblCost * v_dblRecvQty
                grdRecvItems.Item(colVat.Index, i).Value = v_dblVat
                grdRecvItems.Item(colVat.Index, i).ToolTipText = "Vat % = " & objSku.vatPercent
                Exit For
            End If
        Next

        If blnAdd = True Then
            ' The values are positional and must follow the grid's column order: SKU, description,
            ' ordered, received, cost, total, VAT.
            grdRecvItems.Rows.Add(objSku.SkuNo, objSku.longDesc, strOrdQty, Format(v_dblRecvQty, objSku.QtyFormat), v_dblCost, v_dblCost * v_dblRecvQty, v_dblVat)
            grdRecvItems.Item(colVat.Index, grdRecvItems.RowCount - 1).ToolTipText = "Vat % = " & objSku.vatPercent
        End If
    End Sub

    Private Sub frmPoRecv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is usable only when opened through a show method; otherwise an error is
        ' reported and no totals or actions are set up.
        If gobjReceipt Is Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, "Incorrect invocation of the form.")
            Exit Sub
        End If

        formInit()

        subUpdateTotals()
        subRefreshActions()
        LocalizeContainer(Me)
        LocalizeGrid(grdRecvItems)
        ' Giving the label the same fore color as its back color hides its text while keeping the
        ' control in place.
        lblGrid.ForeColor = lblGrid.BackColor
    End Sub

    ''' <summary>
    ''' Loads a saved receipt into the form. Ordered quantities come from the linked order unless
    ''' OrderNo is 0. Order and vendor selection are locked, and after Show, subRefreshEditControls
    ''' allows editing only in status "R" with Edit access. The status menu handlers also call this
    ''' method to redraw the form after a save.
    ''' </summary>
    Public Sub showFormEditExistingRcpt(ByVal v_objReceipt As clsReceipt)
        Dim objRecptDet As clsReceptDetail
        Dim objOrderDet As clsOrderDetail
        Dim objSku As clsProduct
        Dim dblOrdQty As Double

        ' Any access level is enough to view; editing rights are applied later by
        ' subRefreshEditControls.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        formInit()

        '/* assign the object to global variable for later references.*/
        gobjReceipt = v_objReceipt

        ' OrderNo 0 marks an ad hoc receipt. Any other value loads the order so each line's
        ' ordered quantity can be looked up.
        If gobjReceipt.OrderNo <> 0 Then
            gobjOrder = New clsOrder(CLng(gobjReceipt.OrderNo), False)
        End If

        txtReceiptNo.Text = gobjReceipt.ReceiptNumber
        txtOrderNo.Text = gobjReceipt.OrderNo
        txtVendorNo.Text = gobjReceipt.VendorNo
        txtInvoice.Text = gobjReceipt.InvoiceNo
        txtComment.Text = gobjReceipt.Comment
        txtWhId.Text = gobjReceipt.WhId
        txtStatus.Text = objRcptStatusEnum.getValue(gobjReceipt.Status)
        txtMiscAmt.Text = Format(gobjReceipt.MiscAmount, CURRENCY_FORMAT)
        txtDiscount.Text = Format(gobjReceipt.DiscountAmount, CURRENCY_FORMAT)
        txtVAT.Text = Format(gobjReceipt.VatAmount, CURRENCY_FORMAT)

        grdRecvItems.Rows.Clear()

        ' Rows are built through subUpsertGrid, so two receipt details with the same SKU would end
        ' up in one row holding the later detail's values.
        For Each objRecptDet In gobjReceipt.ReceiptDetails
            ' get the Vat percent and the description
            objSku = New clsProduct(objRecptDet.RecvSKU)

            If gobjReceipt.OrderNo = 0 Then
                dblOrdQty = 0
            Else
                objOrderDet = gobjOrder.getOrderDetail(objRecptDet.RecvSKU)
                If objOrderDet Is Nothing = True Then
                    dblOrdQty = 0
                Else
                    dblOrdQty = CDbl(objOrderDet.OrdQty)
                End If
            End If
            ' The saved VAT amount of each detail is reused as is, not recomputed from the
            ' product's percent.
            subUpsertGrid(objRecptDet.RecvSKU, dblOrdQty, objRecptDet.ReceiptQty, objRecptDet.Cost, objRecptDet.VatAmount)
        Next
        ' The saved VAT amount is already in txtVAT, but subUpdateTotals replaces it with the grid
        ' VAT sum unless the receipt's isVatEdited flag is set.
        subUpdateTotals()

        formLoadMethod = eFormLoadMethod.loadExisting

        txtOrderNo.Enabled = False
        cmdOrderLu.Enabled = False
        cmdVendorLu.Enabled = False
        Me.Show()
        subRefreshEditControls()
    End Sub

    ''' <summary>
    ''' Starts a receipt against an order. The user must pick the order, and vendor and warehouse
    ''' are locked because subRefreshScreen fills them from the order.
    ''' </summary>
    Public Sub showFormCreatePORecv()
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        formInit()

        txtOrderNo.Enabled = True
        cmdOrderLu.Enabled = True
        txtVendorNo.Enabled = False
        cmdVendorLu.Enabled = False
        txtWhId.Enabled = False

        txtStatus.Text = objRcptStatusEnum.getValue("R")
        formLoadMethod = eFormLoadMethod.loadCreatePORecv

        gobjReceipt = New clsReceipt()
        ' -1 instead of 0 makes subRefreshEditControls treat the receipt as order-based, keeping
        ' order entry open and vendor and warehouse locked. subSave replaces -1 with the chosen
        ' order's number.
        gobjReceipt.OrderNo = -1
        gobjReceipt.Status = "R"


        Me.Show()
        subRefreshEditControls()
    End Sub

    ''' <summary>
    ''' Starts a receipt with no order. The vendor and warehouse are entered by hand, and txtOrderNo
    ''' only shows "Adhoc".
    ''' </summary>
    Public Sub showFormCreateAdhocRecv()
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        formInit()

        txtOrderNo.Enabled = False
        cmdOrderLu.Enabled = False
        txtOrderNo.Text = "Adhoc"
        txtVendorNo.Enabled = True
        cmdVendorLu.Enabled = True
        txtWhId.Enabled = True

        txtStatus.Text = objRcptStatusEnum.getValue("R")
        formLoadMethod = eFormLoadMethod.loadCreateAdhoc

        gobjReceipt = New clsReceipt()
        ' 0 is the ad hoc marker that subRefreshEditControls, showFormEditExistingRcpt and subSave
        ' check.
        gobjReceipt.OrderNo = 0
        gobjReceipt.Status = "R"

        Me.Show()
        subRefreshEditControls()
    End Sub

    Private Sub txtSku_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.GotFocus
        txtSku.SelectAll()
    End Sub

    Private Sub txtSku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSku.KeyDown
        ' Enter acts as Tab: the key is suppressed and focus moves on, which triggers the
        ' LostFocus validation. The quantity, cost and item VAT boxes use the same pattern.
        If e.KeyCode = Keys.Enter And txtSku.ContainsFocus = True Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        Dim objSku As clsProduct = Nothing
        ' A valid SKU is loaded into the edit frame and focus moves to the quantity box; an
        ' invalid one leaves the frame as it is.
        Dim strError As String = fnValidateSku(txtSku.Text, objSku, False, True)
        If strError <> "" Then
            ' message is already displayed, no need for more actions( just pick up the return if necessary) 
            Exit Sub
        End If

        subShowSku(objSku)
        txtRecvQty.Focus()
    End Sub

    ''' <summary>
    ''' Adds or replaces the grid line for the SKU in the edit frame. For order receipts it first
    ''' checks for over-receipt: with 10 ordered, 8 already received on the order detail and 3
    ''' entered, 11 exceeds 10, and the ReceiptOverReceive setting decides what happens. Any other
    ''' setting value lets the line through with no message.
    ''' </summary>
    Private Sub cmdUpdateGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateGrid.Click
        Dim dblOrdQty As Double
        Dim dblRecvQty As Double
        Dim objOrderDet As clsOrderDetail
        Dim strError As String = ""

        If fnValidateEditFrame() = False Then Exit Sub

        dblOrdQty = 0
        dblRecvQty = Val(txtRecvQty.Text)

        ' Without an order, as in ad hoc receipts, all order checks are skipped.
        If Not gobjOrder Is Nothing Then
            objOrderDet = gobjOrder.getOrderDetail(Val(txtSku.Text))
            If Not objOrderDet Is Nothing Then
                dblOrdQty = CDbl(objOrderDet.OrdQty)
                ' The entered quantity replaces the grid row's quantity rather than adding to it,
                ' so the check uses the received amount on the order detail plus only the new
                ' value.
                If CDbl(objOrderDet.OrdQty) < CDbl(objOrderDet.RecvQty) + dblRecvQty Then
                    Select Case rv_global.ReceiptOverReceive
                        Case eAllowTypes.AllowWithWarning
                            If mesgHandler("The total receive quantity is more than the ordered quantity, do you want to update the detail?" & vbCrLf & _
                                           "Qty already received : " & objOrderDet.RecvQty & vbCrLf & _
                                           "Qty Ordered          : " & objOrderDet.OrdQty, eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                                Exit Sub
                            End If
                        Case eAllowTypes.DontAllow
                            mesgHandler("The total receive quantity is more than the ordered quantity, item cannot be updated.", eMesgType.Blocking)
                            Exit Sub
                    End Select
                End If
            Else
                ' The SKU is not on the order; the same setting decides whether items off the
                ' order may be added. The ordered quantity stays 0, so the grid cell is left
                ' blank.
                Select Case rv_global.ReceiptOverReceive
                    Case eAllowTypes.AllowWithWarning
                        If mesgHandler("Item doesnt exist in the order, do you want to update the detail?", eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    Case eAllowTypes.DontAllow
                        mesgHandler("The total receive quantity is more than the ordered quantity, item cannot be updated.", eMesgType.QuestionYesNo)
                        Exit Sub
                End Select
            End If
        End If

        '/* Add the sku to grid */
        subUpsertGrid(Val(txtSku.Text), dblOrdQty, dblRecvQty, Val(txtCost.Text), Val(txtItemVat.Text))
        ' The frame is cleared only after the grid is updated, because subUpsertGrid reads the
        ' text boxes first.
        subClearEditFrame()
        subUpdateTotals()
        txtSku.Focus()
    End Sub

    ''' <summary>
    ''' Runs every check and collects all errors into one blocking message, focusing the first
    ''' control that fails. The quantity must be numeric and above zero; cost and item VAT only have
    ''' to pass fnValidateNumeric.
    ''' </summary>
    Private Function fnValidateEditFrame() As Boolean
        Dim strError As String
        Dim objSku As clsProduct
        Dim strValidatedVal As String
        Dim strErrors As String = ""

        strError = "" : objSku = Nothing
        strValidatedVal = ""

        '/* Validate Sku  */
        strError = fnValidateSku(txtSku.Text, objSku, False, False)
        If strError <> "" Then
            ' Focus moves only for the first error, so the user starts at the topmost bad field.
            If strErrors = "" Then txtSku.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        '/* Validate received amount  */
        strError = fnValidateNumeric(txtRecvQty.Text, strValidatedVal, "0.000", lblRecvQty.Text, False, False)
        If strError <> "" Then
            If strErrors = "" Then txtRecvQty.Focus()
            strErrors = strErrors & vbCrLf & strError
        Else
            ' Rejects zero and negative quantities, for example "0.000" or "-1".
            If Val(strValidatedVal) <= 0 Then
                If strErrors = "" Then txtRecvQty.Focus()
                strErrors = strErrors & vbCrLf & "Quantity Cannot be zero or negative."
            End If
        End If

        strError = fnValidateNumeric(txtCost.Text, strValidatedVal, "0", lblCost.Text, False, False)
        If strError <> "" Then
            If strErrors = "" Then txtCost.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        strError = fnValidateNumeric(txtItemVat.Text, strValidatedVal, CURRENCY_FORMAT, lblItemVAT.Text, False, False)
        If strError <> "" Then
            If strErrors = "" Then txtItemVat.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        '/* Display Error Msgs */
        If strErrors <> "" Then
            mesgHandler(strErrors, eMesgType.Blocking)
            Return False
        End If

        Return True
    End Function

    Private Sub subClearEditFrame()
        txtSku.Text = ""
        txtDescription.Text = ""
        txtCost.Text = ""
        txtRecvQty.Text = ""
        txtItemVat.Text = ""
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Saves without changing the current status.
        subSave(gobjReceipt.Status)
    End Sub

    ''' <summary>
    ''' Validates first, which also removes grid rows with zero quantity. It then sets OrderNo for
    ''' the form's mode, copies the header fields, pushes the grid rows into the receipt, and saves
    ''' and audits inside one transaction. A runtime error anywhere jumps to L0, which shows
    ''' frmError and rolls back.
    ''' </summary>
    Private Sub subSave(ByVal v_strStatus As String)
        Dim i As Integer
        Dim intSku As Integer
        Dim dblCost, dblRecvQty, dblVat As Double
        Dim objRcptDet As clsReceptDetail

        On Error GoTo L0
        If fnValidateInputs() = False Then Exit Sub

        ' Ad hoc receipts, and saved receipts with OrderNo 0, keep 0. Every other case takes the
        ' number from gobjOrder; fnValidateInputs requires gobjOrder in PO-create mode.
        If formLoadMethod = eFormLoadMethod.loadCreateAdhoc Or _
           (formLoadMethod = eFormLoadMethod.loadExisting And gobjReceipt.OrderNo = 0) Then
            gobjReceipt.OrderNo = 0
        Else
            gobjReceipt.OrderNo = gobjOrder.OrderNo
        End If
        gobjReceipt.InvoiceNo = Trim(txtInvoice.Text)
        gobjReceipt.Comment = Trim(txtComment.Text)
        gobjReceipt.VendorNo = Val(txtVendorNo.Text)
        gobjReceipt.WhId = Val(txtWhId.Text)
        gobjReceipt.MiscAmount = Val(txtMiscAmt.Text)
        gobjReceipt.VatAmount = Val(txtVAT.Text)
        gobjReceipt.DiscountAmount = Val(txtDiscount.Text)
        gobjReceipt.Status = v_strStatus

        ' Grid rows are pushed into the receipt between startUpdateAll and endUpdateAll. An
        ' existing detail for the SKU is updated, otherwise a new detail is added.
        gobjReceipt.startUpdateAll()
        For i = 0 To grdRecvItems.Rows.Count - 1
            intSku = Val(grdRecvItems.Item(colSku.Index, i).Value)
            dblCost = Val(grdRecvItems.Item(colCost.Index, i).Value)
            dblRecvQty = Val(grdRecvItems.Item(colRecvQty.Index, i).Value)
            dblVat = Val(grdRecvItems.Item(colVat.Index, i).Value)
            objRcptDet = gobjReceipt.getReceiptDetail(intSku)
            '/* Zero Quantity Sku Entry  case */
            If dblRecvQty < 0.00999 Then Continue For

            ' if the detail doesnt exist and qty>0, add a deatil
            If objRcptDet Is Nothing = True Then
                gobjReceipt.AddReceiptDetail(intSku, dblRecvQty, dblCost, dblVat, False)
            Else
                gobjReceipt.updateDetail(intSku, dblRecvQty, dblCost, dblVat)
            End If
        Next i
        gobjReceipt.endUpdateAll()

        ' Save and the audit entry are committed together, so a failure in either rolls back both
        ' through L0.
        rv_global.StartTransaction()
        gobjReceipt.Save()
        ' The audit gets the status display text rather than the status code.
        clsAudit.Receive(gobjReceipt.ReceiptNumber, gobjReceipt.Amount, objRcptStatusEnum.getValue(gobjReceipt.Status), gobjReceipt.OrderNo)
        rv_global.CommitTransaction()

        ' The receipt number is read back after Save so that a newly created receipt shows its
        ' number.
        txtReceiptNo.Text = gobjReceipt.ReceiptNumber
        ' remove the detail where received qty 0
        For i = grdRecvItems.Rows.Count - 1 To 0 Step -1
            If Val(grdRecvItems.Item(colRecvQty.Index, i).Value) < 0.00999 Then
                grdRecvItems.Rows.Remove(grdRecvItems.Rows(i))
            End If
        Next
        mesgHandler("Receipt Saved successfully", eMesgType.Informative)
        txtOrderNo.Enabled = False
        cmdOrderLu.Enabled = False
        ' Switching to loadExisting makes later saves take the existing-receipt branch, which
        ' reads OrderNo from the receipt.
        formLoadMethod = eFormLoadMethod.loadExisting
        subRefreshEditControls()
        subRefreshActions()
        Exit Sub
L0:
        frmError.showForm()
        rv_global.RollbackTransaction()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Checks the header fields and collects every error into one message. It also changes the
    ''' grid: rows whose received quantity is 0 are removed before the check that at least one line
    ''' remains. That removal happens even when validation then fails.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strError As String = ""
        Dim strErrors As String = ""
        Dim strVal As String = ""
        Dim idx As Integer = -1
        Dim objOrder As clsOrder = Nothing
        Dim objVendor As clsParty = Nothing
        Dim objWarehouse As clsWarehouse = Nothing

        If formLoadMethod = eFormLoadMethod.loadCreatePORecv AndAlso gobjOrder Is Nothing Then
            If strErrors = "" Then txtOrderNo.Focus()
            strErrors = strErrors & vbCrLf & "Order No is Mandatory."
        End If

        ' Writes the loaded order's number back to txtOrderNo, discarding any text typed there but
        ' not accepted.
        If (Not gobjOrder Is Nothing) Then txtOrderNo.Text = gobjOrder.OrderNo

        strError = fnValidateParty(txtVendorNo.Text, objVendor, False, False, clsParty.ePartyType.Vendor)
        If strError <> "" Then
            If strErrors = "" Then txtVendorNo.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        strError = fnValidateWh(txtWhId.Text, objWarehouse, False, False)
        If strError <> "" Then
            If strErrors = "" Then txtWhId.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If


        strError = fnValidateNumeric(txtDiscount.Text, strVal, CURRENCY_FORMAT, lblDiscount.Text, True, False)
        If strError <> "" Then
            If strErrors = "" Then txtDiscount.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        strError = fnValidateNumeric(txtVAT.Text, strVal, CURRENCY_FORMAT, lblVAT.Text, True, False)
        If strError <> "" Then
            If strErrors = "" Then txtVAT.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        strError = fnValidateNumeric(txtMiscAmt.Text, strVal, CURRENCY_FORMAT, lblMiscAmt.Text, True, False)
        If strError <> "" Then
            If strErrors = "" Then txtMiscAmt.Focus()
            strErrors = strErrors & vbCrLf & strError
        End If

        '/* Validations for grid columns */
        For idx = grdRecvItems.RowCount - 1 To 0 Step -1
            ' remove the entry for sku which has no qty
            If grdRecvItems.Item(colRecvQty.Index, idx).Value = 0 Then
                grdRecvItems.Rows.Remove(grdRecvItems.Rows(idx))
            Else
            End If
        Next
        If grdRecvItems.RowCount = 0 Then
            strErrors = strErrors & vbCrLf & "No Line-Items for the receipt"
        End If

        '/* display errors */
        If strErrors <> "" Then
            mesgHandler(strErrors, eMesgType.Blocking)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Grand total is items + VAT + misc − discount; items 100, VAT 15, misc 5 and discount 10 give
    ''' 110. Misc and discount that are not numeric count as 0. VAT is the grid VAT sum unless the
    ''' receipt's isVatEdited flag is set, in which case the typed txtVAT value is kept.
    ''' </summary>
    Private Sub subUpdateTotals()
        Dim dblVatTotal, dblItemTotal, dblMiscAmt, dblDiscount, dblGrandTotal As Double

        dblVatTotal = 0 : dblItemTotal = 0 : dblMiscAmt = 0 : dblGrandTotal = 0 : dblDiscount = 0

        '/* compute the sub total
        '/*  update control values.
        dblItemTotal = fnGetSubTotal()
        ' Starting from the typed VAT lets the user's value survive when the flag is set.
        If IsNumeric(txtVAT.Text) = True Then dblVatTotal = Val(txtVAT.Text)
        ' if the user has changed the vat amount manually, dont change it again and again
        If gobjReceipt Is Nothing = False Then
            If (gobjReceipt.intFlag And eRcptFlags.isVatEdited) = 0 Then
                dblVatTotal = fnGetVatTotal()
            End If
        End If
        If IsNumeric(txtMiscAmt.Text) = True Then dblMiscAmt = Val(txtMiscAmt.Text)
        If IsNumeric(txtDiscount.Text) = True Then dblDiscount = Val(txtDiscount.Text)
        txtItemTotal.Text = Format(dblItemTotal, CURRENCY_FORMAT)
        txtVAT.Text = Format(dblVatTotal, CURRENCY_FORMAT)
        txtGrandTotal.Text = Format(dblItemTotal + dblVatTotal + dblMiscAmt - dblDiscount, CURRENCY_FORMAT)
    End Sub

    ''' <summary>
    ''' Sums the Total column; Val turns blank or non-numeric cells into 0.
    ''' </summary>
    Private Function fnGetSubTotal() As Double
        Dim i As Integer
        Dim intItemTotal As Double = 0

        For i = 0 To grdRecvItems.Rows.Count - 1
            intItemTotal = intItemTotal + Val(grdRecvItems.Item(colTotal.Index, i).Value)
        Next i

        Return intItemTotal
    End Function

    ''' <summary>
    ''' Sums the per-line VAT amounts; this is the value compared with the typed header VAT in
    ''' txtVAT_LostFocus.
    ''' </summary>
    Private Function fnGetVatTotal() As Double
        Dim i As Integer
        Dim dblVatTotal As Double = 0

        For i = 0 To grdRecvItems.Rows.Count - 1
            dblVatTotal = dblVatTotal + Val(grdRecvItems.Item(colVat.Index, i).Value)
        Next i

        Return dblVatTotal
    End Function

    ''' <summary>
    ''' Sets the status actions for the current status. From "R" the receipt can be cancelled or
    ''' completed, and from "X" it can go back to receiving or be completed. In "C" only post-void
    ''' is possible, and only if the receipt reports it is voidable; saving is disabled. Without
    ''' Approve access all status actions are disabled, while the save button still follows the
    ''' status.
    ''' </summary>
    Private Sub subRefreshActions()
        Dim strCurStatus As String

        If gobjReceipt Is Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Action without a Receipt")
        End If

        strCurStatus = gobjReceipt.Status
        If strCurStatus = "R" Then
            ReceivingToolStripMenuItem.Enabled = False
            CancelledToolStripMenuItem.Enabled = True
            CompletedToolStripMenuItem.Enabled = True
            PostVoidToolStripMenuItem.Enabled = False
            cmdSave.Enabled = True
        ElseIf strCurStatus = "X" Then
            ReceivingToolStripMenuItem.Enabled = True
            CancelledToolStripMenuItem.Enabled = False
            CompletedToolStripMenuItem.Enabled = True
            PostVoidToolStripMenuItem.Enabled = False
            cmdSave.Enabled = True
        ElseIf strCurStatus = "C" Then
            ReceivingToolStripMenuItem.Enabled = False
            CancelledToolStripMenuItem.Enabled = False
            CompletedToolStripMenuItem.Enabled = False
            PostVoidToolStripMenuItem.Enabled = gobjReceipt.isPostVoidable
            cmdSave.Enabled = False
        End If

        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Approve) = False Then
            ReceivingToolStripMenuItem.Enabled = False
            CancelledToolStripMenuItem.Enabled = False
            CompletedToolStripMenuItem.Enabled = False
            PostVoidToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads a grid row's SKU into the edit frame, using the current row unless a row index is
    ''' given. Nothing happens when no row is selected.
    ''' </summary>
    Private Sub subLoadEditPanel(Optional ByVal v_intCurRow As Integer = -1)
        Dim intTotRows As Integer
        Dim intSku As Integer

        If grdRecvItems.SelectedRows.Count <= 0 Then Exit Sub

        If v_intCurRow = -1 Then
            intTotRows = grdRecvItems.CurrentRow.Index
        Else
            intTotRows = v_intCurRow
        End If
        intSku = Val(grdRecvItems.Item(colSku.Index, intTotRows).Value)


        ' Only the SKU is taken from the row; subShowSku then finds the row again and copies its
        ' quantity and cost into the frame.
        subShowSku(New clsProduct(intSku))
        txtRecvQty.Focus()
    End Sub

    Private Sub grdRecvItems_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRecvItems.CellEndEdit
        ' Sums the grid cells as they stand after a direct edit; the row's Total cell is not
        ' recalculated from quantity and cost here.
        subUpdateTotals()
    End Sub

    Private Sub txtMiscAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiscAmt.GotFocus
        txtMiscAmt.SelectAll()
    End Sub

    ''' <summary>
    ''' A valid value replaces the text with its validated form and updates the totals. An invalid
    ''' value is left as typed and the totals are not touched.
    ''' </summary>
    Private Sub txtMiscAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiscAmt.LostFocus
        Dim strValidatedVal As String = ""
        Dim strErrors As String

        strErrors = fnValidateNumeric(txtMiscAmt.Text, strValidatedVal, CURRENCY_FORMAT, lblMiscAmt.Text, True, True)
        If strErrors <> "" Then
            ' message is already displayed, no need for more actions( just pick up the return if necessary) 
            Exit Sub
        End If

        '/* update screen with validated values */
        txtMiscAmt.Text = strValidatedVal
        subUpdateTotals()
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        ' An empty filter opens an unfiltered lookup; when the lookup returns Nothing the edit
        ' frame is left unchanged.
        Dim objSku As clsProduct = fnSkuLookup("")
        If (objSku Is Nothing) Then Exit Sub
        '/*Copy Sku info in to private member variables */
        subShowSku(objSku)
        txtRecvQty.Focus()
        ' Fills in the item VAT from the chosen SKU's percent, using the cost and quantity just
        ' shown.
        subRefreshVAT()
    End Sub

    ''' <summary>
    ''' Fills the edit frame for a SKU. For a SKU not yet in the grid, the cost comes from the order
    ''' detail when the SKU is on the order, otherwise from the product, and the quantity starts at
    ''' 0. For a SKU already in the grid, the quantity and cost are copied from its row so the user
    ''' edits that line. Its quantity format and the SKU are kept for later validation and VAT.
    ''' </summary>
    Private Sub subShowSku(ByVal objSku As clsProduct)
        Dim intRowNum As Integer

        If objSku Is Nothing Then Exit Sub

        txtSku.Text = objSku.SkuNo
        txtDescription.Text = objSku.longDesc
        txtCost.Text = Format(objSku.Cost, CURRENCY_FORMAT)

        intRowNum = fnGetRowNum(objSku.SkuNo)
        If intRowNum < 0 Then
            If Not gobjOrder Is Nothing Then
                Dim objDetail As clsOrderDetail = gobjOrder.getOrderDetail(Val(txtSku.Text))
                If Not objDetail Is Nothing Then
                    txtCost.Text = Format(objDetail.Cost, CURRENCY_FORMAT)
                End If
            End If
            txtRecvQty.Text = Format(0, objSku.QtyFormat)
        Else
            txtRecvQty.Text = grdRecvItems.Item(colRecvQty.Index, intRowNum).Value
            txtCost.Text = grdRecvItems.Item(colCost.Index, intRowNum).Value
        End If
        strQtyFormat = objSku.QtyFormat
        objCurrentSku = objSku
    End Sub

    ''' <summary>
    ''' Returns the index of the first row whose SKU matches numerically, or -1 when there is none.
    ''' </summary>
    Private Function fnGetRowNum(ByVal v_intSku As Integer) As Integer
        Dim intRowNum As Integer

        For intRowNum = 0 To grdRecvItems.RowCount - 1
            If Val(grdRecvItems.Item(colSku.Index, intRowNum).Value) = v_intSku Then
                Return intRowNum
            End If
        Next
        Return -1
    End Function

    Private Sub cmdVendorLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVendorLu.Click
        Dim objParty As clsParty = fnPartyLookup("", 1)
        If (objParty Is Nothing) Then Exit Sub

        txtVendorNo.Text = objParty.Party_Id
        txtVendorName.Text = objParty.Name
        ' Moves focus from the vendor name box to the next tab stop after it.
        txtVendorName.SelectNextControl(txtVendorName, True, True, True, True)
    End Sub

    Private Sub grdRecvItems_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRecvItems.CellDoubleClick
        ' Works only while the edit frame is enabled, which subRefreshEditControls allows just in
        ' status "R" with Edit access.
        If txtSku.Enabled = True Then
            subLoadEditPanel()
            txtRecvQty.Focus()
        End If
    End Sub

    Private Sub txtVendorNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVendorNo.LostFocus
        Dim objVendor As clsParty = Nothing
        ' A valid vendor shows its normalized id and name. An invalid one clears both boxes, so
        ' fnValidateInputs reports the vendor on save.
        Dim strError As String = fnValidateParty(txtVendorNo.Text, objVendor, False, True, clsParty.ePartyType.Vendor)
        If strError = "" Then
            txtVendorNo.Text = objVendor.Party_Id
            txtVendorName.Text = objVendor.Name
            cmdVendorLu.SelectNextControl(cmdVendorLu, True, True, True, True)
        Else
            txtVendorNo.Text = ""
            txtVendorName.Text = ""
        End If
    End Sub

    Private Sub CompletedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompletedToolStripMenuItem.Click
        ' Only completion asks for confirmation. After the save, the form is reloaded through
        ' showFormEditExistingRcpt, which redraws the grid and controls for the new status.
        If mesgHandler("Are you sure to complete the Receipt? It cant be undone", eMesgType.QuestionYesNo) = MsgBoxResult.Yes Then
            subSave("C")
            showFormEditExistingRcpt(gobjReceipt)
        End If
    End Sub

    Private Sub CancelledToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelledToolStripMenuItem.Click
        subSave("X")
        showFormEditExistingRcpt(gobjReceipt)
    End Sub

    Private Sub ReceivingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceivingToolStripMenuItem.Click
        subSave("R")
        showFormEditExistingRcpt(gobjReceipt)
    End Sub

    Private Sub txtDiscount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.GotFocus
        txtDiscount.SelectAll()
    End Sub

    Private Sub txtVAT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVAT.GotFocus
        txtVAT.SelectAll()
    End Sub

    Private Sub txtRecvQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecvQty.GotFocus
        txtRecvQty.SelectAll()
    End Sub

    Private Sub txtCost_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.GotFocus
        txtCost.SelectAll()
    End Sub

    ''' <summary>
    ''' Editing is allowed only in status "R" with Edit access. With OrderNo 0, vendor and warehouse
    ''' are editable and order entry is locked. Any other OrderNo, including the -1 placeholder,
    ''' unlocks order entry and locks vendor and warehouse, since those come from the order. Every
    ''' other status locks the inputs. txtItemVat is not set here; chkManualVAT controls it.
    ''' </summary>
    Private Sub subRefreshEditControls()
        If gobjReceipt.Status = "R" And rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            If gobjReceipt.OrderNo = 0 Then
                txtOrderNo.Enabled = False
                cmdOrderLu.Enabled = False
                txtVendorNo.Enabled = True
                cmdVendorLu.Enabled = True
                txtWhId.Enabled = True
            Else
                txtOrderNo.Enabled = True
                cmdOrderLu.Enabled = True
                txtVendorNo.Enabled = False
                cmdVendorLu.Enabled = False
                txtWhId.Enabled = False
            End If
            txtInvoice.Enabled = True
            txtComment.Enabled = True
            grdRecvItems.Enabled = True
            txtSku.Enabled = True
            cmdSkuLu.Enabled = True
            txtRecvQty.Enabled = True
            txtCost.Enabled = True
            cmdUpdateGrid.Enabled = True
            txtDiscount.Enabled = True
            txtMiscAmt.Enabled = True
            txtVAT.Enabled = True
            cmdSave.Enabled = True
        Else
            txtOrderNo.Enabled = False
            cmdOrderLu.Enabled = False
            txtVendorNo.Enabled = False
            cmdVendorLu.Enabled = False
            txtWhId.Enabled = False
            txtInvoice.Enabled = False
            txtComment.Enabled = False
            txtSku.Enabled = False
            cmdSkuLu.Enabled = False
            txtRecvQty.Enabled = False
            txtCost.Enabled = False
            cmdUpdateGrid.Enabled = False
            txtDiscount.Enabled = False
            txtMiscAmt.Enabled = False
            txtVAT.Enabled = False
            cmdSave.Enabled = False
        End If
    End Sub

    Private Sub txtDiscount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscount.LostFocus
        Dim strValidatedVal As String = ""
        Dim strErrors As String

        ' Same pattern as the misc amount: a valid discount is rewritten in currency format and
        ' the totals are recomputed.
        strErrors = fnValidateNumeric(txtDiscount.Text, strValidatedVal, CURRENCY_FORMAT, lblDiscount.Text, True, False)
        If strErrors <> "" Then
            ' message is already displayed, no need for more actions( just pick up the return if necessary) 
            Exit Sub
        End If

        '/* update screen with validated values */
        txtDiscount.Text = strValidatedVal
        subUpdateTotals()
    End Sub

    ''' <summary>
    ''' A valid typed VAT that differs from the formatted grid VAT sum sets isVatEdited, so later
    ''' subUpdateTotals calls keep it. With a grid sum of 15.00, typing 14.50 sets the flag; typing
    ''' 15.00 leaves the flag as it was. The grand total is not recomputed here.
    ''' </summary>
    Private Sub txtVAT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVAT.LostFocus
        Dim strValidatedVal As String = ""

        If fnValidateNumeric(txtVAT.Text, strValidatedVal, CURRENCY_FORMAT, lblVAT.Text, True, True) = "" Then
            txtVAT.Text = strValidatedVal
            If strValidatedVal <> Format(fnGetVatTotal(), CURRENCY_FORMAT) And gobjReceipt Is Nothing = False Then
                gobjReceipt.intFlag = gobjReceipt.intFlag Or eRcptFlags.isVatEdited
            End If
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub grdRecvItems_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdRecvItems.RowsRemoved
        ' Rows removed by the user, by validation or after saving all lead to recomputed totals.
        subUpdateTotals()
    End Sub

    ''' <summary>
    ''' Post-voids the receipt, then refreshes only the status actions; the fields and grid are not
    ''' reloaded.
    ''' </summary>
    Private Sub PostVoidToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PostVoidToolStripMenuItem.Click
        If gobjReceipt Is Nothing Then
            mesgHandler("No receipt to be postvoided", eMesgType.Blocking)
            Exit Sub
        ElseIf Not gobjReceipt.isPostVoidable Then
            mesgHandler("This receipt cannot be voided.", eMesgType.Blocking)
            Exit Sub
        End If

        gobjReceipt.PostVoid()
        subRefreshActions()
    End Sub

    Private Sub cmdOrderLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrderLu.Click
        Dim objOrder As clsOrder = fnPOLookup("")

        If (objOrder Is Nothing) Then
            Exit Sub
        End If

        ' A looked-up order goes through the same status and replace checks as a typed order
        ' number.
        subSetNewOrder(objOrder)
    End Sub

    Private Sub chkManualVAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkManualVAT.CheckedChanged
        ' The item VAT box can be typed in only while the box is checked; otherwise subRefreshVAT
        ' fills it.
        txtItemVat.Enabled = chkManualVAT.Checked
    End Sub

    Private Sub txtRecvQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRecvQty.KeyDown
        If e.KeyCode = Keys.Enter And txtRecvQty.ContainsFocus = True Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtRecvQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecvQty.LostFocus
        Dim strValidatedVal As String = ""

        ' Validated with the current SKU's quantity format. An invalid entry leaves the item VAT
        ' unchanged.
        If fnValidateNumeric(txtRecvQty.Text, strValidatedVal, strQtyFormat, lblRecvQty.Text, False, True) <> "" Then Exit Sub
        txtRecvQty.Text = strValidatedVal
        subRefreshVAT()
    End Sub

    ''' <summary>
    ''' Item VAT = percent × quantity × cost / 100, so 15% on 4 × 2.50 gives 1.50. It runs only when
    ''' a SKU is chosen and both cost and quantity are numeric, and it overwrites any item VAT
    ''' already typed.
    ''' </summary>
    Private Sub subRefreshVAT()
        '// If not numeric we dont validate, so code for this is ok.
        If Not objCurrentSku Is Nothing And IsNumeric(txtCost.Text) And IsNumeric(txtRecvQty.Text) Then
            txtItemVat.Text = Format(objCurrentSku.vatPercent * Val(txtRecvQty.Text) * Val(txtCost.Text) / 100, CURRENCY_FORMAT)
        End If
    End Sub

    Private Sub txtCost_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCost.KeyDown
        If e.KeyCode = Keys.Enter And txtCost.ContainsFocus = True Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.LostFocus
        Dim strValidatedVal As String = ""

        ' A valid cost is rewritten in currency format and the item VAT is recalculated from it.
        If fnValidateNumeric(txtCost.Text, strValidatedVal, CURRENCY_FORMAT, lblCost.Text, False, True) <> "" Then Exit Sub
        txtCost.Text = strValidatedVal
        subRefreshVAT()
    End Sub

    Private Sub txtItemVat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemVat.KeyDown
        If e.KeyCode = Keys.Enter And txtItemVat.ContainsFocus = True Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

End Class
