<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductLicenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.PointofSaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalesPopOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalesHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.POSTransactionHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogoutUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurchaseOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReplenishmentReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurchaseOrderCreateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MerchandiseReceivingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.POReceivingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdhocReceivingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VendorReturnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryCycleCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TransfersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TransformSKUToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryCountingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PurchaseOrderFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReceiptFindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RTVListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryCycleCountToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TransferListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SkuTransformListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StockLedgerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountPayableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountReceivableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InterRegisterTransfersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterCountingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VatTransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountTransactionHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MastersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SKUMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaintainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AliasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InitialInventorySetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PartyMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegisterUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InterRegisterTransfersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PromotionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiscountMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReasonMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WarehouseMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StoreMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralExpenseReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DailyActivitySummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DailyBalanceSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonthlyBudgetReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfitandLossAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExcelReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdministrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StoreClosureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DailyBalanceSheetJobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystemParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonthEndJobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatabaseConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurgeAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ssInfo = New System.Windows.Forms.StatusStrip
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssPOS = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssUser = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssStore = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssWh = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssWhDate = New System.Windows.Forms.ToolStripStatusLabel
        Me.hpMain = New System.Windows.Forms.HelpProvider
        Me.PrintBarcodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip.SuspendLayout()
        Me.ssInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem, Me.ProductLicenceToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(165, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'ProductLicenceToolStripMenuItem
        '
        Me.ProductLicenceToolStripMenuItem.Name = "ProductLicenceToolStripMenuItem"
        Me.ProductLicenceToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ProductLicenceToolStripMenuItem.Text = "Product Licence"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        Me.NewWindowToolStripMenuItem.Visible = False
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(68, 20)
        Me.WindowsMenu.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PointofSaleToolStripMenuItem, Me.InventorToolStripMenuItem, Me.AccountingToolStripMenuItem, Me.MastersToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.AdministrationToolStripMenuItem, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(968, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'PointofSaleToolStripMenuItem
        '
        Me.PointofSaleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesToolStripMenuItem, Me.SalesPopOutToolStripMenuItem, Me.SalesHistoryToolStripMenuItem, Me.POSTransactionHistoryToolStripMenuItem, Me.ChangePasswordToolStripMenuItem, Me.LogoutUserToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.PointofSaleToolStripMenuItem.Name = "PointofSaleToolStripMenuItem"
        Me.PointofSaleToolStripMenuItem.Size = New System.Drawing.Size(85, 20)
        Me.PointofSaleToolStripMenuItem.Text = "&Point of Sale"
        '
        'SalesToolStripMenuItem
        '
        Me.SalesToolStripMenuItem.Image = CType(resources.GetObject("SalesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalesToolStripMenuItem.Name = "SalesToolStripMenuItem"
        Me.SalesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.SalesToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SalesToolStripMenuItem.Text = "Sales"
        '
        'SalesPopOutToolStripMenuItem
        '
        Me.SalesPopOutToolStripMenuItem.Name = "SalesPopOutToolStripMenuItem"
        Me.SalesPopOutToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SalesPopOutToolStripMenuItem.Text = "Sales (Pop Out)"
        '
        'SalesHistoryToolStripMenuItem
        '
        Me.SalesHistoryToolStripMenuItem.Name = "SalesHistoryToolStripMenuItem"
        Me.SalesHistoryToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SalesHistoryToolStripMenuItem.Text = "Sales History"
        '
        'POSTransactionHistoryToolStripMenuItem
        '
        Me.POSTransactionHistoryToolStripMenuItem.Name = "POSTransactionHistoryToolStripMenuItem"
        Me.POSTransactionHistoryToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.POSTransactionHistoryToolStripMenuItem.Text = "POS Transaction History"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'LogoutUserToolStripMenuItem
        '
        Me.LogoutUserToolStripMenuItem.Name = "LogoutUserToolStripMenuItem"
        Me.LogoutUserToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.LogoutUserToolStripMenuItem.Text = "Logout Other User"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(199, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'InventorToolStripMenuItem
        '
        Me.InventorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseOrderToolStripMenuItem, Me.MerchandiseReceivingToolStripMenuItem, Me.VendorReturnsToolStripMenuItem, Me.InventoryCycleCountToolStripMenuItem, Me.TransfersToolStripMenuItem, Me.TransformSKUToolStripMenuItem, Me.InventoryCountingToolStripMenuItem, Me.SearchToolStripMenuItem1, Me.StockLedgerToolStripMenuItem, Me.PrintBarcodesToolStripMenuItem})
        Me.InventorToolStripMenuItem.Name = "InventorToolStripMenuItem"
        Me.InventorToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.InventorToolStripMenuItem.Text = "&Inventory"
        '
        'PurchaseOrderToolStripMenuItem
        '
        Me.PurchaseOrderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReplenishmentReportToolStripMenuItem, Me.PurchaseOrderCreateToolStripMenuItem})
        Me.PurchaseOrderToolStripMenuItem.Name = "PurchaseOrderToolStripMenuItem"
        Me.PurchaseOrderToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.PurchaseOrderToolStripMenuItem.Text = "Purchase Order"
        '
        'ReplenishmentReportToolStripMenuItem
        '
        Me.ReplenishmentReportToolStripMenuItem.Name = "ReplenishmentReportToolStripMenuItem"
        Me.ReplenishmentReportToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ReplenishmentReportToolStripMenuItem.Text = "Replenishment Report"
        '
        'PurchaseOrderCreateToolStripMenuItem
        '
        Me.PurchaseOrderCreateToolStripMenuItem.Name = "PurchaseOrderCreateToolStripMenuItem"
        Me.PurchaseOrderCreateToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PurchaseOrderCreateToolStripMenuItem.Text = "Purchase Order Create"
        '
        'MerchandiseReceivingToolStripMenuItem
        '
        Me.MerchandiseReceivingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POReceivingToolStripMenuItem, Me.AdhocReceivingToolStripMenuItem})
        Me.MerchandiseReceivingToolStripMenuItem.Name = "MerchandiseReceivingToolStripMenuItem"
        Me.MerchandiseReceivingToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MerchandiseReceivingToolStripMenuItem.Text = "Merchandise Receiving"
        '
        'POReceivingToolStripMenuItem
        '
        Me.POReceivingToolStripMenuItem.Name = "POReceivingToolStripMenuItem"
        Me.POReceivingToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.POReceivingToolStripMenuItem.Text = "PO Receiving"
        '
        'AdhocReceivingToolStripMenuItem
        '
        Me.AdhocReceivingToolStripMenuItem.Name = "AdhocReceivingToolStripMenuItem"
        Me.AdhocReceivingToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AdhocReceivingToolStripMenuItem.Text = "Adhoc Receiving"
        '
        'VendorReturnsToolStripMenuItem
        '
        Me.VendorReturnsToolStripMenuItem.Name = "VendorReturnsToolStripMenuItem"
        Me.VendorReturnsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.VendorReturnsToolStripMenuItem.Text = "Vendor Returns"
        '
        'InventoryCycleCountToolStripMenuItem
        '
        Me.InventoryCycleCountToolStripMenuItem.Name = "InventoryCycleCountToolStripMenuItem"
        Me.InventoryCycleCountToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.InventoryCycleCountToolStripMenuItem.Text = "Inventory Cycle Count"
        '
        'TransfersToolStripMenuItem
        '
        Me.TransfersToolStripMenuItem.Name = "TransfersToolStripMenuItem"
        Me.TransfersToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TransfersToolStripMenuItem.Text = "Transfers"
        '
        'TransformSKUToolStripMenuItem
        '
        Me.TransformSKUToolStripMenuItem.Name = "TransformSKUToolStripMenuItem"
        Me.TransformSKUToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TransformSKUToolStripMenuItem.Text = "Transform SKU"
        '
        'InventoryCountingToolStripMenuItem
        '
        Me.InventoryCountingToolStripMenuItem.Name = "InventoryCountingToolStripMenuItem"
        Me.InventoryCountingToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.InventoryCountingToolStripMenuItem.Text = "Inventory Counting"
        '
        'SearchToolStripMenuItem1
        '
        Me.SearchToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseOrderFindToolStripMenuItem, Me.ReceiptFindToolStripMenuItem, Me.RTVListToolStripMenuItem, Me.InventoryCycleCountToolStripMenuItem1, Me.TransferListToolStripMenuItem, Me.SkuTransformListToolStripMenuItem})
        Me.SearchToolStripMenuItem1.Name = "SearchToolStripMenuItem1"
        Me.SearchToolStripMenuItem1.Size = New System.Drawing.Size(196, 22)
        Me.SearchToolStripMenuItem1.Text = "Search"
        '
        'PurchaseOrderFindToolStripMenuItem
        '
        Me.PurchaseOrderFindToolStripMenuItem.Name = "PurchaseOrderFindToolStripMenuItem"
        Me.PurchaseOrderFindToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PurchaseOrderFindToolStripMenuItem.Text = "Purchase Order"
        '
        'ReceiptFindToolStripMenuItem
        '
        Me.ReceiptFindToolStripMenuItem.Name = "ReceiptFindToolStripMenuItem"
        Me.ReceiptFindToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ReceiptFindToolStripMenuItem.Text = "Receipt"
        '
        'RTVListToolStripMenuItem
        '
        Me.RTVListToolStripMenuItem.Name = "RTVListToolStripMenuItem"
        Me.RTVListToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.RTVListToolStripMenuItem.Text = "Vendor Return"
        '
        'InventoryCycleCountToolStripMenuItem1
        '
        Me.InventoryCycleCountToolStripMenuItem1.Name = "InventoryCycleCountToolStripMenuItem1"
        Me.InventoryCycleCountToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.InventoryCycleCountToolStripMenuItem1.Text = "Inventory Cycle Count"
        '
        'TransferListToolStripMenuItem
        '
        Me.TransferListToolStripMenuItem.Name = "TransferListToolStripMenuItem"
        Me.TransferListToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.TransferListToolStripMenuItem.Text = "Transfer"
        '
        'SkuTransformListToolStripMenuItem
        '
        Me.SkuTransformListToolStripMenuItem.Name = "SkuTransformListToolStripMenuItem"
        Me.SkuTransformListToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SkuTransformListToolStripMenuItem.Text = "Sku Transform"
        '
        'StockLedgerToolStripMenuItem
        '
        Me.StockLedgerToolStripMenuItem.Name = "StockLedgerToolStripMenuItem"
        Me.StockLedgerToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.StockLedgerToolStripMenuItem.Text = "Stock Ledger"
        '
        'AccountingToolStripMenuItem
        '
        Me.AccountingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountPayableToolStripMenuItem, Me.AccountReceivableToolStripMenuItem, Me.GeneralExpensesToolStripMenuItem, Me.InterRegisterTransfersToolStripMenuItem, Me.RegisterCountingToolStripMenuItem, Me.VatTransactionsToolStripMenuItem, Me.AccountTransactionHistoryToolStripMenuItem})
        Me.AccountingToolStripMenuItem.Name = "AccountingToolStripMenuItem"
        Me.AccountingToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.AccountingToolStripMenuItem.Text = "&Accounting"
        '
        'AccountPayableToolStripMenuItem
        '
        Me.AccountPayableToolStripMenuItem.Name = "AccountPayableToolStripMenuItem"
        Me.AccountPayableToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AccountPayableToolStripMenuItem.Text = "Account Payable"
        '
        'AccountReceivableToolStripMenuItem
        '
        Me.AccountReceivableToolStripMenuItem.Name = "AccountReceivableToolStripMenuItem"
        Me.AccountReceivableToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AccountReceivableToolStripMenuItem.Text = "Account Receivable"
        '
        'GeneralExpensesToolStripMenuItem
        '
        Me.GeneralExpensesToolStripMenuItem.Name = "GeneralExpensesToolStripMenuItem"
        Me.GeneralExpensesToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.GeneralExpensesToolStripMenuItem.Text = "General Expenses"
        '
        'InterRegisterTransfersToolStripMenuItem
        '
        Me.InterRegisterTransfersToolStripMenuItem.Name = "InterRegisterTransfersToolStripMenuItem"
        Me.InterRegisterTransfersToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.InterRegisterTransfersToolStripMenuItem.Text = "Inter-Register Transfers"
        '
        'RegisterCountingToolStripMenuItem
        '
        Me.RegisterCountingToolStripMenuItem.Name = "RegisterCountingToolStripMenuItem"
        Me.RegisterCountingToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RegisterCountingToolStripMenuItem.Text = "Register Counting"
        '
        'VatTransactionsToolStripMenuItem
        '
        Me.VatTransactionsToolStripMenuItem.Name = "VatTransactionsToolStripMenuItem"
        Me.VatTransactionsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.VatTransactionsToolStripMenuItem.Text = "Vat Transactions"
        '
        'AccountTransactionHistoryToolStripMenuItem
        '
        Me.AccountTransactionHistoryToolStripMenuItem.Name = "AccountTransactionHistoryToolStripMenuItem"
        Me.AccountTransactionHistoryToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AccountTransactionHistoryToolStripMenuItem.Text = "General Ledger"
        '
        'MastersToolStripMenuItem
        '
        Me.MastersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SKUMasterToolStripMenuItem, Me.PartyMasterToolStripMenuItem, Me.RegisterToolStripMenuItem, Me.PromotionsToolStripMenuItem, Me.DiscountMasterToolStripMenuItem, Me.ReasonMasterToolStripMenuItem, Me.DepartmentMasterToolStripMenuItem, Me.WarehouseMasterToolStripMenuItem, Me.StoreMasterToolStripMenuItem})
        Me.MastersToolStripMenuItem.Name = "MastersToolStripMenuItem"
        Me.MastersToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.MastersToolStripMenuItem.Text = "Masters"
        '
        'SKUMasterToolStripMenuItem
        '
        Me.SKUMasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaintainToolStripMenuItem, Me.InventoryToolStripMenuItem, Me.AliasesToolStripMenuItem, Me.InitialInventorySetupToolStripMenuItem})
        Me.SKUMasterToolStripMenuItem.Name = "SKUMasterToolStripMenuItem"
        Me.SKUMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SKUMasterToolStripMenuItem.Text = "SKU Master"
        '
        'MaintainToolStripMenuItem
        '
        Me.MaintainToolStripMenuItem.Name = "MaintainToolStripMenuItem"
        Me.MaintainToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.MaintainToolStripMenuItem.Text = "Maintain SKU"
        '
        'InventoryToolStripMenuItem
        '
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.InventoryToolStripMenuItem.Text = "Inventory By SKU"
        '
        'AliasesToolStripMenuItem
        '
        Me.AliasesToolStripMenuItem.Name = "AliasesToolStripMenuItem"
        Me.AliasesToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AliasesToolStripMenuItem.Text = "SKU Aliases"
        '
        'InitialInventorySetupToolStripMenuItem
        '
        Me.InitialInventorySetupToolStripMenuItem.Name = "InitialInventorySetupToolStripMenuItem"
        Me.InitialInventorySetupToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.InitialInventorySetupToolStripMenuItem.Text = "Initial Inventory Setup"
        '
        'PartyMasterToolStripMenuItem
        '
        Me.PartyMasterToolStripMenuItem.Name = "PartyMasterToolStripMenuItem"
        Me.PartyMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.PartyMasterToolStripMenuItem.Text = "Party Master"
        '
        'RegisterToolStripMenuItem
        '
        Me.RegisterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegisterMasterToolStripMenuItem, Me.RegisterUpdateToolStripMenuItem, Me.InterRegisterTransfersToolStripMenuItem1})
        Me.RegisterToolStripMenuItem.Name = "RegisterToolStripMenuItem"
        Me.RegisterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.RegisterToolStripMenuItem.Text = "Register"
        '
        'RegisterMasterToolStripMenuItem
        '
        Me.RegisterMasterToolStripMenuItem.Name = "RegisterMasterToolStripMenuItem"
        Me.RegisterMasterToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RegisterMasterToolStripMenuItem.Text = "Register Master"
        '
        'RegisterUpdateToolStripMenuItem
        '
        Me.RegisterUpdateToolStripMenuItem.Name = "RegisterUpdateToolStripMenuItem"
        Me.RegisterUpdateToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.RegisterUpdateToolStripMenuItem.Text = "Register Counting"
        '
        'InterRegisterTransfersToolStripMenuItem1
        '
        Me.InterRegisterTransfersToolStripMenuItem1.Name = "InterRegisterTransfersToolStripMenuItem1"
        Me.InterRegisterTransfersToolStripMenuItem1.Size = New System.Drawing.Size(196, 22)
        Me.InterRegisterTransfersToolStripMenuItem1.Text = "Inter-Register Transfers"
        '
        'PromotionsToolStripMenuItem
        '
        Me.PromotionsToolStripMenuItem.Name = "PromotionsToolStripMenuItem"
        Me.PromotionsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.PromotionsToolStripMenuItem.Text = "Promotions"
        '
        'DiscountMasterToolStripMenuItem
        '
        Me.DiscountMasterToolStripMenuItem.Name = "DiscountMasterToolStripMenuItem"
        Me.DiscountMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DiscountMasterToolStripMenuItem.Text = "Discount Master"
        '
        'ReasonMasterToolStripMenuItem
        '
        Me.ReasonMasterToolStripMenuItem.Name = "ReasonMasterToolStripMenuItem"
        Me.ReasonMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ReasonMasterToolStripMenuItem.Text = "Reason Master"
        '
        'DepartmentMasterToolStripMenuItem
        '
        Me.DepartmentMasterToolStripMenuItem.Name = "DepartmentMasterToolStripMenuItem"
        Me.DepartmentMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DepartmentMasterToolStripMenuItem.Text = "Department Master"
        '
        'WarehouseMasterToolStripMenuItem
        '
        Me.WarehouseMasterToolStripMenuItem.Name = "WarehouseMasterToolStripMenuItem"
        Me.WarehouseMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.WarehouseMasterToolStripMenuItem.Text = "Warehouse Master"
        '
        'StoreMasterToolStripMenuItem
        '
        Me.StoreMasterToolStripMenuItem.Name = "StoreMasterToolStripMenuItem"
        Me.StoreMasterToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.StoreMasterToolStripMenuItem.Text = "Store Master"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralReportToolStripMenuItem, Me.GeneralExpenseReportToolStripMenuItem, Me.DailyActivitySummaryToolStripMenuItem, Me.DailyBalanceSheetToolStripMenuItem, Me.MonthlyBudgetReportToolStripMenuItem, Me.ProfitandLossAccountToolStripMenuItem, Me.ExcelReportsToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ReportsToolStripMenuItem.Text = "&Reports"
        '
        'GeneralReportToolStripMenuItem
        '
        Me.GeneralReportToolStripMenuItem.Name = "GeneralReportToolStripMenuItem"
        Me.GeneralReportToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GeneralReportToolStripMenuItem.Text = "Standard Report List"
        '
        'GeneralExpenseReportToolStripMenuItem
        '
        Me.GeneralExpenseReportToolStripMenuItem.Name = "GeneralExpenseReportToolStripMenuItem"
        Me.GeneralExpenseReportToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.GeneralExpenseReportToolStripMenuItem.Text = "General Expense Report"
        '
        'DailyActivitySummaryToolStripMenuItem
        '
        Me.DailyActivitySummaryToolStripMenuItem.Name = "DailyActivitySummaryToolStripMenuItem"
        Me.DailyActivitySummaryToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DailyActivitySummaryToolStripMenuItem.Text = "Daily Activity Summary"
        '
        'DailyBalanceSheetToolStripMenuItem
        '
        Me.DailyBalanceSheetToolStripMenuItem.Name = "DailyBalanceSheetToolStripMenuItem"
        Me.DailyBalanceSheetToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.DailyBalanceSheetToolStripMenuItem.Text = "Daily Balance Sheet"
        '
        'MonthlyBudgetReportToolStripMenuItem
        '
        Me.MonthlyBudgetReportToolStripMenuItem.Name = "MonthlyBudgetReportToolStripMenuItem"
        Me.MonthlyBudgetReportToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MonthlyBudgetReportToolStripMenuItem.Text = "Monthly Budget Report"
        Me.MonthlyBudgetReportToolStripMenuItem.Visible = False
        '
        'ProfitandLossAccountToolStripMenuItem
        '
        Me.ProfitandLossAccountToolStripMenuItem.Name = "ProfitandLossAccountToolStripMenuItem"
        Me.ProfitandLossAccountToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ProfitandLossAccountToolStripMenuItem.Text = "Profit and Loss Account"
        '
        'ExcelReportsToolStripMenuItem
        '
        Me.ExcelReportsToolStripMenuItem.Name = "ExcelReportsToolStripMenuItem"
        Me.ExcelReportsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExcelReportsToolStripMenuItem.Text = "Excel Reports"
        '
        'AdministrationToolStripMenuItem
        '
        Me.AdministrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StoreClosureToolStripMenuItem, Me.DailyBalanceSheetJobToolStripMenuItem, Me.SystemParametersToolStripMenuItem, Me.UserMaintenanceToolStripMenuItem, Me.MonthEndJobToolStripMenuItem, Me.DatabaseConnectionToolStripMenuItem, Me.PurgeAllToolStripMenuItem})
        Me.AdministrationToolStripMenuItem.Name = "AdministrationToolStripMenuItem"
        Me.AdministrationToolStripMenuItem.Size = New System.Drawing.Size(98, 20)
        Me.AdministrationToolStripMenuItem.Text = "Administration"
        '
        'StoreClosureToolStripMenuItem
        '
        Me.StoreClosureToolStripMenuItem.Name = "StoreClosureToolStripMenuItem"
        Me.StoreClosureToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.StoreClosureToolStripMenuItem.Text = "Store Closure"
        '
        'DailyBalanceSheetJobToolStripMenuItem
        '
        Me.DailyBalanceSheetJobToolStripMenuItem.Name = "DailyBalanceSheetJobToolStripMenuItem"
        Me.DailyBalanceSheetJobToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DailyBalanceSheetJobToolStripMenuItem.Text = "Daily Balance Sheet Job"
        '
        'SystemParametersToolStripMenuItem
        '
        Me.SystemParametersToolStripMenuItem.Name = "SystemParametersToolStripMenuItem"
        Me.SystemParametersToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.SystemParametersToolStripMenuItem.Text = "System Parameters"
        '
        'UserMaintenanceToolStripMenuItem
        '
        Me.UserMaintenanceToolStripMenuItem.Name = "UserMaintenanceToolStripMenuItem"
        Me.UserMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.UserMaintenanceToolStripMenuItem.Text = "User Maintenance"
        '
        'MonthEndJobToolStripMenuItem
        '
        Me.MonthEndJobToolStripMenuItem.Name = "MonthEndJobToolStripMenuItem"
        Me.MonthEndJobToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.MonthEndJobToolStripMenuItem.Text = "Profit && Loss Account"
        '
        'DatabaseConnectionToolStripMenuItem
        '
        Me.DatabaseConnectionToolStripMenuItem.Name = "DatabaseConnectionToolStripMenuItem"
        Me.DatabaseConnectionToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.DatabaseConnectionToolStripMenuItem.Text = "Database Connection"
        '
        'PurgeAllToolStripMenuItem
        '
        Me.PurgeAllToolStripMenuItem.Name = "PurgeAllToolStripMenuItem"
        Me.PurgeAllToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.PurgeAllToolStripMenuItem.Text = "Purge All"
        '
        'ssInfo
        '
        Me.ssInfo.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo, Me.tssPOS, Me.tssUser, Me.tssStore, Me.tssWh, Me.tssWhDate})
        Me.ssInfo.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ssInfo.Location = New System.Drawing.Point(0, 556)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(968, 20)
        Me.ssInfo.TabIndex = 24
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(86, 15)
        Me.tssInfo.Text = "iRetail Solution"
        '
        'tssPOS
        '
        Me.tssPOS.Name = "tssPOS"
        Me.tssPOS.Size = New System.Drawing.Size(38, 15)
        Me.tssPOS.Text = "POS : "
        '
        'tssUser
        '
        Me.tssUser.Name = "tssUser"
        Me.tssUser.Size = New System.Drawing.Size(39, 15)
        Me.tssUser.Text = "User : "
        '
        'tssStore
        '
        Me.tssStore.Name = "tssStore"
        Me.tssStore.Size = New System.Drawing.Size(34, 15)
        Me.tssStore.Text = "Store"
        '
        'tssWh
        '
        Me.tssWh.Name = "tssWh"
        Me.tssWh.Size = New System.Drawing.Size(72, 15)
        Me.tssWh.Text = "Warehouse :"
        '
        'tssWhDate
        '
        Me.tssWhDate.Name = "tssWhDate"
        Me.tssWhDate.Size = New System.Drawing.Size(72, 15)
        Me.tssWhDate.Text = "System Date"
        '
        'hpMain
        '
        Me.hpMain.HelpNamespace = "C:\RetailVision\Help\Working\helpworkshop.chm"
        '
        'PrintBarcodesToolStripMenuItem
        '
        Me.PrintBarcodesToolStripMenuItem.Name = "PrintBarcodesToolStripMenuItem"
        Me.PrintBarcodesToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.PrintBarcodesToolStripMenuItem.Text = "Print Barcodes"
        '
        'mdiMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 576)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "mdiMain"
        Me.hpMain.SetShowHelp(Me, True)
        Me.Text = "iRetail - Complete Retailing Solution by Evvazo Infotech"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents PointofSaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MerchandiseReceivingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POReceivingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdhocReceivingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransfersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountPayableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterRegisterTransfersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyActivitySummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonthlyBudgetReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfitandLossAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralExpensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryCycleCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MastersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SKUMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartyMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AliasesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterRegisterTransfersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PromotionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseOrderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplenishmentReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseOrderCreateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegisterCountingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransformSKUToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendorReturnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiscountMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssPOS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssStore As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssWh As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogoutUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTVListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseOrderFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReceiptFindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkuTransformListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryCycleCountToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdministrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoreClosureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyBalanceSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailyBalanceSheetJobToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserMaintenanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralExpenseReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReasonMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VatTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AccountTransactionHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockLedgerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarehouseMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POSTransactionHistoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoreMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesPopOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents hpMain As System.Windows.Forms.HelpProvider
    Friend WithEvents MonthEndJobToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseConnectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssWhDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PurgeAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InitialInventorySetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryCountingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductLicenceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintBarcodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
