' Runs the store-closure jobs for one warehouse and close date. Most jobs fill that date's per-SKU
' daily_data_sku row with sales, receipts, rtv, shrinkage, closing stock, on-order, transfer and
' transformation figures, and one seeds the next day's opening rows; the others summarise account
' transactions, rate customers and start a backup. StoreClosure walks the jobs in a fixed order
' through fnCheckAndRunJob. That function bypasses jobs whose bit is not set, and otherwise wraps
' one job in its own transaction, reports its status to frmStoreClosure and marks it complete on
' the clsWhDate object before committing. The chain stops at the first job that returns False,
' leaving earlier jobs committed. The per-SKU jobs only UPDATE existing rows, so they depend on
' MissingItemLoc having created a row for each inventory SKU on the close date.
Imports ADODB

''' <summary>
''' Holds only Shared members and cannot be inherited, so callers use it as a set of functions keyed
''' on a warehouse and a close date.
''' </summary>
Public NotInheritable Class clsDailyJob

    ''' <summary>
    ''' Statuses passed to frmStoreClosure.subShowStatus as each job moves on; the base values are
    ''' distinct powers of two.
    ''' </summary>
    Public Enum eJobStatus
        Waiting = 1
        Started = 2
        Finished = 4
        Bypassed = 8
        Aborted = 16
        ''' <summary>
        ''' These three names are aliases that share the value of Waiting or Finished, so a stored
        ''' value cannot tell Pending from NotStarted, or Completed from Finished.
        ''' </summary>
        Pending = Waiting
        NotStarted = Waiting
        Completed = Finished
    End Enum

    '    These are the jobs run from the store closure process
    '    after a successful rollover
    '    these are run as a transaction and in
    '    terms of speed will be navigational in nature
    '    except insert opening stock which is already optimised

    Public Enum eStoreCloseJobs

        ''' <summary>
        ''' Each job is a distinct power-of-two bit, so one integer can request any mix of jobs: for
        ''' example flags 7 asks for MissingItemLoc, UpdateSales and UpdateReceipt, and every other
        ''' job is bypassed. The same value is the job id passed to the status display and to
        ''' setSCJobComplete.
        ''' </summary>
        MissingItemLoc = 1          ' insert if an item is present in skus  but not in SOH table 

        UpdateSales = 2
        UpdateReceipt = 4
        UpdateRtv = 8
        UpdateShinkage = 16
        UpdateClosingStock = 32
        UpdateOnOrder = 64
        UpdateTransfer = 128
        UpdateSkuXfm = 256
        InsertOpeningStock = 512

        UpsertAccountSummary = 1024
        DataBackup = 2048

        PostSalesVat = 4096         'observation on 20-aug-2015 - put in function to update daily_data_accounts table, not stored in sysparam
        CustomerRating = 8192
    End Enum

    ''' <summary>
    ''' Runs the store-close jobs in a fixed order for the warehouse and date carried by objWhDate,
    ''' returning True only if each job succeeded or was bypassed. The run order differs from the
    ''' bit order of eStoreCloseJobs: closing stock comes before on-order, transfer and
    ''' transformation, and DataBackup runs after PostSalesVat and CustomerRating.
    ''' </summary>
    Public Shared Function StoreClosure(ByVal intJobFlags As Integer, ByVal objWhDate As clsWhDate) As Boolean
        ' Stays False if any step below exits early; jobs committed before the failing one are not
        ' undone, and later ones are not attempted.
        StoreClosure = False

        ' Missing sku loc
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.MissingItemLoc) Then Exit Function

        'SOH adjusment
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateSales) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateReceipt) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateRtv) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateShinkage) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateClosingStock) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateOnOrder) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateTransfer) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpdateSkuXfm) Then Exit Function
        ' Opening stock for the next day is seeded only after every per-SKU update for the close
        ' date has committed, so a failure earlier in the chain leaves the next day without new
        ' opening rows.
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.InsertOpeningStock) Then Exit Function

        'update daily net amount
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.UpsertAccountSummary) Then Exit Function

        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.PostSalesVat) Then Exit Function
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.CustomerRating) Then Exit Function
        ' The backup runs last, after every database job for the day has already committed.
        If Not fnCheckAndRunJob(intJobFlags, objWhDate, eStoreCloseJobs.DataBackup) Then Exit Function


        StoreClosure = True
    End Function


    ''' <summary>
    ''' Runs one job if its bit is set in intJobFlags and wraps it in its own transaction. A job
    ''' that was not requested is shown as Bypassed and counts as success, so StoreClosure moves on
    ''' to the next one.
    ''' </summary>
    Private Shared Function fnCheckAndRunJob(ByVal intJobFlags As Integer, ByVal objWhDate As clsWhDate, ByVal intJobId As eStoreCloseJobs) As Boolean
        fnCheckAndRunJob = False
        'This function was mainly added to reduce the number of if loops for stc

        'if requested in the flag then execute it
        If (intJobFlags And intJobId) > 0 Then
            ' Worked check: flags 6 (UpdateSales plus UpdateReceipt) And MissingItemLoc 1 gives 0,
            ' so that job is bypassed; 6 And UpdateSales 2 gives 2, so it runs. The transaction
            ' opens before any work, so everything the job writes can be committed or rolled back
            ' as one unit.
            rv_global.StartTransaction()
            frmStoreClosure.subShowStatus(intJobId, eJobStatus.Started)

            Select Case intJobId
                Case eStoreCloseJobs.MissingItemLoc ' insert missing skulocs
                    fnCheckAndRunJob = fnInsertMissingItemLoc(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateSales    ' update sale
                    fnCheckAndRunJob = fnUpdateSalesData(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateReceipt  ' update receipt
                    fnCheckAndRunJob = fnUpdateReceiptData(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateRtv  ' update rtv
                    fnCheckAndRunJob = fnUpdateRtvData(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateShinkage  ' update limbo
                    fnCheckAndRunJob = fnUpdateShrinkageData(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateTransfer  ' update transfer
                    fnCheckAndRunJob = fnUpdateTransfer(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateSkuXfm  ' update sku transformation
                    fnCheckAndRunJob = fnUpdateSkuXfm(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateOnOrder  ' calc onorder
                    fnCheckAndRunJob = fnUpdateOnOrderQty(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpdateClosingStock
                    fnCheckAndRunJob = fnUpdateClosingStock(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.InsertOpeningStock ' last half of calc opening
                    fnCheckAndRunJob = fnInsertOpeningStock(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.UpsertAccountSummary  ' update account
                    fnCheckAndRunJob = fnUpsertAccountSummary(objWhDate.Wh, objWhDate.WhDate)
                Case eStoreCloseJobs.PostSalesVat
                    fnCheckAndRunJob = objWhDate.PostSalesVat()
                Case eStoreCloseJobs.CustomerRating
                    fnCheckAndRunJob = fnCustomerRating(objWhDate.WhDate)
                Case eStoreCloseJobs.DataBackup ' backup the rvdb
                    fnCheckAndRunJob = fnDataBackup()
                ' An id with no case leaves the result False, so if the error handler returns, the
                ' branch below shows Aborted and rolls back.
                Case Else
                    modCommon.rvErrorHandler(ERROR_USER_DEFINED, "This isnt a known job")
            End Select

            ' A job is marked complete on objWhDate only when it succeeds, and this happens before
            ' the commit.
            If fnCheckAndRunJob = True Then
                frmStoreClosure.subShowStatus(intJobId, eJobStatus.Finished)
                objWhDate.setSCJobComplete(intJobId)
                rv_global.CommitTransaction()
                fnCheckAndRunJob = True
            Else
                ' A failed job is rolled back and shown as Aborted; returning False makes
                ' StoreClosure stop the chain.
                frmStoreClosure.subShowStatus(intJobId, eJobStatus.Aborted)
                rv_global.RollbackTransaction()
                fnCheckAndRunJob = False
            End If
        Else
            ' Counts as success so that skipping a job never stops the jobs after it.
            frmStoreClosure.subShowStatus(intJobId, eJobStatus.Bypassed)
            fnCheckAndRunJob = True
        End If
    End Function

    ''' <summary>
    ''' Adds an empty daily_data_sku row on the close date for each inventory SKU of the warehouse
    ''' that has no row yet. Without this step the UPDATE jobs later in the chain would match
    ''' nothing for those SKUs.
    ''' </summary>
    Private Shared Function fnInsertMissingItemLoc(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnInsertMissingItemLoc = False
        Dim l_strSQL As String
        ' EXCEPT ALL subtracts as multisets. A SKU listed twice in inventory for the warehouse and
        ' once in daily_data_sku leaves one copy to insert. A SKU listed once and already present
        ' leaves none, so a rerun adds nothing for it.
        l_strSQL = "insert into daily_data_sku " _
                    & " (tran_date, sku, wh ) " _
                    & " select '" & Format(v_CloseDate, rv_global.DateFormat) & "', sku, " & v_intWh _
                    & " from " _
                    & " (select sku from inventory  " _
                    & " where wh_id = " & v_intWh _
                    & " EXCEPT ALL " _
                    & " select sku from daily_data_sku " _
                    & " where wh = " & v_intWh _
                    & " and tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "') as il "
        execCmd(l_strSQL)

        ' Has no path that reports False; the result is True once execCmd returns.
        fnInsertMissingItemLoc = True
    End Function


    ''' <summary>
    ''' Totals the day's bills from registers of stores in the warehouse, grouped by SKU and line
    ''' item type. It writes sales totals or return totals into that SKU's daily_data_sku row.
    ''' </summary>
    Private Shared Function fnUpdateSalesData(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateSalesData = False

        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblAmount, l_dblTax As Double
        Dim l_dblPromo_gain, l_dblDiscount As Double
        Dim l_dblCost As Double

        ' Tax per SKU is the sum of (amount - promo_gain - discount_amount) * vat_percent / 100
        ' over its lines: amount 100, promo 10, discount 5 and VAT 12 give 85 * 0.12 = 10.2. Cost
        ' uses the product's current sku_cost, not a cost stored on the line.
        l_strSQL = "select lis.lineitem, lis.item_type, " _
                & " sum(lis.qty) as qty, sum(lis.amount) as amount, " _
                & " sum(lis.promo_gain) as promo_gain, sum(lis.discount_amount) as discount, " _
                & " sum(lis.qty * p.sku_cost) as cost , sum((lis.amount - lis.promo_gain - lis.discount_amount) * p.vat_percent/100) as tax " _
                & " from sales_head sh, lineitem_sales lis, product p " _
                & " where(sh.bill_no = lis.bill_no)  and lis.lineitem = p.sku " _
                & " and bill_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                & " and pos_id in    " _
                & " ( select register_id from register r, store s  " _
                & "     where r.store_id = s.store_id and s.wh_id = " & v_intWh & " )" _
                & " group by lis.lineitem, lis.item_type"

        ' Columns are read back by position below, so the select list order (sku, type, qty,
        ' amount, promo, discount, cost, tax) must stay as it is.
        l_Rs = getRs(l_strSQL, False)

        Dim l_intSkuId As Integer
        Dim l_enmItemType As clsSale.eLineItemType

        ' A SKU with both sales and returns on the day arrives as two rows, one per item type, and
        ' each row updates its own set of columns in the same daily row.
        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_enmItemType = l_Rs.Fields(1).Value
            l_strSQL = ""

            Select Case l_enmItemType
                Case clsSale.eLineItemType.Sales
                    l_dblQty = l_Rs.Fields(2).Value
                    l_dblAmount = l_Rs.Fields(3).Value
                    l_dblPromo_gain = l_Rs.Fields(4).Value
                    l_dblDiscount = l_Rs.Fields(5).Value
                    l_dblCost = l_Rs.Fields(6).Value
                    l_dblTax = l_Rs.Fields(7).Value

                    l_strSQL = "update daily_data_sku " _
                                & " set   sales_qty = " & l_dblQty _
                                & ", sales_retail = " & l_dblAmount _
                                & ", sales_promo = " & l_dblPromo_gain _
                                & ", sales_discount = " & l_dblDiscount _
                                & ", sales_cost = " & l_dblCost _
                                & ", sales_tax = " & l_dblTax _
                                & "  where tran_date = '" & formatDate(v_CloseDate) & "' " _
                                & " and sku = " & l_intSkuId _
                                & "  and wh = " & v_intWh

                ' Returns write only the return_ columns and leave the sales_ columns as the other
                ' row set them.
                Case clsSale.eLineItemType.Returns
                    Dim l_dblRetQty, l_dblRetAmount As Double
                    Dim l_dblRetPromo_gain, l_dblRetDiscount As Double
                    Dim l_dblRetCost, l_dblRetTax As Double

                    l_dblRetQty = l_Rs.Fields(2).Value
                    l_dblRetAmount = l_Rs.Fields(3).Value
                    l_dblRetPromo_gain = l_Rs.Fields(4).Value
                    l_dblRetDiscount = l_Rs.Fields(5).Value
                    l_dblRetCost = l_Rs.Fields(6).Value
                    l_dblRetTax = l_Rs.Fields(7).Value

                    l_strSQL = "update daily_data_sku " _
                    & " set   return_qty = " & l_dblRetQty _
                    & ", return_retail = " & l_dblRetAmount _
                    & ", return_promo = " & l_dblRetPromo_gain _
                    & ", return_cost = " & l_dblRetCost _
                    & ", return_tax = " & l_dblRetTax _
                    & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                    & " and sku = " & l_intSkuId _
                    & "  and wh = " & v_intWh
                ' Other line item types build no statement and are skipped by the check below.
                Case Else
                    l_strSQL = ""
            End Select
            If l_strSQL <> "" Then
                execCmd(l_strSQL)
            End If
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateSalesData = True
    End Function


    ''' <summary>
    ''' Sums completed ('C') receipts for the warehouse whose last update fell on the close date,
    ''' per SKU, into the purchase_ columns. Cost comes from each receipt line and retail from the
    ''' product's current selling price. SKUs with no receipts keep whatever purchase values their
    ''' row already had.
    ''' </summary>
    Private Shared Function fnUpdateReceiptData(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateReceiptData = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblCost, l_dblRetail As Double
        Dim l_intSkuId As Integer

        l_strSQL = "select rd.sku, sum(rd.received_qty) as qty, " _
                & " sum(rd.received_qty * rd.cost) as cost, sum(rd.received_qty * p.selling_price) as retail " _
                & " from receipt_head rh, receipt_detail rd, product p " _
                & " where rh.receipt_status = 'C' " _
                & " and rh.wh_id = " & v_intWh _
                & " and date(rh.last_update_time) = '" & Format(v_CloseDate, rv_global.DateFormat) & "'" _
                & " and rh.receipt_no = rd.receipt_no " _
                & " and rd.sku = p.sku " _
                & " group by rd.sku "

        l_Rs = getRs(l_strSQL, False)

        ' Each row issues one UPDATE keyed on date, SKU and warehouse; if that daily row does not
        ' exist, the update changes nothing.
        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value
            l_dblCost = l_Rs.Fields(2).Value
            l_dblRetail = l_Rs.Fields(3).Value

            l_strSQL = "update daily_data_sku " _
                        & " set   purchase_qty = " & l_dblQty _
                        & ", purchase_cost = " & l_dblCost _
                        & ", purchase_retail = " & l_dblRetail _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateReceiptData = True
    End Function


    ''' <summary>
    ''' Follows the receipt pattern for rtv_head and rtv_detail with status 'C', filling the rtv_
    ''' columns from line cost and the product's current selling price.
    ''' </summary>
    Private Shared Function fnUpdateRtvData(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateRtvData = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblCost, l_dblRetail As Double
        Dim l_intSkuId As Integer

        l_strSQL = " select rd.sku, sum(rd.return_qty) as qty,  " _
                 & " sum(rd.return_qty * rd.cost) as cost, sum(rd.return_qty * p.selling_price) as retail " _
                 & " from rtv_head rh, rtv_detail rd, product p " _
                 & " where rh.status = 'C' " _
                 & " and rh.wh_id = " & v_intWh _
                 & " and date(rh.last_update_time) = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                 & " and rh.rtv_no = rd.rtv_no  " _
                 & " and rd.sku = p.sku " _
                 & " group by rd.sku "

        l_Rs = getRs(l_strSQL, False)

        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value
            l_dblCost = l_Rs.Fields(2).Value
            l_dblRetail = l_Rs.Fields(3).Value

            l_strSQL = "update daily_data_sku " _
                        & " set   rtv_qty = " & l_dblQty _
                        & ", rtv_cost = " & l_dblCost _
                        & ", rtv_retail = " & l_dblRetail _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateRtvData = True
    End Function


    ''' <summary>
    ''' Sums limbo quantities per SKU for the warehouse whose last update was on the close date and
    ''' writes them to the shrink_ columns, valued at the product's current cost and selling price.
    ''' </summary>
    Private Shared Function fnUpdateShrinkageData(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateShrinkageData = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblCost, l_dblRetail As Double
        Dim l_intSkuId As Integer

        l_strSQL = " select l.sku, sum(l.limbo_qty) as qty, " _
                & " sum(l.limbo_qty * p.sku_cost) as cost, sum(l.limbo_qty * p.selling_price) as retail " _
                & " from limbo l, product p " _
                & " where l.wh_id = " & v_intWh _
                & " and date(l.last_update_time) = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                & " and l.sku = p.sku " _
                & " group by l.sku "

        l_Rs = getRs(l_strSQL, False)

        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value
            l_dblCost = l_Rs.Fields(2).Value
            l_dblRetail = l_Rs.Fields(3).Value

            l_strSQL = "update daily_data_sku " _
                        & " set   shrink_qty = " & l_dblQty _
                        & ", shrink_cost = " & l_dblCost _
                        & ", shrink_retail = " & l_dblRetail _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)

            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateShrinkageData = True
    End Function


    ''' <summary>
    ''' Copies the current avail_qty of each inventory SKU in the warehouse into the closing_
    ''' columns, valued at current cost and selling price. The query has no date filter, so the
    ''' figure is the stock at the moment the job runs.
    ''' </summary>
    Private Shared Function fnUpdateClosingStock(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateClosingStock = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblCost, l_dblRetail As Double
        Dim l_intSkuId As Integer

        l_strSQL = " select i.sku, i.avail_qty, " _
                & " i.avail_qty * p.sku_cost as cost, i.avail_qty * p.selling_price as retail " _
                & " from inventory i, product p " _
                & " where i.wh_id = " & v_intWh _
                & " and i.sku = p.sku "

        l_Rs = getRs(l_strSQL, False)

        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value
            l_dblCost = l_Rs.Fields(2).Value
            l_dblRetail = l_Rs.Fields(3).Value

            l_strSQL = "update daily_data_sku " _
                        & " set   closing_qty = " & l_dblQty _
                        & ", closing_cost = " & l_dblCost _
                        & ", closing_retail = " & l_dblRetail _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateClosingStock = True
    End Function


    ''' <summary>
    ''' Writes each SKU's open order quantity for the warehouse into on_order_qty. Orders with
    ''' status 'A' or 'R' count whatever their date, so this is the open quantity when the job runs.
    ''' </summary>
    Private Shared Function fnUpdateOnOrderQty(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateOnOrderQty = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty As Double
        Dim l_intSkuId As Integer

        ' Each order line adds ordered - received - cancelled, clamped at zero: ordered 10,
        ' received 4 and cancelled 8 give -2, counted as 0, so an over-cancelled line cannot
        ' reduce another line's open quantity.
        l_strSQL = " select od.sku, " _
                & "         sum(case when (od.ordered_qty - received_qty - cancelled_qty) < 0 then 0 " _
                & "             else (od.ordered_qty - received_qty - cancelled_qty) end) as OnOrderQty " _
                & " from order_head oh, order_detail od " _
                & " where oh.order_status in ('A', 'R') " _
                & " and wh_id = " & v_intWh _
                & " and oh.order_no = od.order_no " _
                & " group by od.sku "

        l_Rs = getRs(l_strSQL, False)

        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value

            ' SKUs with no open orders get no update, so their on_order_qty keeps its earlier
            ' value.
            l_strSQL = "update daily_data_sku " _
                        & " set   on_order_qty = " & l_dblQty _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateOnOrderQty = True
    End Function


    ''' <summary>
    ''' Nets the day's transfers with status 'T' that touch the warehouse, per SKU, into
    ''' transfer_qty and transfer_cost, using each transfer line's cost.
    ''' </summary>
    Private Shared Function fnUpdateTransfer(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateTransfer = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblCost As Double
        Dim l_intSkuId As Integer

        ' Lines leaving the warehouse count as negative and lines arriving count as positive, so 5
        ' units sent out and 3 received for one SKU give -2. A transfer whose from and to
        ' warehouse are both this one matches the from test and counts as negative.
        l_strSQL = " select td.sku, " _
                & " sum((case when " & v_intWh & " = th.from_wh then -1 else 1 end) * td.transfer_qty) as Qty " _
                & " , sum((case when " & v_intWh & " = th.from_wh" _
                & " then -1 else 1 end) * td.transfer_qty * td.cost) as Cost " _
                & " from transfer_head th, transfer_detail td " _
                & " where th.status = 'T' and " & v_intWh _
                & " in (th.from_wh, th.to_wh) " _
                & " and date(th.last_update_time) = '" & formatDate(v_CloseDate) & "' " _
                & " and th.transfer_no = td.transfer_no " _
                & " group by td.sku "

        l_Rs = getRs(l_strSQL, False)

        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value
            l_dblCost = l_Rs.Fields(2).Value

            l_strSQL = "update daily_data_sku " _
                        & " set   transfer_qty = " & l_dblQty _
                        & ", transfer_cost = " & l_dblCost _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateTransfer = True
    End Function


    ''' <summary>
    ''' Nets the day's transformations for the warehouse, per SKU, into transform_qty and
    ''' transform_cost, valued at the product's current sku_cost.
    ''' </summary>
    Private Shared Function fnUpdateSkuXfm(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpdateSkuXfm = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_dblQty, l_dblCost As Double
        Dim l_intSkuId As Integer

        ' Detail lines with from_to = 0 subtract and any other value adds, so 4 units with from_to
        ' 0 and 4 with from_to 1 on the same SKU net to 0.
        l_strSQL = " select xd.sku, " _
                & " sum((case when xd.from_to = 0 then -1 else 1 end) * xd.qty) as Qty, " _
                & " sum((case when xd.from_to = 0 then -1 else 1 end) * xd.qty * p.sku_cost) as Cost " _
                & " from sku_xfm_head xh, sku_xfm_detail xd, product p " _
                & " where xh.wh = " & v_intWh _
                & " and date(xh.last_update_time) = '" & formatDate(v_CloseDate) & "' " _
                & " and xh.transform_no = xd.transform_no " _
                & " and xd.sku = p.sku " _
                & " group by xd.sku "

        l_Rs = getRs(l_strSQL, False)

        Do While Not l_Rs.EOF
            l_intSkuId = l_Rs.Fields(0).Value
            l_dblQty = l_Rs.Fields(1).Value
            l_dblCost = l_Rs.Fields(2).Value

            l_strSQL = "update daily_data_sku " _
                        & " set   transform_qty = " & l_dblQty _
                        & ", transform_cost = " & l_dblCost _
                        & "  where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                        & " and sku = " & l_intSkuId _
                        & "  and wh = " & v_intWh
            execCmd(l_strSQL)
            l_Rs.MoveNext()
        Loop
        l_Rs.Close()

        fnUpdateSkuXfm = True
    End Function

    ' once the closing stock for day 'd' has been calculated 
    ' then we fill in the opening stock for day 'd+1'
    Private Shared Function fnInsertOpeningStock(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        ' Next-day rows use the close date plus one, so closing on the last day of a month seeds
        ' the first day of the next month.
        fnInsertOpeningStock = False
        Dim l_Rs As Recordset
        Dim l_strSQL As String
        Dim l_intNextDateCount As Integer

        ' Counts rows already present for the next day in this warehouse, to choose between a full
        ' insert and an insert of only the missing SKUs.
        l_strSQL = " select count(*) " _
                & " from daily_data_sku  " _
                & " where tran_date = '" & Format(v_CloseDate.AddDays(1), rv_global.DateFormat) & "' " _
                & " and wh = " & v_intWh
        l_Rs = getRs(l_strSQL, False)
        l_intNextDateCount = l_Rs.Fields(0).Value
        l_Rs.Close()


        ' With no rows yet, each inventory SKU that joins to product gets an opening row built
        ' from current avail_qty, valued at current cost and selling price.
        If l_intNextDateCount = 0 Then
            l_strSQL = "insert into daily_data_sku " _
                    & " (tran_date, sku, wh,  " _
                    & " opening_qty, opening_cost, opening_retail) " _
                    & " select '" & Format(v_CloseDate.AddDays(1), rv_global.DateFormat) & "', i.sku, " & v_intWh _
                    & " , i.avail_qty, i.avail_qty * p.sku_cost, i.avail_qty * p.selling_price" _
                    & " from inventory i, product p " _
                    & " where wh_id = " & v_intWh _
                    & " and i.sku = p.sku"
        Else
            ' When some rows already exist, for example from an earlier partial run, SKUs present
            ' for the next day are left out, so no SKU gets a second row for that date and
            ' existing rows keep their opening values.
            l_strSQL = "insert into daily_data_sku " _
                        & " (tran_date, sku, wh,  " _
                        & " opening_qty, opening_cost, opening_retail) " _
                        & " select '" & Format(v_CloseDate.AddDays(1), rv_global.DateFormat) & "', i.sku, " & v_intWh _
                        & " , i.avail_qty, i.avail_qty * p.sku_cost, i.avail_qty * p.selling_price" _
                        & " from inventory i, product p " _
                        & " where wh_id = " & v_intWh _
                        & " and i.sku = p.sku " _
                        & " and i.sku not in " _
                        & " (select sku from daily_data_sku   where wh = " & v_intWh _
                        & "  and tran_date = '" & formatDate(v_CloseDate.AddDays(1)) & "' )"
        End If

        execCmd(l_strSQL)
        fnInsertOpeningStock = True
    End Function


    ''' <summary>
    ''' Replaces the close date's account totals for the warehouse. Existing daily_data_accounts
    ''' rows are deleted first, then one row per account code is inserted with the sum of
    ''' tran_amount. Running it twice for the same day therefore gives the same totals rather than
    ''' double ones.
    ''' </summary>
    Private Shared Function fnUpsertAccountSummary(ByVal v_intWh As Integer, ByVal v_CloseDate As Date) As Boolean
        fnUpsertAccountSummary = False
        Dim l_strSQL As String

        l_strSQL = "delete from daily_data_accounts  " _
                    & " where tran_date = '" & Format(v_CloseDate, rv_global.DateFormat) & "' " _
                    & " and wh = " & v_intWh
        execCmd(l_strSQL)


        l_strSQL = "insert into daily_data_accounts " _
        & " (tran_date, wh, acct_code, amount) " _
        & " select tran_date, wh, acct_code, sum(tran_amount) " _
        & " from account_tran_data " _
        & " where tran_date = '" & formatDate(v_CloseDate) & "' " _
        & " and wh = " & v_intWh _
        & " group by tran_date, wh, acct_code"
        execCmd(l_strSQL)


        fnUpsertAccountSummary = True
    End Function


    ''' <summary>
    ''' Starts the external program named by the bkpExe system parameter, writing to the file named
    ''' by bkpFile, and waits for it to end. Exit code 0 means success and any other code returns
    ''' False, while a runtime error jumps to l_ErrTrap. The database rollback around this job
    ''' cannot undo a file the program has already written.
    ''' </summary>
    Private Shared Function fnDataBackup() As Boolean

        On Error GoTo l_ErrTrap


        Dim l_ProcessCmd As Process
        Dim sysParamBackupFile As clsSysParam
        Dim sysParamBackupExecutable As clsSysParam

        'Backup the rvdb
        sysParamBackupExecutable = rv_global.getSysParam("bkpExe")
        ' Both parameters are read before the process starts. The output path is wrapped in double
        ' quotes in the argument text, so a path containing spaces reaches the program as one
        ' argument.
        sysParamBackupFile = rv_global.getSysParam("bkpFile")
        'this was also repaired just bcause of the - symbol
        l_ProcessCmd = Process.Start(sysParamBackupExecutable.ParamValue, "" _
                         & "-i -h localhost -p 5432 -U " & My.Settings.dbUserId _
                         & " -F c -b -v -f """ & sysParamBackupFile.ParamValue & """ " _
                         & My.Settings.dbPassword)
        'this was repaired since the database used was the dev database
        l_ProcessCmd.WaitForExit()
        ' A nonzero exit code fails the job, so fnCheckAndRunJob rolls back and reports Aborted.
        If l_ProcessCmd.ExitCode <> 0 Then
            Return False
        End If

        ' If everything was successfull
        Return True

' Reached only through On Error, because the success path returns above; it reports the failure
' and returns False.
l_ErrTrap:
        rvErrorHandler(ERROR_USER_DEFINED, "Databackup failed.")
        Return False

    End Function

    ''' <summary>
    ''' Builds the monthly customer sales summary and turns it into a rating from 0 to 1 for each
    ''' party. It sets no False result, so it returns True whenever it ends normally.
    ''' </summary>
    Private Shared Function fnCustomerRating(ByVal CloseDate As Date) As Boolean
        Dim dblRating As Double
        Dim v_max, v_maxRating, v_min As Double
        Dim v_windowWidth As Integer, v_windowTrough As Integer
        Dim v_dateLastMonth As Date, v_noMonth As Integer
        Dim v_rsCust As ADODB.Recordset, v_rsParty As ADODB.Recordset
        Dim v_sysParam As clsSysParam
        Dim l_strSQL As String

        fnCustomerRating = True

        ' Off month-end, the target is the previous month, and the work is skipped if that month
        ' is already summarised. On the last day of a month, the current month is rebuilt on every
        ' run. For example, closing on 15 March targets February, while closing on 31 March
        ' targets March.
        If CloseDate.Day <> DateTime.DaysInMonth(CloseDate.Year, CloseDate.Month) Then
            ' Moves the first of the close month back one month, then to that month's last day: 15
            ' March 2024 gives 29 February 2024.
            v_dateLastMonth = New DateTime(CloseDate.Year, CloseDate.Month, 1).AddMonths(-1)
            v_dateLastMonth = New DateTime(v_dateLastMonth.Year, v_dateLastMonth.Month, _
                 DateTime.DaysInMonth(v_dateLastMonth.Year, v_dateLastMonth.Month))

            l_strSQL = "select count(*) from sales_summary_cust " _
                        & " where month_no = " & (v_dateLastMonth.Year * 100 + v_dateLastMonth.Month)

            v_rsParty = getRs(l_strSQL, False)
            ' NVL treats a null count as 0. A month that already has summary rows jumps straight
            ' to the end.
            If NVL(v_rsParty.Fields(0).Value, 0) > 0 Then
                v_rsParty.Close()
                GoTo PartyRating
            Else
                v_rsParty.Close()
            End If
        Else
            v_dateLastMonth = New DateTime(CloseDate.Year, CloseDate.Month, DateTime.DaysInMonth(CloseDate.Year, CloseDate.Month))
        End If
        ' The month number is year * 100 + month, so February 2024 becomes 202402; fnMonthGap
        ' splits it back the same way.
        v_noMonth = (v_dateLastMonth.Year * 100 + v_dateLastMonth.Month)
        ' Deleting the month first means the insert below replaces that month's summary rather
        ' than adding to it.
        l_strSQL = "delete from sales_summary_cust " _
                    & " where month_no = " & v_noMonth
        execCmd(l_strSQL)

        ' Every party's rating is reset to 0 first, so parties with no sales inside the window end
        ' at 0.
        l_strSQL = "update party " _
                    & " set rating  = 0 "
        execCmd(l_strSQL)

        ' Sums bill_amount per party from the first to the last day of the target month, leaving
        ' out post-voided bills.
        l_strSQL = "insert into sales_summary_cust " _
                    & " (month_no, party_id, bill_amount) " _
                    & " select " & v_noMonth & ", party_id, sum(bill_amount) " _
                    & " from sales_head " _
                    & " where bill_date between '" & formatDate(New DateTime(v_dateLastMonth.Year, v_dateLastMonth.Month, 1)) & "' " _
                    & " and '" & formatDate(v_dateLastMonth) & "' " _
                    & " and post_voided = " & BoolToDb(False) _
                    & " group by party_id"

        execCmd(l_strSQL)

        'Get the system parameters for calculating the rating
        v_sysParam = rv_global.getSysParam("custRating")
        ' The custRating parameter is a colon-separated list read by position: item 0 is the
        ' trough, 1 the maximum weight, 2 the window width in months and 3 the minimum weight. Val
        ' turns each text into a number, and the trough and width are stored as Integer.
        v_windowTrough = Val((v_sysParam.ParamValue).Split(":")(0))
        v_windowWidth = Val((v_sysParam.ParamValue).Split(":")(2))
        v_max = Val((v_sysParam.ParamValue).Split(":")(1))
        v_min = Val((v_sysParam.ParamValue).Split(":")(3))


        ' Rows come sorted by party and then newest month first; the loop below relies on this to
        ' finish one party before starting the next. Party 0 is left out here and reset to 0 at
        ' the end.
        l_strSQL = "select month_no, party_id, bill_amount " _
                    & " from sales_summary_cust " _
                    & " where party_id > " & 0 _
                    & " order by party_id, month_no desc"

        v_rsCust = getRs(l_strSQL, False)


        Dim v_partyNoCurrent As Integer
        Dim v_monthGap As Integer

        ' -1 marks that no party has been seen yet, so the first row does not trigger a write.
        v_partyNoCurrent = -1
        dblRating = 0

        Do While (Not v_rsCust.EOF)
            ' When the party changes, the finished party's total is written and the sum restarts
            ' at zero.
            If v_partyNoCurrent <> v_rsCust.Fields(1).Value _
                    And Not (v_partyNoCurrent = -1) Then
                l_strSQL = "update party " _
                            & " set rating  = " & dblRating _
                            & " where party_id = " & v_partyNoCurrent
                execCmd(l_strSQL)
                dblRating = 0
            End If
            v_partyNoCurrent = v_rsCust.Fields(1).Value

            ' Gap in months from the target month to the row's month: 0 for the target month
            ' itself and 1 for the month before.
            v_monthGap = fnMonthGap(v_noMonth, v_rsCust.Fields(0).Value)
            ' Months further back than the window width add nothing. Inside it, the weight is min
            ' + (max - min) / (width - trough) * (width + 1 - gap), times that month's bill
            ' amount. With an example trough 2, max 1, width 12 and min 0.5, gap 0 gives 0.5 +
            ' 0.05 * 13 = 1.15 and gap 12 gives 0.55.
            If v_monthGap <= v_windowWidth Then
                dblRating = dblRating + (v_min + (v_max - v_min) / _
                (v_windowWidth - v_windowTrough) * (v_windowWidth + 1 - v_monthGap)) _
                    * v_rsCust.Fields(2).Value
            End If

            v_rsCust.MoveNext()
        Loop
        v_rsCust.Close()

        ' Writes the last party's total, which the change-of-party check inside the loop never
        ' reaches.
        If Not v_partyNoCurrent = -1 Then
            l_strSQL = "update party " _
                        & " set rating  = " & dblRating _
                        & " where party_id = " & v_partyNoCurrent
            execCmd(l_strSQL)
        End If

        'standardise the rating score
        l_strSQL = "select max(rating) from party where party_id <> " & 0
        ' Dividing by the highest rating among parties other than 0 scales the top party to 1 and
        ' the rest in proportion. With no positive maximum, the raw ratings stay as they are.
        v_rsCust = getRs(l_strSQL, False)
        If Not v_rsCust.EOF Then
            v_maxRating = NVL(v_rsCust.Fields(0).Value, 0)
            If v_maxRating > 0 Then
                l_strSQL = "update party" _
                        & " set rating = rating / " & v_maxRating
                execCmd(l_strSQL)

            End If
        End If
        v_rsCust.Close()

        ' Party 0 is forced back to 0 after scaling, whatever value it had.
        l_strSQL = "update party" _
                 & " set rating = 0 where party_id = " & 0
        execCmd(l_strSQL)

' The skip path lands here with the result already True and no ratings changed.
PartyRating:
    End Function
    ''' <summary>
    ''' Counts months between two year*100+month numbers: 202503 and 202411 give (2025 - 2024) * 12
    ''' + (3 - 11) = 4. A past month later than the current one gives a negative gap.
    ''' </summary>
    Private Shared Function fnMonthGap(ByVal intCurMonthId As Integer, ByVal intPastMonthId As Integer) As Integer
        Dim intCurYear, intCurMonth As Integer
        Dim intPastYear, intPastMonth As Integer

        ' CInt rounds the quotient to the nearest integer. Because the month part is 1 to 12, the
        ' fraction is at most 0.12 and the result is the year: 202512 / 100 = 2025.12 becomes
        ' 2025.
        intCurYear = CInt(intCurMonthId / 100)
        intCurMonth = intCurMonthId Mod 100

        intPastYear = CInt(intPastMonthId / 100)
        intPastMonth = intPastMonthId Mod 100


        fnMonthGap = (intCurYear - intPastYear) * 12 + (intCurMonth - intPastMonth)
    End Function

End Class
