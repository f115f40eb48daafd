''' <summary>
''' Shows the store closure jobs for one warehouse and date, lets the user tick which to run, and
''' starts them together as one combined integer of job flags. Load first fetches the job and status
''' lookups, then fills in the current warehouse and today's date, then calls subPopulateScreen.
''' subPopulateScreen ticks every job that the warehouse-date state reports as not complete and
''' resets every status to Pending. Start ORs the ticked flags and passes them to
''' clsDailyJob.StoreClosure. The public subShowStatus updates a row's status text while jobs run
''' and unticks jobs that report Finished.
''' </summary>
Public Class frmStoreClosure
    ''' <summary>
    ''' Lookup of job descriptions, set in Load; subPopulateScreen dereferences it, so it must be
    ''' loaded before the screen is populated.
    ''' </summary>
    Private enumStoreClosureJobs As clsEnumerate
    ''' <summary>
    ''' Lookup of status text, set in Load and read by both subPopulateScreen and subShowStatus.
    ''' </summary>
    Private enumJobStatus As clsEnumerate
    Public Sub showForm()
        ' Without access the user only sees the blocking message, and the form is neither parented
        ' to the MDI window nor shown.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub cmdClosureDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClosureDateLu.Click
        Dim actualDate As Date
        ' A valid date in the box becomes the lookup's starting date; blank or unparseable text
        ' starts the lookup with no date.
        If IsDate(txtClosureDate.Text) Then
            actualDate = fnDateLookup(CDate(txtClosureDate.Text), Nothing, Nothing)
        Else
            actualDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If
        ' Nothing for a Date is its default value, so when the lookup returns that, the text box
        ' and the screen stay unchanged.
        If actualDate <> Nothing Then
            txtClosureDate.Text = displayDate(actualDate)
            ' Job completion depends on the date, so the ticks and statuses are rebuilt for the
            ' newly chosen date.
            Call subPopulateScreen()
        End If
    End Sub

    Private Sub frmStoreClosure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lookups are loaded before subPopulateScreen runs, because it reads them for every
        ' row.
        enumStoreClosureJobs = rv_global.getEnumerate(clsEnumList.eEnumList.StoreClosureJobs)
        enumJobStatus = rv_global.getEnumerate(clsEnumList.eEnumList.JobStatus)
        txtWarehoue.Text = rv_global.CurWhId
        ' The date is written with displayDate and later read back by a Date conversion, so that
        ' format must convert back to a Date.
        txtClosureDate.Text = displayDate(Now)
        subPopulateScreen()
    End Sub

    Private Sub subPopulateScreen()
        ' The text is converted to a Date implicitly; text that is not a date raises an exception
        ' here, and neither Load nor the lookup button catches it.
        Dim dteInYymmdd As Date = txtClosureDate.Text
        ' Val reads only the leading number, so "12A" gives 12 and non-numeric text gives 0, which
        ' then becomes the warehouse id used for the completion checks.
        Dim intCurWhId As Integer = Val(txtWarehoue.Text)
        ' Holds the completion state of the closure jobs for this warehouse and date; each
        ' checkbox below is set from it.
        Dim whDayState As New clsWhDate(intCurWhId, dteInYymmdd)

        '--- populate Job Description ---
        txtJobDescSanity.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.MissingItemLoc)
        ' Each description is looked up by the job's own enum value, so a job missing from the
        ' lookup shows whatever getValue returns for an unknown key.
        txtJobDescUpdateSales.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateSales)
        txtJobDescUpdateReceipt.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateReceipt)
        txtJobDescUpdateRtv.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateRtv)
        txtJobDescUpdateShinkage.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateShinkage)
        txtJobDescUpdateClosingStock.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateClosingStock)
        txtJobDescUpdateOnOrder.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateOnOrder)
        txtJobDescUpdateTransfer.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateTransfer)
        txtJobDescUpdateSkuXfm.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpdateSkuXfm)
        txtJobDescInsertOpeningStock.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.InsertOpeningStock)
        txtJobDescAcctSummary.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.UpsertAccountSummary)
        txtJobDescPostSalesVat.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.PostSalesVat)
        txtJobDescCustRating.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.CustomerRating)
        txtJobDescDataBackup.Text = enumStoreClosureJobs.getValue(clsDailyJob.eStoreCloseJobs.DataBackup)


        '--- populate Select checkboxes ---

        chkSelectSanity.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.MissingItemLoc)

        ' Completed jobs are unticked and pending ones ticked, so pressing Start without changes
        ' runs only what has not yet completed for this date.
        chkSelectUpdateSales.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateSales)
        chkSelectUpdateReceipt.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateReceipt)
        chkSelectUpdateRtv.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateRtv)
        chkSelectUpdateShinkage.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateShinkage)
        chkSelectUpdateClosingStock.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateClosingStock)
        chkSelectUpdateOnOrder.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateOnOrder)

        chkSelectUpdateTransfer.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateTransfer)
        chkSelectUpdateSkuXfm.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpdateSkuXfm)
        chkSelectInsertOpeningStock.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.InsertOpeningStock)

        chkSelectAcctSummary.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.UpsertAccountSummary)
        chkSelectPostSalesVat.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.PostSalesVat)
        chkSelectCustRating.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.CustomerRating)

        chkSelectDataBackup.Checked = Not whDayState.isSCJobComplete(clsDailyJob.eStoreCloseJobs.DataBackup)

        '--- populate Status ---
        txtStatusSanity.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        ' Every status is reset to Pending whether or not the job already completed, so a
        ' completed job shows Pending with its box unticked until subShowStatus reports on it.
        txtStatusUpdateSales.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateReceipt.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateRtv.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateShinkage.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateClosingStock.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateOnOrder.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateTransfer.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusUpdateSkuXfm.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusInsertOpeningStock.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusAcctSummary.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusPostSalesVat.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusCustRating.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)
        txtStatusDataBackup.Text = enumJobStatus.getValue(clsDailyJob.eJobStatus.Pending)

    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Any error in subStartJob or in clsDailyJob.StoreClosure jumps to L0, which shows the
        ' error form and then rolls back the global transaction.
        On Error GoTo L0
        Call subStartJob()
        Exit Sub
