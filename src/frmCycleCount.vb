''' <summary>
''' Maintains one cycle count: a warehouse, a date range and a grid of SKUs with system and actual
''' quantities, saved under a status code. showForm opens the form either blank or filled from a
''' clsCycleCount, with rows added through subUpsertGrid, then records a clsSnapShot that
''' FormClosing compares against to decide whether to offer a save. Lines enter the grid from the
''' edit region (txtSku, lookup, txtActualQty, cmdAdd). fnSave rebuilds a clsCycleCount from the
''' header fields and every grid row, saves it with the status it is given and takes a fresh
''' snapshot. The status decides which action-menu items are enabled, and any status other than "I"
''' or "P" disables editing; the status text depends on Form_Load having filled enumCycStatus, which
''' happens inside Me.Show before showForm reads it.
''' </summary>
Public Class frmCycleCount
    ''' <summary>
    ''' Starts as "0.000" and is replaced by the chosen SKU's QtyFormat in subShowSku; the
    ''' actual-quantity validations format against whichever value it holds at that moment.
    ''' </summary>
    Dim strQtyFormat As String = "0.000"
    'the reason for maintaining this object instead of class variable eg earlier strOrginStatus is that the object automatically syncs with data base ..
    'on the other hand class variables are not sync
    Dim enumCycStatus As clsEnumerate
    ''' <summary>
    ''' Remains Nothing until a showForm overload finishes, so a form that fails the access check
    ''' closes without any save prompt.
    ''' </summary>
    Private objPrevSnapshot As clsSnapShot = Nothing


#Region " -- Inisialization/ Termination procedures"
    ''' <summary>
    ''' Opens a blank count for the current warehouse with the system date as both the start and end
    ''' date.
    ''' </summary>
    Public Sub showForm()
        On Error GoTo ErrorHandler
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        ' "New ID" is not numeric, so fnSave creates a new record and subRefreshActionMenu keeps
        ' printing disabled.
        txtCycleId.Text = "New ID"
        Me.MdiParent = mdiMain
        ' Showing the form raises Load, which fills enumCycStatus; the getValue call below needs
        ' it.
        Me.Show()
        txtDescription.Focus()
        ' The warehouse comes from the current login and is only set here; fnSave reads txtWh only
        ' when it creates a new record.
        txtWh.Text = rv_global.CurWhId
        txtStartDate.Text = Format(rv_global.SystemDate, rv_global.DateDisplayFormat)
        txtEndDate.Text = Format(rv_global.SystemDate, rv_global.DateDisplayFormat)
        txtStatus.Text = enumCycStatus.getValue("I")
        subRefreshActionMenu("I")
        ' Taken after every field is filled, so closing an untouched form gives no prompt.
        objPrevSnapshot = New clsSnapShot(Me)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Opens a stored count; each detail keeps its own CountDate instead of taking the system date.
    ''' </summary>
    Public Sub showForm(ByVal objCycleCount As clsCycleCount)
        On Error GoTo ErrorHandler
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
        txtCycleId.Text = objCycleCount.CycleId
        txtDescription.Text = objCycleCount.Description
        txtWh.Text = objCycleCount.Wh
        txtStartDate.Text = Format(objCycleCount.StartDate, rv_global.DateDisplayFormat)
        txtEndDate.Text = Format(objCycleCount.EndDate, rv_global.DateDisplayFormat)
        txtStatus.Text = enumCycStatus.getValue(objCycleCount.Status)
        Dim objCycleDetail As clsCycleDetail
        For Each objCycleDetail In objCycleCount.colCycDetails
            subUpsertGrid(New clsProduct(objCycleDetail.Sku), objCycleDetail.OriginalQty, objCycleDetail.ActualQty, objCycleDetail.CountDate)
        Next
        subRefreshActionMenu(objCycleCount.Status)
        ' Only "I" and "P" counts stay editable; every other status locks the header, grid and
        ' edit region.
        If objCycleCount.Status <> "I" AndAlso objCycleCount.Status <> "P" Then
            subEnableDisableControls(False)
        End If
        subRefreshTotal()
        ' Taken after subRefreshTotal so the loaded state, subtotal included, counts as unchanged.
        objPrevSnapshot = New clsSnapShot(Me)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmCycleCount_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler
        ' Nothing here means showForm never finished, so there is nothing to compare.
        If objPrevSnapshot Is Nothing Then Exit Sub

        If objPrevSnapshot.isIdentical(Me) Then Exit Sub

        Dim strCycStatus As String
        ' Same rule as cmdSave_Click: a count with rows is saved as "P", an empty one as "I".
        If grdCount.RowCount > 0 Then
            strCycStatus = "P"
        Else
            strCycStatus = "I"
        End If

        ' Yes saves and keeps the form open if fnSave fails, for example on validation; No closes
        ' and discards the edits; Cancel keeps the form open.
        Select Case mesgHandler("Do you want to save the unsaved data?", eMesgType.QuestionYesNoCancel)
            Case MsgBoxResult.Yes
                If Not fnSave(strCycStatus) Then
                    e.Cancel = True
                End If
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmCycleCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandler
        ' Load runs during Me.Show in showForm, so this lookup is in place before any status text
        ' is shown.
        enumCycStatus = rv_global.getEnumerate(clsEnumList.eEnumList.CycleCountStatus)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub
