' Holds the status row of one warehouse for one business date, read from and written back to
' wh_date. Store-close and balance-sheet progress are kept as bit flags. isSCJobComplete and
' isDBSJobComplete test those flags, and the two set methods set them and write at once through
' Save. AddSalesVat adds sales VAT to the row, and PostSalesVat later turns it into VAT
' transactions. Every write tries an update first and inserts the row when execCmd returns 0.
Option Explicit On
Imports ADODB

Public Class clsWhDate
    Private intWh As Integer
    Private dtWhDate As Date
    Public StoreClosureStatus As Integer
    Public BalanceSheetStatus As Integer
    Public NextWhDate As Date
    Private dblSalesVat As Double
    ''' <summary>
    ''' Loads the row for this warehouse and date. When no row exists, the object starts with no
    ''' jobs done, zero VAT and a next date one day later, so Save or AddSalesVat can insert it
    ''' later.
    ''' </summary>
    Public Sub New(ByVal v_Wh As Integer, ByVal v_WhDate As Date)
        Dim rsWhDate As ADODB.Recordset
        Dim strSql As String

        strSql = "select store_close_status, balance_sheet_status, next_wh_date, sales_vat " & _
                " from wh_date " & _
                " where wh_id = " & v_Wh & _
                " and wh_date = '" & modCommon.formatDate(v_WhDate) & "'"
        rsWhDate = modCommon.getRs(strSql, False)
        intWh = v_Wh
        dtWhDate = v_WhDate
        If Not rsWhDate.EOF Then
            StoreClosureStatus = rsWhDate(0).Value
            BalanceSheetStatus = rsWhDate(1).Value
            NextWhDate = rsWhDate(2).Value
            dblSalesVat = rsWhDate(3).Value
        Else
            StoreClosureStatus = 0
            BalanceSheetStatus = 0
            NextWhDate = dtWhDate.AddDays(1)
            dblSalesVat = 0
        End If
        rsWhDate.Close()

    End Sub
    Public ReadOnly Property Wh() As Integer
        Get
            Wh = intWh
        End Get
    End Property
    Public ReadOnly Property WhDate() As Date
        Get
            WhDate = dtWhDate
        End Get
    End Property
    Public ReadOnly Property SalesVat() As Double
        Get
            SalesVat = dblSalesVat
        End Get
    End Property

    ''' <summary>
    ''' Tests the job's bit in the flags: with status 5 and a job value of 4, 5 And 4 gives 4, so
    ''' the job is complete; a job value of 2 gives 0.
    ''' </summary>
    Public Function isSCJobComplete(ByVal v_intJobId As clsDailyJob.eStoreCloseJobs) As Boolean
        If (StoreClosureStatus And v_intJobId) > 0 Then
            isSCJobComplete = True
        Else
            isSCJobComplete = False
        End If
    End Function
    ''' <summary>
    ''' The same bit test, applied to the balance-sheet flags.
    ''' </summary>
    Public Function isDBSJobComplete(ByVal v_intJobId As clsDailyBalanceSheet.eDailyBalanceSheetJobs) As Boolean
        If (BalanceSheetStatus And v_intJobId) > 0 Then
            isDBSJobComplete = True
        Else
            isDBSJobComplete = False
        End If
    End Function
    ''' <summary>
    ''' The day counts as open only while no store-close bit is set.
    ''' </summary>
    Public ReadOnly Property isDayOpen() As Boolean
        Get
            If StoreClosureStatus > 0 Then
                isDayOpen = False
            Else
                isDayOpen = True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Sets the job's bit without clearing the others and saves at once.
    ''' </summary>
    Public Sub setSCJobComplete(ByVal v_intJobId As clsDailyJob.eStoreCloseJobs)
        StoreClosureStatus = StoreClosureStatus Or v_intJobId
        Call Save()
    End Sub
    Public Sub setDBSJobComplete(ByVal v_intJobId As clsDailyBalanceSheet.eDailyBalanceSheetJobs)
        BalanceSheetStatus = BalanceSheetStatus Or v_intJobId
        Call Save()
    End Sub
    ''' <summary>
    ''' Adds the amount to the stored VAT rather than overwriting it. When the update returns 0, a
    ''' new row is inserted with the current flags, the next date and this amount. The in-memory
    ''' total then rises by the same amount.
    ''' </summary>
    Public Sub AddSalesVat(ByVal v_dblVatAmount As Double)
        Dim strSql As String
        Dim ret As Integer = 0

        strSql = "update wh_date " & _
                " set sales_vat = sales_vat + " & v_dblVatAmount & _
                " where wh_id = " & intWh & _
                " and wh_date = '" & modCommon.formatDate(dtWhDate) & "'"
        ret = modCommon.execCmd(strSql)
        If ret = 0 Then
            'New record
            strSql = "insert into wh_date (wh_id, wh_date, store_close_status, " & _
                    "balance_sheet_status, " & _
                    " next_wh_date, sales_vat) values ( " & intWh & _
                    ", '" & modCommon.formatDate(dtWhDate) & "', " & _
                    StoreClosureStatus & ", " & BalanceSheetStatus & ", '" & modCommon.formatDate(NextWhDate) & "', " & _
                    v_dblVatAmount & ")"
            modCommon.execCmd(strSql)
        End If
        dblSalesVat += v_dblVatAmount
    End Sub
    ''' <summary>
    ''' Posts each warehouse date up to this object's date whose VAT is not near zero, one VAT
    ''' transaction per date. A positive amount posts as sales and a negative one as returned sales,
    ''' both saved with the absolute value. Year and month come from this object's date, not from
    ''' the posted date.
    ''' </summary>
    Public Function PostSalesVat() As Boolean
        Dim rsWhDate As ADODB.Recordset
        Dim strSql As String
        Dim dtVatPostDate As Date
        Dim objVatTran As clsVatTran

        PostSalesVat = True
        strSql = "select wh_date, sales_vat from wh_date " & _
                " where wh_id = " & intWh & _
                " and wh_date <= '" & modCommon.formatDate(dtWhDate) & "'" & _
                " and abs(sales_vat) > " & 0.00999
        rsWhDate = modCommon.getRs(strSql, False)
        While Not rsWhDate.EOF
            dblSalesVat = rsWhDate(1).Value
            dtVatPostDate = rsWhDate(0).Value
            If dblSalesVat > 0 Then
                objVatTran = New clsVatTran(clsVatTranMaster.eTranCodes.Sales, intWh)
            Else
                objVatTran = New clsVatTran(clsVatTranMaster.eTranCodes.ReturnSales, intWh)
            End If
            With objVatTran
                .TranDate = dtVatPostDate
                .Year = Me.Year
                .Month = Me.Month
                .Narration = "Sales Vat "
                .RefNo = 0
                .Amount = Math.Abs(dblSalesVat)
                .Save()
            End With
            ' Subtracting the posted amount instead of setting zero keeps any VAT added after the
            ' row was read; for example, if 150 is posted while 20 more arrives, 20 is left.
            strSql = "update wh_date " & _
                    " set sales_vat = sales_vat - " & dblSalesVat & _
                    " where wh_date = '" & modCommon.formatDate(dtVatPostDate) & "'" & _
                    " and wh_id = " & Me.intWh
            Call modCommon.execCmd(strSql)
            rsWhDate.MoveNext()
        End While
        rsWhDate.Close()
    End Function
    ''' <summary>
    ''' Writes both flag sets and the next date. When the update returns 0 the row is inserted, and
    ''' sales_vat is left to AddSalesVat.
    ''' </summary>
    Public Sub Save()
        Dim strSql As String
        Dim ret As Integer = 0

        strSql = "update wh_date " & _
                " set store_close_status = " & StoreClosureStatus & _
                ", balance_sheet_status = " & BalanceSheetStatus & _
                ", next_wh_date = '" & modCommon.formatDate(NextWhDate) & "'" & _
                " where wh_id = " & intWh & _
                " and wh_date = '" & modCommon.formatDate(dtWhDate) & "'"
        ret = modCommon.execCmd(strSql)
        If ret = 0 Then
            'New record
            strSql = "insert into wh_date (wh_id, wh_date, store_close_status, " & _
                    "balance_sheet_status," & _
                    " next_wh_date) values ( " & intWh & _
                    ", '" & modCommon.formatDate(dtWhDate) & "', " & _
                    StoreClosureStatus & ", " & _
                    BalanceSheetStatus & ", '" & modCommon.formatDate(NextWhDate) & "')"
            modCommon.execCmd(strSql)
        End If
    End Sub
    ''' <summary>
    ''' Returns the machine's current date, whatever warehouse is passed.
    ''' </summary>
    Public Shared Function getCurrentWhDate(ByVal v_intWh As Integer) As Date
        getCurrentWhDate = Today

    End Function
    ''' <summary>
    ''' Year and Month come from the warehouse date, and PostSalesVat uses them for each VAT
    ''' transaction.
    ''' </summary>
    Public ReadOnly Property Year() As Integer
        Get
            Year = dtWhDate.Year
        End Get
    End Property
    Public ReadOnly Property Month() As Integer
        Get
            Month = dtWhDate.Month
        End Get
    End Property

End Class
