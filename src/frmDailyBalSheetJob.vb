''' <summary>
''' Shows, for the current warehouse and a chosen transaction date, whether each of four daily
''' balance sheet jobs (accounts payable, accounts receivable, cash balance, inventory) has
''' completed, and starts the run. Load picks a default date and fills the two enumeration fields,
''' then calls subRefreshScreen, which reads those fields and so must run after them. The date
''' lookup button picks a new date and refreshes the screen. The start button passes warehouse and
''' date to clsDailyBalanceSheet.RunDailyBalanceSheetJobs, and the public showStatus writes a given
''' job status into the matching text box.
''' </summary>
Public Class frmDailyBalSheetJob


    ''' <summary>
    ''' Text lookups for job ids and for job statuses; they are set only in Load, and
    ''' subRefreshScreen and showStatus read them, so neither works before Load has filled them.
    ''' </summary>
    Public enumBalSheetJob As clsEnumerate
    Public enumJobStatus As clsEnumerate

    Public Sub showForm()
        ' Without access, a blocking message is shown and the form is neither attached to the MDI
        ' parent nor shown.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub frmDailyBalSheetJob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error jumps to L0 and shows the error form, skipping the rest of Load, so the
        ' enumerations may be left unset.
        On Error GoTo L0
        txtWarehoue.Text = rv_global.CurWhId


        Dim v_str_tran_date As Date
        Dim v_str_last_balsheet_date As Date

        Dim v_str_next_balsheet_date As Date

        ' Val turns the warehouse text into a number; text that does not start with digits gives
        ' 0.
        v_str_next_balsheet_date = clsDailyBalanceSheet.NextBalanceSheetRunDate(Val(txtWarehoue.Text))
        v_str_tran_date = clsDailyBalanceSheet.LastTransactionDate(Val(txtWarehoue.Text))
        v_str_last_balsheet_date = clsDailyBalanceSheet.LastBalanceSheetDate(Val(txtWarehoue.Text))

        ' A Date compared with Nothing tests for the default DateTime value, meaning no date was
        ' found. The default is chosen in order: next balance sheet run date, then last balance
        ' sheet date, then today.
        If v_str_next_balsheet_date <> Nothing Then
            txtTranDate.Text = displayDate(v_str_next_balsheet_date)
        Else
            If v_str_last_balsheet_date <> Nothing Then
                txtTranDate.Text = displayDate(v_str_last_balsheet_date)
            Else
                txtTranDate.Text = displayDate(Today)
            End If
        End If

        ' Must run before subRefreshScreen, which reads both lookups.
        enumBalSheetJob = rv_global.getEnumerate(clsEnumList.eEnumList.DailyBalSheetJobs)
        enumJobStatus = rv_global.getEnumerate(clsEnumList.eEnumList.JobStatus)

        subRefreshScreen()
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub subRefreshScreen()
        Dim v_class As clsWhDate = Nothing
        ' The warehouse is reloaded from the global setting on every refresh, overwriting the box.
        txtWarehoue.Text = rv_global.CurWhId
        v_class = New clsWhDate(Val(txtWarehoue.Text), txtTranDate.Text)

        txtJobAcctPay.Text = enumBalSheetJob.getValue(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctPayable)
        txtJobAcctRecv.Text = enumBalSheetJob.getValue(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctReceivable)
        txtJobCashBal.Text = enumBalSheetJob.getValue(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertCashBalance)
        txtJobInventory.Text = enumBalSheetJob.getValue(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertInventory)

        ' Here each status box can only show Completed or NotStarted; other statuses reach the
        ' boxes only through showStatus.
        If v_class.isDBSJobComplete(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctPayable) Then
            txtStatusAcctPay.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Completed)
        Else
            txtStatusAcctPay.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.NotStarted)
        End If
        If v_class.isDBSJobComplete(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctReceivable) Then
            txtStatusAcctRecv.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Completed)
        Else
            txtStatusAcctRecv.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.NotStarted)
        End If
        If v_class.isDBSJobComplete(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertCashBalance) Then
            txtStatusCashBal.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Completed)
        Else
            txtStatusCashBal.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.NotStarted)
        End If
        If v_class.isDBSJobComplete(clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertInventory) Then
            txtStatusInventory.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Completed)
        Else
            txtStatusInventory.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.NotStarted)
        End If

    End Sub

    Private Sub cmdTranDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTranDateLu.Click

        On Error GoTo L0
        Dim v_str_prev_date As Date
        Dim v_str_date As Date

        ' The lookup runs from the last transaction date to today, or from one year before today
        ' when no transaction date is found.
        v_str_prev_date = clsDailyBalanceSheet.LastTransactionDate(Val(txtWarehoue.Text))
        If v_str_prev_date = Nothing Then
            v_str_prev_date = Today.AddYears(-1)
        End If

        v_str_date = fnDateLookup(txtTranDate.Text, v_str_prev_date, Today)
        ' A result of Nothing from the lookup leaves the date unchanged and skips the refresh.
        If v_str_date = Nothing Then Exit Sub

        txtTranDate.Text = displayDate(v_str_date)
        subRefreshScreen()
        Exit Sub
L0:
        frmError.showForm()

    End Sub

    ''' <summary>
    ''' change status of the Job in form
    ''' </summary>
    Public Sub showStatus(ByVal v_JobId As clsDailyBalanceSheet.eDailyBalanceSheetJobs, ByVal v_jobStatus As clsDailyJob.eJobStatus)

        ' Select Case takes the first matching case, so job id 1 is always reported as a cleanup
        ' message, even if one of the four jobs below has that value.
        Select Case v_JobId
            Case 1
                mesgHandler("Cleanup Jobs : " & enumJobStatus.getValue(v_jobStatus), eMesgType.Informative)
            Case clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctPayable
                txtStatusAcctPay.Text = enumJobStatus.getValue(v_jobStatus)

            Case clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertAcctReceivable
                txtStatusAcctRecv.Text = enumJobStatus.getValue(v_jobStatus)
            Case clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertCashBalance
                txtStatusCashBal.Text = enumJobStatus.getValue(v_jobStatus)
            Case clsDailyBalanceSheet.eDailyBalanceSheetJobs.InsertInventory
                txtStatusInventory.Text = enumJobStatus.getValue(v_jobStatus)
        End Select

    End Sub
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click

        On Error GoTo L0
        ' The date goes in as text from the box. A False result gives an informative message, and
        ' the status boxes are not refreshed here.
        If Not clsDailyBalanceSheet.RunDailyBalanceSheetJobs(Val(txtWarehoue.Text), txtTranDate.Text) Then
            mesgHandler("Daily Run job got aborted.", eMesgType.Informative)
        End If

        Exit Sub
L0:
        frmError.showForm()

    End Sub

    ''' <summary>
    ''' Closes the form without running or changing any job.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