#End Region


#Region "--Events and Event Handlers"

    ''' <summary>
    ''' Inserts or overwrites the single row for a SKU. Delta is actual minus system: system 10 and
    ''' actual 7.5 with format "0.000" show "-2.500". Cost is stored unformatted because
    ''' subRefreshTotal multiplies by it.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal objSku As clsProduct, ByVal v_dblOrigQty As Double, ByVal v_dblActualQty As Double, Optional ByVal v_dtCountDate As Date = Nothing)
        On Error GoTo ErrorHandler
        ' Adding a SKU that is already listed replaces its quantities instead of adding a second
        ' row.
        Dim rowInd As Integer = fnGetRow(objSku.SkuNo)
        If rowInd < 0 Then
            rowInd = grdCount.Rows.Add()
        End If
        grdCount(colSku.Index, rowInd).Value = objSku.SkuNo
        grdCount(colDescription.Index, rowInd).Value = objSku.longDesc
        grdCount(colSystemQty.Index, rowInd).Value = Format(v_dblOrigQty, objSku.QtyFormat)
        grdCount(colActualQty.Index, rowInd).Value = Format(v_dblActualQty, objSku.QtyFormat)
        grdCount(colDelta.Index, rowInd).Value = Format((v_dblActualQty - v_dblOrigQty), objSku.QtyFormat)
        ' The date defaults to Nothing when the caller is cmdAdd_Click, so lines typed by hand are
        ' dated with the system date.
        If v_dtCountDate = Nothing Then
            grdCount(colCountDate.Index, rowInd).Value = Format(rv_global.SystemDate, rv_global.DateDisplayFormat)
        Else
            grdCount(colCountDate.Index, rowInd).Value = Format(v_dtCountDate, rv_global.DateDisplayFormat)
        End If
        grdCount(colCost.Index, rowInd).Value = objSku.Cost
        grdCount.Rows(rowInd).Selected = True
        ' Refreshes the subtotal on every upsert, so the total is also right while showForm is
        ' loading rows.
        subRefreshTotal()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Linear scan comparing the Val of each SKU cell; returns the first matching index, or -1 when
    ''' the SKU is not in the grid.
    ''' </summary>
    Private Function fnGetRow(ByVal v_intSku As Integer) As Integer
        Dim i As Integer
        For i = 0 To grdCount.RowCount - 1
            If Val(grdCount(colSku.Index, i).Value) = v_intSku Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Sums delta times cost over all rows: a delta of -2.5 at cost 4 adds -10. The cost cell is
    ''' multiplied directly, while the delta text goes through Val.
    ''' </summary>
    Private Sub subRefreshTotal()
        Dim dblTotal As Double = 0
        Dim i As Integer
        For i = 0 To grdCount.RowCount - 1
            dblTotal += Val(grdCount(colDelta.Index, i).Value) * grdCount(colCost.Index, i).Value
        Next
        txtSubTotal.Text = Format(dblTotal, CURRENCY_FORMAT)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler
        ' Opens an outer transaction around fnSave, which opens and commits its own; a failure
        ' that reaches this handler rolls the outer one back.
        rv_global.StartTransaction()
        If Not grdCount.RowCount > 0 Then
            fnSave("I")
        Else
            fnSave("P")
        End If
        rv_global.CommitTransaction()
        Exit Sub
