' Point of sale (frmPOS) jobs through clsSale and the classes frmPOS calls, in the order it calls
' them: lines from the grid, ApplyAllPromotions, the discount pass of subApplyDiscounts, the
' cancelling promotion for a return, ArrangeLineItems, tenders, then Save in a transaction.
<Collection("db")>
Public Class PosTests

    ' A product whose lines take Employee (8) and Other (1) discounts only, with stock in warehouse 1.
    Private Shared Sub Item(ByVal intSku As Integer, ByVal dblPrice As Double, ByVal dblVat As Double)
        Dim objSku As clsProduct = NewProduct(intSku, dblPrice / 2, dblPrice, dblVat)
        objSku.DiscountBitmap = 9
        objSku.Save()
        NewStock(intSku, 1, 20)
    End Sub

    ' Promotion "buy 2, get 1 at 50 %" on a SKU, as frmPromotion saves it; active from today.
    Private Shared Sub HalfPriceThird(ByVal intPromo As Integer, ByVal intSku As Integer)
        Dim objProm As New clsMasterProm()
        objProm.PromType = clsMasterProm.ePromType.Threshold
        objProm.PromNum = intPromo
        objProm.PromDesc = "Third at half " & intPromo
        objProm.intDiscountBitmap = clsDiscount.DISCOUNT_TYPE_ALL
        objProm.StartDate = Today.AddDays(-1)
        objProm.EndDate = Today.AddDays(30)
        objProm.setThresholdProm(intSku, 2, 1, 50)
        objProm.Save()
        rv_global.RefreshAvailablePromotions()
    End Sub

    Private Shared Function NewDiscount(ByVal intId As Integer, ByVal intType As clsDiscount.eDiscountType, _
                                       ByVal dblFixed As Double, ByVal dblPercent As Double, ByVal intOrder As Integer) As clsDiscount
        Dim objDisc As New clsDiscount()
        objDisc.DiscountId = intId
        objDisc.Description = "Discount " & intId
        objDisc.QualRangeEnd = 100000
        objDisc.ApplBracketEnd = 100000
        objDisc.FixedAmount = dblFixed
        objDisc.DiscountPercent = dblPercent
        objDisc.DiscountType = intType
        objDisc.Priority = intOrder
        objDisc.isEnabled = intType <> clsDiscount.eDiscountType.Range
        objDisc.Save()
        rv_global.RefreshAvailableDiscounts()
        Return objDisc
    End Function

    ' frmPOS.subApplyDiscounts: the chosen discount rows plus every Range and Preferred discount,
    ' applied in apply_order.
    Private Shared Sub ApplyDiscounts(ByVal objSale As clsSale, ByVal ParamArray intChosen() As Integer)
        For Each objDisc As clsDiscount In rv_global.colDiscounts
            objDisc.extSelectedFlag = Array.IndexOf(intChosen, objDisc.DiscountId) >= 0 OrElse _
                objDisc.DiscountType = clsDiscount.eDiscountType.Range OrElse objDisc.DiscountType = clsDiscount.eDiscountType.Preferred
        Next
        For Each objDisc As clsDiscount In rv_global.getDiscountsSorted()
            If objDisc.extSelectedFlag Then objSale.ApplyDiscount(objDisc)
            objDisc.extSelectedFlag = False
        Next
    End Sub

    Private Shared Function Tender(ByVal intType As clsTender.eTenderType, ByVal dblAmount As Double) As clsTender
        Tender = New clsTender(intType)
        If intType = clsTender.eTenderType.Card Then
            Tender.Register = 5
            Tender.InstrumentNo = "1234"
        End If
        Tender.Amount = dblAmount
    End Function

    ' frmPOS.subPrintBillClick after its checks: the general customer, the lines, pricing, tenders
    ' and the save.
    Private Shared Function Settle(ByVal objSale As clsSale, ByVal colTenders As Collection, Optional ByVal dblChange As Double = 0, _
                                   Optional ByVal intDiscount As Integer = 0) As clsSale
        objSale.ApplyAllPromotions()
        ApplyDiscounts(objSale, intDiscount)
        If Not objSale.ReturnBill Is Nothing Then objSale.ApplyCancellingPromo()
        objSale.ArrangeLineItems()
        objSale.Tenders = colTenders
        If dblChange > 0 Then objSale.TenderReturn = Tender(clsTender.eTenderType.CashReturn, dblChange)
        rv_global.StartTransaction()
        objSale.Save()
        rv_global.CommitTransaction()
        Return objSale
    End Function

    Private Shared Function NewSale(ByVal ParamArray skuPriceQty() As Double) As clsSale
        NewSale = New clsSale()
        NewSale.CustomerId = 0
        NewSale.SalesPerson = "S1"
        NewSale.CustomerName = ""
        For i As Integer = 0 To skuPriceQty.Length - 1 Step 3
            NewSale.AddSaleLineItem(CInt(skuPriceQty(i)), skuPriceQty(i + 1), skuPriceQty(i + 2))
        Next
    End Function

    Private Shared Function Cash(ByVal dblAmount As Double) As Collection
        Cash = New Collection
        Cash.Add(Tender(clsTender.eTenderType.Cash, dblAmount))
    End Function

    Private Shared Function Q(ByVal strSql As String) As Double
        Return CDbl(DbFixture.Scalar(strSql))
    End Function

    ' Two items, a promotion, a chosen discount, cash and card.
    <Fact>
    Public Sub SaleWithPromotionDiscountAndTwoTendersIsSavedAndReadBack()
        Item(100101, 10, 5)
        Item(100102, 20, 0)
        HalfPriceThird(1101, 100101)
        NewDiscount(1101, clsDiscount.eDiscountType.Employee, 0, 10, 1101)
        Dim dblRegister As Double = Q("select cur_balance from register where register_id = 5")
        Dim colTenders As New Collection
        colTenders.Add(Tender(clsTender.eTenderType.Cash, 20))
        colTenders.Add(Tender(clsTender.eTenderType.Card, 21.63))
        ' 3 x 10 - 5 promotion, 20; 10 % of 45 = 4.5; VAT 5 % of (30 - 2.5) less 5 % of the promotion.
        Dim objSale As clsSale = Settle(NewSale(100101, 10, 3, 100102, 20, 1), colTenders, 0, 1101)

        Dim objBill As New clsSale(objSale.BillNo)
        Assert.Equal(41.625, objBill.BillAmount(), 3)
        Assert.Equal(5.0, objBill.PromoTotal(), 3)
        Assert.Equal(4.5, objBill.DiscountTotal(clsDiscount.eDiscountType.Employee), 3)
        Assert.Equal(1.125, objBill.TaxAmountSales(), 3)
        Assert.Equal(2, objBill.colSaleReturnLineItems.Count)
        Assert.Equal(41.625, Q("select bill_amount from sales_head where bill_no = " & objSale.BillNo), 3)
        Assert.Equal(17.0, StockOf(100101, 1))
        Assert.Equal(19.0, StockOf(100102, 1))
        Assert.Equal(2, objBill.Tenders.Count)
        Assert.Equal(21.63, Q("select cur_balance from register where register_id = 5") - dblRegister, 3)
        Assert.Equal(0.0, Q("select pend_amount from account_tran_data where acct_code = 1 and xref_tran_no = " & objSale.BillNo), 2)
    End Sub

    ' A return against the bill gives back the promotion the sale no longer earns.
    <Fact>
    Public Sub ReturnAgainstBillCancelsItsPromotionAndBalancesTheRefund()
        Item(100201, 10, 5)
        HalfPriceThird(1201, 100201)
        ' A customer of its own, so the return's postings settle only against this bill's.
        Dim objCust As New clsParty()
        objCust.Party_Id = 1201
        objCust.Name = "Customer 1201"
        With objCust
            .Address1 = "" : .Address2 = "" : .City = "" : .State = "" : .Pin = "" : .Phone = ""
            .Mobile = "" : .eMailId = "" : .VatRegistrationNo = ""
        End With
        objCust.CreditType = clsParty.eCreditType.Credit
        objCust.Save()
        Dim objSold As clsSale = NewSale(100201, 10, 3)
        objSold.CustomerId = 1201
        Settle(objSold, Cash(26.25))

        Dim objReturn As New clsSale()
        objReturn.CustomerId = 1201
        objReturn.ReturnBill = New clsSale(objSold.BillNo)
        objReturn.AddReturnLineItem(100201, 10, 1)
        ' 10 returned - 5 promotion given back, plus 0.50 - 0.25 VAT.
        Settle(objReturn, New Collection, 5.25)

        Assert.Equal(-5.25, objReturn.BillAmount(), 3)
        Assert.Equal(-5.0, CDbl(objReturn.PrintingGetValue("subTotal")), 3)
        Assert.Equal(18.0, StockOf(100201, 1))
        Assert.Equal(objSold.BillNo, Q("select ref_bill_no from sales_head where bill_no = " & objReturn.BillNo))
        Assert.Equal(1.0, Q("select count(*) from lineitem_promo where isreturn = 1 and bill_no = " & objReturn.BillNo))
        Assert.Equal(0.0, Q("select sum(pend_amount) from account_tran_data where xref_tran_no = " & objReturn.BillNo & " and acct_code in (3, 4)"), 3)
        Assert.Equal(-5.25, New clsSale(objReturn.BillNo).BillAmount(), 3)
        ' The printed return lists the promotion it gives back, adding to the refund's total.
        Assert.Contains("Third at half 1201".PadRight(31) & "     5.00", New clsPrintEngine(clsPrintEngine.ePrintId.SalesBill, New clsSale(objReturn.BillNo)).getFormattedData())
    End Sub

    ' Last Bill walks back through this POS's bills (a return shows no paid amount of its
    ' own); the bill layout prints for the POS's bill printer, which is an installed printer.
    <Fact>
    Public Sub LastBillStepsBackAndPrintsOnTheBillPrinter()
        Item(100301, 10, 0)
        Dim objFirst As New clsSale()
        objFirst.CustomerId = 0
        objFirst.AddReturnLineItem(100301, 10, 1)
        Settle(objFirst, New Collection, 10)
        Dim objSecond As clsSale = Settle(NewSale(100301, 10, 2), Cash(20))

        Dim objLast As clsSale = clsSale.getPreviousBill(0)
        Assert.Equal(objSecond.BillNo, objLast.BillNo)
        Assert.Equal(objFirst.BillNo, clsSale.getPreviousBill(objLast.BillNo).BillNo)

        Dim objPrinter As clsPrinter = rv_global.CurPOS.getPrinter(clsPrinter.ePrinterType.BillPrinter)
        Dim strBill As String = New clsPrintEngine(objPrinter.LayoutId, objLast).getFormattedData()
        Assert.Contains("Bill No: " & objSecond.BillNo, strBill)
        Assert.Contains("Item 100301", strBill)
        Assert.Contains(objPrinter.PrinterName, System.Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String)())
        ' The context menu's Last Bill shows the last bill as the button does.
        Using frm As New frmPOS
            frm.Show()
            frm.LastBillToolStripMenuItem.PerformClick()
            Assert.Equal(CStr(objSecond.BillNo), frm.txtBillNo.Text)
            Assert.Equal("20.00", frm.txtPaidAmt.Text)
            frm.cmdLastBill.PerformClick()
            Assert.Equal(CStr(objFirst.BillNo), frm.txtBillNo.Text)
            Assert.Equal("0.00", frm.txtPaidAmt.Text)
        End Using
    End Sub

    ' The printed bill lists each discount taken off in its sub total as a negative line; a
    ' Range discount prints after the sub total only.
    <Fact>
    Public Sub PrintedBillListsTheDiscountsOfItsSubTotal()
        Item(100351, 50, 0)
        Item(100352, 80, 0)
        Dim objSku As New clsProduct(100352)
        objSku.DiscountBitmap = 11
        objSku.Save()
        NewDiscount(1351, clsDiscount.eDiscountType.Employee, 0, 10, 1351)
        Dim objSale As clsSale = NewSale(100351, 50, 1, 100352, 80, 1)
        ApplyDiscounts(objSale, 1351)
        objSale.ApplyDiscount(NewDiscount(1352, clsDiscount.eDiscountType.Range, 5, 0, 1352))

        Dim strBill As String = New clsPrintEngine(clsPrintEngine.ePrintId.SalesBill, objSale).getFormattedData()
        Assert.Contains("    80.00" & vbCrLf & "Discount 1351".PadRight(31) & "   -13.00" & vbCrLf & "---", strBill)
        Assert.Contains("Sub Total".PadRight(31) & "   117.00", strBill)
        Assert.DoesNotContain("Discount 1352", strBill)
    End Sub

    ' Page Setup: a margin set there applies; one not set takes its default (25 at the sides, 50
    ' at top and bottom).
    <Fact>
    Public Sub BillMarginsNotSetTakeTheDefaults()
        Dim objSet As Global.WELNOLIN.Settings = Global.WELNOLIN.Settings.Default
        Dim strKept As String = objSet.PosPageSettings
        objSet.PosPageSettings = "Left=30"
        Using frm As New frmPOS
            GetType(frmPOS).GetMethod("subPageSetup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing)
            objSet.PosPageSettings = strKept
            With frm.pdBill.DefaultPageSettings.Margins
                Assert.Equal({30, 25, 50, 50}, {.Left, .Right, .Top, .Bottom})
            End With
        End Using
    End Sub

    ' The void restores stock and the register, and a second void is refused.
    <Fact>
    Public Sub PostVoidRestoresStockAndRegisterOnce()
        Item(100401, 10, 5)
        Dim dblCash As Double = Q("select cur_balance from register where register_id = 101")
        Dim objSale As clsSale = Settle(NewSale(100401, 10, 4), Cash(50), 8)

        rv_global.StartTransaction()
        clsSale.getPreviousBill(0).PostVoid()
        rv_global.CommitTransaction()

        Assert.Equal(20.0, StockOf(100401, 1))
        Assert.Equal(dblCash, Q("select cur_balance from register where register_id = 101"), 3)
        Assert.Equal(1.0, Q("select post_voided from sales_head where bill_no = " & objSale.BillNo))
        Dim objPrev As clsSale = clsSale.getPreviousBill(0)
        Assert.True(objPrev Is Nothing OrElse objPrev.BillNo <> objSale.BillNo)
        Dim objAgain As New clsSale(objSale.BillNo)
        Assert.ThrowsAny(Of Exception)(Function() objAgain.PostVoid())
        Assert.Equal("This bill is already postvoided.", sys_last_error)
    End Sub

    ' Voiding a return puts the refunded cash back in the till and takes the stock out.
    <Fact>
    Public Sub PostVoidOfARefundPutsTheCashBack()
        Item(100451, 10, 0)
        Dim dblCash As Double = Q("select cur_balance from register where register_id = 101")
        Dim objReturn As New clsSale()
        objReturn.CustomerId = 0
        objReturn.AddReturnLineItem(100451, 10, 2)
        Settle(objReturn, New Collection, 20)
        Assert.Equal(dblCash - 20, Q("select cur_balance from register where register_id = 101"), 3)

        rv_global.StartTransaction()
        Dim objBill As New clsSale(objReturn.BillNo)
        objBill.PostVoid()
        rv_global.CommitTransaction()

        Assert.Equal(dblCash, Q("select cur_balance from register where register_id = 101"), 3)
        Assert.Equal(20.0, StockOf(100451, 1))
    End Sub

    ' Threshold promotion: 2 bought earn nothing, 3 earn one half price, 7 earn two.
    <Fact>
    Public Sub ThresholdPromotionCountsWholeBuyAndGetSets()
        Item(100501, 10, 0)
        HalfPriceThird(1501, 100501)
        Dim dblGains(2) As Double
        Dim dblQty() As Double = {2, 3, 7}
        For i As Integer = 0 To 2
            Dim objSale As clsSale = NewSale(100501, 10, dblQty(i))
            objSale.ApplyAllPromotions()
            dblGains(i) = objSale.PromoTotal()
        Next
        Assert.Equal(New Double() {0, 5, 10}, dblGains)
    End Sub

    ' Discounts apply in apply_order, each on what the earlier ones left: 10 % of 200, then 10 off.
    <Fact>
    Public Sub DiscountsApplyInOrderOnTheRemainingAmount()
        Item(100601, 100, 0)
        NewDiscount(1601, clsDiscount.eDiscountType.Other, 10, 0, 1602)
        NewDiscount(1602, clsDiscount.eDiscountType.Employee, 0, 10, 1601)
        Dim objSale As clsSale = NewSale(100601, 100, 2)
        ApplyDiscounts(objSale, 1601, 1602)
        Assert.Equal(20.0, objSale.DiscountTotal(clsDiscount.eDiscountType.Employee), 3)
        Assert.Equal(10.0, objSale.DiscountTotal(clsDiscount.eDiscountType.Other), 3)
        Assert.Equal(170.0, objSale.BillAmount(), 3)
    End Sub

    ' VAT is charged on the amount after discount; a price that includes VAT adds none to the bill
    ' but its VAT share is still posted for the day.
    <Fact>
    Public Sub VatIsTakenAfterDiscountAndPostedForVatIncludedPrices()
        Item(100701, 100, 7.5)
        Item(100702, 100, 7.5)
        Dim objIncl As New clsProduct(100702)
        objIncl.VatIncluded = True
        objIncl.Save()
        NewDiscount(1701, clsDiscount.eDiscountType.Employee, 0, 10, 1701)
        Dim strVat As String = "select coalesce(sum(amt_sales), 0) from vat_tran_detail where vat_percent = 7.5"
        Dim dblVat As Double = Q(strVat)

        Dim objSale As clsSale = NewSale(100701, 100, 1, 100702, 100, 1)
        Settle(objSale, Cash(186.75), 0, 1701)

        ' 7.5 % of 90 on each line; only the first adds it to the bill.
        Assert.Equal(6.75, objSale.TaxAmountSales(), 3)
        Assert.Equal(186.75, objSale.BillAmount(), 3)
        Assert.Equal(13.5, Q(strVat) - dblVat, 3)
    End Sub

    ' A price that includes VAT carries no VAT on its promotion, however often the promotion applies.
    <Fact>
    Public Sub PromotionOnVatIncludedPriceCarriesNoVatWhenAppliedTwice()
        Item(100711, 10, 7.5)
        Dim objIncl As New clsProduct(100711)
        objIncl.VatIncluded = True
        objIncl.Save()
        HalfPriceThird(1711, 100711)
        Dim objSale As clsSale = NewSale(100711, 10, 6)
        objSale.ApplyAllPromotions()
        Assert.Equal(10.0, objSale.PromoTotal(), 3)
        Assert.Equal(0.0, objSale.TaxAmountSales(), 3)
        Assert.Equal(50.0, objSale.BillAmount(), 3)
    End Sub

    ' The checks behind "Sku doesnt exist" and "Invalid Discount Type" at the POS.
    <Fact>
    Public Sub UnknownSkuAndRangeDiscountAreRefused()
        NewDiscount(1801, clsDiscount.eDiscountType.Range, 5, 0, 1801)
        Assert.Equal("Sku doesnt exist", fnValidateSku("199999", Nothing, False, False))
        Assert.Equal("Invalid Discount Type", fnValidateDiscountCode("1801", Nothing, 9, False, False))
    End Sub
End Class
