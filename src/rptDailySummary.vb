' Shows a daily inventory and sales summary for one warehouse and one transaction date, in summary
' text boxes and three grids. Load and the Previous, Next and date-lookup buttons each fetch an
' inventory summary object and an account collection for the chosen date into the two form fields,
' then call subRefreshDetails, which reads its figures from those fields. Changing the aggregation
' combo toggles grid columns and redraws from the data already loaded, without fetching again. The
' date text box is the only record of the current date between clicks.
Option Explicit On

Public Class rptDailySummary

#Region "Declarations, Constants, Enums..."
    ''' <summary>
    ''' Used both as combo items and as grid header text, and compared against the combo's
    ''' SelectedItem, so the item text and these constants must stay identical.
    ''' </summary>
    Private Const LEVEL_DEPT As String = "Dept"
    Private Const LEVEL_SKU As String = "Sku"

    ''' <summary>
    ''' Holds warehouse-wide totals as its own properties plus per-row summaries in SkuSummary and
    ''' DeptSummary; replaced on every date change and read by subRefreshDetails.
    ''' </summary>
    Private gobjDailySummary As clsDailySummaryInventory = Nothing
    ''' <summary>
    ''' Keyed collection of account totals; subRefreshDetails both iterates it and looks up the keys
    ''' "1" and "2" in it.
    ''' </summary>
    Private gcolDailySummaryAcct As Collection = Nothing
#End Region

