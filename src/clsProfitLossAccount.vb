''' <summary>
''' Loads a stored month-end profit and loss statement for one month number and warehouse, and
''' writes new ones. The constructor reads the header row from profit_loss_head and then the
''' per-account amounts from profit_loss_account, joined to account_master for each account's
''' profit/loss flag. Those rows are cached so that getAmount and getTotal answer without going back
''' to the database. getOpeningStock and getClosingStock instead query daily_data_sku on each call,
''' using the header's start and end dates. The shared runMonthEndProfitLossAccount rebuilds both
''' tables for a month and warehouse, and isMonthEndProfitLossAccountCompleted checks whether a
''' header row exists.
''' </summary>
Public Class clsProfitLossAccount

    Private intMonthNo As Integer
    Private intWh As Integer
    Private strDescription As String
    Private dtStartDate As Date
    Private dtEndDate As Date
    ''' <summary>
    ''' Holds clsPLDetail objects keyed by the account code as a string, which lets getAmount look
    ''' an account up directly.
    ''' </summary>
    Private colDetails As Collection 'accounts in profit loss account

    ''' <summary>
    ''' Holds one account's amount for the month together with its flag from account_master.
    ''' </summary>
    Private Class clsPLDetail
        Public intAcctCode As Integer
        Public dblAmount As Double
        Public intPlFlag As AccountMaster.eProfitLossFlag
    End Class

    ''' <summary>
    ''' The header must exist before any details are loaded; the dates read here are later used by
    ''' the stock queries.
    ''' </summary>
    Public Sub New(ByVal v_intMonthNo As Integer, ByVal v_intWhId As Integer)

        intMonthNo = v_intMonthNo
        intWh = v_intWhId

        Dim rsTmp As ADODB.Recordset
        Dim strSql As String

        strSql = "select month_start, month_end, description " & _
                    " from profit_loss_head " & _
                    " where month_no = " & intMonthNo & _
                    " and wh_id = " & intWh
        rsTmp = getRs(strSql)
        ' When no header row is found, the recordset is closed and the error handler is called
        ' before the dates and details are set.
        If rsTmp.EOF Then
            rsTmp.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Profit and Loss report doesnt exist.")
            Exit Sub
        End If

        dtStartDate = rsTmp(0).Value
        dtEndDate = rsTmp(1).Value
        strDescription = rsTmp(2).Value
        rsTmp.Close()

        Dim objDetail As clsPLDetail
        colDetails = New Collection
        ' The inner join drops any profit_loss_account row whose acct_code has no account_master
        ' entry.
        strSql = "select pla.acct_code, pla.amount, am.pl_flag" & _
                    " from profit_loss_account pla, account_master am" & _
                    " where pla.acct_code = am.acct_code" & _
                    " and  pla.month_no = " & intMonthNo & _
                    " and pla.wh_id = " & intWh
        rsTmp = getRs(strSql)
        While Not rsTmp.EOF
            objDetail = New clsPLDetail
            objDetail.intAcctCode = rsTmp(0).Value
            objDetail.dblAmount = rsTmp(1).Value
            objDetail.intPlFlag = rsTmp(2).Value
            ' Because the key is the account code, a second row with the same acct_code makes
            ' Collection.Add raise an error.
            colDetails.Add(objDetail, CStr(objDetail.intAcctCode))
            rsTmp.MoveNext()
        End While
        rsTmp.Close()

    End Sub

    Public ReadOnly Property StartDate() As Date
        Get
            Return dtStartDate
        End Get
    End Property

    Public ReadOnly Property EndDate() As Date
        Get
            Return dtEndDate
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return strDescription
        End Get
    End Property

    ''' <summary>
    ''' An account with no row for the month returns 0, so an absent account cannot be told apart
    ''' from a zero amount.
    ''' </summary>
    Public Function getAmount(ByVal v_intAcctCode As Integer) As Double
        Dim objDetail As clsPLDetail
        If colDetails.Contains(CStr(v_intAcctCode)) Then
            objDetail = colDetails(CStr(v_intAcctCode))
            Return objDetail.dblAmount
        Else
            Return 0
        End If
    End Function

    Public Function getTotal(ByVal v_intFlag As AccountMaster.eProfitLossFlag) As Double
        Dim dblAmt As Double = 0
        Dim objDetail As clsPLDetail
        For Each objDetail In colDetails
            ' This is a bitwise test: a detail is counted when its flag shares any bit with
            ' v_intFlag. For example, a detail flag of 2 with a requested 3 gives 2 and is summed,
            ' while with a requested 1 it gives 0 and is skipped.
            If (objDetail.intPlFlag And v_intFlag) > 0 Then
                dblAmt = dblAmt + objDetail.dblAmount
            End If
        Next
        Return dblAmt
    End Function

    ''' <summary>
    ''' Sums opening_cost for the warehouse on the statement's start date.
    ''' </summary>
    Public Function getOpeningStock() As Double
        Dim strSql As String = "select sum(opening_cost)" & _
                                " from daily_data_sku" & _
                                " where tran_date = '" & formatDate(dtStartDate) & "'" & _
                                " and wh = " & intWh
        Dim rsTmp As ADODB.Recordset
        Dim dblStockVal As Double
        rsTmp = getRs(strSql)
        If Not rsTmp.EOF Then
            ' SUM yields NULL when no SKU rows match the date, and NVL turns that into 0.
            dblStockVal = NVL(rsTmp(0).Value, 0)
        Else
            dblStockVal = 0
        End If
        rsTmp.Close()
        Return dblStockVal
    End Function

    ''' <summary>
    ''' Mirrors getOpeningStock but sums closing_cost on the statement's end date.
    ''' </summary>
    Public Function getClosingStock() As Double
        Dim strSql As String = "select sum(closing_cost)" & _
                                " from daily_data_sku" & _
                                " where tran_date = '" & formatDate(dtEndDate) & "'" & _
                                " and wh = " & intWh
        Dim rsTmp As ADODB.Recordset
        Dim dblStockVal As Double
        rsTmp = getRs(strSql)
        If Not rsTmp.EOF Then
            dblStockVal = NVL(rsTmp(0).Value, 0)
        Else
            dblStockVal = 0
        End If
        rsTmp.Close()
        Return dblStockVal
    End Function

    ''' <summary>
    ''' Can be rerun for the same month and warehouse. It deletes the old details and header, then
    ''' inserts a new header and fresh details.
    ''' </summary>
    Public Shared Sub runMonthEndProfitLossAccount(ByVal intMonthNo As Integer, ByVal intWh As Integer, ByVal dtMthStart As Date, ByVal dtMthEnd As Date, ByVal strDescription As String)
        Dim intErrNo As Integer = 0
        Dim strSql As String

        strSql = "delete from profit_loss_account " & _
                    " where month_no = " & intMonthNo & _
                    " and wh_id = " & intWh
        execCmd(strSql)

        strSql = "delete from profit_loss_head " & _
                    " where month_no = " & intMonthNo & _
                    " and wh_id = " & intWh
        execCmd(strSql)

        strSql = "insert into profit_loss_head" & _
                    " (month_no, wh_id, month_start, month_end, description)" & _
                    " values (" & intMonthNo & ", " & _
                    intWh & ", '" & _
                    formatDate(dtMthStart) & "', '" & _
                    formatDate(dtMthEnd) & "', '" & _
                    DBS(strDescription) & "')"
        execCmd(strSql)

        ' Adds one row per account, summing tran_amount over the inclusive date range. Only rows
        ' with post_voided = 0 for this warehouse are included, so accounts with no transactions
        ' get no row.
        strSql = "insert into profit_loss_account " & _
                    " (month_no, wh_id, acct_code, amount) " & _
                    " select " & intMonthNo & ", " & intWh & ", acct_code, sum(tran_amount) " & _
                    " from account_tran_data " & _
                    " where tran_date between '" & formatDate(dtMthStart) & "'" & _
                    " and '" & formatDate(dtMthEnd) & "'" & _
                    " and post_voided = 0" & _
                    " and wh = " & intWh & _
                    " group by acct_code"
        execCmd(strSql)
    End Sub

    ''' <summary>
    ''' Checks only that a header row exists; it does not look for detail rows.
    ''' </summary>
    Public Shared Function isMonthEndProfitLossAccountCompleted(ByVal intMonthNo As Integer, ByVal intWh As Integer) As Boolean
        Dim strSql As String
        Dim rsTmp As ADODB.Recordset
        Dim blnExists As Boolean

        strSql = "select 1" & _
                    " from profit_loss_head " & _
                    " where month_no = " & intMonthNo & _
                    " and wh_id = " & intWh
        rsTmp = getRs(strSql)
        If rsTmp.EOF Then
            blnExists = False
        Else
            blnExists = True
        End If
        rsTmp.Close()

        Return blnExists
    End Function

End Class
