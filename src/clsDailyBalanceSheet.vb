''' <summary>
''' Builds and reads a per-warehouse daily balance sheet stored in the daily_balance_sheet table.
''' The shared job methods rebuild one warehouse's rows for a date. RunDailyBalanceSheetJobs checks
''' that date against the last sheet and the last transaction, then has fnExecuteDBSJob run the
''' delete and four inserts in order, each inside its own transaction. The constructor reads the
''' stored rows back, one query per entity type. It fills the three collections and the running
''' totals, which TotalAssets and OwnersEquity combine. The eEntityType codes are the values written
''' to and matched in the entity_type column.
''' </summary>
Public Class clsDailyBalanceSheet

    ''' <summary>
    ''' Values stored in the entity_type column; the inserts write them and the constructor filters
    ''' by them, so renumbering them would orphan existing rows.
    ''' </summary>
    Public Enum eEntityType
        AcctPayable = 0
        AcctReceivable = 1
        Cash = 2
        Inventory = 3
    End Enum

    ''' <summary>
    ''' Job ids are distinct powers of two so they can be combined as flags; AllCompleted is
    ''' 2+4+8+16 = 30, the sum of the four insert jobs.
    ''' </summary>
    Public Enum eDailyBalanceSheetJobs
        DeleteBalanceSheet = 1
        InsertAcctPayable = 2
        InsertAcctReceivable = 4
        InsertCashBalance = 8
        InsertInventory = 16
        AllCompleted = 30
    End Enum


    ''' <summary>
    ''' Running sums filled by the constructor; each starts at zero, so a date with no rows of a
    ''' type leaves 0.
    ''' </summary>
    Public AccountPayable As Double = 0
    Public AccountReceivable As Double = 0
    Public CashLiquid As Double = 0
    Public Inventory As Double = 0

    ''' <summary>
    ''' Keyed by EntityId converted to a string; two rows with the same entity id in one category
    ''' make Collection.Add raise a duplicate key error.
    ''' </summary>
    Public colAcctPay As Collection = New Collection
    Public colAcctRecv As Collection = New Collection
    Public colCashBal As Collection = New Collection


    ''' <summary>
    ''' Payables are left out here and subtracted in OwnersEquity.
    ''' </summary>
    ReadOnly Property TotalAssets() As Double
        Get
            Return AccountReceivable + CashLiquid + Inventory
        End Get
    End Property

    ''' <summary>
    ''' Example: receivable 500, cash 200 and inventory 1000 give assets of 1700, and with payables
    ''' of 300 equity is 1400; it goes negative when payables exceed assets.
    ''' </summary>
    ReadOnly Property OwnersEquity() As Double
        Get
            Return TotalAssets - AccountPayable
        End Get
    End Property




