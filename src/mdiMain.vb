' Main MDI window of the program: it opens work screens and reports from its menu, enables menu
' items from the current user's access rights and licence state, and ends the session when it
' closes. showForm shows the window, which raises Load; Load parents the shared default form
' instances, runs RefreshUserAccess, fills the status bar from rv_global and sets the help file
' path, which showForm then checks. Screens reached through a form's default instance are single
' shared windows, while the POS and general report handlers create a new form on every click.
' Closing this window logs out and exits the whole application.
Imports System.Windows.Forms
Imports System.IO
Public Class mdiMain

    Private m_ChildFormNumber As Integer = 0

    ''' <summary>
    ''' Displays the main window and then adjusts it for licence state and help file availability.
    ''' </summary>
    Public Sub showForm()
        '------------------------------------------------------------------------
        'open the form
        Me.Show()

        ' Any licence status other than Valid, PartiallyExpired included, puts the trial
        ' background image in the MDI client area behind the child windows.
        If rv_global.LicenceStatus <> clsUserLic.eLicenceStatus.Valid Then
            Me.BackgroundImage = My.Resources.TrialVersion
        End If

        ' This check must follow Me.Show: the first Show raises Load, and Load is what sets
        ' hpMain.HelpNamespace, so testing earlier would look at an unset path. With the file
        ' missing, F1 help is switched off for this window, while the Contents and Index items
        ' repeat the check on each click.
        If Not (File.Exists(hpMain.HelpNamespace)) Then
            hpMain.SetShowHelp(Me, False)
        End If
    End Sub


    ''' <summary>
    ''' The four layout handlers pass a MdiLayout value to LayoutMdi, which rearranges only this
    ''' window's MDI children; pop-out sale windows are not children and are left where they are.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles CascadeToolStripMenuItem.Click
        '------------------------------------------------------------------------
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles TileVerticalToolStripMenuItem.Click
        '------------------------------------------------------------------------
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles TileHorizontalToolStripMenuItem.Click
        '------------------------------------------------------------------------
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    ''' <summary>
    ''' ArrangeIcons lines up only minimised children along the bottom of the client area; restored
    ''' or maximised children do not move.
    ''' </summary>
    Private Sub ArrangeIconsToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles ArrangeIconsToolStripMenuItem.Click
        '------------------------------------------------------------------------
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles CloseAllToolStripMenuItem.Click
        '------------------------------------------------------------------------
        For Each ChildForm As Form In Me.MdiChildren
            ' MdiChildren returns an array snapshot, so closing children inside the loop does not
            ' disturb the iteration. A child that cancels its own closing stays open, and windows
            ' opened without a parent, such as pop-out sales, are not touched.
            ChildForm.Close()
        Next
    End Sub

    Private Sub DailyActivitySummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyActivitySummaryToolStripMenuItem.Click
        '------------------------------------------------------------------------
        'open the form

        rptDailySummary.showForm()

    End Sub

    Private Sub SalesToolStripMenuItem_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles SalesToolStripMenuItem.Click

        ' A new POS form for each click, so several sales can be open at once; setting MdiParent
        ' before Show makes it appear inside this window from the start.
        Dim frmSale As New frmPOS
        frmSale.MdiParent = Me
        frmSale.Show()

    End Sub

    Private Sub ReplenishmentReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplenishmentReportToolStripMenuItem.Click
        '------------------------------------------------------------------------
        frmReplReport.Show()
        ' Show comes first here. Load already parented this default instance, but once the user
        ' closes it, the default instance is disposed and the next use creates a fresh one with no
        ' parent, so this assignment moves the new window back inside the MDI area.
        frmReplReport.MdiParent = Me
    End Sub

    ''' <summary>
    ''' Each click passes a newly constructed clsOrder to the single shared editor instance.
    ''' </summary>
    Private Sub PurchaseOrderCreateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOrderCreateToolStripMenuItem.Click
        '------------------------------------------------------------------------
        frmPoEdit.showForm(New clsOrder)
        ' Same re-parenting after showing as the replenishment handler, for the same reason.
        frmPoEdit.MdiParent = Me
    End Sub

    ''' <summary>
    ''' Pattern shared by every general report handler: a new frmGenReport is parented and shown
    ''' first, then a clsGenReport built from the report type and that same form is handed to
    ''' showReport. Each menu item is gated in RefreshUserAccess by the same report type its handler
    ''' passes here, so adding a report means keeping both places in step.
    ''' </summary>
    Private Sub PurchaseOrderFindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOrderFindToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.PoFind, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler serves the PO receiving item and the next one serves the ad
    ''' hoc receiving item. Both drive the same shared frmPoRecv instance through different showForm
    ''' methods, and both items need Edit access.
    ''' </summary>
    Private Sub AdhocReceivingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POReceivingToolStripMenuItem.Click
        '------------------------------------------------------------------------
        frmPoRecv.showFormCreatePORecv()
        frmPoRecv.MdiParent = Me
    End Sub

    Private Sub AdhocReceivingToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdhocReceivingToolStripMenuItem.Click
        '------------------------------------------------------------------------
        frmPoRecv.showFormCreateAdhocRecv()
        frmPoRecv.MdiParent = Me
    End Sub

    Private Sub GeneralExpensesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralExpensesToolStripMenuItem.Click
        '------------------------------------------------------------------------
        frmEntryGuide.Show()
        frmEntryGuide.MdiParent = Me
    End Sub

    Private Sub ToolStripSales_Click _
        (ByVal sender As System.Object, _
        ByVal e As System.EventArgs)

        Dim frmSale As New frmPOS
        frmSale.MdiParent = Me
        frmSale.Show()

    End Sub

    ''' <summary>
    ''' Runs however the window closes, including the Close menu item, so the session is always
    ''' logged out before the process ends.
    ''' </summary>
    Private Sub mdiMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '-------------------------------------------------------------------------
        'write this to the audit file
        clsAudit.Logout()

        'Log User Off
        rv_global.LogoutUser()

        ' A sale window popped out of this window is not its child and would keep the program
        ' running: closing the main window ends the program.
        Application.Exit()
    End Sub

    Private Sub mdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '--------------------------------------------------------------------------
        'Set the parents of all the forms floating around.
        'Other forms like the Select dialog box forms will get 
        'the current active form as the parent and so these forms
        'are not floating around and they are done in the MainLogic()
        'along with initialiation of other variables.

        'Reports

        rptDailySummary.MdiParent = Me
        ' Parenting these shared instances here lets later Show calls open them inside this
        ' window; handlers still reassign the parent because a closed default instance is replaced
        ' by an unparented one.
        frmReplReport.MdiParent = Me

        'PO
        frmPoRecv.MdiParent = Me

        'Receipt
        frmPoRecv.MdiParent = Me
        frmEntryGuide.MdiParent = Me

        ' Runs during the first Show, so the menu has its enabled state before the window is
        ' drawn.
        RefreshUserAccess()

        tssInfo.Text = Me.Text
        ' The leading spaces separate the status bar panels. With CurPosId 3 this panel reads POS
        ' : POS3 after the padding.
        tssPOS.Text = "             POS : POS" & rv_global.CurPosId
        tssUser.Text = "            User : " & rv_global.CurUserId
        tssStore.Text = "           Store : " & rv_global.CurStoreId
        tssWh.Text = "              Warehouse : " & rv_global.CurWhId

        'set the date
        tssWhDate.Text = "              System Date : " & displayDate(rv_global.getWhDate.WhDate)

        ' The help file is expected beside the executable; showForm and both help menu handlers
        ' read this path.
        hpMain.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\iRetail.chm"
    End Sub

    ''' <summary>
    ''' Sets each gated menu item's Enabled from rv_global.isUserHasAccess, keyed by a form's Name
    ''' read from its default instance, by a clsGenReport report type or, for Excel reports, by a
    ''' fixed string. Access level is Edit for receiving, cycle count, transfers, SKU transform and
    ''' general expenses, Delete for purge, and Any elsewhere. Items not named here keep whatever
    ''' state they had. Changing a form's Name changes the key it is checked under.
    ''' </summary>
    Public Sub RefreshUserAccess()
        'Sales
        SalesToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPOS.Name, clsUserAccess.eAccessTypes.Any)
        ' Both sales entries, docked and pop-out, use the POS form's key, so rights to one are
        ' rights to the other.
        SalesPopOutToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPOS.Name, clsUserAccess.eAccessTypes.Any)
        SalesHistoryToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.SalesHistory, clsUserAccess.eAccessTypes.Any)

        'Purchase Order
        ReplenishmentReportToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmReplReport.Name, clsUserAccess.eAccessTypes.Any)
        PurchaseOrderCreateToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPoEdit.Name, clsUserAccess.eAccessTypes.Any)
        PurchaseOrderFindToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.PoFind, clsUserAccess.eAccessTypes.Any)

        'Merchandise Receiving
        POReceivingToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPoRecv.Name, clsUserAccess.eAccessTypes.Edit)
        AdhocReceivingToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPoRecv.Name, clsUserAccess.eAccessTypes.Edit)
        ReceiptFindToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.RecvFind, clsUserAccess.eAccessTypes.Any)

        'Vendor Return Merchandise
        VendorReturnsToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmRtv.Name, clsUserAccess.eAccessTypes.Any)
        RTVListToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.RtvList, clsUserAccess.eAccessTypes.Any)

        'Inventory Cycle Count
        InventoryCycleCountToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmCycleCount.Name, clsUserAccess.eAccessTypes.Edit)

        'Transfers
        TransfersToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmTransfer.Name, clsUserAccess.eAccessTypes.Edit)
        TransferListToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.TransferList, clsUserAccess.eAccessTypes.Any)

        'Transform SKU
        TransformSKUToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmSkuTransform.Name, clsUserAccess.eAccessTypes.Edit)
        SkuTransformListToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.SkuTransformList, clsUserAccess.eAccessTypes.Any)

        'Accounting
        AccountPayableToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmAcctPayable.Name, clsUserAccess.eAccessTypes.Any)
        AccountReceivableToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmAcctReceivable.Name, clsUserAccess.eAccessTypes.Any)
        GeneralExpensesToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmEntryGuide.Name, clsUserAccess.eAccessTypes.Edit)

        'Accounting->Inter Register Transfers
        InterRegisterTransfersToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmInterRegisterXfers.Name, clsUserAccess.eAccessTypes.Any)
        InterRegisterTransfersToolStripMenuItem1.Enabled = rv_global.isUserHasAccess(frmInterRegisterXfers.Name, clsUserAccess.eAccessTypes.Any)

        'Accounting->Register Counting
        RegisterCountingToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmRegisterCount.Name, clsUserAccess.eAccessTypes.Any)

        'SKU Master
        MaintainToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmSkuMaster.Name, clsUserAccess.eAccessTypes.Any)

        'Inventory
        InventoryToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmInventory.Name, clsUserAccess.eAccessTypes.Any)

        'Aliases
        AliasesToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmSkuAlias.Name, clsUserAccess.eAccessTypes.Any)

        'Party Master
        PartyMasterToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPartyMaster.Name, clsUserAccess.eAccessTypes.Any)

        'Register Master
        RegisterMasterToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmRegisterMaster.Name, clsUserAccess.eAccessTypes.Any)

        'Register Update
        RegisterUpdateToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmRegisterCount.Name, clsUserAccess.eAccessTypes.Any)

        'DiscountMaster
        DiscountMasterToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmDiscountMaster.Name, clsUserAccess.eAccessTypes.Any)

        'Department
        DepartmentMasterToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmDept.Name, clsUserAccess.eAccessTypes.Any)

        'Promotions
        PromotionsToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPromotion.Name, clsUserAccess.eAccessTypes.Any)

        'User Maintenance
        UserMaintenanceToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmUserEdit.Name, clsUserAccess.eAccessTypes.Any)

        'Register Counting
        RegisterUpdateToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmRegisterCount.Name, clsUserAccess.eAccessTypes.Any)

        'Sys Parameters
        SystemParametersToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmSysParam.Name, clsUserAccess.eAccessTypes.Any)

        'Store Closure
        StoreClosureToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmStoreClosure.Name, clsUserAccess.eAccessTypes.Any)

        'Daily Activity Summary
        DailyActivitySummaryToolStripMenuItem.Enabled = rv_global.isUserHasAccess(rptDailySummary.Name, clsUserAccess.eAccessTypes.Any)

        'Daily Balance Sheet
        DailyBalanceSheetToolStripMenuItem.Enabled = rv_global.isUserHasAccess(rptDailyBalanceSheet.Name, clsUserAccess.eAccessTypes.Any)

        'Daily Balance Sheet Job
        DailyBalanceSheetJobToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmDailyBalSheetJob.Name, clsUserAccess.eAccessTypes.Any)

        'Warehouse Maintenance
        WarehouseMasterToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmWhMaster.Name, clsUserAccess.eAccessTypes.Any)

        'Store Maintenance
        StoreMasterToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmStoreMaster.Name, clsUserAccess.eAccessTypes.Any)

        'Profit & Loss Account
        MonthEndJobToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmProfitLossAccount.Name, clsUserAccess.eAccessTypes.Any)

        'p&l
        ProfitandLossAccountToolStripMenuItem.Enabled = rv_global.isUserHasAccess(rptProfitLossAccount.Name, clsUserAccess.eAccessTypes.Any)

        'Purge All
        PurgeAllToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmPurgeAll.Name, clsUserAccess.eAccessTypes.Delete)

        'Inital Inventory Screen
        InitialInventorySetupToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmInitialInventory.Name, clsUserAccess.eAccessTypes.Any)

        'Inventory Counting Screen
        InventoryCountingToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmInvCount.Name, clsUserAccess.eAccessTypes.Any)

        'Barcode Printing
        PrintBarcodesToolStripMenuItem.Enabled = rv_global.isUserHasAccess(frmLabel.Name, clsUserAccess.eAccessTypes.Any)
        ' The barcode item is hidden on every call whatever the access check returned; its Enabled
        ' still follows the user's rights.
        PrintBarcodesToolStripMenuItem.Visible = False


        ' Report list items, keyed by the report type their click handler passes to clsGenReport.
        AccountTransactionHistoryToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.Ledger, clsUserAccess.eAccessTypes.Any)
        PurchaseOrderFindToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.PoFind, clsUserAccess.eAccessTypes.Any)
        ReceiptFindToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.RecvFind, clsUserAccess.eAccessTypes.Any)
        RTVListToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.RtvList, clsUserAccess.eAccessTypes.Any)
        InventoryCycleCountToolStripMenuItem1.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.InvCountList, clsUserAccess.eAccessTypes.Any)
        TransferListToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.TransferList, clsUserAccess.eAccessTypes.Any)
        SkuTransformListToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.SkuTransformList, clsUserAccess.eAccessTypes.Any)
        POSTransactionHistoryToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.PosSaleList, clsUserAccess.eAccessTypes.Any)
        StockLedgerToolStripMenuItem.Enabled = rv_global.isUserHasAccess(clsGenReport.eReportTypes.StockLedger, clsUserAccess.eAccessTypes.Any)

        'Excel Reports
        ExcelReportsToolStripMenuItem.Enabled = rv_global.isUserHasAccess("rptExcelReports", clsUserAccess.eAccessTypes.Any)
        'Check if Excel Reports Template file is Present before showing the menu
        ExcelReportsToolStripMenuItem.Visible = My.Computer.FileSystem.FileExists(clsSetup.IRETAIL_BASE_DIRECTORY & "\iRetailReports.xls")
        ' Runs after every access check so it overrides them: a partially expired licence turns
        ' off purchasing, receiving, stock movement, master data, daily and month end jobs, purge
        ' and the report tree, whatever the user's rights. Items left out of this list, such as
        ' sales, payables, receivables, general expenses and the ledger, POS and stock history
        ' reports, keep their access-based state. This method never sets
        ' GeneralReportToolStripMenuItem to True, so it does not turn that item back on.
        If (rv_global.LicenceStatus = clsUserLic.eLicenceStatus.PartiallyExpired) Then
            ReplenishmentReportToolStripMenuItem.Enabled = False
            PurchaseOrderCreateToolStripMenuItem.Enabled = False
            PurchaseOrderFindToolStripMenuItem.Enabled = False
            POReceivingToolStripMenuItem.Enabled = False
            AdhocReceivingToolStripMenuItem.Enabled = False
            ReceiptFindToolStripMenuItem.Enabled = False
            VendorReturnsToolStripMenuItem.Enabled = False
            RTVListToolStripMenuItem.Enabled = False
            InventoryCycleCountToolStripMenuItem.Enabled = False
            TransfersToolStripMenuItem.Enabled = False
            TransferListToolStripMenuItem.Enabled = False
            TransformSKUToolStripMenuItem.Enabled = False
            SkuTransformListToolStripMenuItem.Enabled = False
            InterRegisterTransfersToolStripMenuItem.Enabled = False
            RegisterCountingToolStripMenuItem.Enabled = False
            MaintainToolStripMenuItem.Enabled = False
            AliasesToolStripMenuItem.Enabled = False
            PartyMasterToolStripMenuItem.Enabled = False
            RegisterMasterToolStripMenuItem.Enabled = False
            RegisterUpdateToolStripMenuItem.Enabled = False
            DiscountMasterToolStripMenuItem.Enabled = False
            DepartmentMasterToolStripMenuItem.Enabled = False
            PromotionsToolStripMenuItem.Enabled = False
            UserMaintenanceToolStripMenuItem.Enabled = False
            RegisterUpdateToolStripMenuItem.Enabled = False
            SystemParametersToolStripMenuItem.Enabled = False
            DailyActivitySummaryToolStripMenuItem.Enabled = False
            DailyBalanceSheetToolStripMenuItem.Enabled = False
            DailyBalanceSheetJobToolStripMenuItem.Enabled = False
            WarehouseMasterToolStripMenuItem.Enabled = False
            StoreMasterToolStripMenuItem.Enabled = False
            MonthEndJobToolStripMenuItem.Enabled = False
            ProfitandLossAccountToolStripMenuItem.Enabled = False
            PurgeAllToolStripMenuItem.Enabled = False
            InitialInventorySetupToolStripMenuItem.Enabled = False
            InventoryCountingToolStripMenuItem.Enabled = False
            PurchaseOrderFindToolStripMenuItem.Enabled = False
            ReceiptFindToolStripMenuItem.Enabled = False
            RTVListToolStripMenuItem.Enabled = False
            InventoryCycleCountToolStripMenuItem1.Enabled = False
            TransferListToolStripMenuItem.Enabled = False
            SkuTransformListToolStripMenuItem.Enabled = False
            GeneralReportToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub ReceiptFindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceiptFindToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.RecvFind, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    ''' <summary>
    ''' No MdiParent is set here; placement is left to showForm, as in the other handlers that only
    ''' call showForm.
    ''' </summary>
    Private Sub AccountPayableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountPayableToolStripMenuItem.Click
        frmAcctPayable.showForm()
    End Sub
    ''' <summary>
    ''' Setting the parent before Show keeps the shared SKU master window inside the MDI area even
    ''' when its default instance has just been recreated.
    ''' </summary>
    Private Sub MaintainToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaintainToolStripMenuItem.Click
        frmSkuMaster.MdiParent = Me
        frmSkuMaster.Show()

    End Sub

    Private Sub InventoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryToolStripMenuItem.Click
        frmInventory.MdiParent = Me
        frmInventory.Show()
    End Sub

    Private Sub PartyMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartyMasterToolStripMenuItem.Click
        frmPartyMaster.MdiParent = Me
        frmPartyMaster.Show()
    End Sub

    Private Sub RegisterMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterMasterToolStripMenuItem.Click
        frmRegisterMaster.MdiParent = Me
        frmRegisterMaster.Show()
    End Sub

    Private Sub InterRegisterTransfersToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterRegisterTransfersToolStripMenuItem1.Click
        ' The Masters entry opens the same form as the Accounting entry. Both entries get the
        ' same access check in RefreshUserAccess.
        frmInterRegisterXfers.showForm()
    End Sub

    Private Sub InterRegisterTransfersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterRegisterTransfersToolStripMenuItem.Click
        frmInterRegisterXfers.showForm()
    End Sub

    ''' <summary>
    ''' Register Update and Register Counting open the same shared frmRegisterCount window and are
    ''' gated by the same key.
    ''' </summary>
    Private Sub RegisterUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterUpdateToolStripMenuItem.Click
        frmRegisterCount.MdiParent = Me
        frmRegisterCount.Show()
    End Sub

    Private Sub PromotionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PromotionsToolStripMenuItem.Click
        frmPromotion.MdiParent = Me
        frmPromotion.Show()
    End Sub

    Private Sub AccountReceivableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountReceivableToolStripMenuItem.Click
        frmAcctReceivable.MdiParent = Me
        frmAcctReceivable.Show()
    End Sub

    ''' <summary>
    ''' Despite its name, this serves the cycle count item and opens frmCycleCount; the inventory
    ''' counting item has its own handler further down, which opens frmInvCount.
    ''' </summary>
    Private Sub InventoryCountingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryCycleCountToolStripMenuItem.Click
        frmCycleCount.showForm()
    End Sub

    Private Sub RegisterCountingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterCountingToolStripMenuItem.Click
        frmRegisterCount.MdiParent = Me
        frmRegisterCount.Show()
    End Sub

    ''' <summary>
    ''' The splash form is reused as the About box here, parented to this window.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmSplash.MdiParent = Me
        frmSplash.showSplash(False)
    End Sub

    Private Sub TransfersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransfersToolStripMenuItem.Click
        frmTransfer.MdiParent = Me
        frmTransfer.showForm()
    End Sub

    Private Sub TransformSKUToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransformSKUToolStripMenuItem.Click
        frmSkuTransform.MdiParent = Me
        frmSkuTransform.Show()
    End Sub

    Private Sub SalesHistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesHistoryToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.SalesHistory, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    ''' <summary>
    ''' Opens the report tree; RefreshUserAccess never enables this item, it only disables it under
    ''' a partially expired licence.
    ''' </summary>
    Private Sub GeneralReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralReportToolStripMenuItem.Click
        frmReportTree.MdiParent = Me
        frmReportTree.Show()
    End Sub

    Private Sub VendorReturnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendorReturnsToolStripMenuItem.Click
        frmRtv.MdiParent = Me
        frmRtv.Show()
    End Sub

    Private Sub UserMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserMaintenanceToolStripMenuItem.Click
        frmUserEdit.showForm()
    End Sub

    Private Sub OrderAgingReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which writes the audit logout, logs the user off and calls
    ''' Application.Exit, so this item ends the program rather than just the window.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' RefreshUserAccess never changes this item or the password item, so neither user rights nor
    ''' licence state disable them.
    ''' </summary>
    Private Sub LogoutUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoutUserToolStripMenuItem.Click
        frmLogoutUser.showForm()
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        frmChangePassword.showForm()
    End Sub

    Private Sub RTVListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTVListToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.RtvList, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub TransferListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransferListToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.TransferList, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub SkuTransformListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkuTransformListToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.SkuTransformList, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub InventoryCycleCountToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryCycleCountToolStripMenuItem1.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.InvCountList, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub AliasesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AliasesToolStripMenuItem.Click
        frmSkuAlias.showForm()
    End Sub

    Private Sub DiscountMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscountMasterToolStripMenuItem.Click
        frmDiscountMaster.showForm(Nothing)
    End Sub


    Private Sub SystemParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemParametersToolStripMenuItem.Click
        frmSysParam.showForm()
    End Sub

    Private Sub StoreClosureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoreClosureToolStripMenuItem.Click
        frmStoreClosure.showForm()
    End Sub

    Private Sub DailyBalanceSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyBalanceSheetToolStripMenuItem.Click
        rptDailyBalanceSheet.showForm()
    End Sub

    Private Sub DailyBalanceSheetJobToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyBalanceSheetJobToolStripMenuItem.Click
        frmDailyBalSheetJob.showForm()
    End Sub

    Private Sub GeneralExpenseReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralExpenseReportToolStripMenuItem.Click
        rptGenExpenses.showForm()
    End Sub

    Private Sub ReasonMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReasonMasterToolStripMenuItem.Click
        frmReason.showForm(Nothing)
    End Sub

    Private Sub VatTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VatTransactionsToolStripMenuItem.Click
        frmVatTran.MdiParent = Me
        frmVatTran.showForm()
    End Sub

    Private Sub GeneralLedgerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccountTransactionHistoryToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.Ledger, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub POSTransactionHistoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles POSTransactionHistoryToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.PosSaleList, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub StockLedgerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockLedgerToolStripMenuItem.Click
        Dim frmGeny As New frmGenReport
        frmGeny.MdiParent = Me
        frmGeny.Show()
        Dim genReport As New clsGenReport(clsGenReport.eReportTypes.StockLedger, frmGeny)
        frmGeny.showReport(genReport)
    End Sub

    Private Sub DepartmentMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentMasterToolStripMenuItem.Click
        frmDept.MdiParent = Me
        frmDept.showForm(Nothing)
    End Sub

    Private Sub WarehouseMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WarehouseMasterToolStripMenuItem.Click
        frmWhMaster.MdiParent = Me
        frmWhMaster.showForm()
    End Sub

    Private Sub StoreMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StoreMasterToolStripMenuItem.Click
        frmStoreMaster.MdiParent = Me
        frmStoreMaster.showForm()
    End Sub


    ''' <summary>
    ''' No MdiParent: the sale window is a separate top-level window, untouched by Close All and the
    ''' layout commands, and FormClosed of this window ends it together with the program.
    ''' </summary>
    Private Sub SalesPopOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesPopOutToolStripMenuItem.Click
        Dim frmSale As New frmPOS
        frmSale.Show()
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        ' The file is checked on every click, not only at startup; a missing file gives a blocking
        ' message naming the path searched instead of a failed help call.
        If Not (File.Exists(hpMain.HelpNamespace)) Then
            mesgHandler("Help file doesn't exist at " & hpMain.HelpNamespace & vbCrLf & _
                         "Point the system parameter to the right help file.", eMesgType.Blocking)
        Else
            Help.ShowHelp(Me, hpMain.HelpNamespace)
        End If
    End Sub

    Private Sub IndexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexToolStripMenuItem.Click
        ' Same existence check and message as the Contents item.
        If Not (File.Exists(hpMain.HelpNamespace)) Then
            mesgHandler("Help file doesn't exist at " & hpMain.HelpNamespace & vbCrLf & _
                         "Point the system parameter to the right help file.", eMesgType.Blocking)
        Else
            ' Mono's ShowHelpIndex does nothing; the viewer shows the index beside the contents.
            Help.ShowHelp(Me, hpMain.HelpNamespace)
        End If
    End Sub

    ''' <summary>
    ''' The month end job and the profit and loss report use two different forms,
    ''' frmProfitLossAccount and rptProfitLossAccount, each gated by its own Name in
    ''' RefreshUserAccess.
    ''' </summary>
    Private Sub MonthEndJobToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthEndJobToolStripMenuItem.Click
        frmProfitLossAccount.MdiParent = Me
        frmProfitLossAccount.showForm()
    End Sub

    Private Sub ProfitandLossAccountToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfitandLossAccountToolStripMenuItem.Click
        rptProfitLossAccount.MdiParent = Me
        rptProfitLossAccount.showForm()
    End Sub

    ''' <summary>
    ''' RefreshUserAccess never gates this item, so neither user rights nor licence state disable
    ''' the connection screen.
    ''' </summary>
    Private Sub DatabaseConnectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatabaseConnectionToolStripMenuItem.Click
        frmDbConnection.MdiParent = Me
        frmDbConnection.subShowForm()
    End Sub

    Private Sub PurgeAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurgeAllToolStripMenuItem.Click
        frmPurgeAll.MdiParent = Me
        frmPurgeAll.Show()
    End Sub

    Private Sub InitialInventorySetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitialInventorySetupToolStripMenuItem.Click
        frmInitialInventory.MdiParent = Me
        frmInitialInventory.showForm()
    End Sub
    Private Sub InventoryCountingToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InventoryCountingToolStripMenuItem.Click
        frmInvCount.MdiParent = Me
        frmInvCount.showForm()

    End Sub

    Private Sub ProductLicenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductLicenceToolStripMenuItem.Click
        frmLicence.MdiParent = Me
        ' Opens the licence form in its updateLicence load method; like the connection item, it is
        ' not gated by rights or licence state.
        frmLicence.showForm(frmLicence.eLoadMethod.updateLicence)

    End Sub

    ''' <summary>
    ''' Starts a new spreadsheet instance through late-bound COM, makes it visible, opens the
    ''' reports workbook from the base directory and runs its macro main with the database DSN, user
    ''' id and password from My.Settings. The menu item is visible only while that workbook exists,
    ''' as checked in RefreshUserAccess.
    ''' </summary>
    Private Sub ExcelReportsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelReportsToolStripMenuItem.Click
        Dim xlApp, xlBk As Object

        ' With this in force, any failure, such as no Excel.Application registered, a missing
        ' workbook or no main macro, is skipped without a message and the following lines still
        ' run, failing silently as well.
        On Error Resume Next

        xlApp = CreateObject("Excel.Application")
        xlApp.Visible = True
        xlBk = xlApp.Workbooks.Open(clsSetup.IRETAIL_BASE_DIRECTORY & "\iRetailReports.xls")
        xlApp.Run("main", My.Settings.dbDSN, My.Settings.dbUserId, My.Settings.dbPassword)
        ' Clearing xlApp only drops this reference; the visible application and its workbook stay
        ' open for the user.
        xlApp = Nothing
    End Sub

    ''' <summary>
    ''' RefreshUserAccess hides this item on each call; when shown, it opens the shared label form
    ''' inside this window.
    ''' </summary>
    Private Sub PrintBarcodesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintBarcodesToolStripMenuItem.Click
        frmLabel.MdiParent = Me
        frmLabel.Show()
    End Sub
End Class