L0:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    Private Sub subStartJob()

        ' Starts empty; if no box is ticked the value stays 0 and is still passed to StoreClosure.
        Dim intJobReq As Integer = 0

        ' Unlike subPopulateScreen, the conversions here are explicit; a bad date raises an error,
        ' which cmdStart_Click catches and follows with a rollback.
        Dim StoreClosureParam As New clsWhDate(CInt(Val(txtWarehoue.Text)), CDate(txtClosureDate.Text))

        '--- execute each job ---

        If chkSelectSanity.Checked Then
            ' Or merges the flags, so the result is a usable mask only if the job values are
            ' distinct bits; with values 1 and 2, ticking both gives 1 Or 2 = 3.
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.MissingItemLoc
        End If

        If chkSelectUpdateSales.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateSales
        End If

        If chkSelectUpdateReceipt.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateReceipt
        End If

        If chkSelectUpdateRtv.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateRtv
        End If

        If chkSelectUpdateShinkage.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateShinkage
        End If

        If chkSelectUpdateClosingStock.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateClosingStock
        End If

        If chkSelectUpdateOnOrder.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateOnOrder
        End If

        If chkSelectUpdateTransfer.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateTransfer
        End If

        If chkSelectUpdateSkuXfm.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpdateSkuXfm
        End If

        If chkSelectInsertOpeningStock.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.InsertOpeningStock
        End If

        If chkSelectAcctSummary.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.UpsertAccountSummary
        End If

        If chkSelectPostSalesVat.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.PostSalesVat
        End If
        If chkSelectCustRating.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.CustomerRating
        End If

        If chkSelectDataBackup.Checked Then
            intJobReq = intJobReq Or clsDailyJob.eStoreCloseJobs.DataBackup
        End If

        ' All selected jobs go out in one call together with the warehouse-date object, and
        ' StoreClosure decides which run and in what order.
        clsDailyJob.StoreClosure(intJobReq, StoreClosureParam)

    End Sub

    ''' <summary>
    ''' Public so that status can be reported from outside the form while jobs run; an unknown job
    ''' value changes nothing apart from the refresh.
    ''' </summary>
    Public Sub subShowStatus(ByVal intJob As clsDailyJob.eStoreCloseJobs, ByVal intStatus As clsDailyJob.eJobStatus)
        ' Select Case needs an exact match, so a combined mask such as 3 matches no row and
        ' updates no status.
        Select Case intJob
            Case clsDailyJob.eStoreCloseJobs.MissingItemLoc
                txtStatusSanity.Text = enumJobStatus.getValue(intStatus)
                ' Unticking a finished job keeps a second press of Start from requesting that job
                ' again; other statuses leave the tick as it is.
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectSanity.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateSales
                txtStatusUpdateSales.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateSales.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateReceipt
                txtStatusUpdateReceipt.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateReceipt.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateRtv
                txtStatusUpdateRtv.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateRtv.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateShinkage
                txtStatusUpdateShinkage.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateShinkage.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateClosingStock
                txtStatusUpdateClosingStock.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateClosingStock.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateOnOrder
                txtStatusUpdateOnOrder.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateOnOrder.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateTransfer
                txtStatusUpdateTransfer.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateTransfer.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpdateSkuXfm
                txtStatusUpdateSkuXfm.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectUpdateSkuXfm.Checked = False
            Case clsDailyJob.eStoreCloseJobs.InsertOpeningStock
                txtStatusInsertOpeningStock.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectInsertOpeningStock.Checked = False
            Case clsDailyJob.eStoreCloseJobs.UpsertAccountSummary
                txtStatusAcctSummary.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectAcctSummary.Checked = False
            Case clsDailyJob.eStoreCloseJobs.PostSalesVat
                txtStatusPostSalesVat.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectPostSalesVat.Checked = False
            Case clsDailyJob.eStoreCloseJobs.CustomerRating
                txtStatusCustRating.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectCustRating.Checked = False
            Case clsDailyJob.eStoreCloseJobs.DataBackup
                txtStatusDataBackup.Text = enumJobStatus.getValue(intStatus)
                If intStatus = clsDailyJob.eJobStatus.Finished Then chkSelectDataBackup.Checked = False
        End Select
        ' Forces an immediate repaint so the new status shows even while the caller keeps the UI
        ' thread busy running the jobs.
        Me.Refresh()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes the form without requesting any jobs.
        Me.Close()
    End Sub
End Class