#Region "Miscellaneous Functions"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Show Report
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub showForm()
        ' The permission check runs before the MDI parent is set, so a user without access never
        ' gets the form attached or shown.
        If Not rv_global.isUserHasAccess(Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub rptDailySummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to yesterday; the navigation buttons later read this text back with CDate, so
        ' displayDate output must stay parseable by CDate.
        txtTranDate.Text = displayDate(Today.AddDays(-1))
        txtWhId.Text = CStr(rv_global.CurWhId)

        ' Sku is added first so index 0 below selects the Sku level.
        cboAggrLevel.Items.Add(LEVEL_SKU)
        cboAggrLevel.Items.Add(LEVEL_DEPT)

        ' Setting the index raises SelectedIndexChanged, which sets up the Sku columns and calls
        ' subRefreshDetails while gobjDailySummary is still Nothing on first load, so the fields
        ' are cleared before the data below is fetched and drawn.
        cboAggrLevel.SelectedIndex = 0
        ' Val followed by CInt turns the warehouse text into an integer; text that does not start
        ' with a number gives 0.
        gobjDailySummary = New clsDailySummaryInventory(CInt(Val(txtWhId.Text)), Today.AddDays(-1))
        gcolDailySummaryAcct = clsDailySummaryAcct.getDailyAcctSummary(CInt(Val(txtWhId.Text)), Today.AddDays(-1))
        subRefreshDetails()
    End Sub

    Private Sub subRefreshDetails()
        ' Any runtime error in the refresh jumps to the error form, leaving whatever grid rows
        ' were already added.
        On Error GoTo ErrHandler

        If gobjDailySummary Is Nothing Then subClearAllFields() : Exit Sub
        ' An empty SKU collection is treated as no data for the date, so everything is cleared
        ' even when the Dept level is selected.
        If gobjDailySummary.SkuSummary.Count = 0 Then subClearAllFields() : Exit Sub

        txtNetSalesRetail.Text = Format(gobjDailySummary.SalesRetail, CURRENCY_FORMAT)
        txtNetSalesCost.Text = Format(gobjDailySummary.SalesCost, CURRENCY_FORMAT)

        txtNetReturnsRetail.Text = Format(gobjDailySummary.ReturnRetail, CURRENCY_FORMAT)
        txtNetReturnsCost.Text = Format(gobjDailySummary.ReturnCost, CURRENCY_FORMAT)

        txtTotalDiscount.Text = Format(gobjDailySummary.SalesDiscount, CURRENCY_FORMAT)
        txtTotalPromotion.Text = Format(gobjDailySummary.SalesPromo, CURRENCY_FORMAT)
        txtTotalTax.Text = Format(gobjDailySummary.SalesTax, CURRENCY_FORMAT)
        txtSalesMargin.Text = Format(gobjDailySummary.SalesMargin, CURRENCY_FORMAT)

        txtPurchasesRetail.Text = Format(gobjDailySummary.PurchaseRetail, CURRENCY_FORMAT)
        txtPurchasesCost.Text = Format(gobjDailySummary.PurchaseCost, CURRENCY_FORMAT)

        txtRtvRetail.Text = Format(gobjDailySummary.RtvRetail, CURRENCY_FORMAT)
        txtRtvCost.Text = Format(gobjDailySummary.RtvCost, CURRENCY_FORMAT)

        txtShrinkageRetail.Text = Format(gobjDailySummary.ShrinkRetail, CURRENCY_FORMAT)
        txtShrinkageCost.Text = Format(gobjDailySummary.ShrinkCost, CURRENCY_FORMAT)

        txtOpeningStockRetail.Text = Format(gobjDailySummary.OpeningRetail, CURRENCY_FORMAT)
        txtOpeningStockCost.Text = Format(gobjDailySummary.OpeningCost, CURRENCY_FORMAT)

        txtClosingStockRetail.Text = Format(gobjDailySummary.ClosingRetail, CURRENCY_FORMAT)
        txtClosingStockCost.Text = Format(gobjDailySummary.ClosingCost, CURRENCY_FORMAT)

        'Clear grids
        grdSales.Rows.Clear()
        grdInventory.Rows.Clear()

        'showing Sales
        Dim colInvSummary As Collection
        ' Anything other than the Sku level, including Dept, draws from the department collection.
        If cboAggrLevel.SelectedItem = LEVEL_SKU Then
            colInvSummary = gobjDailySummary.SkuSummary
        Else
            colInvSummary = gobjDailySummary.DeptSummary
        End If

        Dim objDailySummary As clsDailySummaryInventory
        Dim objDailySummaryAcct As clsDailySummaryAcct
        Dim intIdx As Integer

        For Each objDailySummary In colInvSummary
            'Exclude those zeroed SKUs
            If cboAggrLevel.SelectedItem = LEVEL_SKU And Math.Abs(objDailySummary.SalesQty) < 0.00999 Then Continue For

            intIdx = grdSales.Rows.Add()
            ' Each row chooses its code and description by its own AggrLevel rather than by the
            ' combo selection.
            If objDailySummary.AggrLevel = clsDailySummaryInventory.eAggrLevel.DepartmentLevel Then
                grdSales.Item(colSalesSku.Index, intIdx).Value = objDailySummary.Dept
                grdSales.Item(colSalesSkuDesc.Index, intIdx).Value = objDailySummary.DeptDesc
            Else

                grdSales.Item(colSalesSku.Index, intIdx).Value = objDailySummary.Sku
                grdSales.Item(colSalesSkuDesc.Index, intIdx).Value = objDailySummary.SkuDesc
            End If
            grdSales.Item(colSalesQty.Index, intIdx).Value = objDailySummary.SalesQty
            grdSales.Item(colSalesRetail.Index, intIdx).Value = objDailySummary.SalesRetail
            grdSales.Item(colSalesPromotion.Index, intIdx).Value = objDailySummary.SalesPromo
            grdSales.Item(colSalesDiscount.Index, intIdx).Value = objDailySummary.SalesDiscount
            grdSales.Item(colSalesCost.Index, intIdx).Value = objDailySummary.SalesCost
            ' Row margin is computed here as retail minus promotion minus discount minus cost,
            ' e.g. 100 - 5 - 3 - 60 = 32, while the summary box above uses the SalesMargin
            ' property instead.
            grdSales.Item(colSalesMargin.Index, intIdx).Value = objDailySummary.SalesRetail - objDailySummary.SalesPromo - objDailySummary.SalesDiscount - objDailySummary.SalesCost
            grdSales.Item(colSalesTax.Index, intIdx).Value = objDailySummary.SalesTax
            grdSales.Item(colSalesReturnsRetail.Index, intIdx).Value = objDailySummary.ReturnRetail
        Next

        'showing inventory
        For Each objDailySummary In colInvSummary
            ' The inventory grid lists every row of the chosen collection, without the zero-sales
            ' filter used for the sales grid.
            intIdx = grdInventory.Rows.Add()
            If objDailySummary.AggrLevel = clsDailySummaryInventory.eAggrLevel.DepartmentLevel Then
                grdInventory.Item(colInvSku.Index, intIdx).Value = objDailySummary.Dept
                grdInventory.Item(colInvDesc.Index, intIdx).Value = objDailySummary.DeptDesc
            Else
                grdInventory.Item(colInvSku.Index, intIdx).Value = objDailySummary.Sku
                grdInventory.Item(colInvDesc.Index, intIdx).Value = objDailySummary.SkuDesc
            End If

            grdInventory.Item(colInvOnOrderQty.Index, intIdx).Value = objDailySummary.OnOrderQty
            grdInventory.Item(colInvOpeningQty.Index, intIdx).Value = objDailySummary.OpeningQty
            grdInventory.Item(colInvPurchaseQty.Index, intIdx).Value = objDailySummary.PurchaseQty
            grdInventory.Item(colInvRtvQty.Index, intIdx).Value = objDailySummary.RtvQty
            grdInventory.Item(colInvSalesQty.Index, intIdx).Value = objDailySummary.SalesQty
            grdInventory.Item(colInvCustRetQty.Index, intIdx).Value = objDailySummary.ReturnQty
            grdInventory.Item(colInvShrinkageQty.Index, intIdx).Value = objDailySummary.ShrinkQty
            grdInventory.Item(colInvClosingQty.Index, intIdx).Value = objDailySummary.ClosingQty
            grdInventory.Item(colInvOpeningCost.Index, intIdx).Value = objDailySummary.OpeningCost
            grdInventory.Item(colInvClosingCost.Index, intIdx).Value = objDailySummary.ClosingCost
            grdInventory.Item(colInvPurCost.Index, intIdx).Value = objDailySummary.PurchaseCost
            grdInventory.Item(colInvRtvCost.Index, intIdx).Value = objDailySummary.RtvCost
            grdInventory.Item(colInvSalesCost.Index, intIdx).Value = objDailySummary.SalesCost
            grdInventory.Item(colInvReturnCost.Index, intIdx).Value = objDailySummary.ReturnCost
            grdInventory.Item(colInvShrinkCost.Index, intIdx).Value = objDailySummary.ShrinkCost
        Next

        grdAccounts.Rows.Clear()
        ' With no account collection the account grid stays empty and the method ends here, before
        ' the sales text boxes below are set.
        If gcolDailySummaryAcct Is Nothing Then Exit Sub

        For Each objDailySummaryAcct In gcolDailySummaryAcct
            intIdx = grdAccounts.Rows.Add()
            grdAccounts.Item(colAcctCode.Index, intIdx).Value = objDailySummaryAcct.AcctCode
            grdAccounts.Item(colAcctDesc.Index, intIdx).Value = objDailySummaryAcct.AcctDesc
            grdAccounts.Item(colAcctType.Index, intIdx).Value = objDailySummaryAcct.AcctType
            grdAccounts.Item(colAcctTotal.Index, intIdx).Value = objDailySummaryAcct.TranAmount
        Next

        ' Preset to zero so a missing key "1" or "2" still shows a value.
        txtCashSales.Text = "0.00"
        txtCreditSales.Text = "0.00"
        txtTotalSales.Text = "0.00"

        ' The entry stored under key "2" feeds the cash sales box; this block must run before the
        ' key "1" block, which reads the cash box back.
        If gcolDailySummaryAcct.Contains("2") Then
            objDailySummaryAcct = CType(gcolDailySummaryAcct.Item("2"), clsDailySummaryAcct)
            txtCashSales.Text = Format(objDailySummaryAcct.TranAmount, CURRENCY_FORMAT)
        End If

        If gcolDailySummaryAcct.Contains("1") Then
            objDailySummaryAcct = CType(gcolDailySummaryAcct.Item("1"), clsDailySummaryAcct)
            txtTotalSales.Text = Format(objDailySummaryAcct.TranAmount, CURRENCY_FORMAT)
            ' Credit is the key "1" amount minus the cash value parsed back from its text box with
            ' Val, e.g. 500 - 320 = 180; with no key "2" the cash box holds "0.00", so credit
            ' equals the total.
            txtCreditSales.Text = Format(objDailySummaryAcct.TranAmount - Val(txtCashSales.Text), CURRENCY_FORMAT)
        End If

        ' Keeps the normal path from falling into the error handler.
        Exit Sub
ErrHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Empties every summary box and grid rather than writing zeros, used when there is no data for
    ''' the date.
    ''' </summary>
    Private Sub subClearAllFields()
        txtCashSales.Clear()
        txtCreditSales.Clear()
        txtTotalSales.Clear()

        txtNetSalesRetail.Clear()
        txtNetSalesCost.Clear()

        txtNetReturnsRetail.Clear()
        txtNetReturnsCost.Clear()

        txtTotalDiscount.Clear()
        txtTotalPromotion.Clear()
        txtTotalTax.Clear()
        txtSalesMargin.Clear()

        txtPurchasesRetail.Clear()
        txtPurchasesCost.Clear()

        txtRtvRetail.Clear()
        txtRtvCost.Clear()

        txtShrinkageRetail.Clear()
        txtShrinkageCost.Clear()

        txtOpeningStockRetail.Clear()
        txtOpeningStockCost.Clear()

        txtClosingStockRetail.Clear()
        txtClosingStockCost.Clear()

        grdSales.Rows.Clear()
        grdInventory.Rows.Clear()
        grdAccounts.Rows.Clear()
    End Sub
#End Region

#Region "Handling Aggregation"

    ''' <summary>
    ''' Quantity columns, visible only at Sku level.
    ''' </summary>
    Private Sub subShowHideSkuColumns(ByVal isVisible As Boolean)
        grdSales.Columns(colSalesQty.Index).Visible = isVisible

        grdInventory.Columns(colInvOnOrderQty.Index).Visible = isVisible
        grdInventory.Columns(colInvOpeningQty.Index).Visible = isVisible
        grdInventory.Columns(colInvPurchaseQty.Index).Visible = isVisible
        grdInventory.Columns(colInvRtvQty.Index).Visible = isVisible
        grdInventory.Columns(colInvSalesQty.Index).Visible = isVisible
        grdInventory.Columns(colInvCustRetQty.Index).Visible = isVisible
        grdInventory.Columns(colInvShrinkageQty.Index).Visible = isVisible
    End Sub

    ''' <summary>
    ''' Cost columns of the inventory grid, visible only at Dept level.
    ''' </summary>
    Private Sub subShowHideDeptColumns(ByVal isVisible As Boolean)
        grdInventory.Columns(colInvOpeningCost.Index).Visible = isVisible
        grdInventory.Columns(colInvPurCost.Index).Visible = isVisible
        grdInventory.Columns(colInvRtvCost.Index).Visible = isVisible
        grdInventory.Columns(colInvSalesCost.Index).Visible = isVisible
        grdInventory.Columns(colInvReturnCost.Index).Visible = isVisible
        grdInventory.Columns(colInvShrinkCost.Index).Visible = isVisible
    End Sub

    Private Sub cboAggrLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAggrLevel.SelectedIndexChanged
        subAggrLevelChange()
    End Sub

    Private Sub subAggrLevelChange()
        ' Case Else covers the Sku level and also the case of no selection.
        Select Case cboAggrLevel.SelectedItem
            Case LEVEL_DEPT
                subShowHideDeptColumns(True)
                subShowHideSkuColumns(False)
                grdSales.Columns(colSalesSku.Index).HeaderText = LEVEL_DEPT
                grdInventory.Columns(colInvSku.Index).HeaderText = LEVEL_DEPT
            Case Else
                subShowHideDeptColumns(False)
                subShowHideSkuColumns(True)
                grdSales.Columns(colSalesSku.Index).HeaderText = LEVEL_SKU
                grdInventory.Columns(colInvSku.Index).HeaderText = LEVEL_SKU
        End Select
        ' Redraws because the source collection, the zero-sales filter and the row fields all
        ' depend on the level; the loaded data is reused as is.
        subRefreshDetails()
    End Sub
#End Region

#Region "Button Click Event"
    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        ' The current date comes from the text box, so it must hold a date CDate can parse.
        Dim dtActivityDate As Date = CDate(txtTranDate.Text)
        dtActivityDate = dtActivityDate.AddDays(-1)
        txtTranDate.Text = displayDate(dtActivityDate)
        ' Both data sources are reloaded for the new date before the redraw, keeping the inventory
        ' and account figures on the same day.
        gobjDailySummary = New clsDailySummaryInventory(CInt(Val(txtWhId.Text)), dtActivityDate)
        gcolDailySummaryAcct = clsDailySummaryAcct.getDailyAcctSummary(CInt(Val(txtWhId.Text)), dtActivityDate)
        subRefreshDetails()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim dtActivityDate As Date = CDate(txtTranDate.Text)
        ' Same steps as Previous, one day forward.
        dtActivityDate = dtActivityDate.AddDays(1)
        txtTranDate.Text = displayDate(dtActivityDate)
        gobjDailySummary = New clsDailySummaryInventory(CInt(Val(txtWhId.Text)), dtActivityDate)
        gcolDailySummaryAcct = clsDailySummaryAcct.getDailyAcctSummary(CInt(Val(txtWhId.Text)), dtActivityDate)
        subRefreshDetails()
    End Sub

    Private Sub cmdDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDateLu.Click
        Dim dtActivityDate As Date
        ' The lookup starts from the date currently shown.
        dtActivityDate = fnDateLookup(CDate(txtTranDate.Text), Date.MinValue, Date.MinValue)
        ' A Date compared with Nothing matches its default value, so a lookup returning the
        ' default leaves the current date and data untouched.
        If dtActivityDate = Nothing Then Exit Sub
        txtTranDate.Text = displayDate(dtActivityDate)
        gobjDailySummary = New clsDailySummaryInventory(CInt(Val(txtWhId.Text)), dtActivityDate)
        gcolDailySummaryAcct = clsDailySummaryAcct.getDailyAcctSummary(CInt(Val(txtWhId.Text)), dtActivityDate)
        subRefreshDetails()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closes the form; the loaded data is held only in this form's fields.
        Me.Close()
    End Sub
#End Region

End Class
