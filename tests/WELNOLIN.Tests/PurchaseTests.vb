' Purchase orders, receiving and vendor returns through clsOrder, clsReceipt and clsRtvHead, called
' as frmPoEdit, frmPoRecv and frmRtv call them. Party ids 2xxx, SKUs 2xxxxx.
<Collection("db")>
Public Class PurchaseTests
    ' A vendor, as frmPartyMaster saves a new party.
    ' frmPoEdit.fnOrderSave: header, lines (sku, qty, cost), status, Save, audit, in one transaction.
    Private Shared Function SaveOrder(ByVal objOrder As clsOrder, ByVal intVendor As Integer, ByVal strStatus As String, _
                                      ByVal ParamArray lines() As Double) As clsOrder
        ' The transaction opens before any header field is set, so a setter or Save that throws
        ' leaves it open, and Fails then rolls it back.
        rv_global.StartTransaction()
        objOrder.Vendor = intVendor
        objOrder.WH = 1
        objOrder.Comment = ""
        ' Lines left out between StartUpdateAll and EndUpdateAll are removed:
        ' OrderIsCancelledAndReopened saves two lines, then one, and finds a single order_detail
        ' row.
        objOrder.StartUpdateAll()
        ' Lines come as triples of SKU, quantity and cost, so 200201, 10, 5, 200202, 4, 12 gives
        ' two lines.
        For i As Integer = 0 To lines.Length - 1 Step 3
            ' A SKU already on the order is updated, not added again, so resaving a reloaded order
            ' with the same SKUs keeps one line each.
            If objOrder.getOrderDetail(CInt(lines(i))) Is Nothing Then
                ' The triple's second and third values become the line's quantity and cost; the
                ' two zeros passed between them are left as they are.
                objOrder.AddDetail(CInt(lines(i)), CDec(lines(i + 1)), 0D, 0D, CDec(lines(i + 2)))
            Else
                objOrder.UpdateDetail(CInt(lines(i)), CDec(lines(i + 1)), CDec(lines(i + 2)))
            End If
        Next
        objOrder.EndUpdateAll()
        ' The status is set after the lines; the setter checks the move itself, as
        ' OrderStatusMovesOnlyAlongItsRules shows.
        objOrder.Status = strStatus
        objOrder.Save()
        ' The audit row is written inside the same transaction, so it commits or rolls back with
        ' the order.
        clsAudit.POEdit(CInt(objOrder.OrderNo), objOrder.SubTotal, strStatus)
        rv_global.CommitTransaction()
        Return objOrder
    End Function

    ' frmPoRecv.subSave: header fields, lines (sku, qty, cost, vat), status, Save and audit.
    Private Shared Function SaveReceipt(ByVal objRcpt As clsReceipt, ByVal intOrder As Integer, ByVal intVendor As Integer, _
                                        ByVal strStatus As String, ByVal ParamArray lines() As Double) As clsReceipt
        objRcpt.OrderNo = intOrder
        objRcpt.VendorNo = intVendor
        objRcpt.WhId = 1
        objRcpt.InvoiceNo = "INV-1"
        ' VatAmount is reset before summing because the same receipt object is saved again with a
        ' new status, and the sum would otherwise grow on each save.
        objRcpt.VatAmount = 0
        ' Lines come as groups of four (SKU, quantity, cost, VAT), so index 3 and every fourth
        ' value after it is a line's VAT: 200201, 6, 5, 0, 200202, 4, 15, 6 gives 6.
        For i As Integer = 3 To lines.Length - 1 Step 4
            objRcpt.VatAmount += lines(i)
        Next
        objRcpt.Status = strStatus
        ' As with orders, lines not passed again are dropped:
        ' CompletingAReceiptWithADroppedLinePostsOnlyTheKeptLines passes only 203101, and 203102
        ' then adds nothing to stock, received quantity or payable.
        objRcpt.startUpdateAll()
        For i As Integer = 0 To lines.Length - 1 Step 4
            If objRcpt.getReceiptDetail(CInt(lines(i))) Is Nothing Then
                objRcpt.AddReceiptDetail(CInt(lines(i)), lines(i + 1), lines(i + 2), lines(i + 3), False)
            Else
                objRcpt.updateDetail(CInt(lines(i)), lines(i + 1), lines(i + 2), lines(i + 3))
            End If
        Next
        objRcpt.endUpdateAll()
        ' Only Save and the audit run inside the transaction; the field and line setters before it
        ' run outside it.
        rv_global.StartTransaction()
        objRcpt.Save()
        ' ReceiptNumber is read after Save, so for a new receipt it is the number the saved row
        ' carries; AdhocReceiptIsCompletedWithoutOrder finds 52.5 = 10 × 5.25 in audit_log under
        ' it.
        clsAudit.Receive(objRcpt.ReceiptNumber, objRcpt.Amount, strStatus, objRcpt.OrderNo)
        rv_global.CommitTransaction()
        Return objRcpt
    End Function

    ' frmRtv.fnSave: the RTV is built afresh (new or reloaded), given its lines (sku, qty, cost) and saved.
    Private Shared Function SaveRtv(ByVal intRtvNo As Integer, ByVal intReceipt As Integer, ByVal strStatus As String, _
                                    ByVal dblVat As Double, ByVal ParamArray lines() As Double) As clsRtvHead
        Dim objRtv As clsRtvHead
        ' A positive RTV number reloads the saved RTV; otherwise a new RTV is built from the
        ' receipt number.
        If intRtvNo > 0 Then objRtv = New clsRtvHead(intRtvNo, True) Else objRtv = New clsRtvHead(intReceipt)
        objRtv.Comment = ""
        objRtv.Status = strStatus
        objRtv.startUpdateAll()
        For i As Integer = 0 To lines.Length - 1 Step 3
            If objRtv.getRtvDetail(CInt(lines(i))) Is Nothing Then
                ' The triple is SKU, quantity, cost, but addDetail and updateDetail take the cost
                ' before the quantity, hence i + 2 before i + 1.
                objRtv.addDetail(CInt(lines(i)), lines(i + 2), lines(i + 1), True)
            Else
                objRtv.updateDetail(CInt(lines(i)), lines(i + 2), lines(i + 1))
            End If
        Next
        objRtv.endUpdateAll()
        ' The VAT goes on after the lines: completing with 1.2 VAT on 2 × 5 + 1 × 12 credits the
        ' vendor 23.2.
        objRtv.MiscAmt = 0
        objRtv.VatAmt = dblVat
        rv_global.StartTransaction()
        objRtv.Save()
        rv_global.CommitTransaction()
        Return objRtv
    End Function

    Private Shared Function Status(ByVal strTable As String, ByVal strKey As String, ByVal lngNo As Long) As String
        ' rtv_head has a plain status column; any other table uses its name up to the first
        ' underscore plus "_status", so order_head reads order_status and receipt_head reads
        ' receipt_status.
        Return CStr(DbFixture.Scalar("select " & If(strTable = "rtv_head", "status", Split(strTable, "_")(0) & "_status") & _
                                     " from " & strTable & " where " & strKey & " = " & lngNo))
    End Function

    Private Shared Sub Fails(ByVal strMessage As String, ByVal action As Action)
        ' ThrowsAny accepts any exception type; the message is then matched only in part.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(action)
        ' The rollback comes before the message check, so an open transaction is undone even when
        ' the message does not match.
        rv_global.RollbackTransaction()
        Assert.Contains(strMessage, ex.Message)
    End Sub

    <Fact>
    Public Sub ReplenishmentListsShortItemsAndOrdersUpToMax()
        NewProduct(200101, 5, 8)
        Dim objInv As New clsInventory(200101, 1, 10, 50, 3, "")
        objInv.Save()
        NewParty(2001, clsParty.ePartyType.Vendor)
        SaveOrder(New clsOrder, 2001, "A", 200101, 4, 5)
        Dim objFound As clsInventory = Nothing
        ' objFound stays Nothing if the SKU is not listed, and the next assertion then throws a
        ' null reference.
        For Each objInv In New clsWarehouse(1).getInventoryList(10)
            If objInv.SkuNo = 200101 Then objFound = objInv
        Next
        ' The approved order's 4 units count as on order for the warehouse list.
        Assert.Equal(4.0, objFound.onOrderQty())
        ' Even with the 4 on order, available plus on-order stays under the minimum, so the item
        ' still shows as short.
        Assert.True(objFound.AvailableQty + objFound.onOrderQty < objFound.MinimumQty)
        Assert.Equal(50.0, objFound.MaxQty)
    End Sub

    <Fact>
    Public Sub OrderIsSavedApprovedReceivedInPartAndCompleted()
        NewProduct(200201, 5, 8) : NewProduct(200202, 12, 20, 10)
        NewStock(200201, 1, 0) : NewStock(200202, 1, 2)
        NewParty(2002, clsParty.ePartyType.Vendor)
        Dim objOrder As clsOrder = SaveOrder(New clsOrder, 2002, "W", 200201, 10, 5, 200202, 4, 12)
        Assert.Equal("W", Status("order_head", "order_no", objOrder.OrderNo))
        Assert.Equal(2L, CLng(DbFixture.Scalar("select count(*) from order_detail where order_no = " & objOrder.OrderNo)))

        ' The order is reloaded by number before approval; approval stamps order_date with the
        ' system date.
        objOrder = SaveOrder(New clsOrder(objOrder.OrderNo), 2002, "A", 200201, 10, 5, 200202, 4, 12)
        Assert.Equal("A", Status("order_head", "order_no", objOrder.OrderNo))
        Assert.Equal(rv_global.SystemDate.Date, CDate(DbFixture.Scalar("select order_date from order_head where order_no = " & objOrder.OrderNo)).Date)

        ' A receipt in Receiving status moves no stock, as the next assertion shows.
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, CInt(objOrder.OrderNo), 2002, "R", 200201, 6, 5, 0, 200202, 4, 15, 6)
        Assert.Equal("R", Status("receipt_head", "receipt_no", objRcpt.ReceiptNumber))
        Assert.Equal(0.0, StockOf(200201, 1))

        ' Completing adds the received quantities: 200201 goes 0 + 6 = 6 and 200202 goes 2 + 4 =
        ' 6. The order stays in Receiving because only 6 of 10 units of 200201 came in.
        SaveReceipt(New clsReceipt(objRcpt.ReceiptNumber, True), CInt(objOrder.OrderNo), 2002, "C", 200201, 6, 5, 0, 200202, 4, 15, 6)
        Assert.Equal(6.0, StockOf(200201, 1))
        Assert.Equal(6.0, StockOf(200202, 1))
        Assert.Equal("R", Status("order_head", "order_no", objOrder.OrderNo))
        Assert.Equal(6D, CDec(DbFixture.Scalar("select received_qty from order_detail where sku = 200201 and order_no = " & objOrder.OrderNo)))
        ' Cost becomes the weighted average: (2 × 12 + 4 × 15) / 6 = 84 / 6 = 14.
        Assert.Equal(14.0, CDbl(DbFixture.Scalar("select sku_cost from product where sku = 200202")), 3)
        ' The vendor payable is 6 × 5 + 4 × 15 + 6 VAT = 96.
        Assert.Equal(96.0, CDbl(DbFixture.Scalar("select tran_amount from account_tran_data where acct_code = 5 and xref_tran_no = " & objRcpt.ReceiptNumber)), 3)
        Assert.Equal(6.0, CDbl(DbFixture.Scalar("select sum(amount) from vat_tran_data where tran_code = 25 and ref_no = " & objRcpt.ReceiptNumber)), 3)

        ' Action › Complete of a receiving order.
        objOrder = New clsOrder(objOrder.OrderNo)
        ' Complete closes the receiving order even though 4 units of 200201 were never received.
        objOrder.Status = "C"
        objOrder.Save()
        Assert.Equal("C", Status("order_head", "order_no", objOrder.OrderNo))
    End Sub

    ' A line left out (qty 0 in frmPoRecv) when the receipt is completed is dropped: it adds
    ' nothing to the vendor payable, the order's received quantity or the stock.
    <Fact>
    Public Sub CompletingAReceiptWithADroppedLinePostsOnlyTheKeptLines()
        NewProduct(203101, 5, 8) : NewProduct(203102, 5, 8)
        NewStock(203101, 1, 0) : NewStock(203102, 1, 0)
        NewParty(2031, clsParty.ePartyType.Vendor)
        Dim objOrder As clsOrder = SaveOrder(New clsOrder, 2031, "A", 203101, 10, 5, 203102, 4, 5)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, CInt(objOrder.OrderNo), 2031, "R", 203101, 6, 5, 0, 203102, 4, 5, 0)
        SaveReceipt(objRcpt, CInt(objOrder.OrderNo), 2031, "C", 203101, 6, 5, 0)
        Assert.Equal(6.0, StockOf(203101, 1))
        Assert.Equal(0.0, StockOf(203102, 1))
        Assert.Equal(0D, CDec(DbFixture.Scalar("select received_qty from order_detail where sku = 203102 and order_no = " & objOrder.OrderNo)))
        ' Only the kept line counts: 6 × 5 = 30 with no VAT, while 203102's 4 × 5 is left out.
        Assert.Equal(30.0, CDbl(DbFixture.Scalar("select tran_amount from account_tran_data where acct_code = 5 and xref_tran_no = " & objRcpt.ReceiptNumber)), 3)
        Assert.Equal(30.0, CDbl(DbFixture.Scalar("select total_amount from receipt_head where receipt_no = " & objRcpt.ReceiptNumber)), 3)
    End Sub

    <Fact>
    Public Sub OrderIsCancelledAndReopened()
        NewProduct(200301, 5, 8) : NewProduct(200302, 5, 8)
        NewParty(2003, clsParty.ePartyType.Vendor)
        Dim objOrder As clsOrder = SaveOrder(New clsOrder, 2003, "W", 200301, 1, 5, 200302, 2, 5)
        ' Saving the same object with one line drops 200302 and approves the order.
        SaveOrder(objOrder, 2003, "A", 200301, 1, 5)
        Assert.Equal(1L, CLng(DbFixture.Scalar("select count(*) from order_detail where order_no = " & objOrder.OrderNo)))
        SaveOrder(objOrder, 2003, "X", 200301, 1, 5)
        Assert.Equal("X", Status("order_head", "order_no", objOrder.OrderNo))
        ' Reopening a cancelled order goes through an object reloaded by number.
        SaveOrder(New clsOrder(objOrder.OrderNo), 2003, "W", 200301, 1, 5)
        Assert.Equal("W", Status("order_head", "order_no", objOrder.OrderNo))
    End Sub

    <Fact>
    Public Sub OrderStatusMovesOnlyAlongItsRules()
        Dim objOrder As New clsOrder
        ' A new order starts as a worksheet, which may move only to Approved or Cancelled.
        Fails("WorkSheet to Approved or Cancelled", Sub() objOrder.Status = "R")
        objOrder.Status = "A"
        objOrder.Status = "R"
        Fails("Receiving to Complete", Sub() objOrder.Status = "A")
        ' Once the order is past the worksheet, its vendor can no longer be changed.
        Fails("WorkSheet Status", Sub() objOrder.Vendor = 5)
        objOrder.Status = "C"
        Fails("cannot be changed from Complete", Sub() objOrder.Status = "W")
    End Sub

    <Fact>
    Public Sub PrintedOrderCarriesItsLines()
        NewProduct(200401, 5, 8)
        NewParty(2004, clsParty.ePartyType.Vendor)
        Dim objOrder As clsOrder = SaveOrder(New clsOrder, 2004, "A", 200401, 3, 5)
        Dim strOut As String = New clsPrintEngine(clsPrintEngine.ePrintId.PurchaseOrder, objOrder).getFormattedData()
        Assert.Contains(CStr(objOrder.OrderNo), strOut)
        Assert.Contains("Item 200401", strOut)
    End Sub

    <Fact>
    Public Sub AdhocReceiptIsCompletedWithoutOrder()
        NewProduct(200501, 5, 8)
        NewParty(2005, clsParty.ePartyType.Vendor)
        ' Order number 0 makes an ad hoc receipt, completed with no purchase order behind it.
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, 0, 2005, "C", 200501, 10, 5.25, 0)
        Assert.Equal(0, CInt(DbFixture.Scalar("select order_no from receipt_head where receipt_no = " & objRcpt.ReceiptNumber)))
        Assert.Equal(52.5, CDbl(DbFixture.Scalar("select amount from audit_log where audit_type = " & clsAudit.eAuditType.Receive & " and ref_no = " & objRcpt.ReceiptNumber)))
        Assert.Equal(10.0, StockOf(200501, 1))
        Fails("Completed receipt", Sub() objRcpt.Save())
        Fails("changed from Complete", Sub() objRcpt.Status = "R")
        NewParty(2015, clsParty.ePartyType.Customer)
        ' A customer party is refused where a vendor is required.
        Assert.Equal("Party is not of correct type", fnValidateParty("2015", Nothing, False, False, clsParty.ePartyType.Vendor))
    End Sub

    <Fact>
    Public Sub ReceiptIsCancelledAndReopened()
        NewProduct(200601, 5, 8)
        NewParty(2006, clsParty.ePartyType.Vendor)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, 0, 2006, "R", 200601, 1, 5, 0)
        SaveReceipt(objRcpt, 0, 2006, "X", 200601, 1, 5, 0)
        Assert.Equal("X", Status("receipt_head", "receipt_no", objRcpt.ReceiptNumber))
        ' A cancelled receipt is reopened to Receiving through a reloaded object.
        SaveReceipt(New clsReceipt(objRcpt.ReceiptNumber, True), 0, 2006, "R", 200601, 1, 5, 0)
        Assert.Equal("R", Status("receipt_head", "receipt_no", objRcpt.ReceiptNumber))
        ' Through updateDetail's argument order (SKU, quantity, cost, VAT), this sets the quantity
        ' to 0, which is refused.
        Fails("Receipt qty", Sub() objRcpt.updateDetail(200601, 0, 5, 0))
        ' A receipt that is not completed cannot be post-voided.
        Fails("cannot be postvoided", Sub() objRcpt.PostVoid())
    End Sub

    ' Action › Complete of a cancelled receipt posts the vendor payable and the VAT as from Receiving.
    <Fact>
    Public Sub CancelledReceiptCompletesWithItsAccounts()
        NewProduct(202201, 12, 20, 10)
        NewParty(2022, clsParty.ePartyType.Vendor)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, 0, 2022, "R", 202201, 1, 12, 1.2)
        SaveReceipt(objRcpt, 0, 2022, "X", 202201, 1, 12, 1.2)
        SaveReceipt(New clsReceipt(objRcpt.ReceiptNumber, True), 0, 2022, "C", 202201, 1, 12, 1.2)
        ' The payable is the line plus its VAT, 12 + 1.2 = 13.2, the same as when completed from
        ' Receiving.
        Assert.Equal(13.2, CDbl(DbFixture.Scalar("select tran_amount from account_tran_data where acct_code = 5 and xref_tran_no = " & objRcpt.ReceiptNumber)), 3)
        Assert.Equal(1.2, CDbl(DbFixture.Scalar("select sum(amount) from vat_tran_data where tran_code = 25 and ref_no = " & objRcpt.ReceiptNumber)), 3)
    End Sub

    <Fact>
    Public Sub PostVoidTakesStockAndOrderBack()
        NewProduct(200701, 5, 8)
        NewParty(2007, clsParty.ePartyType.Vendor)
        ' A receipt cannot be completed against a worksheet order; the inner SaveOrder commits
        ' first, so that order stays saved.
        Fails("Status is : W", Sub() SaveReceipt(New clsReceipt, CInt(SaveOrder(New clsOrder, 2007, "W", 200701, 5, 5).OrderNo), 2007, "C", 200701, 5, 5, 0))
        Dim objOrder As clsOrder = SaveOrder(New clsOrder, 2007, "A", 200701, 5, 5)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, CInt(objOrder.OrderNo), 2007, "C", 200701, 5, 5, 0)
        ' Receiving all 5 ordered units completes the order.
        Assert.Equal("C", Status("order_head", "order_no", objOrder.OrderNo))
        objRcpt = New clsReceipt(objRcpt.ReceiptNumber, True)
        Assert.True(objRcpt.isPostVoidable)
        ' The post-void takes the 5 units back out of stock, returns the order to Receiving and
        ' marks the receipt so it cannot be voided again.
        objRcpt.PostVoid()
        Assert.False(objRcpt.isPostVoidable)
        Assert.Equal(0.0, StockOf(200701, 1))
        Assert.Equal("R", Status("order_head", "order_no", objOrder.OrderNo))
        Assert.Equal(1, CInt(DbFixture.Scalar("select post_voided from receipt_head where receipt_no = " & objRcpt.ReceiptNumber)))
    End Sub

    <Fact>
    Public Sub RtvIsSavedAndCompletedAgainstReceipt()
        NewProduct(200801, 5, 8) : NewProduct(200802, 12, 20, 10)
        NewParty(2008, clsParty.ePartyType.Vendor)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, 0, 2008, "C", 200801, 10, 5, 0, 200802, 4, 12, 4.8)
        ' A worksheet RTV leaves stock untouched: 200801 is still at 10.
        Dim objRtv As clsRtvHead = SaveRtv(0, objRcpt.ReceiptNumber, "W", 0, 200801, 2, 5, 200802, 1, 12)
        Assert.Equal("W", Status("rtv_head", "rtv_no", objRtv.RtvNo))
        Assert.Equal(10.0, StockOf(200801, 1))

        objRtv = SaveRtv(CInt(objRtv.RtvNo), 0, "C", 1.2, 200801, 2, 5, 200802, 1, 12)
        Assert.Equal("C", Status("rtv_head", "rtv_no", objRtv.RtvNo))
        ' Completion takes the returned units out of stock: 10 - 2 = 8 and 4 - 1 = 3.
        Assert.Equal(8.0, StockOf(200801, 1))
        Assert.Equal(3.0, StockOf(200802, 1))
        Assert.Equal(23.2, CDbl(DbFixture.Scalar("select tran_amount from account_tran_data where acct_code = 7 and xref_tran_no = " & objRtv.RtvNo)), 3)
        Fails("Completed RTV", Sub() objRtv.Save())

        ' A worksheet completed on the same object updates its line instead of inserting it again.
        objRtv = SaveRtv(0, objRcpt.ReceiptNumber, "W", 0, 200801, 1, 5)
        ' The same object that was saved as a worksheet is completed here, and stock drops from 8
        ' to 7, so the line is counted once.
        objRtv.Status = "C"
        rv_global.StartTransaction()
        objRtv.Save()
        rv_global.CommitTransaction()
        Assert.Equal(7.0, StockOf(200801, 1))
    End Sub

    ' frmRtv: leaving the Receipt No box again keeps the receipt's lines once, with the quantities
    ' entered, also on a saved RTV; a line dropped before Complete is deleted, moves no stock and
    ' is not credited to the vendor.
    <Fact>
    Public Sub RtvFormKeepsItsLinesAndCompletesOnlyThoseKept()
        NewProduct(202202, 5, 8) : NewProduct(202203, 5, 8)
        NewParty(2023, clsParty.ePartyType.Vendor)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, 0, 2023, "C", 202202, 2, 5, 0, 202203, 1, 5, 0)
        Using frm As New frmRtv
            frm.Show()
            frm.txtReceiptNo.Text = CStr(objRcpt.ReceiptNumber) : LeaveBox(frm.txtReceiptNo)
            ' Both receipt lines are given a return quantity of 1 before the box is left a second
            ' time.
            frm.grdReturnItems(frm.colReturnQty.Index, 0).Value = 1 : frm.grdReturnItems(frm.colReturnQty.Index, 1).Value = 1
            LeaveBox(frm.txtReceiptNo)
            Assert.Equal(2, frm.grdReturnItems.RowCount)
            ' A line updated from the edit region brings the grand total up to date.
            frm.txtSku.Text = "202203" : frm.txtQty.Text = "1" : frm.txtCost.Text = "5"
            ' Updating from the edit region recalculates the grand total.
            Raise(frm, "cmdUpdateGrid_Click")
            Assert.Equal("5.00", frm.txtGrandTotal.Text)
            frm.txtVAT.Text = "0.50"
            Raise(frm, "cmdSave_Click")
            ' Leaving the box after the save keeps the entered quantities of 1 and 1, not the
            ' receipt's own.
            LeaveBox(frm.txtReceiptNo)
            Assert.Equal("1:1", frm.grdReturnItems(frm.colReturnQty.Index, 0).Value & ":" & frm.grdReturnItems(frm.colReturnQty.Index, 1).Value)
            ' A return quantity of 0 drops the second line before completion.
            frm.grdReturnItems(frm.colReturnQty.Index, 1).Value = 0
            frm.CompletedToolStripMenuItem.PerformClick()
            Dim intRtv As Integer = CInt(frm.txtRtvNo.Text)
            Assert.Equal("C", Status("rtv_head", "rtv_no", intRtv))
            Assert.Equal("202202", CStr(DbFixture.Scalar("select string_agg(sku::text, ' ') from rtv_detail where rtv_no = " & intRtv)))
            ' Only the kept line is credited: 1 × 5 plus the 0.50 VAT gives 5.5.
            Assert.Equal(5.5, CDbl(DbFixture.Scalar("select tran_amount from account_tran_data where acct_code = 7 and xref_tran_no = " & intRtv)), 3)
        End Using
        ' Stock of 202202 falls from 2 to 1, while 202203's stays at the 1 received.
        Assert.Equal(1.0, StockOf(202202, 1))
        Assert.Equal(1.0, StockOf(202203, 1))
    End Sub

    <Fact>
    Public Sub RtvIsCancelledAndMovesOnlyBackToWorksheet()
        NewProduct(200901, 5, 8)
        NewParty(2009, clsParty.ePartyType.Vendor)
        Dim objRcpt As clsReceipt = SaveReceipt(New clsReceipt, 0, 2009, "C", 200901, 3, 5, 0)
        ' An RTV saved straight as cancelled moves no stock: 200901 stays at 3.
        Dim objRtv As clsRtvHead = SaveRtv(0, objRcpt.ReceiptNumber, "X", 0, 200901, 1, 5)
        Assert.Equal("X", Status("rtv_head", "rtv_no", objRtv.RtvNo))
        Assert.Equal(3.0, StockOf(200901, 1))
        Fails("only to Worksheet", Sub() objRtv.Status = "C")
        ' Given updateDetail's cost-then-quantity order, this asks for quantity 0, which is
        ' refused.
        Fails("Qty cannot be 0", Sub() objRtv.updateDetail(200901, 5, 0))
        ' frmRtv: Action › Worksheet on the cancelled RTV.
        Using frm As New frmRtv
            frm.Show()
            frm.showRtv(New clsRtvHead(objRtv.RtvNo, True))
            ' The form's Worksheet action is the one move allowed from Cancelled.
            frm.WorksheetToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("W", Status("rtv_head", "rtv_no", objRtv.RtvNo))
    End Sub
End Class
