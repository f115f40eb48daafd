' Fills and reads the POS sales grid, turns grid rows into a clsSale and back, handles barcode
' scans, and prints bills over several pages. Each grid row carries a key in colLineItem and a
' line-item type in colType. fnGetRowNum finds a row by that pair, and subUpsertSaleReturn and
' subUpsertDiscount use it to merge rows or skip duplicates. subAddSaleReturnLineItems and
' subApplyDiscounts push the grid into a sale, while subPopulateGrid and subPopulateControls write
' a sale back to the grid and total boxes. Printing carries intBillPrintOffset across PrintPage
' calls over gstrBillOutput, with printer name and margins restored from a settings file and
' My.Settings.
Imports System.Drawing.Printing

Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are distinct powers of two; in this code intPOSAction is only compared against Sales
    ''' and Returns, in subBarcodeScanned.
    ''' </summary>
    Private Enum ePosAction
        Sales = 1
        Returns = 2
        Discounts = 4
        Promotion = 8
        Tenders = 16
    End Enum

    ''' <summary>
    ''' Walks every grid row and hands only Sales and Returns rows to objSale, choosing
    ''' AddSaleLineItem or AddReturnLineItem by the row's colType value; promotion and discount rows
    ''' are skipped. The colLineItem cell becomes the sequence number passed on.
    ''' </summary>
    Private Sub subAddSaleReturnLineItems(ByVal objSale As clsSale)
        Dim v_dblRetailPrice As Double
        Dim v_dblActualPrice As Double
        Dim v_enumItemType As clsSale.eLineItemType
        Dim v_intRowcount As Integer
        Dim v_intSeqNo As Integer
        Dim v_intTotalRows As Integer = 0

        For v_intRowcount = 0 To grdSales.Rows.Count - 1
            v_enumItemType = Val(grdSales.Item(colType.Index, v_intRowcount).Value)
            ' With two inequalities joined by And, a row survives only when its type is exactly
            ' Sales or exactly Returns.
            If v_enumItemType <> clsSale.eLineItemType.Sales And v_enumItemType <> clsSale.eLineItemType.Returns Then
                Continue For
            End If

            v_intTotalRows += 1
            v_intSeqNo = Val(grdSales.Item(colLineItem.Index, v_intRowcount).Value)
            v_dblRetailPrice = Val(grdSales.Item(colActualPrice.Index, v_intRowcount).Value)
            v_dblActualPrice = Val(grdSales.Item(colQty.Index, v_intRowcount).Value)
            If v_enumItemType = clsSale.eLineItemType.Sales Then
                objSale.AddSaleLineItem(v_intSeqNo, v_dblRetailPrice, v_dblActualPrice)
            Else
                objSale.AddReturnLineItem(v_intSeqNo, v_dblRetailPrice, v_dblActualPrice)
            End If

        Next v_intRowcount


    End Sub

    ''' <summary>
    ''' Uses extSelectedFlag on the shared discount objects in rv_global as scratch marks in four
    ''' passes: clear all, mark every discount that has a Discounts row in the grid, mark every
    ''' Range and Preferred discount, then apply the marked ones and clear each flag again. The
    ''' opening clear keeps marks from an earlier call from leaking into this sale.
    ''' </summary>
    Private Sub subApplyDiscounts(ByVal objSale As clsSale)
        Dim v_objDiscount As clsDiscount
        Dim v_intRowCount As Integer
        Dim v_intDiscountId As Integer
        Dim v_enumItemType As clsSale.eLineItemType

        For Each v_objDiscount In rv_global.colDiscounts
            v_objDiscount.extSelectedFlag = False
        Next

        For v_intRowCount = 0 To (grdSales.Rows.Count - 1)
            v_enumItemType = Val(grdSales.Item(colType.Index, v_intRowCount).Value)
            If Not v_enumItemType = clsSale.eLineItemType.Discounts Then
                Continue For
            End If
            ' Discount rows store the discount id in colLineItem, as written by subUpsertDiscount.
            v_intDiscountId = Val(grdSales.Item(colLineItem.Index, v_intRowCount).Value)
            v_objDiscount = rv_global.getDiscount(v_intDiscountId)
            v_objDiscount.extSelectedFlag = True
        Next v_intRowCount

        For Each v_objDiscount In rv_global.colDiscounts
            ' Range and Preferred discounts are applied even with no grid row; subPopulateControls
            ' shows them in their own boxes rather than in the grid.
            If v_objDiscount.DiscountType = clsDiscount.eDiscountType.Range Or v_objDiscount.DiscountType = clsDiscount.eDiscountType.Preferred Then
                v_objDiscount.extSelectedFlag = True
            End If
        Next

        ' Discounts are applied in the order getDiscountsSorted returns, not in grid order.
        For Each v_objDiscount In rv_global.getDiscountsSorted()
            If v_objDiscount.extSelectedFlag Then
                objSale.ApplyDiscount(v_objDiscount)
            End If
            ' Every flag is reset, applied or not, so the shared collection is left unmarked for
            ' the next call.
            v_objDiscount.extSelectedFlag = False
        Next v_objDiscount


    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a sale: one row per sale or return line item, each followed by its
    ''' promotion rows, then the user-visible discount rows. Promotion rows follow their parent
    ''' because they are added inside the loop over line items.
    ''' </summary>
    Private Sub subPopulateGrid(ByVal objSale As clsSale)
        Dim v_objLineItem As clsSaleLineItem
        Dim v_objPromoItem As clsPromoLineItem
        Dim v_objDiscountLineItem As clsDiscountLineItem
        Dim v_objDiscount As clsDiscount

        Dim RowAdded As Integer

        grdSales.Rows.Clear()
        For Each v_objLineItem In objSale.colSaleReturnLineItems
            ' Values are positional, so their order must match the grid's column order; the last
            ' one lands in colType, which fnGetRowNum and the other readers rely on.
            RowAdded = grdSales.Rows.Add(v_objLineItem.SeqNo, v_objLineItem.SkuNo, v_objLineItem.Description, _
                                  Format(v_objLineItem.RetailPrice, CURRENCY_FORMAT), _
                                  Format(v_objLineItem.ActualPrice, CURRENCY_FORMAT), _
                                  Format(v_objLineItem.Qty, v_objLineItem.getSku.QtyFormat), v_objLineItem.UOM, _
                                  Format(v_objLineItem.Amount, CURRENCY_FORMAT), _
                                  Format(v_objLineItem.Tax, CURRENCY_FORMAT), v_objLineItem.ItemType)
            If v_objLineItem.ItemType = clsSale.eLineItemType.Sales Then
                'Check if Promo Exists
                For Each v_objPromoItem In objSale.colPromoLineItems
                    ' Is compares object references, so only promotions attached to this exact
                    ' line-item object are listed under it.
                    If v_objPromoItem.ParentLineItem Is v_objLineItem Then
                        ' Promotion rows put PromoId in the line-item column and leave the price,
                        ' quantity and UOM cells blank; their Promotions type keeps them out of
                        ' lookups for Sales, Returns or Discounts rows.
                        RowAdded = grdSales.Rows.Add(v_objPromoItem.SeqNo, v_objPromoItem.PromoId, v_objPromoItem.Description, "", "", "", _
                                                 "", Format(v_objPromoItem.PromoAmount, CURRENCY_FORMAT), _
                                                 Format(v_objPromoItem.Tax, CURRENCY_FORMAT), clsSale.eLineItemType.Promotions)
                        subSetRowBackColor(COLOR_PROMOTION, RowAdded)
                    End If
                Next v_objPromoItem

            Else
                ' RowAdded still points at the return row here, because no promotion row has been
                ' added yet in this branch.
                subSetRowBackColor(COLOR_RETURN, RowAdded)

                'Check if Promo negation Exists
                For Each v_objPromoItem In objSale.colNegatingPromo
                    If v_objPromoItem.ParentLineItem Is v_objLineItem Then
                        RowAdded = grdSales.Rows.Add(v_objPromoItem.SeqNo, v_objPromoItem.PromoId, v_objPromoItem.Description, "", "", _
                                                 "", "", Format(v_objPromoItem.PromoAmount, CURRENCY_FORMAT), _
                                                 Format(v_objPromoItem.Tax, CURRENCY_FORMAT), clsSale.eLineItemType.Promotions)
                        subSetRowBackColor(COLOR_PROMO_RETURN, RowAdded)
                    End If
                Next v_objPromoItem
            End If
        Next v_objLineItem

        For Each v_objDiscountLineItem In objSale.colDiscountLineItems
            ' An equality test, not a bit test, so only an item whose FilterBitmap is exactly
            ' UserVisible is shown.
            If v_objDiscountLineItem.FilterBitmap = clsSale.eFilters.UserVisible Then
                v_objDiscount = rv_global.getDiscount(v_objDiscountLineItem.DiscountId)
                ' subUpsertDiscount skips an id already in the grid, so for repeated discount ids
                ' only the first amount is shown.
                subUpsertDiscount(v_objDiscount, v_objDiscountLineItem.DiscountAmount)
            End If
        Next v_objDiscountLineItem


    End Sub

    ''' <summary>
    ''' Back colour is set on each cell's own style, one cell per column of the given row.
    ''' </summary>
    Private Sub subSetRowBackColor(ByVal v_intColor As System.Drawing.Color, ByVal intRow As Integer)
        Dim v_intColCount As Integer

        For v_intColCount = 0 To grdSales.Columns.Count - 1
            grdSales.Rows(intRow).Cells(v_intColCount).Style.BackColor = v_intColor
        Next
    End Sub

    ''' <summary>
    ''' Fills the customer fields and the total boxes from the sale; nothing is read back from the
    ''' grid here.
    ''' </summary>
    Private Sub subPopulateControls(ByVal objSale As clsSale)
        Dim objParty As clsParty = New clsParty(objSale.CustomerId)

        subShowCustomer(objParty)
        txtCustomerName.Text = objSale.CustomerName
        txtSalesPerson.Text = objSale.SalesPerson

        ' Preferred and Range discounts are shown in their own boxes and are not taken off here.
        ' For example, sales 100.00, returns 10.00, promo 5.00, promo given back on the returns
        ' 2.00, employee 2.00 and other 1.00 give 84.00.
        txtSubTotal.Text = Format((objSale.SaleSubTotal - _
                            objSale.ReturnSubTotal - objSale.PromoTotal + objSale.NegatingPromoTotal - _
                            objSale.DiscountTotal(clsDiscount.eDiscountType.Employee) - _
                            objSale.DiscountTotal(clsDiscount.eDiscountType.Other)), CURRENCY_FORMAT)
        ' Return tax is taken off sales tax: for example, 12.00 on sales and 1.50 on returns shows
        ' 10.50.
        txtTaxAmt.Text = Format(objSale.TaxAmountSales - objSale.TaxAmountReturns, CURRENCY_FORMAT)
        txtPreferDiscount.Text = Format(objSale.getDiscountTotal(clsDiscount.eDiscountType.Preferred), CURRENCY_FORMAT)
        txtRangeDiscount.Text = Format(objSale.getDiscountTotal(clsDiscount.eDiscountType.Range), CURRENCY_FORMAT)
        ' txtTotalAmt and txtAllTotal both show BillAmount.
        txtTotalAmt.Text = Format(objSale.BillAmount, CURRENCY_FORMAT)
        txtFoodTotal.Text = Format(objSale.FoodAmount, CURRENCY_FORMAT)
        txtAllTotal.Text = Format(objSale.BillAmount, CURRENCY_FORMAT)
    End Sub

    ''' <summary>
    ''' Adds a discount row unless a Discounts row with this id already exists; in that case the
    ''' existing row, including its amount, is left unchanged.
    ''' </summary>
    Private Sub subUpsertDiscount(ByVal objDiscount As clsDiscount, ByVal v_dblAmount As Double)
        Dim v_intRowNum As Integer
        Dim v_intColumn As Integer

        v_intRowNum = fnGetRowNum(objDiscount.DiscountId, clsSale.eLineItemType.Discounts)
        If v_intRowNum >= 0 Then
            Exit Sub
        End If

        v_intRowNum = grdSales.Rows.Add
        ' RowCount is read after the Add, so it already counts the row just added.
        grdSales.Item(colSeqNo.Index, v_intRowNum).Value = grdSales.RowCount
        grdSales.Item(colLineItem.Index, v_intRowNum).Value = objDiscount.DiscountId
        grdSales.Item(colDesc.Index, v_intRowNum).Value = objDiscount.Description
        grdSales.Item(colRetail.Index, v_intRowNum).Value = ""
        ' Discount rows reuse the price column for FixedAmount and the quantity column for
        ' DiscountPercent, with "%" as the unit.
        grdSales.Item(colActualPrice.Index, v_intRowNum).Value = objDiscount.FixedAmount
        grdSales.Item(colQty.Index, v_intRowNum).Value = objDiscount.DiscountPercent
        grdSales.Item(colUOM.Index, v_intRowNum).Value = "%"
        grdSales.Item(colAmount.Index, v_intRowNum).Value = Format(v_dblAmount, CURRENCY_FORMAT)
        grdSales.Item(colTax.Index, v_intRowNum).Value = "0.00"
        ' The Discounts type is what lets subApplyDiscounts and fnGetRowNum recognise this row.
        grdSales.Item(colType.Index, v_intRowNum).Value = clsSale.eLineItemType.Discounts

        For v_intColumn = 0 To grdSales.ColumnCount - 1
            grdSales.Item(v_intColumn, v_intRowNum).Style.BackColor = COLOR_DISCOUNT
        Next v_intColumn

    End Sub
    ''' <summary>
    ''' Adds or merges a sale or return row keyed by SkuNo and type. On a match the new quantity is
    ''' added to the row's current quantity and every other column is rewritten from the product and
    ''' price given. For example, 3 at 4.50 gives amount 13.50 and, at 12 percent VAT not included,
    ''' tax 1.62. A quantity that sums to exactly 0, such as -2 added to a row holding 2, removes
    ''' the row.
    ''' </summary>
    Private Sub subUpsertSaleReturn(ByVal objProduct As clsProduct, ByVal v_dblActualPrice As Double, ByVal v_dblQty As Double, ByVal v_intItemType As clsSale.eLineItemType)
        Dim v_intRowNum As Integer
        Dim v_intColumn As Integer = 0

        ' Only Sales and Returns rows are keyed by SkuNo, so other types are reported through
        ' rvErrorHandler.
        If v_intItemType <> clsSale.eLineItemType.Sales And v_intItemType <> clsSale.eLineItemType.Returns Then
            modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Only Sale or Return can be updated here")
        End If

        v_intRowNum = fnGetRowNum(objProduct.SkuNo, v_intItemType)
        If v_intRowNum >= 0 Then
            ' The existing quantity is read back from the formatted text in the cell.
            v_dblQty += Val(grdSales.Item(colQty.Index, v_intRowNum).Value)
        Else
            v_intRowNum = grdSales.Rows.Add
            grdSales.Item(colSeqNo.Index, v_intRowNum).Value = grdSales.RowCount
            ' The return colour is set only when the row is created; sale rows keep the default
            ' colour.
            If v_intItemType = clsSale.eLineItemType.Returns Then
                For v_intColumn = 0 To grdSales.ColumnCount - 1
                    grdSales.Item(v_intColumn, v_intRowNum).Style.BackColor = COLOR_RETURN
                Next
            End If
        End If

        grdSales.Item(colLineItem.Index, v_intRowNum).Value = objProduct.SkuNo
        grdSales.Item(colDesc.Index, v_intRowNum).Value = objProduct.longDesc
        grdSales.Item(colRetail.Index, v_intRowNum).Value = objProduct.SellingPrice
        grdSales.Item(colActualPrice.Index, v_intRowNum).Value = Format(v_dblActualPrice, CURRENCY_FORMAT)
        grdSales.Item(colQty.Index, v_intRowNum).Value = Format(v_dblQty, objProduct.QtyFormat)
        grdSales.Item(colUOM.Index, v_intRowNum).Value = objProduct.UOM
        grdSales.Item(colAmount.Index, v_intRowNum).Value = Format(v_dblQty * v_dblActualPrice, CURRENCY_FORMAT)
        ' When VAT is already in the selling price, the row's tax shows 0 and the tooltip says
        ' why; otherwise tax is amount times vatPercent / 100.
        If objProduct.VatIncluded Then
            grdSales.Item(colTax.Index, v_intRowNum).Value = Format(0, CURRENCY_FORMAT)
            grdSales.Item(colTax.Index, v_intRowNum).ToolTipText = "VAT included in Selling Price"
        Else
            grdSales.Item(colTax.Index, v_intRowNum).Value = Format((v_dblQty * v_dblActualPrice) * objProduct.vatPercent / 100, CURRENCY_FORMAT)
            grdSales.Item(colTax.Index, v_intRowNum).ToolTipText = "VAT % = " & objProduct.vatPercent
        End If
        grdSales.Item(colType.Index, v_intRowNum).Value = v_intItemType
        ' Removal raises RowsRemoved, which marks the screen dirty.
        If v_dblQty = 0 Then
            grdSales.Rows.Remove(grdSales.Rows(v_intRowNum))
        End If
    End Sub
    ''' <summary>
    ''' Linear scan returning the first row whose colLineItem and colType both match, or -1 if none
    ''' does. Because the type is part of the key, one SKU can have both a Sales row and a Returns
    ''' row.
    ''' </summary>
    Private Function fnGetRowNum(ByVal v_intLineItem As Integer, ByVal v_intItemType As clsSale.eLineItemType) As Integer
        Dim v_intRowCount As Integer
        Dim v_intSeqNum As Integer
        Dim v_enumItemType As clsSale.eLineItemType

        For v_intRowCount = 0 To grdSales.RowCount - 1
            v_intSeqNum = Val(grdSales.Item(colLineItem.Index, v_intRowCount).Value)
            v_enumItemType = Val(grdSales.Item(colType.Index, v_intRowCount).Value)
            If v_intLineItem = v_intSeqNum And v_intItemType = v_enumItemType Then Return v_intRowCount
        Next
        Return -1
    End Function
    Private Sub ReturnAmountToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReturnAmountToolStripMenuItem.Click
        Dim objParty As clsParty = Nothing

        ' objParty starts as Nothing and is read after this call, so the credit check relies on
        ' fnValidateParty filling it; a non-empty result means validation failed.
        If fnValidateParty(txtCustomerNo.Text, objParty, False, False, clsParty.ePartyType.Other) <> "" Then
            Exit Sub
        End If

        ' General customers cannot enter a return amount; the box stays disabled for them.
        If objParty.CreditType = clsParty.eCreditType.generalCustomer Then
            Exit Sub
        End If

        txtReturnAmt.Enabled = True
        txtReturnAmt.Focus()
    End Sub

    Private Sub txtReturnAmt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReturnAmt.KeyDown
        ' Enter becomes a Tab so focus moves on, and SuppressKeyPress keeps the Enter itself from
        ' reaching the text box.
        If e.KeyCode = Keys.Enter And txtReturnAmt.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' On leaving the box, the text is replaced by its CURRENCY_FORMAT form only when
    ''' fnValidateNumeric reports no error; otherwise the typed text stays.
    ''' </summary>
    Private Sub txtReturnAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReturnAmt.LostFocus
        Dim v_strOutput As String = ""
        If fnValidateNumeric(txtReturnAmt.Text, v_strOutput, CURRENCY_FORMAT, lblReturnAmt.Text, True, True) <> "" Then
            Exit Sub
        End If
        txtReturnAmt.Text = v_strOutput
    End Sub

    ''' <summary>
    ''' Any row removal, such as the zero-quantity removal in subUpsertSaleReturn, marks the screen
    ''' dirty.
    ''' </summary>
    Private Sub grdSales_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdSales.RowsRemoved
        blnScreenDirty = True
    End Sub

    ''' <summary>
    ''' Static locals keep their values between scans. When v_blnAddLineItem is True a scan is held
    ''' on objBarcodeStack and only added as a line item when the next scan arrives; when False it
    ''' is added at once.
    ''' </summary>
    Private Sub subBarcodeScanned(ByVal v_strBarcode As String)
        Static v_blnQtyUOMCaptured As Boolean = False
        Static v_blnAddLineItem As Boolean = True
        Dim v_objSysParam As clsSysParam
        Dim objProduct As clsProduct

        ' While v_blnQtyUOMCaptured is False the parameter is read again on each scan.
        If Not v_blnQtyUOMCaptured Then
            'Get the application parameter for barcod -> quickScan capability
            v_objSysParam = rv_global.getSysParam("barcdWt")
            If Not v_objSysParam Is Nothing Then
                ' If the parameter is missing, v_blnAddLineItem keeps its last value, which starts
                ' as True.
                v_blnAddLineItem = DbToBool(v_objSysParam.ParamValue)
            End If
        End If

        If intPOSAction <> ePosAction.Sales And intPOSAction <> ePosAction.Returns Then
            subSetMode(ePosAction.Sales)
        End If

        'If object already has Barcode data - add that lineItem
        If objBarcodeStack.hasBarcode Then
            txtLineItem.Text = objBarcodeStack.Barcode
            txtActualPrice.Text = Format(objBarcodeStack.Price, CURRENCY_FORMAT)
            txtQty.Text = objBarcodeStack.Qty
            subAddLineItem()
            txtQty.Focus()
            objBarcodeStack.Clear()
        End If

        objProduct = New clsProduct(v_strBarcode)
        subLineItemChange(objProduct)

        If Not v_blnAddLineItem Then
            subAddLineItem()
            subClearEditRegion()
            txtLineItem.Focus()
        Else
            ' The held entry takes the alias's DefaultQty and the product's SellingPrice.
            objBarcodeStack.Push(v_strBarcode, objProduct.objSkuAlias.DefaultQty, objProduct.SellingPrice)
        End If

    End Sub

    Private Sub txtSalesPerson_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesPerson.KeyDown
        If e.KeyCode = Keys.Enter And txtSalesPerson.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Locks the form for a bill being viewed: editing controls are disabled, Print is swapped for
    ''' Reprint, and Post Void is shown. objSale is only used to check whether the bill is already
    ''' post-voided.
    ''' </summary>
    Private Sub subDisableControls(ByVal objSale As clsSale)

        txtCustomerNo.Enabled = False
        cmdCustLookup.Enabled = False
        txtSalesPerson.Enabled = False
        grdSales.Enabled = False
        fraLineItem.Enabled = False
        txtPaidAmt.Enabled = False
        cmdSale.Enabled = False
        cmdReturn.Enabled = False
        cmdDiscount.Enabled = False
        cmdDone.Enabled = False
        cmdPrintBill.Enabled = False
        cmsMain.Enabled = False
        cmdReprintBill.Visible = True
        cmdPrintBill.Visible = False
        cmdPostVoid.Visible = True
        ' Post Void is enabled only when the current user has PostVoid access on this form and the
        ' bill is not yet post-voided.
        If rv_global.getCurUser.getFormAccess(Name).hasAccess(clsUserAccess.eAccessTypes.PostVoid) Then
            cmdPostVoid.Enabled = Not objSale.PostVoided
        Else
            cmdPostVoid.Enabled = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        MyClass.Close()
    End Sub

    Private Sub cmdLastBill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLastBill.Click
        subShowPrevBill()
    End Sub

    Private Sub subShowPrevBill()
        Dim objSale As clsSale

        ' A non-numeric bill number passes 0 to getPreviousBill.
        If IsNumeric(txtBillNo.Text) Then
            objSale = clsSale.getPreviousBill(Val(txtBillNo.Text))
        Else
            objSale = clsSale.getPreviousBill(0)
        End If

        ' When there is no earlier bill, the bill now on screen stays.
        If objSale Is Nothing Then
            mesgHandler("No more history of bills from this POS", eMesgType.Informative)
            Exit Sub
        End If
        showBill(objSale)
    End Sub

    ''' <summary>
    ''' Prints one page of gstrBillOutput: the printable area is paper size less margins, the
    ''' unprinted tail of the text is measured and drawn into it, and the offset moves past what
    ''' fitted.
    ''' </summary>
    Private Sub pdBill_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdBill.PrintPage
        Dim v_fontNormal As Font = New Font("Courier New", 10)
        Dim intLineLength As Integer
        Dim intLineCount As Integer
        Dim intLinesFilled As Integer
        Dim intPrintHeight As Integer
        Dim intPrintLength As Integer
        Dim intLeft As Integer
        Dim intTop As Integer
        Dim intTemp As Integer
        Dim v_rectPrintingArea As RectangleF
        Dim v_strFormat As StringFormat

        With pdBill.DefaultPageSettings
            intPrintHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
            intPrintLength = .PaperSize.Width - .Margins.Left - .Margins.Right
            intLeft = .Margins.Left
            intTop = .Margins.Top
        End With

        ' PaperSize is given in portrait terms, so height and width are swapped for landscape.
        If pdBill.DefaultPageSettings.Landscape Then
            intTemp = intPrintHeight
            intPrintHeight = intPrintLength
            intPrintLength = intTemp
        End If

        intLineCount = intPrintHeight / v_fontNormal.Height
        v_rectPrintingArea = New RectangleF(intLeft, intTop, intPrintLength, intPrintHeight)
        v_strFormat = New StringFormat(StringFormatFlags.LineLimit)
        ' Mid is 1-based, so intBillPrintOffset + 1 starts at the first character not yet printed. LineLimit makes
        ' MeasureString count only whole lines that fit, and intLineLength is that character
        ' count.
        e.Graphics.MeasureString(Mid(gstrBillOutput, intBillPrintOffset + 1), v_fontNormal, New SizeF(intPrintLength, intPrintHeight), v_strFormat, intLineLength, intLinesFilled)
        e.Graphics.DrawString(Mid(gstrBillOutput, intBillPrintOffset + 1), v_fontNormal, Brushes.Black, v_rectPrintingArea, v_strFormat)

        ' intBillPrintOffset lives outside this handler and carries the offset from page to page. For example, a
        ' 5000-character bill with 1800 characters fitting per page gives intBillPrintOffset = 1800, then 3600,
        ' then 5000.
        intBillPrintOffset = intBillPrintOffset + intLineLength
        If intBillPrintOffset < gstrBillOutput.Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' Resetting to 0 after the last page lets the next print job start from the beginning
            ' of the bill.
            intBillPrintOffset = 0
        End If
        ' A new font is created for each page and disposed at the end of it.
        v_fontNormal.Dispose()
    End Sub

    Private Sub cmdReprintBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReprintBill.Click
        If gobjDisplayedBill Is Nothing Then
            Exit Sub
        End If
        ' The trimmed name from the text box is copied onto the displayed bill first, so an edited
        ' name appears on the reprint.
        gobjDisplayedBill.CustomerName = txtCustomerName.Text.Trim
        subPrintBill(gobjDisplayedBill)
    End Sub

    ''' <summary>
    ''' Post-voids the displayed bill inside a transaction: commit on success, or show the error
    ''' form and roll back on any error. The check for a displayed bill comes before
    ''' StartTransaction, so that early exit has nothing to roll back.
    ''' </summary>
    Private Sub cmdPostVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPostVoid.Click
On Error GoTo Err_Handler
        If gobjDisplayedBill Is Nothing Then
            mesgHandler("There is no displayed Bill.", eMesgType.Blocking)
            Exit Sub
        End If

        rv_global.StartTransaction()
        gobjDisplayedBill.PostVoid()
        rv_global.CommitTransaction()
        mesgHandler("Bill is post voided.", eMesgType.Blocking)
        cmdPostVoid.Enabled = False
        ' This exit keeps the success path from falling into the error handler.
        Exit Sub

Err_Handler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    Private Sub txtCustomerName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCustomerName.KeyDown
        If e.KeyCode = Keys.Enter And txtCustomerName.ContainsFocus Then
            e.SuppressKeyPress = True
            SendKeys.Send(vbTab)
        End If
    End Sub

    ''' <summary>
    ''' Opens the print dialog seeded with pdBill's settings; on OK, pdBill gets a clone of the
    ''' chosen settings and the printer name is saved to the settings file.
    ''' </summary>
    Private Sub lblPrinter_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPrinter.LinkClicked
On Error GoTo Err_Handler
        Dim fs As System.IO.FileStream
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter


        pDialog.PrinterSettings = pdBill.PrinterSettings
        If pDialog.ShowDialog(Me) = DialogResult.OK Then
            pdBill.PrinterSettings = CType(pDialog.PrinterSettings.Clone, PrinterSettings)
            fs = getSettingsFile(IO.FileMode.Create)
            ' FileMode.Create replaces any earlier saved settings. Only the printer's name is kept:
            ' Mono cannot serialise the whole PrinterSettings.
            bf.Serialize(fs, pDialog.PrinterSettings.PrinterName)
            fs.Close()
        End If
        Exit Sub

Err_Handler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    ''' <summary>
    ''' Restores the printer name saved by lblPrinter_LinkClicked. Any error, such as no saved file
    ''' yet, is only logged, and pdBill keeps its current printer.
    ''' </summary>
    Private Sub subLoadPrinterSettings()
On Error GoTo Err_Handler
        Dim fs As System.IO.FileStream
        Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ps As PrinterSettings = New PrinterSettings
        bf.Binder = New PrinterSettingsBinder

        fs = getSettingsFile(IO.FileMode.Open)
        pdBill.PrinterSettings.PrinterName = CStr(bf.Deserialize(fs))
        fs.Close()
        Exit Sub

Err_Handler:
        rvDebug(Err.Description, eDebugLevel.Basic)
    End Sub

    ''' <summary>
    ''' Lets types from the System.Drawing.Printing namespace in the System.Drawing assembly resolve
    ''' normally: returning Nothing leaves the formatter to load the named type itself. Any other
    ''' type that reaches the binder stops deserialisation with a SerializationException.
    ''' </summary>
    Private NotInheritable Class PrinterSettingsBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            If assemblyName IsNot Nothing AndAlso typeName IsNot Nothing AndAlso _
               assemblyName.StartsWith("System.Drawing,", StringComparison.Ordinal) AndAlso _
               typeName.StartsWith("System.Drawing.Printing.", StringComparison.Ordinal) Then
                Return Nothing
            End If
            Throw New System.Runtime.Serialization.SerializationException("Unexpected type in printer settings: " & typeName)
        End Function
    End Class

    ''' <summary>
    ''' The settings file sits in the folder of the logFile parameter's path, or in the base
    ''' directory when that parameter is missing. For example, a value of C:\pos\logs\app.log gives
    ''' C:\pos\logs\printerSettings.obj; a value with no backslash makes LastIndexOf return -1 and
    ''' Substring throw.
    ''' </summary>
    Private Function getSettingsFile(ByVal mode As IO.FileMode) As System.IO.FileStream
        Dim objSysParam As clsSysParam
        Dim strFileName As String

        objSysParam = rv_global.getSysParam("logFile")
        If objSysParam Is Nothing Then
            strFileName = clsGlobal.MyBaseDirectory() & "\printerSettings.obj"
        Else
            strFileName = objSysParam.ParamValue.Substring(0, objSysParam.ParamValue.LastIndexOf("\")) & "\printerSettings.obj"
        End If

        Return New System.IO.FileStream(strFileName, mode)
    End Function

    ''' <summary>
    ''' Edits the margins held in My.Settings.PosPageSettings as a property string; subPageSetup is
    ''' what applies them to pdBill.
    ''' </summary>
    Private Sub lblPageSetup_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPageSetup.LinkClicked
        Dim obj As New clsCustomProperties(My.Settings.PosPageSettings)
        frmPageSetup.getMargins(obj)
        My.Settings.PosPageSettings = obj.CustomTagString
        rvDebug("Page Margins: " & My.Settings.PosPageSettings, eDebugLevel.Exhaustive)
    End Sub

    ''' <summary>
    ''' Each margin is taken from the stored property when that value is numeric, otherwise from its
    ''' default: 25 for left and right, 50 for top and bottom, in the hundredths of an inch that
    ''' Margins uses. intTemp holds a String, converted to Integer on assignment.
    ''' </summary>
    Private Sub subPageSetup()
        Dim obj As New clsCustomProperties(My.Settings.PosPageSettings)
        Dim intValue As Integer
        Dim intTemp As String

        intValue = 25
        intTemp = obj.getProperty("Left")
        If IsNumeric(intTemp) Then
            intValue = intTemp
        End If
        pdBill.DefaultPageSettings.Margins.Left = intValue

        intValue = 25
        intTemp = obj.getProperty("Right")
        If IsNumeric(intTemp) Then
            intValue = intTemp
        End If
        pdBill.DefaultPageSettings.Margins.Right = intValue

        intValue = 50
        intTemp = obj.getProperty("Top")
        If IsNumeric(intTemp) Then
            intValue = intTemp
        End If
        pdBill.DefaultPageSettings.Margins.Top = intValue

        intValue = 50
        intTemp = obj.getProperty("Bottom")
        If IsNumeric(intTemp) Then
            intValue = intTemp
        End If
        pdBill.DefaultPageSettings.Margins.Bottom = intValue
    End Sub

    Private Sub txtLineItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLineItem.TextChanged

    End Sub
End Class
