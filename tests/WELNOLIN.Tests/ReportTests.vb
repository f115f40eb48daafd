' The report jobs (mdiMain's Search and history entries, frmReportTree, frmCycleCount's worksheet,
' the modLookUp lookups, Print Formatted / Print Text) as the forms join them: a shown frmGenReport
' with its clsGenReport, the filter XML the callers pass, and the fetch of the Fetch button.
' Data in the reports range 6xxxxx / 6000-6999.
<Collection("db")>
Public Class ReportTests
    Implements IDisposable
    ''' <summary>
    ''' The form of the latest Fetch; Cell reads its grid, and Dispose and the next Fetch close it.
    ''' </summary>
    Private frm As frmGenReport
    ''' <summary>
    ''' The report object of the latest Fetch; the tests read its selected key, drill-down target
    ''' and exports.
    ''' </summary>
    Private rpt As clsGenReport

    ' As mdiMain's handlers: New frmGenReport, Show, New clsGenReport(no, frm), showReport; then the
    ' filters and FetchResults. Returns the row count.
    Private Function Fetch(ByVal intReport As Integer, ByVal strFilterXml As String) As Integer
        ' Closes the previous fetch's window first, so a test that fetches several times keeps
        ' only one report form open. On the first call frm is Nothing and nothing is closed.
        Dispose()
        frm = New frmGenReport
        frm.Show()
        rpt = New clsGenReport(intReport, frm)
        frm.showReport(rpt)
        frm.PopulateFilters(strFilterXml)
        frm.FetchResults()
        ' The count comes from the grid the form filled, so a filter that matches nothing gives 0.
        Return frm.grdResult.Rows.Count
    End Function

    ''' <summary>
    ''' Columns are named "col" plus the tag, so Cell("Amount") reads colAmount of the first row,
    ''' and Cell("Account", 1) reads the second row.
    ''' </summary>
    Private Function Cell(ByVal strTag As String, Optional ByVal intRow As Integer = 0) As String
        Return CStr(frm.grdResult.Rows(intRow).Cells("col" & strTag).Value)
    End Function

    ''' <summary>
    ''' Closes only the form of the last Fetch; xUnit calls this after each test because the class
    ''' implements IDisposable.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Close()
    End Sub

    ''' <summary>
    ''' Saves a one-line order in warehouse 1 for the vendor and sku; the function's name holds the
    ''' result, so the saved order is returned.
    ''' </summary>
    Private Function NewOrder(ByVal intVendor As Integer, ByVal intSku As Integer) As clsOrder
        NewOrder = New clsOrder()
        NewOrder.WH = 1 : NewOrder.Vendor = intVendor : NewOrder.Comment = ""
        NewOrder.AddDetail(intSku, 10, 0, 0, 4) : NewOrder.Save()
    End Function

    <Fact>
    Public Sub PurchaseSearchesFindTheOrderReceiptAndReturnOfAVendor()
        NewProduct(600001, 4, 6) : NewParty(6001, clsParty.ePartyType.Vendor)
        Dim objOrder As clsOrder = NewOrder(6001, 600001)
        Dim objRcpt As New clsReceipt()
        objRcpt.WhId = 1 : objRcpt.VendorNo = 6001 : objRcpt.AddReceiptDetail(600001, 5, 4, 0, False)
        objRcpt.Status = "C"
        ' The receipt is saved inside an explicit transaction. Its status "C", set before the
        ' save, is what the RecvFind filter below matches.
        rv_global.StartTransaction() : objRcpt.Save() : rv_global.CommitTransaction()
        ' The return is opened from the receipt's number, so RtvList links back to it through the
        ' ReceiptNo cell.
        Dim objRtv As New clsRtvHead(objRcpt.ReceiptNumber)
        objRtv.Comment = "" : objRtv.addDetail(600001, 4, 2, True) : objRtv.Save()

        ' fnPOLookup's status XML; the lookup returns the order number, a double-click opens frmPoEdit.
        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.PoFind, "<ReportFilter><Status>W</Status><Vendor>6001</Vendor></ReportFilter>"))
        Assert.Equal(CStr(objOrder.OrderNo), rpt.getSelectedKey())
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Order), rpt.getDrillDownReportNo())
        Assert.Contains("<OrderNo>" & objOrder.OrderNo & "</OrderNo>", rpt.getDrillDownFilter())
        ' The same vendor with status A finds nothing, which shows that the status filter narrows
        ' the search.
        Assert.Equal(0, Fetch(clsGenReport.eReportTypes.PoFind, "<ReportFilter><Status>A</Status><Vendor>6001</Vendor></ReportFilter>"))

        ' fnReceiptLookup("C") as frmRtv calls it.
        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.RecvFind, "<ReportFilter><Status>C</Status><Vendor>6001</Vendor></ReportFilter>"))
        Assert.Equal(CStr(objRcpt.ReceiptNumber), rpt.getSelectedKey())
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Receipt), rpt.getDrillDownReportNo())

        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.RtvList, "<ReportFilter><Vendor>6001</Vendor></ReportFilter>"))
        Assert.Equal(CStr(objRcpt.ReceiptNumber), Cell("ReceiptNo"))
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Rtv), rpt.getDrillDownReportNo())
        Assert.Contains("<RtvNo>" & objRtv.RtvNo & "</RtvNo>", rpt.getDrillDownFilter())
    End Sub

    <Fact>
    Public Sub SaleShowsInSalesHistoryPosHistoryStockLedgerAndLedger()
        NewProduct(600002, 3, 5) : NewStock(600002, 1, 10)
        Dim objReg As New clsRegister()
        ' A register of the test's own; logging in on it makes it the current POS for PosSaleList.
        ' The Finally block logs back in on 101 so later tests see the usual POS.
        objReg.RegisterId = 6101 : objReg.Description = "POS 6101" : objReg.Store = 1 : objReg.TenderBitmap = 1
        objReg.Save()
        DbFixture.Login("iAdmin", 6101)
        Try
            Dim objSale As New clsSale()
            objSale.CustomerId = 0 : objSale.SalesPerson = ""
            objSale.AddSaleLineItem(600002, 5, 2) : objSale.ArrangeLineItems()
            Dim objCash As New clsTender(clsTender.eTenderType.Cash)
            objCash.Amount = 10
            Dim colTenders As New Collection : colTenders.Add(objCash)
            objSale.Tenders = colTenders
            rv_global.StartTransaction() : objSale.Save() : rv_global.CommitTransaction()
            Dim strBill As String = CStr(objSale.BillNo)
            ' The date is written in the display format that the filter XML carries; FromDate and
            ' ToDate both set to today limit the search to one day.
            Dim strToday As String = Format(rv_global.SystemDate, rv_global.DateDisplayFormat)

            ' fnBillLookup's key; a double-click opens the bill in frmPOS.
            Assert.Equal(1, Fetch(clsGenReport.eReportTypes.SalesHistory, _
                "<ReportFilter><Sku>600002</Sku><FromDate>" & strToday & "</FromDate><ToDate>" & strToday & "</ToDate></ReportFilter>"))
            Assert.Equal(strBill, rpt.getSelectedKey())
            Assert.Equal(CInt(clsDrillDown.eDrillForm.Sale), rpt.getDrillDownReportNo())
            Assert.Contains("<BillNo>" & strBill & "</BillNo>", rpt.getDrillDownFilter())

            ' Only the current POS (the report's system-variable filter).
            Assert.Equal(1, Fetch(clsGenReport.eReportTypes.PosSaleList, ""))
            ' The 10 cash tendered shows as the list's amount.
            Assert.Equal(10.0, CDbl(Cell("Amount")))
            Assert.Equal(strBill, Cell("RefNo"))
            Assert.Equal(CInt(clsDrillDown.eDrillForm.Sale), rpt.getDrillDownReportNo())

            Assert.Equal(1, Fetch(clsGenReport.eReportTypes.StockLedger, "<ReportFilter><Sku>600002</Sku><InvTran>1</InvTran></ReportFilter>"))
            ' The stock change is compared as text, as the grid holds it.
            Assert.Equal("-2", Cell("Change"))
            Assert.Equal(CInt(clsDrillDown.eDrillForm.Sale), rpt.getDrillDownReportNo())
            Assert.Contains("<XrefNo>" & strBill & "</XrefNo>", rpt.getDrillDownFilter())

            ' Customer charge (1) and payment (2).
            Assert.Equal(2, Fetch(clsGenReport.eReportTypes.Ledger, "<ReportFilter><RefNo>" & strBill & "</RefNo><Party>0</Party></ReportFilter>"))
            Assert.Equal("1", Cell("Account")) : Assert.Equal("2", Cell("Account", 1))
        Finally
            DbFixture.Login("iAdmin", 101)
        End Try
    End Sub

    <Fact>
    Public Sub InventorySearchesFindTransferTransformAndCycleCountWithItsWorksheet()
        NewProduct(600003, 2, 4) : NewStock(600003, 1, 20)
        NewProduct(600004, 1, 2) : NewStock(600004, 1, 0)
        Dim objXfer As New clsTransfer()
        objXfer.FromWh = 1 : objXfer.ToWh = 2 : objXfer.PlannedDate = rv_global.SystemDate
        ' The transfer goes from warehouse 1 to warehouse 2; TransferList finds it by its sku.
        objXfer.AddDetail(600003, 3, 2) : objXfer.Save()
        Dim objXfm As New clsSkuTransform()
        objXfm.Wh = 1 : objXfm.Reason = 1
        ' The transform uses 600003 as its source and 600004 as its target; the list below is
        ' searched by the target sku.
        objXfm.AddFromSkuDetail(600003, 1) : objXfm.AddToSkuDetail(600004, 2)
        rv_global.StartTransaction() : objXfm.Save() : rv_global.CommitTransaction()
        Dim objCount As New clsCycleCount()
        objCount.Description = "Count 6001" : objCount.Wh = 1
        ' The count of 600003 is saved here. Its CycleId is then used both in the drill-down
        ' filter and as the worksheet's own filter.
        objCount.updateDetail(New clsProduct(600003), 16, 16) : objCount.Save()

        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.TransferList, "<ReportFilter><Sku>600003</Sku></ReportFilter>"))
        Assert.Equal(CStr(objXfer.TransferNo), Cell("TransferNo"))
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Transfer), rpt.getDrillDownReportNo())

        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.SkuTransformList, "<ReportFilter><Sku>600004</Sku></ReportFilter>"))
        Assert.Equal(CStr(objXfm.TransformNo), Cell("TransformNo"))
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Transform), rpt.getDrillDownReportNo())

        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.InvCountList, "<ReportFilter><Sku>600003</Sku></ReportFilter>"))
        Assert.Equal(CInt(clsDrillDown.eDrillForm.CycleCount), rpt.getDrillDownReportNo())
        Assert.Contains("<CycleId>" & objCount.CycleId & "</CycleId>", rpt.getDrillDownFilter())

        ' frmCycleCount's Print Worksheet: report 14 with its CycleId XML.
        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.CycleCountWorksheet, "<ReportDrillDown><CycleId>" & objCount.CycleId & "</CycleId></ReportDrillDown>"))
        Assert.Equal("600003", Cell("Sku"))
        ' Worksheet rows drill down to the product form.
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Sku), rpt.getDrillDownReportNo())
    End Sub

    <Fact>
    Public Sub PromotionLookupReturnsThePromotionNumber()
        NewProduct(600005, 1, 2)
        Dim objPromo As New clsMasterProm()
        objPromo.PromNum = 6001 : objPromo.PromDesc = "Promo 6001" : objPromo.PromType = clsMasterProm.ePromType.Threshold
        ' The promotion runs from today for ten days, so it is current when the list is fetched.
        objPromo.StartDate = rv_global.SystemDate : objPromo.EndDate = rv_global.SystemDate.AddDays(10)
        objPromo.setThresholdProm(600005, 2, 1, 0) : objPromo.Save()

        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.PromotionList, "<ReportFilter><Sku>600005</Sku></ReportFilter>"))
        ' The promotion list also serves as a lookup, which is why it has a selected key.
        Assert.True(rpt.isLookupAlso())
        Assert.Equal("6001", rpt.getSelectedKey())
        Assert.Equal(CInt(clsDrillDown.eDrillForm.Promotion), rpt.getDrillDownReportNo())
    End Sub

    <Fact>
    Public Sub EmptyResultSaysNoMatchingDataFound()
        ' No bill has a negative number, so the grid stays empty and the status strip reports it.
        Assert.Equal(0, Fetch(clsGenReport.eReportTypes.SalesHistory, "<ReportFilter><BillNo>-6001</BillNo></ReportFilter>"))
        Assert.Equal("No matching data found.", frm.tssInfo.Text)
    End Sub

    <Fact>
    Public Sub PrintFormattedAndPrintTextWriteTheReportFiles()
        NewProduct(600006, 1, 2) : NewParty(6002, clsParty.ePartyType.Vendor, "Vendor 6002")
        Dim objOrder As clsOrder = NewOrder(6002, 600006)
        ' The folder the code names, where MONO_IOMAP=all finds it: C:/RetailVision/ReportOut under the
        ' working folder (scripts/start.sh makes it beside the program).
        IO.Directory.CreateDirectory(clsGenReport.XML_EXPORT_PATH.Replace("\", "/"))
        Assert.Equal(1, Fetch(clsGenReport.eReportTypes.PoFind, "<ReportFilter><Vendor>6002</Vendor></ReportFilter>"))

        ' ExportToXML returns the path of the file it wrote. The file is expected to have a Title
        ' element and a ReportData element of ReportRow elements, one child per column.
        Dim xml As XElement = XElement.Load(rpt.ExportToXML())
        Assert.Equal("Purchase Order List", xml.Element("Title").Value)
        Assert.Equal(CStr(objOrder.OrderNo), xml.Element("ReportData").Element("ReportRow").Element("OrderNo").Value)
        ' ExportToText also returns a file path; the vendor cell appears after a pipe and is
        ' padded with spaces.
        Assert.Contains("|Vendor 6002  ", IO.File.ReadAllText(rpt.ExportToText()))
    End Sub

    <Fact>
    Public Sub ReportTreesListEveryReportByFolder()
        ' The light report list is expected to hold 12 reports.
        Assert.Equal(12, clsGenReportLight.getGenReportList().Count)
        Dim objTree As New frmReportTree
        objTree.Show()
        ' The top-level nodes are the folders, and they are compared in this exact order.
        Assert.Equal({"Accounts", "Inventory", "Purchasing", "Sales"}, _
                     objTree.tvReports.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        ' Child nodes are keyed by the report number as text, and the number is stored in their
        ' Tag; report 14 sits under Inventory.
        Assert.Equal(14, objTree.tvReports.Nodes("Inventory").Nodes("14").Tag)
        objTree.Close()
        Dim objUsers As New frmUserEdit
        objUsers.Show()
        ' The user editor's report tree uses the same folder and key layout and shows the report's
        ' title as its text.
        Assert.Equal("Cycle Count Worksheet", objUsers.tvwReports.Nodes("Inventory").Nodes("14").Text)
        objUsers.Close()
    End Sub
End Class
