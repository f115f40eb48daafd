' Runs the bill-building side of the point-of-sale form. It validates and adds sale, return and
' discount lines, switches between those modes, keeps totals and change current, and finalises and
' prints the bill. Entries typed in the edit region go through subAddLineItem into grdSales.
' subDoneClick rebuilds a clsSale from the grid, applies promotions and discounts, writes the
' result back to the grid and clears blnScreenDirty. subPrintBillClick refuses to run while that
' flag is set, rebuilds the sale the same way, saves it in a transaction, prints and resets. The
' steps share intPOSAction, objReturnBill, gcolTenders, objBarcodeStack and blnScreenDirty.
Imports System.ComponentModel


Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the edit region against the current mode and adds the entry to the grid. Each failed
    ''' check adds its message to strMesg. Focus is set only while strMesg is still empty, so it
    ''' lands on the first bad field. All messages then appear in one blocking dialog, and nothing
    ''' is added.
    ''' </summary>
    Private Sub subAddLineItem()
        Dim strMesg As String = ""
        Dim objSku As clsProduct = Nothing
        Dim objDiscount As clsDiscount = Nothing

        Dim strResult As String
        Dim strOutput As String = ""
        Dim strQtyFormat As String = "0.00"
        Dim numAmount As Double
        ' Defaults to Sales and is replaced only in the Sales and Returns cases below; any other
        ' mode keeps this value when the line is upserted.
        Dim curType As clsSale.eLineItemType = clsSale.eLineItemType.Sales

        'Validations
        If intPOSAction = ePosAction.Discounts Then
            ' In Discount mode only the discount code is checked; price and quantity boxes are not
            ' validated here.
            strResult = fnValidateDiscountCode(txtLineItem.Text, objDiscount, 9, False, False)
            If strResult <> "" Then
                If strMesg = "" Then
                    txtLineItem.Focus()
                End If
                strMesg = strMesg & vbNewLine & strResult
            End If
            If strMesg <> "" Then
                mesgHandler(strMesg, eMesgType.Blocking)
                Return
            End If

            subRefreshTotals()
            subUpsertDiscount(objDiscount, 0)

        Else
            strResult = fnValidateSku(txtLineItem.Text, objSku, False, False)
            If strResult <> "" Then
                If strMesg = "" Then
                    txtLineItem.Focus()
                End If
                strMesg = strMesg & vbNewLine & strResult
            End If

            strResult = fnValidateNumeric(txtActualPrice.Text, strOutput, CURRENCY_FORMAT, lblActualPrice.Text, False, False)
            If strResult <> "" Then
                If strMesg = "" Then
                    txtActualPrice.Focus()
                End If
                strMesg = strMesg & vbNewLine & strResult
            End If

            ' The quantity format comes from the product when the SKU was found; otherwise "0.00"
            ' is kept, so quantity is still validated when the SKU failed.
            If Not objSku Is Nothing Then
                strQtyFormat = objSku.QtyFormat
            End If
            strResult = fnValidateNumeric(txtQty.Text, strOutput, strQtyFormat, lblQty.Text, False, False)
            If strResult <> "" Then
                If strMesg = "" Then
                    txtQty.Focus()
                End If
                strMesg = strMesg & vbNewLine & strResult
            End If
            If strMesg <> "" Then
                mesgHandler(strMesg, eMesgType.Blocking)
                Return
            End If

            'Calculate Total Amount
            numAmount = Val(txtActualPrice.Text) * Val(txtQty.Text)

            Select Case intPOSAction
                Case ePosAction.Sales
                    curType = clsSale.eLineItemType.Sales
                    ' A sale is checked against stock in the current warehouse. When available
                    ' stock is below the quantity, rv_global.BillNoInventoryAction decides:
                    ' AllowWithWarning asks, DontAllow blocks, and any other value adds the line
                    ' without a message. For example, 3 available and 5 entered triggers the
                    ' check.
                    If isInventoryExist(objSku.SkuNo, rv_global.CurWhId) Then
                        Dim objInventory As New clsInventory(objSku.SkuNo, rv_global.CurWhId)
                        If objInventory.AvailableQty < Val(txtQty.Text) Then
                            Select Case rv_global.BillNoInventoryAction
                                Case eAllowTypes.AllowWithWarning
                                    If mesgHandler("The Available inventory (" & _
                                            Format(objInventory.AvailableQty, objSku.QtyFormat) & _
                                            ") is lesser than the entered inventory (" & txtQty.Text & ") ," & _
                                            " do you want to continue?", _
                                                    eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                                        txtQty.Focus()
                                        Return
                                    End If
                                Case eAllowTypes.DontAllow
                                    mesgHandler("The Available inventory (" & _
                                            Format(objInventory.AvailableQty, objSku.QtyFormat) & _
                                            ") is lesser than the entered inventory (" & txtQty.Text & ") ," & _
                                            " cannot add the item.", eMesgType.Blocking)
                                    txtQty.Focus()
                                    Return
                            End Select
                        End If
                    Else
                        ' A SKU with no inventory record is handled as zero available, under the
                        ' same policy.
                        Select Case rv_global.BillNoInventoryAction
                            Case eAllowTypes.AllowWithWarning
                                If mesgHandler("The Available inventory (0" & ") is lesser than the " & _
                                                "entered inventory (" & txtQty.Text & ") ," & _
                                        " do you want to continue?", _
                                                eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                                    txtQty.Focus()
                                    Return
                                End If
                            Case eAllowTypes.DontAllow
                                mesgHandler("The Available inventory (0" & ") is lesser than the " & _
                                        "entered inventory (" & txtQty.Text & ") ," & _
                                        " cannot add the item.", eMesgType.Blocking)
                                Return
                        End Select
                    End If

                Case ePosAction.Returns
                    curType = clsSale.eLineItemType.Returns
                    '106 return qty less than sold qty
                    If Not objReturnBill Is Nothing Then
                        ' With a return bill set, the returned quantity of a SKU is capped by what
                        ' that bill sold, with a 0.00999 tolerance. For example, sold 2.00 allows
                        ' 2.005, but 2.01 is refused because 2.00999 < 2.01. A SKU missing from
                        ' the bill, or no bill at all, has no cap.
                        Dim objSaleLI As clsSaleLineItem = objReturnBill.getLineItem _
                                            (objSku.SkuNo, clsSale.eLineItemType.Sales)
                        If Not objSaleLI Is Nothing Then
                            If objSaleLI.Qty + 0.00999 < Val(txtQty.Text) Then
                                mesgHandler _
                                    ("The return quantity cannot be more than the sold qty." & vbNewLine & _
                                     " Item : " & objSku.longDesc & _
                                      ", Sold Qty : " & Format(objSaleLI.Qty, objSku.QtyFormat) & _
                                      " Return Qty : " & txtQty.Text, _
                                                             eMesgType.Blocking)
                                Return
                            End If

                        End If
                    End If
                Case Else
            End Select
            ' Price and quantity are re-read with Val from the boxes. The barcode stack is cleared
            ' afterwards so subDoneClick does not add the same scanned item again.
            subUpsertSaleReturn(objSku, Val(txtActualPrice.Text), Val(txtQty.Text), curType)
            objBarcodeStack.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Empties every edit-region field, including the unit label, so the next entry starts blank;
    ''' subDoneClick calls it after adding a pending barcode line.
    ''' </summary>
    Private Sub subClearEditRegion()
        txtLineItem.Text = ""
        txtItemDesc.Text = ""
        txtSellPrice.Text = ""
        txtActualPrice.Text = ""
        txtQty.Text = ""
        lblUOM.Text = ""
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        subDoneClick()
    End Sub
    Private Sub txtPaidAmt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaidAmt.GotFocus
        ' Entering the paid box with unprocessed changes runs Done first, so promotions, discounts
        ' and totals are current before payment is typed.
        If blnScreenDirty Then
            subDoneClick()
        End If
        txtPaidAmt.SelectAll()
    End Sub

    Private Sub txtPaidAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPaidAmt.KeyDown
        ' Enter acts as Tab: SuppressKeyPress keeps the keystroke out of the text box and SendKeys
        ' moves focus to the next control. The same pattern is used for the customer, price and
        ' quantity boxes.
        If e.KeyCode = Keys.Enter And txtPaidAmt.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtPaidAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaidAmt.LostFocus
        'Validations
        Dim strResult As String
        Dim strOutput As String = ""

        ' On a failed check the typed text is left unchanged and the change field is not
        ' recomputed.
        strResult = fnValidateNumeric(txtPaidAmt.Text, strOutput, CURRENCY_FORMAT, lblPaid.Text, False, True)
        If strResult <> "" Then
            Return
        Else
            ' The formatted value replaces what was typed.
            txtPaidAmt.Text = strOutput
            ' Change is written only when paid exceeds total by more than 0.00999; otherwise the
            ' change field is set to 0.00. Example: total 10.00, paid 15.00 gives 5.00.
            If Val(strOutput) - Val(txtTotalAmt.Text) > 0.00999 Then
                txtReturnAmt.Text = Format((Val(strOutput) - _
                                                Val(txtTotalAmt.Text)), CURRENCY_FORMAT)
            Else
                txtReturnAmt.Text = Format(0, CURRENCY_FORMAT)
            End If
        End If
    End Sub

    Private Sub txtCustomerNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustomerNo.KeyDown
        If e.KeyCode = Keys.Enter And txtCustomerNo.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtCustomerNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerNo.LostFocus
        'Validations
        Dim strResult As String
        Dim objCustomer As clsParty = Nothing
        ' The due amount is zeroed first, so an old customer's balance does not stay on screen
        ' when the new number fails validation.
        txtDueAmt.Text = "0.00"

        strResult = fnValidateParty(txtCustomerNo.Text, objCustomer, False, True, clsParty.ePartyType.Other)
        If strResult <> "" Then
            Return
        Else
            subShowCustomer(objCustomer)
            ' After a valid customer, focus goes to the name box if it can take focus, otherwise
            ' straight to the sales person.
            If txtCustomerName.TabStop And txtCustomerName.Enabled Then
                txtCustomerName.Focus()
            Else
                txtSalesPerson.Focus()
            End If
        End If
    End Sub

    Private Sub cmdCustLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustLookup.Click
        Dim objCustomer As clsParty

        ' The typed customer number is passed to the lookup; a cancelled lookup returns Nothing
        ' and leaves the header unchanged.
        objCustomer = fnPartyLookup(txtCustomerNo.Text, 0)

        If Not objCustomer Is Nothing Then
            subShowCustomer(objCustomer)
            ' Moves focus to the control that follows txtSalesPerson in tab order, wrapping if
            ' needed.
            cmdCustLookup.SelectNextControl(txtSalesPerson, True, True, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Fills the customer header from a party: number, name, credit flag text from
    ''' objEnumCreditFlag, and the pending balance as the due amount. subResetAll uses it with party
    ''' 0 to show the default customer.
    ''' </summary>
    Private Sub subShowCustomer(ByVal objCustomer As clsParty)
        txtCustomerNo.Text = objCustomer.Party_Id
        txtCustomerName.Text = objCustomer.Name
        txtCreditFlag.Text = objEnumCreditFlag.getValue(objCustomer.CreditType)

        txtDueAmt.Text = Format(objCustomer.GetPendingBalance(), CURRENCY_FORMAT)

    End Sub

    Private Sub txtActualPrice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualPrice.GotFocus
        txtActualPrice.SelectAll()
    End Sub

    Private Sub txtActualPrice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtActualPrice.KeyDown
        If e.KeyCode = Keys.Enter And txtActualPrice.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtActualPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualPrice.LostFocus
        'Validations
        Dim strResult As String
        Dim strMesg As String = ""
        Dim strOutput As String = ""
        Dim strNewValue As String


        ' A barcode scanned while the price box has focus is sent to subBarcodeScanned instead of
        ' being validated as a price.
        If isBarcode(Trim(txtActualPrice.Text)) Then
            subBarcodeScanned(txtActualPrice.Text)

        Else
            strNewValue = Trim(txtActualPrice.Text)

            ' Here the price is validated with "0.00", while subAddLineItem checks the same box
            ' with CURRENCY_FORMAT.
            strResult = fnValidateNumeric(strNewValue, strOutput, "0.00", lblActualPrice.Text, False, True)
            If strResult <> "" Then
                Return
            Else
                txtActualPrice.Text = strOutput
            End If
        End If
    End Sub
    Private Sub txtQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.GotFocus
        txtQty.SelectAll()
    End Sub
    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        If e.KeyCode = Keys.Enter And txtQty.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        'Validations
        Dim strResult As String
        Dim strMesg As String = ""
        Dim strOutput As String = ""
        Dim strNewValue As String

        ' As with the price box, a scanned barcode in the quantity box goes to barcode handling.
        If isBarcode(Trim(txtQty.Text)) Then
            subBarcodeScanned(Trim(txtQty.Text))

        Else
            strNewValue = Trim(txtQty.Text)

            ' Discount mode skips the quantity check; otherwise quantity uses the global
            ' gstrQtyFormat, not the product's own format used in subAddLineItem.
            If intPOSAction <> ePosAction.Discounts Then
                'Validate Quantity
                strResult = fnValidateNumeric(txtQty.Text, strOutput, gstrQtyFormat, lblQty.Text, False, True)
                If strResult <> "" Then
                    Return
                Else
                    txtQty.Text = strOutput
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Menu items call the same routines as the matching buttons, so both paths behave the same.
    ''' </summary>
    Private Sub tsmSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSale.Click
        subSalesClick()
    End Sub
    Private Sub tsmReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmReturn.Click
        subReturnClick()
    End Sub
    Private Sub DiscountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscountToolStripMenuItem.Click
        subDiscountClick()
    End Sub
    Private Sub LastBillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastBillToolStripMenuItem.Click
        subOpenLastBill()
    End Sub


    Private Sub PrintBillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBillToolStripMenuItem.Click
        ' Moving focus to the button first makes the focused text box run its LostFocus handler,
        ' so its value is normalised before printing starts.
        cmdPrintBill.Focus()
        subPrintBillClick()
    End Sub
    Private Sub TenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TenderToolStripMenuItem.Click
        subTenderClick()
    End Sub
    Private Sub DoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoneToolStripMenuItem.Click
        ' Same focus move as for printing, so the last edited box is processed before Done
        ' rebuilds the bill.
        cmdDone.Focus()
        subDoneClick()
    End Sub


    ''' <summary>
    ''' Discount mode makes both price boxes read-only, since a discount line is identified by its
    ''' code alone; quantity is left as it was.
    ''' </summary>
    Private Sub subDiscountClick()
        subSetMode(ePosAction.Discounts)
        txtSellPrice.ReadOnly = True
        txtActualPrice.ReadOnly = True
        txtLineItem.Focus()
    End Sub

    Private Sub subOpenLastBill()
        subShowPrevBill()
    End Sub
    Private Sub subSalesClick()
        subSetMode(ePosAction.Sales)
        txtQty.ReadOnly = False
        txtLineItem.Focus()
    End Sub
    Private Sub subReturnClick()
        ' A chosen bill that fnSetReturnBill rejects, for example one for another customer, leaves
        ' the current mode unchanged. If no bill is chosen, an earlier objReturnBill stays in
        ' effect.
        Dim objSale As clsSale = fnBillLookup()
        If Not objSale Is Nothing Then
            If Not fnSetReturnBill(objSale) Then
                Return
            End If
        End If
        If Not objReturnBill Is Nothing Then
        Else
            ' Only when there is no return bill at all does rv_global.NoBillReturnAction apply:
            ' ask, refuse, or with any other value enter Returns mode silently.
            Select Case rv_global.NoBillReturnAction
                Case eAllowTypes.AllowWithWarning
                    If mesgHandler("No bill number specified, do you want to accept returns without bill?", _
                                        eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                        Return
                    End If
                Case eAllowTypes.DontAllow
                    mesgHandler("Cannot accept returns without bill.", eMesgType.Blocking)
                    Return
            End Select
        End If

        subSetMode(ePosAction.Returns)
        txtQty.ReadOnly = False
        txtLineItem.Focus()
    End Sub

    ''' <summary>
    ''' Accepts a looked-up bill as the bill for returns. The customer number on screen (0 when not
    ''' numeric) must equal the bill's customer. Switching to a different bill removes every return
    ''' row already in the grid; choosing the same bill keeps them. Returns True only when the bill
    ''' is stored in objReturnBill.
    ''' </summary>
    Private Function fnSetReturnBill(ByVal v_objReturnBill As clsSale) As Boolean
        Dim intCustomerNo As Integer = 0
        Dim i As Integer
        Dim blnDeleted As Boolean = False
        Dim curType As Double

        If v_objReturnBill Is Nothing Then
            Return False
        End If

        'get customer no.
        If IsNumeric(txtCustomerNo.Text) Then
            intCustomerNo = Val(txtCustomerNo.Text)
        End If

        'check whether return bill's customer is same as current customer
        If v_objReturnBill.CustomerId <> intCustomerNo Then
            mesgHandler("Return bill must be same as the current customer", eMesgType.Blocking)
            Return False
        End If

        'if return bill is different from the existing one and return items are already entered
        'delete all return items.
        If Not objReturnBill Is Nothing Then
            If Not objReturnBill Is Nothing And _
                Not v_objReturnBill.BillNo = objReturnBill.BillNo Then
                ' The loop runs backwards so that removing a row does not shift the index of rows
                ' not yet visited.
                For i = grdSales.RowCount - 1 To 0 Step -1
                    curType = Val(grdSales(colType.Index, i).Value)
                    If curType = clsSale.eLineItemType.Returns Then
                        grdSales.Rows.Remove(grdSales.Rows(i))
                        blnDeleted = True
                    End If
                Next
                If blnDeleted Then
                    mesgHandler("Return lineitems for the previous bill are deleted.", eMesgType.Blocking)
                End If
            End If
        End If

        objReturnBill = v_objReturnBill

        Return True
    End Function

    ''' <summary>
    ''' Rebuilds the whole bill from the screen. Header fields come from the text boxes, and a
    ''' pending scanned barcode is first added as a line. Lines are read from the grid, then
    ''' promotions, discounts and, with a return bill, cancelling promotions are applied. The grid
    ''' and totals are then refilled from the sale. Clearing blnScreenDirty at the end is what
    ''' allows subPrintBillClick to run.
    ''' </summary>
    Private Sub subDoneClick()
        'get header info
        Dim objSale As New clsSale()


        If IsNumeric(txtCustomerNo.Text) Then
            objSale.CustomerId = Val(txtCustomerNo.Text)
        Else
            objSale.CustomerId = 0
        End If

        objSale.SalesPerson = Trim(txtSalesPerson.Text)
        objSale.CustomerName = txtCustomerName.Text.Trim()

        ' A barcode held in the stack is copied into the edit region and added like a typed entry,
        ' then the region is emptied.
        If objBarcodeStack.hasBarcode Then
            txtLineItem.Text = objBarcodeStack.Barcode
            txtActualPrice.Text = Format(objBarcodeStack.Price, CURRENCY_FORMAT)
            txtQty.Text = objBarcodeStack.Qty

            subAddLineItem()
            subClearEditRegion()
        End If

        If Not objReturnBill Is Nothing Then
            ' objReturnBill is replaced by a new clsSale built from its bill number, and that same
            ' object is attached to the sale before lines are read.
            objReturnBill = New clsSale(objReturnBill.BillNo)
            objSale.ReturnBill = objReturnBill
        End If

        'get line items   
        subAddSaleReturnLineItems(objSale)

        'apply promotions
        objSale.ApplyAllPromotions()

        'apply discounts
        subApplyDiscounts(objSale)

        'apply cancelling promo
        If Not objReturnBill Is Nothing Then
            objSale.ApplyCancellingPromo()
        End If


        ' Lines are arranged before the grid is refilled, so the grid shows the sale's order.
        objSale.ArrangeLineItems()
        subPopulateGrid(objSale)

        subPopulateControls(objSale)

        subUpdateChangeAmt()
        txtPaidAmt.Focus()

        subUnselectRows()

        blnScreenDirty = False
    End Sub


    ''' <summary>
    ''' Validates and saves the bill, prints it, writes an audit entry and resets the form. Any
    ''' runtime error jumps to ErrHandler, which shows frmError and calls RollbackTransaction.
    ''' </summary>
    Private Sub subPrintBillClick()
        Dim objSale As clsSale
        Dim objTender As clsTender

        On Error GoTo ErrHandler

        ' Printing needs a Done first, so the saved bill matches the promotions and totals shown
        ' on screen.
        If blnScreenDirty Then
            mesgHandler("Please press Done button or press F10 before printing the bill.", eMesgType.Blocking)
            Return
        End If
        If Not fnValidateInputs() Then
            Return
        End If

        objSale = New clsSale()
        If IsNumeric(txtCustomerNo.Text) Then
            objSale.CustomerId = Val(txtCustomerNo.Text)
        Else
            objSale.CustomerId = 0
        End If

        objSale.SalesPerson = txtSalesPerson.Text.Trim()
        objSale.CustomerName = txtCustomerName.Text.Trim()

        ' As in subDoneClick, the return bill is reloaded and set before the lines are read, and its
        ' cancelled promotions are taken back after the discounts.
        If Not objReturnBill Is Nothing Then
            objSale.ReturnBill = New clsSale(objReturnBill.BillNo)
        End If
        subAddSaleReturnLineItems(objSale)
        objSale.ApplyAllPromotions()
        subApplyDiscounts(objSale)
        If Not objReturnBill Is Nothing Then objSale.ApplyCancellingPromo()

        objSale.ArrangeLineItems()

        ' If money was entered but no tenders were chosen, a single cash tender for the paid
        ' amount is added; for example, 20.00 paid with no tenders gives one Cash tender of 20.00.
        If Val(txtPaidAmt.Text) > 0.00999 Then
            If gcolTenders.Count = 0 Then
                Dim objNewTender As clsTender = New clsTender(clsTender.eTenderType.Cash)
                objNewTender.Amount = Val(txtPaidAmt.Text)
                gcolTenders.Add(objNewTender)
            End If
        End If
        objSale.Tenders = gcolTenders

        ' Change shown on screen is stored as a CashReturn tender only when it is above zero.
        If Val(txtReturnAmt.Text) > 0 Then
            objTender = New clsTender(clsTender.eTenderType.CashReturn)
            objTender.Amount = Val(txtReturnAmt.Text)
            objSale.TenderReturn = objTender
        End If


        ' Printing, the audit record and the reset happen only after the save is committed.
        rv_global.StartTransaction()
        objSale.Save()
        rv_global.CommitTransaction()
        subPrintBill(objSale)

        clsAudit.Sales(objSale.BillNo, objSale.BillAmount, objSale.SalesPerson)

        subResetAll()
        mesgHandler("Sales completed successfully.", eMesgType.Informative)

        Return
ErrHandler:
        frmError.showForm()

        rv_global.RollbackTransaction()

    End Sub
    ''' <summary>
    ''' Checks the bill before printing. It validates the customer, needs at least one grid line
    ''' (counted by loading a scratch sale), and checks that paid and change amounts are numeric.
    ''' Messages collect as in subAddLineItem. The payment rules for the customer's credit type run
    ''' only when every field check has passed.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strResult As String
        Dim strMesg As String = ""
        Dim objCustomer As clsParty = Nothing
        Dim strOutput As String = ""
        Dim objSaleDummy As clsSale
        Dim numPaidAmount As Double = 0
        Dim numReturnAmount As Double = 0

        'validate Customer No and Name 
        strResult = fnValidateParty(txtCustomerNo.Text, objCustomer, False, False, clsParty.ePartyType.Other)
        If strResult <> "" Then
            If strMesg = "" Then
                txtCustomerNo.Focus()
            End If
            strMesg = strMesg & vbNewLine & strResult
        End If

        objSaleDummy = New clsSale()
        subAddSaleReturnLineItems(objSaleDummy)
        If objSaleDummy.colSaleReturnLineItems.Count = 0 Then
            If strMesg = "" Then
                txtLineItem.Focus()
            End If
            strMesg = strMesg & vbNewLine & "There arent any Sales/Return Line Items"
        End If


        strResult = fnValidateNumeric(txtPaidAmt.Text, strOutput, CURRENCY_FORMAT, lblPaid.Text, False, False)
        If strResult <> "" Then
            If strMesg = "" Then
                txtPaidAmt.Focus()
            End If
            strMesg = strMesg & vbNewLine & strResult
        Else
            numPaidAmount = Val(strOutput)
        End If

        strResult = fnValidateNumeric(txtReturnAmt.Text, strOutput, CURRENCY_FORMAT, lblReturnAmt.Text, True, False)
        If strResult <> "" Then
            If strMesg = "" Then
                txtReturnAmt.Focus()
            End If
            strMesg = strMesg & vbNewLine & strResult
        Else
            numReturnAmount = Val(strOutput)
        End If

        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        Else
            ' A general customer must pay the total net of change within 0.00999; total 50.00,
            ' paid 60.00 and change 10.00 passes. A non-credit customer with an exact mismatch is
            ' asked to confirm. Other credit types are not checked.
            Select Case objCustomer.CreditType
                Case clsParty.eCreditType.generalCustomer
                    If System.Math.Abs(Val(txtTotalAmt.Text) - (numPaidAmount - numReturnAmount)) > 0.00999 Then
                        strMesg = "General Customer can not be have an account." & _
                                  " So, exactly the Total Amount must be paid"
                        mesgHandler(strMesg, eMesgType.Blocking)
                        txtPaidAmt.Focus()
                        Return False
                    End If
                Case clsParty.eCreditType.NonCredit
                    If Val(txtTotalAmt.Text) <> (numPaidAmount - numReturnAmount) Then
                        strMesg = "Total Amount and Total Paid amount doesnt match; And, Customer is not a Credit Customer. " & _
                    vbNewLine & "Do you want to continue printing bill?"

                        If mesgHandler(strMesg, eMesgType.QuestionYesNo) <> MsgBoxResult.Yes Then
                            txtPaidAmt.Focus()
                            Return False
                        End If
                    End If
                Case Else
            End Select
            Return True
        End If
    End Function

    ''' <summary>
    ''' Opens the tender dialog with the total and the current paid amount (0 when not numeric). A
    ''' numeric bill number means an existing bill; its result is not stored and the paid fields
    ''' stay as they are. For a new bill the returned collection replaces gcolTenders. The paid box
    ''' stays editable only when the single tender is cash. Paid total and change are then
    ''' recomputed.
    ''' </summary>
    Private Sub subTenderClick()
        Dim dblPaidAmt As Double = 0
        Dim objTender As clsTender

        cmdTender.Focus()
        If IsNumeric(txtPaidAmt.Text) Then
            dblPaidAmt = Val(txtPaidAmt.Text)
        End If

        If IsNumeric(txtBillNo.Text) Then
            fnTendersGet(gcolTenders, txtCustomerName.Text, Val(txtTotalAmt.Text), dblPaidAmt, True)
        Else
            gcolTenders = fnTendersGet(gcolTenders, txtCustomerName.Text, Val(txtTotalAmt.Text), dblPaidAmt, False)

            If gcolTenders.Count = 1 Then
                ' gcolTenders is indexed from 1 here.
                objTender = CType(gcolTenders(1), clsTender)
                If objTender.TenderType = clsTender.eTenderType.Cash Then
                    txtPaidAmt.Enabled = True
                Else
                    txtPaidAmt.Enabled = False
                End If
            ElseIf gcolTenders.Count > 1 Then
                txtPaidAmt.Enabled = False
            End If

            subRefreshPaidAmount()
            subUpdateChangeAmt()
        End If
    End Sub

    ''' <summary>
    ''' Shows the sum of all tender amounts as the paid amount; cash 30.00 plus card 20.00 gives
    ''' 50.00.
    ''' </summary>
    Public Sub subRefreshPaidAmount()

        Dim dblPaidAmount As Double = 0
        Dim objTender As clsTender

        For Each objTender In gcolTenders
            dblPaidAmount += objTender.Amount
        Next

        txtPaidAmt.Text = Format(dblPaidAmount, CURRENCY_FORMAT)
    End Sub

    ''' <summary>
    ''' Returns the form to a new, empty sale. It empties the grid and tenders, restores Sales mode
    ''' and the default customer, zeroes every total, and drops the pending barcode and the return
    ''' bill.
    ''' </summary>
    Private Sub subResetAll()

        grdSales.Rows.Clear()
        subSetMode(ePosAction.Sales)
        gcolTenders.Clear()

        txtBillNo.Text = NEW_BILL
        subShowCustomer(New clsParty(0))


        txtCustomerNo.Focus()
        txtPaidAmt.Enabled = True
        txtReturnAmt.Enabled = False
        txtSubTotal.Text = "0.00"
        txtTaxAmt.Text = "0.00"
        txtDueAmt.Text = "0.00"
        txtPreferDiscount.Text = "0.00"
        txtRangeDiscount.Text = "0.00"
        txtTotalAmt.Text = "0.00"
        txtPaidAmt.Text = "0.00"
        txtReturnAmt.Text = "0.00"
        txtFoodTotal.Text = "0.00"
        txtAllTotal.Text = "0.00"
        objBarcodeStack.Clear()
        objReturnBill = Nothing
    End Sub
    ''' <summary>
    ''' Recomputes totals from the grid. Rows of Sales type add; every other type subtracts. For
    ''' example, a sale of 100 with tax 5 and a return of 20 with tax 1 give subtotal 80 and tax 4.
    ''' Preferred discount 2 and range discount 3 then give a total of 79.00, copied to the
    ''' all-total box.
    ''' </summary>
    Private Sub subRefreshTotals()
        Dim numSubTotal As Double = 0
        Dim numTaxAmt As Double = 0
        Dim intRow As Integer

        Dim intMultiplyFactor As Integer = 1
        For intRow = 0 To grdSales.RowCount - 1
            intMultiplyFactor = 1
            If Val(grdSales.Rows(intRow).Cells(colType.Index).Value) <> clsSale.eLineItemType.Sales Then
                intMultiplyFactor = -1
            End If
            numSubTotal += Val(grdSales.Rows(intRow).Cells(colAmount.Index).Value) * intMultiplyFactor
            numTaxAmt += Val(grdSales.Rows(intRow).Cells(colTax.Index).Value) * intMultiplyFactor
        Next

        txtSubTotal.Text = Format(numSubTotal, CURRENCY_FORMAT)
        txtTaxAmt.Text = Format(numTaxAmt, CURRENCY_FORMAT)
        txtTotalAmt.Text = Format((numSubTotal + numTaxAmt) - _
                                    Val(txtPreferDiscount.Text) - Val(txtRangeDiscount.Text), _
                                     CURRENCY_FORMAT)

        txtAllTotal.Text = txtTotalAmt.Text
        subUpdateChangeAmt()
        subUnselectRows()
    End Sub

    ''' <summary>
    ''' Change is paid minus total, floored at zero; paid 50.00 against total 79.00 shows 0.00.
    ''' </summary>
    Private Sub subUpdateChangeAmt()
        Dim numPaidAmt As Double = 0
        Dim numChangeAmt As Double = 0

        If IsNumeric(txtPaidAmt.Text) Then
            numPaidAmt = Val(txtPaidAmt.Text)
        End If

        numChangeAmt = numPaidAmt - (Val(txtTotalAmt.Text))
        If numChangeAmt < 0 Then
            numChangeAmt = 0
        End If

        txtReturnAmt.Text = Format(numChangeAmt, CURRENCY_FORMAT)

    End Sub
    Private Sub subUnselectRows()
        Dim intRow As Integer
        ' Deselecting a row removes it from SelectedRows, so the loop walks backwards to keep the
        ' indexes valid.
        For intRow = grdSales.SelectedRows.Count - 1 To 0 Step -1
            grdSales.SelectedRows(intRow).Selected = False
        Next
    End Sub
    ''' <summary>
    ''' Formats the bill with the bill printer's layout, or the default SalesBill layout when the
    ''' POS has no bill printer, and keeps the text in gstrBillOutput. Without a printer the text
    ''' goes to the log instead of being printed. Errors here only show frmError.
    ''' </summary>
    Private Sub subPrintBill(ByVal objSale As clsSale)
        Dim objPrintEngine As clsPrintEngine

        Dim objPrinter As clsPrinter = rv_global.CurPOS.getPrinter(clsPrinter.ePrinterType.BillPrinter)

        On Error GoTo ErrHandler
        If objPrinter Is Nothing Then
            objPrintEngine = New clsPrintEngine(clsPrintEngine.ePrintId.SalesBill, objSale)
        Else
            objPrintEngine = New clsPrintEngine(objPrinter.LayoutId, objSale)
        End If

        gstrBillOutput = objPrintEngine.getFormattedData()

        If objPrinter Is Nothing Then
            rv_global.LogError(gstrBillOutput)
        Else
            pdBill.PrinterSettings.PrinterName = objPrinter.PrinterName
            subPageSetup()
            pdBill.DocumentName = "Bill No : " & objSale.BillNo
            pdBill.Print()
        End If

        Return

ErrHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdSkuLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLookup.Click
        Dim objSku As clsProduct
        Dim objDiscount As clsDiscount

        ' The lookup follows the mode: products for sales and returns, discount codes in Discount
        ' mode, where a chosen code moves focus to Add.
        If intPOSAction <> ePosAction.Discounts Then
            objSku = fnSkuLookup(txtLineItem.Text)
            If Not objSku Is Nothing Then
                subLineItemChange(objSku)
            End If
        Else
            objDiscount = fnDiscountLookup()
            If Not objDiscount Is Nothing Then
                subShowDiscount(objDiscount)
                cmdAdd.Focus()
            End If
        End If
    End Sub

    Private Sub cmdTender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTender.Click
        subTenderClick()
    End Sub

    Private Sub cmdDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscount.Click
        subDiscountClick()
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        subReturnClick()
    End Sub

    Private Sub cmdSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSale.Click
        subSalesClick()
    End Sub

    Private Sub cmdPrintBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintBill.Click
        subPrintBillClick()
    End Sub
End Class