ErrorHandler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        On Error GoTo ErrorHandler

        Dim objSku As clsProduct = Nothing

        ' On success fnValidateSku has filled objSku by reference; on failure the message is
        ' already shown.
        If Not fnValidateEditFrame(objSku) Then Exit Sub '-- Entries in edit frame need validation

        ' The system quantity is the inventory figure subShowSku placed in txtSystemQty; no count
        ' date is passed, so the system date is used.
        subUpsertGrid(objSku, Val(txtSystemQty.Text), Val(txtActualQty.Text))
        txtSku.Focus()
        ' The SKU box takes focus before the fields are cleared, so the next SKU can be typed
        ' straight away.
        subClearEditRegion()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Gathers every edit-region error into one blocking message and puts focus on the first field
    ''' that failed.
    ''' </summary>
    Private Function fnValidateEditFrame(ByRef objSku As clsProduct) As Boolean
        Dim strErrMesg As String = ""
        Dim strTmp As String = ""
        Dim strErr As String = fnValidateSku(txtSku.Text, objSku, False, False)
        If strErr <> "" Then
            ' The message is still empty only for the first error, so focus stays on the first
            ' invalid field.
            If strErrMesg = "" Then txtSku.Focus()
            strErrMesg &= vbNewLine & strErr
        End If

        ' The formatted value in strTmp is discarded; only validity matters here, because
        ' cmdAdd_Click reads the textbox itself.
        strErr = fnValidateNumeric(txtActualQty.Text, strTmp, strQtyFormat, lblActualQty.Text, False, True)
        If strErr <> "" Then
            If strErrMesg = "" Then txtActualQty.Focus()
            strErrMesg &= vbNewLine & strErr
        End If

        If strErrMesg <> "" Then
            mesgHandler(strErrMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub subClearEditRegion()
        txtSku.Text = ""
        txtSkuDesc.Text = ""
        txtSystemQty.Text = ""
        txtActualQty.Text = ""
    End Sub

    ''' <summary>
    ''' Validates, builds the clsCycleCount from the form, saves it with strStatus inside a
    ''' transaction, then shows the new status and id and retakes the snapshot. It returns True only
    ''' when all steps succeed; errors go to frmError with a rollback and a False result.
    ''' </summary>
    Private Function fnSave(ByVal strStatus As String) As Boolean
        On Error GoTo ErrorHandler
        Dim rtnVal As Boolean = False

        If Not fnValidateInputs() Then Return rtnVal '--stop saving

        Dim ind As Integer
        Dim skuNo As Integer
        Dim cycleCount As clsCycleCount
        ' A numeric id means a saved count, which is loaded by that id; otherwise a new count is
        ' made for the warehouse shown on the form.
        If IsNumeric(txtCycleId.Text) Then
            cycleCount = New clsCycleCount(CInt(Val(txtCycleId.Text)))
        Else
            cycleCount = New clsCycleCount
            cycleCount.Wh = CInt(Val(txtWh.Text))
        End If

        cycleCount.Description = txtDescription.Text.Trim
        ' CDate can rely on the text because fnValidateInputs has already accepted both dates.
        cycleCount.StartDate = CDate(txtStartDate.Text)
        cycleCount.EndDate = CDate(txtEndDate.Text)

        ' The grid rows are passed to updateDetail in grid order between startUpdateAll and
        ' endUpdateAll, so the grid is the full detail list that gets saved.
        cycleCount.startUpdateAll()

        For ind = 0 To grdCount.RowCount - 1
            skuNo = CInt(Val(grdCount(colSku.Index, ind).Value))
            cycleCount.updateDetail(New clsProduct(skuNo), Val(grdCount(colSystemQty.Index, ind).Value), Val(grdCount(colActualQty.Index, ind).Value))
        Next

        cycleCount.endUpdateAll()
        ' The status is set after the details and before Save, so a single save writes both.
        cycleCount.Status = strStatus
        '-------------------Begin transaction ---------------------
        rv_global.StartTransaction()

        cycleCount.Save()

        rv_global.CommitTransaction()
        '-------------------End transaction -----------------------
        mesgHandler("Cycle Count Saved Successfully", eMesgType.Informative)

        ' Shows the status that was actually saved, which can differ from the one on screen when
        ' an "I" count gains its first rows.
        txtStatus.Text = enumCycStatus.getValue(cycleCount.Status)


        ' Once the saved id is shown, later saves update this same record instead of creating
        ' another.
        txtCycleId.Text = cycleCount.CycleId
        subRefreshActionMenu(cycleCount.Status)
        rtnVal = True
        ' Refreshed only after a successful save, so closing after a failed save still offers to
        ' save.
        objPrevSnapshot = New clsSnapShot(Me)
        Return rtnVal
ErrorHandler:
        frmError.showForm()
        rv_global.RollbackTransaction()
        Return rtnVal
    End Function


    ''' <summary>
    ''' Checks the description and both dates, builds one combined blocking message, and focuses the
    ''' first failing field.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        ' datVal only receives each parsed date and is then ignored; fnSave parses the dates again
        ' with CDate.
        Dim strErrMesg As String = "", strErr As String = "", datVal As Date = Nothing

        If txtDescription.Text.Trim = "" Then
            If strErrMesg = "" Then txtDescription.Focus()
            strErrMesg &= vbNewLine & "Description field is needed"
        End If

        strErr = fnValidateDate(txtStartDate.Text, datVal, False, False, lblStartDate.Text) '--Date can be greater than system date
        If strErr <> "" Then
            If strErrMesg = "" Then txtStartDate.Focus()
            strErrMesg &= vbNewLine & strErr
        End If

        strErr = fnValidateDate(txtEndDate.Text, datVal, False, False, lblEndDate.Text) '--Date can be greater than system date
        If strErr <> "" Then
            If strErrMesg = "" Then txtEndDate.Focus()
            strErrMesg &= vbNewLine & strErr
        End If

        If strErrMesg <> "" Then
            mesgHandler(strErrMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        On Error GoTo ErrorHandler
        Dim objSku As clsProduct = Nothing
        ' On a valid SKU the edit region is filled; otherwise only the description is cleared, and
        ' the quantities already typed stay.
        If fnValidateSku(txtSku.Text, objSku, False, True) = "" Then
            subShowSku(objSku)
        Else
            txtSkuDesc.Text = ""
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        On Error GoTo ErrorHandler
        Dim objSku As clsProduct = Nothing
        objSku = fnSkuLookup("")
        If Not objSku Is Nothing Then
            subShowSku(objSku)
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Also switches strQtyFormat to this SKU's format, so the next actual-quantity validation uses
    ''' it.
    ''' </summary>
    Private Sub subShowSku(ByVal objSku As clsProduct)
        '-- this sub is showing sku info when an sku no is entered or picked - from txtSku_LostFocus or cmdSkuLu_Click (Lookup) respectively
        txtSku.Text = objSku.SkuNo
        txtSkuDesc.Text = objSku.longDesc
        strQtyFormat = objSku.QtyFormat
        ' Fills the system quantity, and proposes the same value as actual, from the available
        ' quantity in this warehouse; with no inventory record the system quantity is zero.
        If rvDbFunct.isInventoryExist(objSku.SkuNo, CInt(Val(txtWh.Text))) Then
            Dim objInventory As New clsInventory(objSku.SkuNo, CInt(Val(txtWh.Text)))
            txtSystemQty.Text = Format(objInventory.AvailableQty, objSku.QtyFormat)
            txtActualQty.Text = Format(objInventory.AvailableQty, objSku.QtyFormat)
        Else
            txtSystemQty.Text = Format(0.0, objSku.QtyFormat)
        End If
        txtActualQty.Focus()
    End Sub

    '--------------------------------------------------------------------------------------
    'Function Name  : txtWh_GotFocus
    'Arguments      : Standard Arguments
    'Explanation    : Message shown for different warehouse
    '--------------------------------------------------------------------------------------
    Private Sub txtWh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWh.GotFocus
        ' The warehouse cannot be edited, so for an unsaved count the user is told how to use
        ' another one.
        If Not IsNumeric(txtCycleId.Text) Then
            mesgHandler("To set up a 'Cycle Count' for different warehoue, login to a POS belonging to it.", eMesgType.Informative)
        End If
    End Sub

    Private Sub cmdStartDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartDateLu.Click
        On Error GoTo ErrorHandler
        Dim dtTmpDate As Date
        ' The date picker opens on the current date text when it parses; otherwise it opens with
        ' no date.
        If IsDate(txtStartDate.Text) Then
            dtTmpDate = fnDateLookup(CDate(txtStartDate.Text), Nothing, Nothing)
        Else
            dtTmpDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        ' Nothing here means no date was picked, so the text and focus stay as they are.
        If dtTmpDate <> Nothing Then
            txtStartDate.Text = displayDate(dtTmpDate)
            txtEndDate.Focus()
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdEndDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEndDateLu.Click
        On Error GoTo ErrorHandler
        Dim dtTmpDate As Date
        If IsDate(txtEndDate.Text) Then
            dtTmpDate = fnDateLookup(CDate(txtEndDate.Text), Nothing, Nothing)
        Else
            dtTmpDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        If dtTmpDate <> Nothing Then
            txtEndDate.Text = displayDate(dtTmpDate)
            txtSku.Focus()
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub txtStartDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDate.LostFocus
        On Error GoTo ErrorHandler
        Dim datVal As Date = Nothing
        ' Only a valid entry is rewritten in display format and moves focus on; an invalid entry
        ' is left for fnValidateInputs to report on save.
        If fnValidateDate(txtStartDate.Text, datVal, False, True, "Date") = "" Then
            txtStartDate.Text = displayDate(datVal)
            txtEndDate.Focus()
        End If

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub txtEndDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEndDate.LostFocus
        On Error GoTo ErrorHandler
        Dim datVal As Date = Nothing
        If fnValidateDate(txtEndDate.Text, datVal, False, True, "Date") = "" Then
            txtEndDate.Text = displayDate(datVal)
            txtSku.Focus()
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub txtActualQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualQty.LostFocus
        On Error GoTo ErrorHandler
        Dim strVal As String = ""
        ' Rewrites a valid quantity in strQtyFormat, so 5 becomes "5.000" under the default
        ' format.
        If fnValidateNumeric(txtActualQty.Text, strVal, strQtyFormat, lblActualQty.Text, False, True) = "" Then
            txtActualQty.Text = strVal
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub CompleteCountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompleteCountToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        ' A count with no lines cannot be completed; it can only be cancelled.
        If grdCount.RowCount = 0 Then
            mesgHandler("Cannot complete the cycle without details. Cancel it if needed", eMesgType.Blocking)
            Exit Sub
        End If
        ' Locks the form only when the save with status "C" succeeded; on failure the count stays
        ' editable.
        If fnSave("C") Then
            txtStatus.Text = enumCycStatus.getValue("C")
            subEnableDisableControls(False)
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub CancelCountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCountToolStripMenuItem.Click
        ' A cancelled count moves no stock and, as a completed one, is locked (fnSave shows its errors).
        If fnSave(clsCycleCount.statusCancelled) Then subEnableDisableControls(False)
    End Sub

    ''' <summary>
    ''' The action-menu items and cmdCancel are not touched here; subRefreshActionMenu handles the
    ''' menu, and the form can always be closed.
    ''' </summary>
    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)
        txtDescription.Enabled = isEnabled
        txtStartDate.Enabled = isEnabled
        cmdStartDateLu.Enabled = isEnabled
        txtEndDate.Enabled = isEnabled
        cmdEndDateLu.Enabled = isEnabled
        grdCount.Enabled = isEnabled
        txtSku.Enabled = isEnabled
        cmdSkuLu.Enabled = isEnabled
        txtActualQty.Enabled = isEnabled
        cmdAdd.Enabled = isEnabled
        cmdSave.Enabled = isEnabled
    End Sub

    ''' <summary>
    ''' "I" and "P" enable all three actions and every other status disables them; then Approve
    ''' access is required for cancel and complete, and a saved id is required for printing.
    ''' </summary>
    Private Sub subRefreshActionMenu(ByVal v_strStatus As String)
        Select Case v_strStatus 'I/P/F/C
            Case "I"
                CancelCountToolStripMenuItem.Enabled = True
                CompleteCountToolStripMenuItem.Enabled = True
                PrintWorksheetToolStripMenuItem.Enabled = True
            Case "P"
                CancelCountToolStripMenuItem.Enabled = True
                CompleteCountToolStripMenuItem.Enabled = True
                PrintWorksheetToolStripMenuItem.Enabled = True
            Case Else
                CancelCountToolStripMenuItem.Enabled = False
                CompleteCountToolStripMenuItem.Enabled = False
                PrintWorksheetToolStripMenuItem.Enabled = False
        End Select

        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Approve) Then
            CancelCountToolStripMenuItem.Enabled = False
            CompleteCountToolStripMenuItem.Enabled = False
        End If
        If Not IsNumeric(txtCycleId.Text) Then
            'do not let print if its a new record
            PrintWorksheetToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub PrintWorksheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintWorksheetToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        Dim objReport As clsGenReport
        Dim objfrmGenReport As frmGenReport
        ' The report is filtered by the cycle id through this drill-down XML, which is why
        ' printing needs a saved numeric id.
        Dim strXml As String = "<ReportDrillDown><CycleId>" & txtCycleId.Text & "</CycleId></ReportDrillDown>"
        objfrmGenReport = New frmGenReport()
        objfrmGenReport.MdiParent = mdiMain
        ' The report form is shown, given its report, given the filters and then asked for
        ' results, in that order.
        objfrmGenReport.Show()
        objReport = New clsGenReport(clsGenReport.eReportTypes.CycleCountWorksheet, objfrmGenReport)
        objfrmGenReport.showReport(objReport)
        objfrmGenReport.PopulateFilters(strXml)
        objfrmGenReport.FetchResults()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub grdCount_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdCount.RowsRemoved
        ' Keeps the subtotal in step when the user deletes grid rows.
        subRefreshTotal()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing raises FormClosing, which compares against the snapshot and may offer to save.
        Me.Close()
    End Sub

#End Region

End Class
