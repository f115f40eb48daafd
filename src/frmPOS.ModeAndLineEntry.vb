' Handles the point-of-sale screen's mode switching, bill display and line-item entry. showForm
' checks access before parenting and showing the form, and the Load handler sets up lookups,
' tenders, the barcode stack and Sales mode. subSetMode stores the active mode in intPOSAction,
' which txtLineItem_LostFocus and subLineItemChange read to decide whether typed text is a
' discount code or a SKU and where prices come from. showBill fills the screen from an existing
' sale, while cmdAdd_Click calls subAddLineItem, resets the entry fields and marks the screen
' dirty.
Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

#Region "Events"
    Public Sub showForm()
        ' Access is checked against the form's Name; on denial the form is neither parented nor
        ' shown.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            txtBillNo.Text = NEW_BILL
            Me.Show()
        End If
    End Sub

    Private Sub frmPOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim msg As New Message
        objEnumCreditFlag = rv_global.getEnumerate(clsEnumList.eEnumList.CreditType)
        objEnumDiscounts = rv_global.getEnumerate(clsEnumList.eEnumList.StandardDiscounts)

        ' The designer colour of cmdSale is captured before subSetMode repaints it, so the
        ' unpressed colour is known when the other buttons are reset.
        BUTTON_NOT_PRESSED = cmdSale.BackColor
        subSetMode(ePosAction.Sales)
        LocalizeContainer(Me)
        LocalizeGrid(grdSales)

        ' Starts with an empty tender list; showBill later replaces it with the displayed sale's
        ' tenders.
        gcolTenders = New Collection
        blnScreenDirty = False

        objBarcodeStack = New clsBarcodeStack
        grdSales.RowsDefaultCellStyle.Font = New System.Drawing.Font("Times New Roman", 12, FontStyle.Regular, GraphicsUnit.Point)

        subLoadPrinterSettings()
        rvDebug("Page Margins: " & My.Settings.PosPageSettings, eDebugLevel.Exhaustive)
    End Sub

#End Region

