' Reports and administration jobs through the classes their forms call.
' Own data: warehouses/stores/POS 9001 (a sale, a receipt, a transfer out and a transform, closed
' today), 9002 (an expense, no stock), 9003 (nothing), 9004; SKUs 9001xx, parties 9001-9002,
' users adm9001-9002.
<Collection("db")>
Public Class AdminTests
    ' The program's default form instances (My.Forms), as its own code reaches them.
    Private Shared ReadOnly Property Forms() As Global.WELNOLIN.My.MyProject.MyForms
        Get
            Return Global.WELNOLIN.My.MyProject.Forms
        End Get
    End Property
    Private Shared blnClosed As Boolean = False
    Private Shared blnClosedOk As Boolean
    Private Shared ReadOnly BackupFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "closure9001.backup")

    ' A warehouse with one store and one POS of the same id, as the master forms save them.
    Private Shared Sub NewLocation(ByVal intId As Integer)
        If DbFixture.Scalar("select 1 from warehouse where wh_id = " & intId) IsNot Nothing Then Exit Sub
        Dim objWh As New clsWarehouse() With {.Wh = intId, .wh_name = "WH " & intId, .add_line1 = "", .add_line2 = "",
            .city = "", .state = "", .pin = "", .phone = "", .mobile = ""}
        objWh.Save()
        Dim objStore As New clsStore() With {.Store = intId, .StoreName = "Store " & intId, .AddressLine1 = "", .AddressLine2 = "",
            .City = "", .State = "", .Pin = "", .Phone = "", .Mobile = "", .WarehouseID = intId}
        objStore.Save()
        Dim objReg As New clsRegister() With {.RegisterId = intId, .Description = "POS " & intId, .Store = intId, .TenderBitmap = 1}
        objReg.Save()
    End Sub

    ' Once per run: in warehouse 9001 a sale of 2 x 900101 at 10 (+5% VAT, cost 6) paid in cash, a
    ' receipt of 5 at cost 6, a transfer and a transform, then today's store closure with all 14
    ' jobs ticked; in 9002 (no stock) a general expense of 50 (account 100).
    Private Shared Function ClosedDay() As Boolean
        If blnClosed Then Return blnClosedOk
        blnClosed = True
        NewLocation(9001) : NewLocation(9002) : NewLocation(9004)
        NewProduct(900101, 6, 10, 5) : NewProduct(900102, 6, 10)
        NewStock(900101, 9001, 10) : NewStock(900102, 9001, 0) : NewStock(900101, 9004, 0)
        NewParty(9001, clsParty.ePartyType.Vendor)
        NewParty(9002, clsParty.ePartyType.Other)
        Try
            DbFixture.Login("iAdmin", 9001)
            ' frmPOS: lines, promotions, tenders, save.
            Dim objSale As New clsSale() With {.CustomerId = 0, .SalesPerson = "S1", .CustomerName = ""}
            objSale.AddSaleLineItem(900101, 10, 2)
            objSale.ApplyAllPromotions()
            objSale.ArrangeLineItems()
            objSale.Tenders = New Collection From {New clsTender(clsTender.eTenderType.Cash) With {.Amount = 21}}
            rv_global.StartTransaction()
            objSale.Save()
            rv_global.CommitTransaction()
            ' frmPoRecv.subSave: an ad hoc receipt, completed.
            Dim objRcpt As New clsReceipt() With {.OrderNo = 0, .VendorNo = 9001, .WhId = 9001, .InvoiceNo = "INV-9001", .VatAmount = 0, .Status = "C"}
            objRcpt.startUpdateAll()
            objRcpt.AddReceiptDetail(900101, 5, 6, 0, False)
            objRcpt.endUpdateAll()
            rv_global.StartTransaction()
            objRcpt.Save()
            rv_global.CommitTransaction()
            ' frmTransfer.fnSave("T"): 4 x 900101 at cost 6 sent from 9001 to 9004.
            Dim objXfer As New clsTransfer With {.FromWh = 9001, .ToWh = 9004, .Comment = ""}
            objXfer.startUpdateAll()
            objXfer.AddDetail(900101, 4, 6)
            objXfer.endUpdateAll()
            objXfer.Status = "T"
            rv_global.StartTransaction()
            objXfer.Save()
            rv_global.CommitTransaction()
            ' frmSkuTransform.subSave: 2 x 900101 made into 2 x 900102 (same cost) in 9001.
            Dim objXfm As New clsSkuTransform With {.Wh = 9001, .Reason = 4, .TransformType = clsSkuTransform.eXfmType.OneToMany}
            objXfm.AddFromSkuDetail(900101, 2)
            objXfm.AddToSkuDetail(900102, 2)
            rv_global.StartTransaction()
            objXfm.Save()
            rv_global.CommitTransaction()

            DbFixture.Login("iAdmin", 9002)
            ' frmEntryGuide.cmdOk: an expense of account 100 with its guide fields.
            Dim objGuide As New clsEntryGuide(100)
            objGuide.ShowControls(New frmEntryGuide)
            objGuide.setValueFromXml("<root><ExpenseType>Postage</ExpenseType><Units>3</Units></root>")
            Dim objExpense As New clsAccountTran(100) With {.PartyId = 9002}
            objExpense.Tenders = New Collection From {New clsTender(clsTender.eTenderType.Cash) With {.Amount = 50}}
            objExpense.egDetails = objGuide.getDataXml()
            rv_global.StartTransaction()
            objExpense.Save(Nothing)
            rv_global.CommitTransaction()
        Finally
            DbFixture.Login("iAdmin", 101)
        End Try
        Dim strOld As String = rv_global.getSysParam("bkpFile").ParamValue
        SaveParam("bkpFile", BackupFile)
        IO.File.Delete(BackupFile)
        Try
            blnClosedOk = RunClosure(16383, 9001)
        Finally
            SaveParam("bkpFile", strOld)
        End Try
        Return blnClosedOk
    End Function

    ' frmStoreClosure Start for today at a POS of the warehouse (the form closes the current POS's
    ' warehouse), with the backup run by the program's own database login (My.Settings) from the
    ' program's folder, where bkpExe './pg_dump' lies.
    Private Shared Function RunClosure(ByVal intJobs As Integer, ByVal intWh As Integer) As Boolean
        Dim strCon As String = Environment.GetEnvironmentVariable("WELNOLIN_TEST_CONNECTION")
        Dim objSet As Global.WELNOLIN.Settings = Global.WELNOLIN.Settings.Default
        Dim strOld() As String = {objSet.dbUserId, objSet.dbPassword, Environment.CurrentDirectory}
        objSet.dbUserId = Text.RegularExpressions.Regex.Match(strCon, "Uid=([^;]+)").Groups(1).Value
        objSet.dbPassword = Text.RegularExpressions.Regex.Match(strCon, "Pwd=([^;]+)").Groups(1).Value
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            DbFixture.Login("iAdmin", intWh)
            Forms.frmStoreClosure.Show()
            Return clsDailyJob.StoreClosure(intJobs, New clsWhDate(intWh, Today))
        Finally
            rv_global.RollbackTransaction()
            Forms.frmStoreClosure.Close()
            DbFixture.Login("iAdmin", 101)
            objSet.dbUserId = strOld(0) : objSet.dbPassword = strOld(1) : Environment.CurrentDirectory = strOld(2)
        End Try
    End Function

    ' All 14 jobs finish and are marked in wh_date; daily_data_sku holds the day's sale,
    ' receipt, transfer out, transform and closing stock, the next day's opening stock, the sales
    ' VAT is posted and the backup file is written.
    <Fact>
    Public Sub StoreClosureRunsAllJobs()
        Assert.True(ClosedDay(), sys_last_error)
        Dim objDay As New clsWhDate(9001, Today)
        Assert.Equal(16383, objDay.StoreClosureStatus)
        Assert.Equal("2|20|12|1|5|30|-4|-24|-2|-12|7", DbFixture.Scalar("select sales_qty || '|' || sales_retail || '|' || sales_cost || '|' ||" & _
            " sales_tax || '|' || purchase_qty || '|' || purchase_cost || '|' || transfer_qty || '|' || transfer_cost || '|' ||" & _
            " transform_qty || '|' || transform_cost || '|' || closing_qty from daily_data_sku where wh = 9001 and sku = 900101 and tran_date = current_date"))
        Assert.Equal(7.0, CDbl(DbFixture.Scalar("select opening_qty from daily_data_sku where wh = 9001 and sku = 900101 and tran_date = current_date + 1")))
        Assert.Equal(0.0, objDay.SalesVat)
        Assert.Equal(1.0, CDbl(DbFixture.Scalar("select sum(amount) from vat_tran_data where wh_id = 9001 and tran_code = 24")))
        Assert.True(New IO.FileInfo(BackupFile).Length > 0)

        ' The customer rating sums the rated month's bills of each customer (the month before,
        ' or this month on its last day), and not those of the next month's first day.
        Dim dtLast As Date = If(Today.AddDays(1).Day = 1, Today, Today.AddDays(1 - Today.Day).AddDays(-1))
        NewParty(9005, clsParty.ePartyType.Customer)
        execCmd("delete from sales_summary_cust where month_no = ?", dtLast.Year * 100 + dtLast.Month)
        For Each dtBill As Date In {dtLast, dtLast.AddDays(1)}
            execCmd("insert into sales_head (bill_no, party_id, pos_id, bill_date, bill_amount) values (nextval('sales_head_seq'), 9005, 9001, ?, ?)", dtBill, dtBill.Day)
        Next
        Assert.True(RunClosure(clsDailyJob.eStoreCloseJobs.CustomerRating, 9001))
        Assert.Equal(CDbl(dtLast.Day), CDbl(DbFixture.Scalar("select bill_amount from sales_summary_cust where party_id = 9005")))
    End Sub

    ' The opening-stock job run again after more items were stocked adds them to this
    ' warehouse's next day, whatever other warehouses hold for that day.
    <Fact>
    Public Sub OpeningStockRerunAddsNewItems()
        Assert.True(ClosedDay(), sys_last_error)
        NewProduct(900103, 0, 1)
        NewStock(900103, 9004, 1)
        Assert.True(RunClosure(clsDailyJob.eStoreCloseJobs.InsertOpeningStock, 9004))
        NewStock(900103, 9001, 3)
        Assert.True(RunClosure(clsDailyJob.eStoreCloseJobs.InsertOpeningStock, 9001))
        Assert.Equal(3.0, CDbl(DbFixture.Scalar("select opening_qty from daily_data_sku where wh = 9001 and sku = 900103 and tran_date = current_date + 1")))
    End Sub

    ' frmSysParam Save: the edited clone of a parameter is saved and the parameters reloaded.
    Private Shared Sub SaveParam(ByVal strId As String, ByVal strValue As String)
        Dim objParam As clsSysParam = rv_global.getSysParam(strId).Clone()
        objParam.ParamValue = strValue
        rv_global.StartTransaction()
        objParam.Save()
        rv_global.CommitTransaction()
        rv_global.RefreshSysParams()
    End Sub

    ' The backup job: a backup program that cannot be started stops the run ("Databackup failed.").
    <Fact>
    Public Sub BackupThatCannotStartFails()
        NewLocation(9003)
        Dim strOld As String = rv_global.getSysParam("bkpExe").ParamValue
        SaveParam("bkpExe", "./no_such_dump")
        Try
            Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() RunClosure(clsDailyJob.eStoreCloseJobs.DataBackup, 9003))
            Assert.Equal("Databackup failed.", ex.Message)
            Assert.False(New clsWhDate(9003, Today).isSCJobComplete(clsDailyJob.eStoreCloseJobs.DataBackup))
        Finally
            SaveParam("bkpExe", strOld)
        End Try
    End Sub

    ' The screen lists the parameters that are not read-only; a saved value is in force after
    ' the refresh.
    <Fact>
    Public Sub SystemParameterIsSaved()
        Dim colShown As New List(Of String)
        For Each objParam As clsSysParam In rv_global.colSysParams
            If Not objParam.isReadOnly Then colShown.Add(objParam.ParamId)
        Next
        Assert.Contains("bkpFile", colShown)
        Assert.DoesNotContain("dbVersion", colShown)
        Dim strOld As String = rv_global.getSysParam("curPrefix").ParamValue
        Try
            SaveParam("curPrefix", "Rs9")
            Assert.Equal("Rs9", rv_global.getSysParam("curPrefix").ParamValue)
            Assert.Equal("Rs9", DbFixture.Scalar("select param_value from sys_param where param_id = 'curPrefix'"))
        Finally
            SaveParam("curPrefix", strOld)
        End Try
    End Sub

    ' A new user made as frmUserEdit makes one (New, type Clerk, Edit ticked on PO Receiving,
    ' POS access) copies the Clerk model's rights and passes frmLogin's checks.
    <Fact>
    Public Sub NewUserCopiesModelRightsAndCanLogIn()
        Assert.False(rvDbFunct.isUserExists("adm9001"))
        Dim objUser As New clsUser(New clsUser("Clerk")) With {.UserId = "adm9001", .Name = "Clerk 9001", .Type = "Clerk"}
        Dim objAccess As clsUserAccess = objUser.getFormAccess("frmPoRecv")
        objAccess.resetAccess()
        objAccess.setAccess(clsUserAccess.eAccessTypes.View)
        objAccess.setAccess(clsUserAccess.eAccessTypes.Edit)
        objUser.setPassword("pw9001")
        objUser.ResetRegisterAccess()
        objUser.setRegisterAccess(clsRegister.eRegType.POS)
        rv_global.StartTransaction()
        objUser.Save()
        rv_global.CommitTransaction()
        Assert.True(rvDbFunct.isUserExists("adm9001"))

        Dim objLogin As clsUser = Nothing
        Assert.Equal("", modValidation.fnValidateUser("adm9001", objLogin, False, False))
        Assert.False(objLogin.isModelUser)
        Assert.True(objLogin.isPasswordCorrect("pw9001"))
        Assert.True(objLogin.hasRegisterAccess(clsRegister.eRegType.POS))
        Assert.True(objLogin.getFormAccess("frmPoRecv").hasAccess(clsUserAccess.eAccessTypes.Edit))
        Assert.Equal(3, objLogin.getFormAccess("frmPOS").Access)
        Assert.False(objLogin.getFormAccess("frmPurgeAll").hasAccess(clsUserAccess.eAccessTypes.Any))
        Assert.True(New clsUser("Clerk").isModelUser)
    End Sub

    ' frmUserEdit: once a new user's id is taken up (its LostFocus), clearing the screen, as Save
    ' and every change of action do, empties the type without error.
    <Fact>
    Public Sub UserScreenClearsAfterAnIdIsTakenUp()
        Dim frm As New frmUserEdit
        frm.Show()
        Try
            frm.cboAction.SelectedItem = "New"
            frm.cboUserType.SelectedItem = "Clerk"
            frm.txtUserId.Text = "adm9002"
            LeaveBox(frm.txtUserId)
            frm.cboAction.SelectedItem = "View"
            Assert.Equal(-1, frm.cboUserType.SelectedIndex)
        Finally
            frm.Close()
        End Try
    End Sub

    ' frmUserEdit New: once a user is saved, the next id is taken up and saved in the same window;
    ' Delete removes a saved user.
    <Fact>
    Public Sub UserScreenSavesNewUsersOneAfterAnotherAndDeletesOne()
        Using frm As New frmUserEdit
            frm.Show()
            frm.cboAction.SelectedItem = "New"
            For Each strId As String In {"adm9003", "adm9004"}
                frm.txtUserId.Text = strId
                LeaveBox(frm.txtUserId)
                frm.txtUserName.Text = strId
                frm.txtNewPassword.Text = "pw" : frm.txtConfirmPasswd.Text = "pw"
                frm.cmdSave.PerformClick()
                Assert.True(rvDbFunct.isUserExists(strId))
            Next
            DeleteOnScreen(frm, frm.txtUserId, "adm9004")
            Assert.False(rvDbFunct.isUserExists("adm9004"))
        End Using
    End Sub

    ' Reports › Excel Reports shows only while <program folder>\iRetailReports.xls exists, and
    ' its click opens that workbook in the Excel stand-in.
    <Fact>
    Public Sub ExcelReportsShownWhenWorkbookExists()
        Dim strFile As String = IO.Path.Combine(clsSetup.IRETAIL_BASE_DIRECTORY, "iRetailReports.xls")
        Forms.mdiMain.RefreshUserAccess()
        Assert.False(Forms.mdiMain.ExcelReportsToolStripMenuItem.Available)
        IO.File.WriteAllBytes(strFile, New Byte() {})
        Try
            Forms.mdiMain.RefreshUserAccess()
            Assert.True(Forms.mdiMain.ExcelReportsToolStripMenuItem.Available)
            Forms.mdiMain.ExcelReportsToolStripMenuItem.PerformClick()
        Finally
            IO.File.Delete(strFile)
            Forms.mdiMain.RefreshUserAccess()
        End Try
    End Sub

    ' The day's summary shows the sale, the receipt and the day's accounts.
    <Fact>
    Public Sub DailySummaryShowsTheClosedDay()
        Assert.True(ClosedDay(), sys_last_error)
        Dim objDay As New clsDailySummaryInventory(9001, Today)
        Dim objSku As clsDailySummaryInventory = objDay.SkuSummary("900101")
        Assert.Equal(2.0, objSku.SalesQty)
        Assert.Equal(20.0, objSku.SalesRetail)
        Assert.Equal(5.0, objSku.PurchaseQty)
        Assert.Equal(20.0 - 12 - 1, objDay.SalesMargin, 6)
        Assert.Equal(20.0, CType(objDay.DeptSummary("10"), clsDailySummaryInventory).SalesRetail)
        Dim colAcct As Collection = clsDailySummaryAcct.getDailyAcctSummary(9001, Today)
        Assert.Equal(21.0, CType(colAcct("1"), clsDailySummaryAcct).TranAmount)
        Assert.Equal(30.0, CType(colAcct("5"), clsDailySummaryAcct).TranAmount)

        ' rptDailySummary at warehouse 9001: the closed day's sales, then the day before (not
        ' closed), which shows none.
        DbFixture.Login("iAdmin", 9001)
        Try
            Using objForm As New rptDailySummary()
                objForm.Show()
                objForm.cmdNext.PerformClick()
                Assert.Equal("21.00", objForm.txtTotalSales.Text)
                objForm.cmdPrevious.PerformClick()
                Assert.Equal("", objForm.txtTotalSales.Text)
            End Using
        Finally
            DbFixture.Login("iAdmin", 101)
        End Try
    End Sub

    ' frmDailyBalSheetJob Start for a warehouse and date (the form shows the job statuses).
    Private Shared Function RunBalanceSheet(ByVal intWh As Integer, ByVal dtDate As Date) As Boolean
        Forms.frmDailyBalSheetJob.Show()
        Try
            Return clsDailyBalanceSheet.RunDailyBalanceSheetJobs(intWh, dtDate)
        Finally
            rv_global.RollbackTransaction()
            Forms.frmDailyBalSheetJob.Close()
        End Try
    End Function

    ' The balance sheet of the closed day: payable to the vendor, the POS cash and the
    ' stock at cost; a warehouse without stock gets an inventory line of 0.
    <Fact>
    Public Sub BalanceSheetOfTheDay()
        Assert.True(ClosedDay(), sys_last_error)
        Assert.True(RunBalanceSheet(9001, Today))
        Assert.True(RunBalanceSheet(9002, Today))
        Dim objSheet As New clsDailyBalanceSheet(9001, Today)
        Assert.Equal(30.0, CType(objSheet.colAcctPay("9001"), clsDBSEntity).Amount)
        Assert.Equal(21.0, objSheet.CashLiquid)
        Assert.Equal(9 * 6.0, objSheet.Inventory)
        Assert.Equal(objSheet.TotalAssets - objSheet.AccountPayable, objSheet.OwnersEquity)
        Assert.Equal(30, New clsWhDate(9001, Today).BalanceSheetStatus And 30)
        Dim objEmpty As New clsDailyBalanceSheet(9002, Today)
        Assert.Equal(0.0, objEmpty.Inventory)
        Assert.Equal(1L, CLng(DbFixture.Scalar("select count(*) from daily_balance_sheet where wh = 9002 and entity_type = 3")))
    End Sub

    ' The balance sheet job's checks: no run without transactions, none for a date before the last balance sheet.
    <Fact>
    Public Sub BalanceSheetRefusesNoTransactionsAndPastDate()
        NewLocation(9003)
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() RunBalanceSheet(9003, Today))
        Assert.Equal("You have no transaction for the run. Quit running blance sheet", ex.Message)
        Assert.True(ClosedDay(), sys_last_error)
        Assert.True(RunBalanceSheet(9002, Today))
        ex = Assert.ThrowsAny(Of Exception)(Function() RunBalanceSheet(9002, Today.AddDays(-1)))
        Assert.Equal("Balance Sheet Can not be generated for past date beyond the last balance sheet", ex.Message)
    End Sub

    ' The month-end job sums the month's postings per account; the report reads them,
    ' and a month never run is reported as missing.
    <Fact>
    Public Sub ProfitAndLossOfTheMonth()
        Assert.True(ClosedDay(), sys_last_error)
        Dim intMonth As Integer = Today.Year * 100 + Today.Month
        Dim dtStart As New Date(Today.Year, Today.Month, 1)
        For intRun As Integer = 1 To 2
            clsProfitLossAccount.runMonthEndProfitLossAccount(intMonth, 9001, dtStart, dtStart.AddMonths(1).AddDays(-1), "This month")
            Assert.True(clsProfitLossAccount.isMonthEndProfitLossAccountCompleted(intMonth, 9001))
        Next
        Dim objPL As New clsProfitLossAccount(intMonth, 9001)
        Assert.Equal(21.0, objPL.getAmount(1))
        Assert.Equal(21.0, objPL.getTotal(AccountMaster.eProfitLossFlag.Income))
        Assert.Equal(30.0, objPL.getTotal(AccountMaster.eProfitLossFlag.Costs))
        Assert.Equal(1.0, objPL.getTotal(AccountMaster.eProfitLossFlag.TaxOwe))
        Assert.Equal(0.0, objPL.getOpeningStock())
        Assert.False(clsProfitLossAccount.isMonthEndProfitLossAccountCompleted(190001, 9001))
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Function() New clsProfitLossAccount(190001, 9001))
        Assert.Equal("Profit and Loss report doesnt exist.", ex.Message)
    End Sub

    ' A month ending yesterday holds none of today's postings; the job's screen proposes the
    ' whole month of two weeks back.
    <Fact>
    Public Sub MonthHoldsOnlyItsOwnDays()
        Assert.True(ClosedDay(), sys_last_error)
        clsProfitLossAccount.runMonthEndProfitLossAccount(190002, 9001, Today.AddDays(-1), Today.AddDays(-1), "Yesterday")
        Assert.Equal(0L, CLng(DbFixture.Scalar("select count(*) from profit_loss_account where month_no = 190002")))
        Dim dtFirst As Date = Today.AddDays(-14).AddDays(1 - Today.AddDays(-14).Day)
        Using frm As New frmProfitLossAccount
            frm.Show()
            Assert.Equal(displayDate(dtFirst) & "-" & displayDate(dtFirst.AddMonths(1).AddDays(-1)), frm.txtMonthStartDt.Text & "-" & frm.txtMonthEndDt.Text)
        End Using
    End Sub

    ' The expense report's columns come from account 100's guide and its rows from the
    ' expenses of the party and dates, with the guide values in the saved XML.
    <Fact>
    Public Sub ExpenseReportListsTheExpense()
        Assert.True(ClosedDay(), sys_last_error)
        Dim objGuide As New clsEntryGuide(100)
        Assert.True(objGuide.colControls.Contains("ExpenseType"))
        Dim colRows As Collection = clsEgReport.getEgRecords(100, 9002, Today, Today)
        Assert.Equal(1, colRows.Count)
        Dim objRow As clsEgReport = colRows(1)
        Assert.Equal(50.0, objRow.Amount)
        Assert.Equal("Party 9002", objRow.PartyName)
        Assert.Contains("<ExpenseType>Postage</ExpenseType>", objRow.xmlData)
        Assert.Equal(0, clsEgReport.getEgRecords(100, 9002, Today.AddDays(1), Nothing).Count)
    End Sub
End Class