#Region "Common Public Functions"
    ''' <summary>
    ''' Loads the sheet already stored for warehouse v_intWh on v_TranDate without computing
    ''' anything, so the jobs must have run for that date first or every total stays 0.
    ''' </summary>
    Public Sub New(ByVal v_intWh As Integer, ByVal v_TranDate As Date)
        Dim rs As ADODB.Recordset = Nothing
        Dim sql As String
        Dim dbsEntity As clsDBSEntity

        ' ACCOUNT PAYABLE INFORMATION
        sql = "select entity_id, party_name, dbe.value, amount " & _
            " from daily_balance_sheet dbs, party p, database_enum dbe" & _
            " where dbs.entity_id = p.party_id " & _
            " and tran_date = '" & formatDate(v_TranDate) & "'" & _
            " and wh = " & v_intWh & _
            " and dbe.enum_id = " & 2 & _
            " and dbe.key = party_type::text " & _
            " and entity_type = " & clsDailyBalanceSheet.eEntityType.AcctPayable

        ' The inner joins to party and database_enum drop any stored row whose entity_id has no
        ' party or whose party_type has no enum entry under id 2, so such amounts are missing from
        ' AccountPayable.
        rs = getRs(sql, False)

        Do While Not rs.EOF
            dbsEntity = New clsDBSEntity()
            ' Fields are read by position and follow the select order: id, name, enum value,
            ' amount.
            dbsEntity.EntityId = rs.Fields(0).Value
            dbsEntity.EntityName = rs.Fields(1).Value
            dbsEntity.Type = rs.Fields(2).Value
            dbsEntity.Amount = rs.Fields(3).Value
            colAcctPay.Add(dbsEntity, dbsEntity.EntityId)
            AccountPayable += dbsEntity.Amount

            rs.MoveNext()
        Loop

        rs.Close()

        ''''''''''''''''
        ' #2 ACCOUNT RECEIVABLE INFORMATION
        ''''''''''''''''
        sql = "select entity_id, party_name, dbe.value, amount " & _
            " from daily_balance_sheet dbs, party p, database_enum dbe" & _
            " where dbs.entity_id = p.party_id " & _
            " and tran_date = '" & formatDate(v_TranDate) & "'" & _
            " and wh = " & v_intWh & _
            " and dbe.enum_id = " & 2 & _
            " and dbe.key = party_type::text " & _
            " and entity_type = " & clsDailyBalanceSheet.eEntityType.AcctReceivable

        ' Same query shape as payables, differing only in the entity_type filter.
        rs = getRs(sql, False)

        Do While Not rs.EOF
            dbsEntity = New clsDBSEntity()
            dbsEntity.EntityId = rs.Fields(0).Value
            dbsEntity.EntityName = rs.Fields(1).Value
            dbsEntity.Type = rs.Fields(2).Value
            dbsEntity.Amount = rs.Fields(3).Value
            colAcctRecv.Add(dbsEntity, dbsEntity.EntityId)
            AccountReceivable += dbsEntity.Amount

            rs.MoveNext()
        Loop
        rs.Close()

        ''''''''''''''''
        ' #3   CASH CURRENT BALANCE
        ''''''''''''''''
        sql = "select entity_id, r.description, dbe.value, amount " & _
            " from daily_balance_sheet dbs, register r, database_enum dbe" & _
            " where dbs.entity_id = r.register_id " & _
            " and tran_date = '" & formatDate(v_TranDate) & "'" & _
            " and wh = " & v_intWh & _
            " and dbe.enum_id = " & 4 & _
            " and dbe.key = r.register_type::text " & _
            " and dbs.entity_type = " & clsDailyBalanceSheet.eEntityType.Cash

        ' Cash rows join register instead of party and take their type label from enum id 4, keyed
        ' by register_type.
        rs = getRs(sql, False)

        Do While Not rs.EOF
            dbsEntity = New clsDBSEntity()
            dbsEntity.EntityId = rs.Fields(0).Value
            dbsEntity.EntityName = rs.Fields(1).Value
            dbsEntity.Type = rs.Fields(2).Value
            dbsEntity.Amount = rs.Fields(3).Value
            colCashBal.Add(dbsEntity, dbsEntity.EntityId)
            CashLiquid += dbsEntity.Amount

            rs.MoveNext()
        Loop
        rs.Close()

        ''''''''''''''
        ' INVENTORY INFORMATION
        '''''''''''''''
        sql = "select amount " & _
              " from daily_balance_sheet dbs" & _
            " where tran_date = '" & formatDate(v_TranDate) & "'" & _
            " and wh = " & v_intWh & _
            " and dbs.entity_type = " & clsDailyBalanceSheet.eEntityType.Inventory

        ' Inventory needs no joins; InsertClosingInventory writes a single row for it, with
        ' entity_id 0.
        rs = getRs(sql, False)

        ' Only the first row is read; with no inventory row, Inventory keeps 0.
        If Not rs.EOF Then
            Inventory = rs.Fields(0).Value
        End If
        rs.Close()
    End Sub


    ''' <summary>
    ''' Returns the warehouse's last transaction date as the day the next sheet should cover. It
    ''' returns Nothing when there are no transactions or when the last sheet is already on or after
    ''' that date. Example: last sheet on day 3 and last transaction on day 5 gives day 5; both on
    ''' day 5 gives Nothing.
    ''' </summary>
    Public Shared Function NextBalanceSheetRunDate(ByVal v_intWh As Integer) As Date
        Dim dtmLastBalanceSheet As Date = New Date()
        Dim dtmLastTrnDate As Date = New Date()

        dtmLastBalanceSheet = LastBalanceSheetDate(v_intWh)

        dtmLastTrnDate = LastTransactionDate(v_intWh)


        ' Comparing a Date to Nothing tests for Date.MinValue, which the two lookup functions
        ' return when no row or date exists.
        If dtmLastTrnDate = Nothing Then
            Return Nothing
        ElseIf dtmLastBalanceSheet = Nothing Then
            Return dtmLastTrnDate
        ElseIf dtmLastBalanceSheet < dtmLastTrnDate Then
            Return dtmLastTrnDate
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Latest tran_date of any stored sheet row for the warehouse, whatever its entity type.
    ''' </summary>
    Public Shared Function LastBalanceSheetDate(ByVal v_intWh As Integer) As Date
        Dim rs As ADODB.Recordset = Nothing
        Dim sql As String
        sql = "select max(tran_date) " & _
              " from daily_balance_sheet " & _
              " where wh = " & v_intWh

        rs = getRs(sql, False)

        If Not rs.EOF Then
            ' max() over no rows still returns one row holding NULL, so this branch is the usual
            ' one for a warehouse with no sheets yet.
            If Not IsDBNull(rs.Fields(0).Value) Then
                LastBalanceSheetDate = rs.Fields(0).Value
            Else 'no balance sheet is done preivously
                LastBalanceSheetDate = Nothing

            End If
        Else
            LastBalanceSheetDate = Nothing
        End If


        rs.Close()
    End Function

    ''' <summary>
    ''' Same lookup against account_tran_data, giving the warehouse's latest transaction date.
    ''' </summary>
    Public Shared Function LastTransactionDate(ByVal v_intWh As Integer) As Date
        Dim rs As ADODB.Recordset = Nothing
        Dim sql As String
        sql = "select max(tran_date) " & _
              " from account_tran_data " & _
              " where wh = " & v_intWh

        rs = getRs(sql, False)

        If Not rs.EOF Then
            If IsDBNull(rs.Fields(0).Value) Then 'if nothing has transaction
                LastTransactionDate = Nothing
            Else
                LastTransactionDate = rs.Fields(0).Value
            End If
        Else
            LastTransactionDate = Nothing
        End If


        rs.Close()


    End Function

    ''' <summary>
    ''' Rebuilds the sheet for v_tranDate after three date checks reported through rvErrorHandler.
    ''' Returns False as soon as a job fails, leaving the rows of jobs already committed in place.
    ''' </summary>
    Public Shared Function RunDailyBalanceSheetJobs(ByVal v_intWh As Integer, ByVal v_tranDate As Date) As Boolean

        Dim dtmLastBalanceSheetDate As Date
        Dim dtmLastTranDate As Date
        Dim whDate As clsWhDate
        Dim blnRetVal As Boolean = False

        ' whDate carries the warehouse and date to every job and receives each job's completion
        ' flag.
        whDate = New clsWhDate(v_intWh, v_tranDate)

        dtmLastBalanceSheetDate = LastBalanceSheetDate(v_intWh)
        dtmLastTranDate = LastTransactionDate(v_intWh)


        ' Skipped when no sheet exists yet; rerunning the same date as the last sheet passes,
        ' because equal dates are allowed.
        If dtmLastBalanceSheetDate <> Nothing Then
            If v_tranDate < dtmLastBalanceSheetDate Then
                rvErrorHandler(ERROR_USER_DEFINED, "Balance Sheet Can not be generated for past date beyond the last balance sheet")
            End If
        End If

        If dtmLastTranDate = Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, "You have no transaction for the run. Quit running blance sheet")
        End If

        ' When there are no transactions, dtmLastTranDate is Date.MinValue, so this comparison is
        ' false.
        If v_tranDate < dtmLastTranDate Then
            rvErrorHandler(ERROR_USER_DEFINED, "Balance Sheet cannot be generated for past date beyond the last transaction date")
        End If


        ' running each job
        If Not fnExecuteDBSJob(clsDailyBalanceSheet.eDailyBalanceSheetJobs.DeleteBalanceSheet, whDate) Then
            Return False
        End If

        ' Deletion has to run first so these inserts do not add a second set of rows for the same
        ' warehouse and date.
        If Not fnExecuteDBSJob(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctPayable, whDate) Then
            Return False
        End If

        If Not fnExecuteDBSJob(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctReceivable, whDate) Then
            Return False
        End If

        If Not fnExecuteDBSJob(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertCashBalance, whDate) Then
            Return False
        End If

        If Not fnExecuteDBSJob(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertInventory, whDate) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Runs one job in its own transaction. On success it shows Started, then Finished, and
    ''' commits; otherwise it shows Aborted and rolls back.
    ''' </summary>
    Private Shared Function fnExecuteDBSJob(ByVal intJobId As eDailyBalanceSheetJobs, ByVal objWhDate As clsWhDate) As Boolean
        Dim retval As Boolean = False

        rv_global.StartTransaction()
        frmDailyBalSheetJob.showStatus(intJobId, clsDailyJob.eJobStatus.Started)

        ' retval stays False for an id that no Case matches, which leads to the rollback path.
        Select Case intJobId
            Case eDailyBalanceSheetJobs.DeleteBalanceSheet
                retval = DeleteBalanceSheet(objWhDate.Wh, objWhDate.WhDate)

            Case eDailyBalanceSheetJobs.InsertAcctPayable
                retval = InsertAcctPayable(objWhDate.Wh, objWhDate.WhDate)

            Case eDailyBalanceSheetJobs.InsertAcctReceivable
                retval = InsertAcctReceivable(objWhDate.Wh, objWhDate.WhDate)

            Case eDailyBalanceSheetJobs.InsertCashBalance
                retval = InsertRegisterBalance(objWhDate.Wh, objWhDate.WhDate)

            Case eDailyBalanceSheetJobs.InsertInventory
                retval = InsertClosingInventory(objWhDate.Wh, objWhDate.WhDate)

            Case Else
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid Job Id")
        End Select


        If retval Then
            frmDailyBalSheetJob.showStatus(intJobId, clsDailyJob.eJobStatus.Finished)
            objWhDate.setDBSJobComplete(intJobId)

            rv_global.CommitTransaction()
            Return True
        Else
            frmDailyBalSheetJob.showStatus(intJobId, clsDailyJob.eJobStatus.Aborted)
            rv_global.RollbackTransaction()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Removes rows of every entity type for the warehouse and date, so a rerun replaces the day's
    ''' sheet rather than adding to it.
    ''' </summary>
    Public Shared Function DeleteBalanceSheet(ByVal v_intWh As Integer, ByVal v_tranDate As Date) As Boolean
        Dim sql As String

        sql = "delete from daily_balance_sheet " & _
            " where tran_date = '" & formatDate(v_tranDate) & "'" & _
            " and wh = " & v_intWh


        execCmd(sql)
        Return True
    End Function

    ''' <summary>
    ''' Sums pending amounts per party from tran_type 1 rows, excluding party_id -1. Rows at or
    ''' below 0.00999 are filtered out before summing, so a 0.005 residue is ignored while 0.01
    ''' counts. No date filter applies, so the sums reflect what is pending when the job runs,
    ''' stamped with v_tranDate.
    ''' </summary>
    Public Shared Function InsertAcctPayable(ByVal v_intWh As Integer, ByVal v_tranDate As Date) As Boolean
        Dim sql As String

        sql = "insert into daily_balance_sheet " & _
            " ( tran_date, wh, entity_type, " & _
            "   entity_id, amount ) " & _
            " select '" & formatDate(v_tranDate) & "' as trandate, " & v_intWh & " as wh, " & clsDailyBalanceSheet.eEntityType.AcctPayable & " as entityType " & _
            " , party_id, sum(pend_amount) " & _
            " from account_tran_data " & _
            " where pend_amount > " & 0.00999 & _
            " and wh = " & v_intWh & _
            " and tran_type = " & 1 & _
            " and party_id <> " & -1 & _
            " group by party_id "



        ' Returns True once execCmd returns, with no row count checked, so a warehouse with
        ' nothing pending still gives a successful job.
        execCmd(sql)
        Return True

    End Function

    ''' <summary>
    ''' Same as InsertAcctPayable except for tran_type -1 and the receivable entity type.
    ''' </summary>
    Public Shared Function InsertAcctReceivable(ByVal v_intWh As Integer, ByVal v_tranDate As Date) As Boolean
        Dim sql As String
        sql = "insert into daily_balance_sheet " & _
            " ( tran_date, wh, entity_type, " & _
            "   entity_id, amount ) " & _
            " select '" & formatDate(v_tranDate) & "' as trandate, " & v_intWh & " as wh, " & clsDailyBalanceSheet.eEntityType.AcctReceivable & " as entityType " & _
            " , party_id, sum(pend_amount) " & _
            " from account_tran_data " & _
            " where pend_amount > " & 0.00999 & _
            " and wh = " & v_intWh & _
            " and tran_type = " & -1 & _
            " and party_id <> " & -1 & _
            " group by party_id "

        execCmd(sql)
        Return True
    End Function


    ''' <summary>
    ''' Copies each register's cur_balance as it stands when the job runs, for registers whose store
    ''' belongs to the warehouse; v_tranDate only stamps the rows.
    ''' </summary>
    Public Shared Function InsertRegisterBalance(ByVal v_intWh As Integer, ByVal v_tranDate As Date) As Boolean
        Dim sql As String
        sql = "insert into daily_balance_sheet " & _
            " ( tran_date, wh, entity_type, " & _
            "   entity_id, amount ) " & _
            " select '" & formatDate(v_tranDate) & "' as trandate, " & v_intWh & " as wh, " & clsDailyBalanceSheet.eEntityType.Cash & " as entityType " & _
            " , register_id, cur_balance " & _
            " from register " & _
            " where store_id in (select store_id from store where wh_id = " & v_intWh & ")"

        execCmd(sql)
        Return True
    End Function


    ''' <summary>
    ''' Values stock as avail_qty times sku_cost over inventory matched to products by sku. The
    ''' aggregate has no group by and coalesce turns an empty result into 0, so exactly one row with
    ''' entity_id 0 is written. Example: 10 units at 2.5 plus 4 units at 5 gives 45.
    ''' </summary>
    Public Shared Function InsertClosingInventory(ByVal v_intWh As Integer, ByVal v_tranDate As Date) As Boolean
        Dim sql As String
        sql = "insert into daily_balance_sheet " & _
            " ( tran_date, wh, entity_type, " & _
            "   entity_id, amount ) " & _
            " select '" & formatDate(v_tranDate) & "' as trandate, " & v_intWh & " as wh, " & clsDailyBalanceSheet.eEntityType.Inventory & " as entityType " & _
            " , 0 as entity_id, coalesce(sum(i.avail_qty * p.sku_cost), 0) " & _
            " from inventory i, product p " & _
            " where wh_id = " & v_intWh & _
            " and i.sku = p.sku "

        execCmd(sql)
        Return True
    End Function

#End Region


End Class