#Region "Subroutines"
    ''' <summary>
    ''' Each valid mode repaints all three buttons so exactly one looks pressed. An unknown value
    ''' reports an error and leaves intPOSAction unchanged, though the barcode stack is still
    ''' cleared.
    ''' </summary>
    Private Sub subSetMode(ByVal v_eMode As ePosAction)
        Select Case v_eMode
            Case ePosAction.Sales
                cmdSale.Focus()
                cmdSale.BackColor = BUTTON_PRESSED
                cmdReturn.BackColor = BUTTON_NOT_PRESSED
                cmdDiscount.BackColor = BUTTON_NOT_PRESSED

                lblActualPrice.Text = "Act. Price"
                lblQty.Text = "Qty."

                intPOSAction = v_eMode

            Case ePosAction.Returns
                cmdReturn.Focus()
                cmdSale.BackColor = BUTTON_NOT_PRESSED
                cmdReturn.BackColor = BUTTON_PRESSED
                cmdDiscount.BackColor = BUTTON_NOT_PRESSED

                lblActualPrice.Text = "Act. Price"
                lblQty.Text = "Qty."

                intPOSAction = v_eMode

            Case ePosAction.Discounts
                cmdDiscount.Focus()
                cmdSale.BackColor = BUTTON_NOT_PRESSED
                cmdReturn.BackColor = BUTTON_NOT_PRESSED
                cmdDiscount.BackColor = BUTTON_PRESSED

                ' In Discounts mode the price and quantity boxes hold a fixed rupee amount and a
                ' percentage, which subShowDiscount fills.
                lblActualPrice.Text = "Disc(Rs)"
                lblQty.Text = "Disc(%)"

                intPOSAction = v_eMode

            Case Else
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid invocation of subSetMode routine.")
        End Select
        ' Any mode change discards pending scanned barcodes.
        objBarcodeStack.Clear()
    End Sub

    'This routine takes in a tender (ie a sales bill) as input and displays its details
    Public Sub showBill(ByVal objSale As clsSale)
        Dim objTender As clsTender

        subDisableControls(objSale)
        subPopulateControls(objSale)
        subPopulateGrid(objSale)
        subUnselectRows()

        txtDueAmt.Text = ""
        txtBillNo.Text = objSale.BillNo

        ' A sale with no tender collection gets an empty one, so the Count check below is safe.
        gcolTenders = objSale.Tenders
        If gcolTenders Is Nothing Then
            gcolTenders = New Collection
        End If

        ' A bill of zero or less has no paid amount of its own; the return amount shown is the size
        ' of the first tender, with its sign dropped.
        If objSale.BillAmount > 0 Then
            subRefreshPaidAmount()
            If objSale.TenderReturn Is Nothing Then
                txtReturnAmt.Text = Format$(0, CURRENCY_FORMAT)
            Else
                txtReturnAmt.Text = Format$(objSale.TenderReturn.Amount, CURRENCY_FORMAT)
            End If
        Else
            txtPaidAmt.Text = Format$(0, CURRENCY_FORMAT)
            If gcolTenders.Count = 0 Then
                txtReturnAmt.Text = Format$(0, CURRENCY_FORMAT)
            Else
                ' Collections are 1-based, so index 1 is the first tender. A first tender of -250
                ' shows a return amount of 250 in CURRENCY_FORMAT.
                objTender = gcolTenders(1)
                txtReturnAmt.Text = Format$(Math.Abs(objTender.Amount), CURRENCY_FORMAT)
            End If
        End If

        ' Set last, once every control reflects the sale.
        gobjDisplayedBill = objSale
    End Sub

    Private Sub txtCustomerNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomerNo.GotFocus
        txtCustomerNo.SelectAll()
    End Sub

    Private Sub txtLineItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLineItem.GotFocus
        txtLineItem.SelectAll()
    End Sub

    Private Sub txtLineItem_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLineItem.KeyDown
        'Trap for the enter key press. Default functionality is a click activates the add button.
        If e.KeyCode = Keys.Enter And txtLineItem.ContainsFocus Then
            ' Suppressing the key stops Enter from clicking the default button. Sending Tab moves
            ' focus off the box, which fires LostFocus and validates the entry.
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    'Consider that: (1) Any change to the barcode should trigger a response just like the enter or tab key press.
    '(2) The ActiveControl property is not avaliable until the control is hiding/losing focus.
    Private Sub txtLineItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLineItem.LostFocus
        Dim objProduct As clsProduct = Nothing, objDiscount As clsDiscount = Nothing

        ' A barcode is handled first regardless of mode. Otherwise the text is read as a discount
        ' code in Discounts mode and as a SKU in any other mode.
        If isBarcode(Trim(txtLineItem.Text)) Then
            subBarcodeScanned(txtLineItem.Text)

        Else
            If intPOSAction = ePosAction.Discounts Then
                ' An empty result is treated as success, after which objDiscount is filled and
                ' shown. On failure, focus stays wherever Tab moved it.
                If fnValidateDiscountCode(txtLineItem.Text, objDiscount, 9, False, True) = "" Then
                    subShowDiscount(objDiscount)
                    cmdAdd.Focus()
                End If
            Else
                ' A non-empty result means the SKU was rejected, so focus goes to the lookup
                ' button instead of filling the line.
                If fnValidateSku(txtLineItem.Text, objProduct, False, True) <> "" Then
                    cmdSkuLookup.Focus()
                Else
                    subLineItemChange(objProduct)
                End If
            End If
        End If
    End Sub

    Private Sub subShowDiscount(ByVal objDiscount As clsDiscount)
        txtLineItem.Text = objDiscount.DiscountId
        txtItemDesc.Text = objDiscount.Description
        txtSellPrice.Text = Format$(objDiscount.FixedAmount, CURRENCY_FORMAT)
        txtQty.Text = Format$(objDiscount.DiscountPercent, "0.00")
        lblUOM.Text = "%"
    End Sub

    Private Sub subLineItemChange(ByVal objProduct As clsProduct)
        Dim objLineItem As clsSaleLineItem

        txtLineItem.Text = objProduct.SkuNo
        txtItemDesc.Text = objProduct.longDesc
        lblUOM.Text = objProduct.UOM

        ' In Returns mode with a reference bill, the item must appear as a sales line in that
        ' bill, and its prices and quantity are copied from that line.
        If intPOSAction = ePosAction.Returns And Not objReturnBill Is Nothing Then
            objLineItem = objReturnBill.getLineItem(objProduct.SkuNo, clsSale.eLineItemType.Sales)
            If objLineItem Is Nothing Then
                mesgHandler("The item '" & objProduct.longDesc & "' is not sold in the bill " & objReturnBill.BillNo & ". Cannot accept returns.", eMesgType.Blocking)
                txtLineItem.Clear()
                txtLineItem.Focus()

                Return
            Else
                txtSellPrice.Text = Format$(objLineItem.RetailPrice, CURRENCY_FORMAT)
                ' The line discount is spread across each unit. For example, an actual price of
                ' 100 with a discount of 30 on 3 units gives 90.
                txtActualPrice.Text = Format$(objLineItem.ActualPrice - (objLineItem.DiscountAmount / objLineItem.Qty), CURRENCY_FORMAT)
                txtQty.Text = Format$(objLineItem.Qty, objProduct.QtyFormat)
            End If
        Else
            txtSellPrice.Text = Format$(objProduct.SellingPrice, CURRENCY_FORMAT)
            txtActualPrice.Text = Format$(objProduct.SellingPrice, CURRENCY_FORMAT)
            ' A default quantity above 0.00999, such as 0.5, is used as is. Zero or tinier
            ' defaults fall back to 1.
            If objProduct.objSkuAlias.DefaultQty > 0.00999 Then
                txtQty.Text = Format$(objProduct.objSkuAlias.DefaultQty, objProduct.QtyFormat)
            Else
                txtQty.Text = Format$(1, objProduct.QtyFormat)
            End If
            ' The returns branch sets neither gstrQtyFormat nor the price box's ReadOnly, so both
            ' keep their earlier values there.
            gstrQtyFormat = objProduct.QtyFormat
            If objProduct.SellingPriceEditable = False Then
                txtActualPrice.ReadOnly = True
            Else
                txtActualPrice.ReadOnly = False
            End If
        End If

        txtQty.Focus()
    End Sub

    'Once the add button is clicked it is assumed that an item is added to the grid.
    'Based on this assumption various other state variables are updated.
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' The line is added before the entry fields are cleared, since those fields feed
        ' subAddLineItem.
        subAddLineItem()
        subClearEditRegion()
        txtLineItem.Focus()
        blnScreenDirty = True
        subUnselectRows()
    End Sub
#End Region

End Class
