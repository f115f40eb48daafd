-- WELNOLIN seed data: only the rows the program needs to start, log in (iAdmin / iRetail at POS101)
-- and run its jobs. Load after schema.sql into a database whose standard_conforming_strings is off.
-- No products, inventory or transactions: account_tran_data must stay empty (licence trial window),
-- and the message table holds only the row rqWh (see the inventory section at the end).

-- System parameters ---------------------------------------------------------------------------
-- param_type: 0 Numeric, 1 Text, 2 YesNo (enum 16), enum_id*64+3 for a drop-down of that enum.
INSERT INTO sys_param (param_id, description, param_value, param_type, last_updated_by, last_update_time, read_only) VALUES
 ('dbVersion',  'Database Schema Version',                    '1.2.2',               1,    'System', now(), 1),
 ('debugLevel', 'Debug Logging Level',                        '0',                   1667, 'System', now(), 0),
 ('barcdWt',    'In POS, Wait at Qty field on barcode scan',  '0',                   2,    'System', now(), 0),
 ('noBillRtrn', 'Return without a bill',                      '1',                   1603, 'System', now(), 0),
 ('rcptExcess', 'Receive more than ordered',                  '1',                   1603, 'System', now(), 0),
 ('rtvExcess',  'Return to vendor more than received',        '1',                   1603, 'System', now(), 0),
 ('billNoInv',  'Bill an item without inventory',             '1',                   1603, 'System', now(), 0),
 ('curFormat',  'Currency Format',                            '0.00',                1,    'System', now(), 0),
 ('curPrefix',  'Currency Prefix',                            'Rs',                  1,    'System', now(), 0),
 ('dispDtFmt',  'Display Date Format',                        'dd/MM/yyyy',          1,    'System', now(), 0),
 ('dbDtFmt',    'Database Date Format',                       'yyyy-MM-dd HH:mm:ss', 1,    'System', now(), 1),
 ('custRating', 'Customer Rating Rule (trough:max:width:min)', '0:2:12:1',           1,    'System', now(), 0),
 ('bkpExe',     'Backup Program',                             './pg_dump',           1,    'System', now(), 0),
 ('bkpFile',    'Backup File',                                '/tmp/iRetail.backup', 1,    'System', now(), 0);

-- Lookup lists (database_enum, clsEnumList.eEnumList) ----------------------------------------
INSERT INTO database_enum (enum_id, key, sort_key, value) VALUES
 -- 1 AccountType
 (1, '1', 1, 'Credit'), (1, '-1', 2, 'Debit'), (1, '0', 3, 'General Expense'),
 -- 2 PartyType
 (2, '0', 1, 'Customer'), (2, '1', 2, 'Vendor'), (2, '2', 3, 'Employee'), (2, '3', 4, 'Other'),
 -- 3 PromoType
 (3, '0', 1, 'Threshold'), (3, '1', 2, 'Mix and Match'),
 -- 4 RegisterType
 (4, '1', 1, 'POS'), (4, '2', 2, 'Cash Register'), (4, '4', 3, 'Bank Account'),
 (4, '8', 4, 'Card Provider'), (4, '16', 5, 'Other'),
 -- 5 OrderStatus
 (5, 'W', 1, 'Worksheet'), (5, 'A', 2, 'Approved'), (5, 'R', 3, 'Receiving'),
 (5, 'C', 4, 'Complete'), (5, 'X', 5, 'Cancelled'),
 -- 6 RcptStatus
 (6, 'R', 1, 'Receiving'), (6, 'C', 2, 'Complete'), (6, 'X', 3, 'Cancelled'),
 -- 7 SaleExceptionType (not read by the code)
 (7, '1', 1, 'Price Override'), (7, '2', 2, 'Return Without Bill'),
 -- 8 LineItemType
 (8, '1', 1, 'Sales'), (8, '2', 2, 'Returns'), (8, '4', 3, 'Discounts'), (8, '8', 4, 'Promotions'),
 -- 9 CreditType
 (9, '-1', 1, 'General Customer'), (9, '0', 2, 'Non Credit'), (9, '1', 3, 'Credit'),
 -- 10 TenderType
 (10, '1', 1, 'Cash'), (10, '2', 2, 'Card'), (10, '4', 3, 'Cheque'), (10, '8', 4, 'Other'),
 (10, '16', 5, 'Cash Return'),
 -- 11 DiscountReasons (not read by the code)
 (11, '1', 1, 'Damaged Goods'), (11, '2', 2, 'Loyal Customer'),
 -- 12 StandardDiscounts (loaded by the POS, not read)
 (12, '5', 1, '5 %'), (12, '10', 2, '10 %'),
 -- 13 MasterAction: keys are eFormState; View must come first (forms select index 0 as View)
 (13, '1', 1, 'View'), (13, '0', 2, 'New'), (13, '2', 3, 'Edit'), (13, '3', 4, 'Delete'),
 -- 14 TransferStatus
 (14, 'W', 1, 'Worksheet'), (14, 'T', 2, 'Transferred'), (14, 'X', 3, 'Cancelled'),
 -- 15 VendorReturnStatus
 (15, 'W', 1, 'Worksheet'), (15, 'C', 2, 'Completed'), (15, 'X', 3, 'Cancelled'),
 -- 16 YesNo
 (16, '1', 1, 'Yes'), (16, '0', 2, 'No'),
 -- 17 UserType: values are the model user ids
 (17, 'Admin', 1, 'Admin'), (17, 'Manager', 2, 'Manager'), (17, 'Clerk', 3, 'Clerk'),
 (17, 'Salesman', 4, 'Salesman'),
 -- 18 SkuTransformType
 (18, '0', 1, 'One To Many'), (18, '1', 2, 'Many To One'),
 -- 19 CycleCountStatus
 (19, 'I', 1, 'Initialized'), (19, 'P', 2, 'In Progress'), (19, 'C', 3, 'Completed'),
 (19, 'X', 4, 'Cancelled'),
 -- 20 DiscountTypes
 (20, '1', 1, 'Other'), (20, '2', 2, 'Range'), (20, '4', 3, 'Preferred'), (20, '8', 4, 'Employee'),
 -- 21 StoreClosureJobs (clsDailyJob.eStoreCloseJobs)
 (21, '1', 1, 'Missing Item Locations'), (21, '2', 2, 'Update Sales'),
 (21, '4', 3, 'Update Receipts'), (21, '8', 4, 'Update Vendor Returns'),
 (21, '16', 5, 'Update Shrinkage'), (21, '32', 6, 'Update Closing Stock'),
 (21, '64', 7, 'Update On Order'), (21, '128', 8, 'Update Transfers'),
 (21, '256', 9, 'Update SKU Transforms'), (21, '512', 10, 'Insert Opening Stock'),
 (21, '1024', 11, 'Account Summary'), (21, '2048', 12, 'Data Backup'),
 (21, '4096', 13, 'Post Sales VAT'), (21, '8192', 14, 'Customer Rating'),
 -- 22 JobStatus (clsDailyJob.eJobStatus)
 (22, '1', 1, 'Waiting'), (22, '2', 2, 'Started'), (22, '4', 3, 'Finished'),
 (22, '8', 4, 'Bypassed'), (22, '16', 5, 'Aborted'),
 -- 23 DailyBalSheetJobs (clsDailyBalanceSheet.eDailyBalanceSheetJobs)
 (23, '1', 1, 'Delete Balance Sheet'), (23, '2', 2, 'Account Payable'),
 (23, '4', 3, 'Account Receivable'), (23, '8', 4, 'Cash Balance'), (23, '16', 5, 'Inventory'),
 -- 24 ReasonType (reason_master.filter_bitmap)
 (24, '1', 1, 'Inventory'), (24, '2', 2, 'Financial'), (24, '3', 3, 'Inventory and Financial'),
 -- 25 AllowTypes
 (25, '0', 1, 'Allow'), (25, '1', 2, 'Allow With Warning'), (25, '2', 3, 'Dont Allow'),
 -- 26 DebugLevel (as upgrade 1.1 inserts it: sort_key = key + 1)
 (26, '0', 1, 'None'), (26, '2', 3, 'Basic'), (26, '1', 2, 'Minimal'), (26, '3', 4, 'Detailed'),
 (26, '4', 5, 'Exhaustive'),
 -- 27 AuditType (as upgrade 1.1 inserts it)
 (27, '1', 1, 'Login'), (27, '2', 2, 'Logout'), (27, '3', 3, 'Sales'), (27, '4', 4, 'PO Edit'),
 (27, '5', 5, 'Receive'), (27, '6', 6, 'Inv. Count'),
 -- 28 QtyFormat (keys are .NET format strings)
 (28, '0', 1, 'Whole Numbers'), (28, '0.0', 2, 'One Decimal'), (28, '0.00', 3, 'Two Decimals'),
 (28, '0.000', 4, 'Three Decimals'),
 -- 29 UomList ('UN' is required)
 (29, 'UN', 1, 'Unit'), (29, 'KG', 2, 'Kilogram'), (29, 'LT', 3, 'Litre'), (29, 'MT', 4, 'Metre'),
 (29, 'DZ', 5, 'Dozen'),
 -- 30 VatPercents (keys formatted "0.0")
 (30, '0.0', 1, '0 %'), (30, '4.0', 2, '4 %'), (30, '5.0', 3, '5 %'), (30, '12.5', 4, '12.5 %');

-- Users (plain-text passwords; Admin, Manager, Clerk, Salesman are model users and cannot log in) --
INSERT INTO sys_user (user_id, name, passwd, user_type, register_access, last_updated_by, last_update_time) VALUES
 ('Admin',    'Administrator (model user)', 'Admin',    'Admin',    31, 'System', now()),
 ('Manager',  'Manager (model user)',       'Manager',  'Manager',  31, 'System', now()),
 ('Clerk',    'Clerk (model user)',         'Clerk',    'Clerk',     3, 'System', now()),
 ('Salesman', 'Salesman (model user)',      'Salesman', 'Salesman',  1, 'System', now()),
 ('iAdmin',   'iRetail Administrator',      'iRetail',  'Admin',    31, 'System', now());

-- Screen access. Admin's descriptions are the menu paths that build frmUserEdit's screen tree;
-- 16383 = every access bit.
INSERT INTO sys_access (user_id, screen_name, access_type, seq_no, description, last_updated_by, last_update_time) VALUES
 ('Admin', 'frmPOS',                16383,  10, '/Point of Sale/Sales',                               'System', now()),
 ('Admin', 'frmLogoutUser',         16383,  20, '/Point of Sale/Logout Other User',                   'System', now()),
 ('Admin', 'frmReplReport',         16383,  30, '/Inventory/Purchase Order/Replenishment Report',     'System', now()),
 ('Admin', 'frmPoEdit',             16383,  40, '/Inventory/Purchase Order/Purchase Order Create',    'System', now()),
 ('Admin', 'frmPoRecv',             16383,  50, '/Inventory/Merchandise Receiving/PO Receiving',      'System', now()),
 ('Admin', 'frmRtv',                16383,  60, '/Inventory/Vendor Returns',                          'System', now()),
 ('Admin', 'frmCycleCount',         16383,  70, '/Inventory/Inventory Cycle Count',                   'System', now()),
 ('Admin', 'frmTransfer',           16383,  80, '/Inventory/Transfers',                               'System', now()),
 ('Admin', 'frmSkuTransform',       16383,  90, '/Inventory/Transform SKU',                           'System', now()),
 ('Admin', 'frmInvCount',           16383, 100, '/Inventory/Inventory Counting',                      'System', now()),
 ('Admin', 'frmLabel',              16383, 110, '/Inventory/Print Barcodes',                          'System', now()),
 ('Admin', 'frmAcctPayable',        16383, 120, '/Accounting/Account Payable',                        'System', now()),
 ('Admin', 'frmAcctReceivable',     16383, 130, '/Accounting/Account Receivable',                     'System', now()),
 ('Admin', 'frmEntryGuide',         16383, 140, '/Accounting/General Expenses',                       'System', now()),
 ('Admin', 'frmInterRegisterXfers', 16383, 150, '/Accounting/Inter-Register Transfers',               'System', now()),
 ('Admin', 'frmRegisterCount',      16383, 160, '/Accounting/Register Counting',                      'System', now()),
 ('Admin', 'frmVatTran',            16383, 170, '/Accounting/Vat Transactions',                       'System', now()),
 ('Admin', 'frmSkuMaster',          16383, 180, '/Masters/SKU Master/Maintain SKU',                   'System', now()),
 ('Admin', 'frmInventory',          16383, 190, '/Masters/SKU Master/Inventory By SKU',               'System', now()),
 ('Admin', 'frmSkuAlias',           16383, 200, '/Masters/SKU Master/SKU Aliases',                    'System', now()),
 ('Admin', 'frmInitialInventory',   16383, 210, '/Masters/SKU Master/Initial Inventory Setup',        'System', now()),
 ('Admin', 'frmPartyMaster',        16383, 220, '/Masters/Party Master',                              'System', now()),
 ('Admin', 'frmRegisterMaster',     16383, 230, '/Masters/Register/Register Master',                  'System', now()),
 ('Admin', 'frmPromotion',          16383, 240, '/Masters/Promotions',                                'System', now()),
 ('Admin', 'frmDiscountMaster',     16383, 250, '/Masters/Discount Master',                           'System', now()),
 ('Admin', 'frmReason',             16383, 260, '/Masters/Reason Master',                             'System', now()),
 ('Admin', 'frmDept',               16383, 270, '/Masters/Department Master',                         'System', now()),
 ('Admin', 'frmWhMaster',           16383, 280, '/Masters/Warehouse Master',                          'System', now()),
 ('Admin', 'frmStoreMaster',        16383, 290, '/Masters/Store Master',                              'System', now()),
 ('Admin', 'rptDailySummary',       16383, 300, '/Reports/Daily Activity Summary',                    'System', now()),
 ('Admin', 'rptDailyBalanceSheet',  16383, 310, '/Reports/Daily Balance Sheet',                       'System', now()),
 ('Admin', 'rptProfitLossAccount',  16383, 320, '/Reports/Profit and Loss Account',                   'System', now()),
 ('Admin', 'rptExcelReports',       16383, 330, '/Reports/Excel Reports',                             'System', now()),
 ('Admin', 'frmStoreClosure',       16383, 340, '/Administration/Store Closure',                      'System', now()),
 ('Admin', 'frmDailyBalSheetJob',   16383, 350, '/Administration/Daily Balance Sheet Job',            'System', now()),
 ('Admin', 'frmSysParam',           16383, 360, '/Administration/System Parameters',                  'System', now()),
 ('Admin', 'frmUserEdit',           16383, 370, '/Administration/User Maintenance',                   'System', now()),
 ('Admin', 'frmProfitLossAccount',  16383, 380, '/Administration/Profit & Loss Account',              'System', now()),
 ('Admin', 'frmPurgeAll',           16383, 390, '/Administration/Purge All',                          'System', now()),
 -- report rights (rep_<report no>): 12289 = View + SaveToExcel + Print
 ('Admin', 'rep_1',                 12289, 501, 'Report: Order List',                                 'System', now()),
 ('Admin', 'rep_3',                 12289, 503, 'Report: Inventory Transactions',                     'System', now()),
 ('Admin', 'rep_5',                 12289, 505, 'Report: Vendor Return List',                         'System', now()),
 ('Admin', 'rep_6',                 12289, 506, 'Report: Sale List',                                  'System', now()),
 ('Admin', 'rep_9',                 12289, 509, 'Report: POS Transactions',                           'System', now()),
 ('Admin', 'rep_10',                12289, 510, 'Report: Receipt List',                               'System', now()),
 ('Admin', 'rep_11',                12289, 511, 'Report: Transfer List',                              'System', now()),
 ('Admin', 'rep_12',                12289, 512, 'Report: SKU Transform List',                         'System', now()),
 ('Admin', 'rep_13',                12289, 513, 'Report: Cycle Count List',                           'System', now()),
 ('Admin', 'rep_14',                12289, 514, 'Report: Cycle Count Worksheet',                      'System', now()),
 ('Admin', 'rep_15',                12289, 515, 'Report: Account Transactions',                       'System', now()),
 ('Admin', 'rep_20',                12289, 520, 'Report: Promotion List',                             'System', now());

-- iAdmin: same rights and descriptions as Admin.
INSERT INTO sys_access (user_id, screen_name, access_type, seq_no, description, last_updated_by, last_update_time)
SELECT 'iAdmin', screen_name, access_type, seq_no, description, 'System', now()
  FROM sys_access WHERE user_id = 'Admin';

-- Model users (templates copied by User Maintenance). Every screen gets an explicit row, because a
-- missing row defaults to View. Manager: everything except purge, users and parameters.
INSERT INTO sys_access (user_id, screen_name, access_type, seq_no, description, last_updated_by, last_update_time)
SELECT 'Manager', screen_name,
       CASE WHEN screen_name = 'frmPurgeAll' THEN 0
            WHEN screen_name IN ('frmUserEdit', 'frmSysParam') THEN 1
            ELSE access_type END,
       seq_no, description, 'System', now()
  FROM sys_access WHERE user_id = 'Admin';

-- Clerk: View on most screens, View+Edit on the POS and inventory counting, nothing on
-- administration screens; reports View + SaveToExcel.
INSERT INTO sys_access (user_id, screen_name, access_type, seq_no, description, last_updated_by, last_update_time)
SELECT 'Clerk', screen_name,
       CASE WHEN screen_name IN ('frmPOS', 'frmInvCount') THEN 3
            WHEN screen_name IN ('frmPurgeAll', 'frmUserEdit', 'frmSysParam', 'frmStoreClosure',
                                 'frmDailyBalSheetJob', 'frmProfitLossAccount', 'frmLogoutUser',
                                 'frmInitialInventory') THEN 0
            WHEN left(screen_name, 4) = 'rep_' THEN 4097
            ELSE 1 END,
       seq_no, description, 'System', now()
  FROM sys_access WHERE user_id = 'Admin';

-- Salesman: the POS only.
INSERT INTO sys_access (user_id, screen_name, access_type, seq_no, description, last_updated_by, last_update_time)
SELECT 'Salesman', screen_name,
       CASE WHEN screen_name = 'frmPOS' THEN 3 ELSE 0 END,
       seq_no, description, 'System', now()
  FROM sys_access WHERE user_id = 'Admin';

-- Locations and registers --------------------------------------------------------------------
INSERT INTO warehouse (wh_id, wh_name, address_line1, address_line2, city, state, pin, phone, mobile, last_updated_by, last_update_time) VALUES
 (1, 'Main Warehouse',   '1 Main Road', '', 'City', 'State', '100001', '', '', 'System', now()),
 (2, 'Second Warehouse', '2 Main Road', '', 'City', 'State', '100001', '', '', 'System', now());

INSERT INTO store (store_id, store_name, address_line1, address_line2, city, state, pin, phone, mobile, wh_id, last_updated_by, last_update_time) VALUES
 (1, 'Main Store', '1 Main Road', '', 'City', 'State', '100001', '', '', 1, 'System', now());

-- register_type: 1 POS, 2 Cash, 4 Bank, 8 Card provider; tender_bitmap: 1 cash, 2 card, 4 cheque, 8 other
INSERT INTO register (register_id, description, register_type, cur_user, cur_balance, opening_balance, store_id, tender_bitmap, login_time) VALUES
 (101, 'POS 101',       1, '', 0, 0, 1,    1,  NULL),
 (102, 'POS 102',       1, '', 0, 0, 1,    1,  NULL),
 (1,   'Cash Register', 2, '', 0, 0, 1,    1,  NULL),
 (5,   'Card Provider', 8, '', 0, 0, NULL, 2,  NULL),
 (6,   'Bank Account',  4, '', 0, 0, NULL, 12, NULL);

-- System parties ------------------------------------------------------------------------------
INSERT INTO party (party_id, party_type, party_name, address_line1, address_line2, city, state, pin, phone, mobile, vat_reg_no, email_id, rating, credit_flag, last_updated_by, last_update_time) VALUES
 ( 0, 0, 'General Customer', '', '', '', '', '', '', '', '', '', 0, -1, 'System', now()),
 (-1, 3, 'Nobody',           '', '', '', '', '', '', '', '', '', 0,  0, 'System', now()),
 (-2, 3, 'VAT Department',   '', '', '', '', '', '', '', '', '', 0,  0, 'System', now());

-- Department (SKU creation needs one) ---------------------------------------------------------
INSERT INTO department (dept_id, dept_name, uom, qty_format, vat_percent, discount_bitmap, food_item, last_updated_by, last_update_time) VALUES
 (10, 'General', 'UN', '0', 0, 0, 0, 'System', now());

-- Accounts -------------------------------------------------------------------------------------
-- acct_type: 1 Credit, -1 Debit, 0 General Expense (no knock-off); knock-off pairs opposite types
-- for one party. monitory = 1 only where the code passes tenders (2, 4, 12, 13, VAT 27/28, and the
-- general-expense account used from the General Expenses screen).
-- pl_flag: 16 TaxOwe, 8 TaxPaid, 4 Income, 2 Costs, 1 Expenses (P&L report only).
INSERT INTO account_master (acct_code, description, acct_type, monitory, pl_flag) VALUES
 (1,  'Customer Sales',                -1, 0, 4),
 (2,  'Customer Payment',               1, 1, 0),
 (3,  'Customer Returns',               1, 0, 0),
 (4,  'Customer Pay Back',             -1, 1, 0),
 (5,  'Vendor Merchandise Receipt',     1, 0, 2),
 (6,  'Vendor Payment',                -1, 0, 0),
 (7,  'Vendor Returns',                -1, 0, 0),
 (8,  'Vendor Pay Back',                1, 0, 0),
 (9,  'Merchandise Found',              0, 0, 0),
 (10, 'Merchandise Lost',               0, 0, 0),
 (12, 'Account Payable Payment',       -1, 1, 0),
 (13, 'Account Receivable Receipt',     1, 1, 0),
 (14, 'Register Count Excess',          0, 0, 4),
 (15, 'Register Count Shortage',        0, 0, 1),
 (18, 'SKU Transform Loss',             0, 0, 0),
 (19, 'SKU Transform Gain',             0, 0, 0),
 (20, 'Transfer Out',                   0, 0, 0),
 (21, 'Transfer In',                    0, 0, 0),
 (22, 'Inter-Register Transfer',        0, 0, 0),
 (23, 'Register Post Void',             0, 0, 0),
 (24, 'VAT on Sales',                   1, 0, 16),
 (25, 'VAT on Merchandise Receipt',    -1, 0, 8),
 (26, 'VAT on Return to Vendor',        1, 0, 16),
 (27, 'VAT Payment',                   -1, 1, 0),
 (28, 'VAT Pay Back',                   1, 1, 0),
 (29, 'VAT Payable Increase',           1, 0, 0),
 (30, 'VAT Payable Decrease',          -1, 0, 0),
 (31, 'Post Void of Credit',           -1, 0, 0),
 (32, 'Post Void of Debit',             1, 0, 0),
 (33, 'Post Void of General Expense',   0, 0, 0),
 (42, 'VAT on Sales Returns',          -1, 0, 8),
 (100, 'Office Expenses',               0, 1, 1);

-- Entry-guide form for the general-expense account 100 (field_type: 0 form title, -1 frame,
-- 2 text box (multi-line when height > 0), 3 numeric box, 4 drop-down with 'A|B|C' items,
-- 5 check box). Inputs sit inside the "Other Details" frame; labels are drawn 90 px left of pos_x.
-- field_name is also the XML element name, so it must be a valid XML name.
INSERT INTO entry_guide (acct_code, field_no, field_name, field_type, pos_x, pos_y, length, width, height, default_data, description, val_sql, mandatory) VALUES
 (100, 1, 'FormTitle',   0,    0,   0,   0, 725, 540, '',                                          'Office Expenses', '', 0),
 (100, 2, 'Details',    -1,    0,   0,   0, 637, 130, '',                                          'Expense Details', '', 0),
 (100, 3, 'ExpenseType', 4,  110,  20,  20,   0,   0, 'Stationery|Postage|Cleaning|Repairs|Other', 'Expense Type',    '', 1),
 (100, 4, 'BillNo',      2,  110,  50,  20, 150,   0, '',                                          'Bill No',         '', 0),
 (100, 5, 'Units',       3,  110,  80,  10,  80,   0, '1',                                         'Units',           '', 0),
 (100, 6, 'Remarks',     2,  400,  20, 100, 220,  50, '',                                          'Remarks',         '', 0),
 (100, 7, 'VatInvoice',  5,  400,  80,   0,   0,   0, 'False',                                     'VAT Invoice',     '', 0);

-- VAT transaction types: 24, 25, 26, 42 are posted by the program (system owned); 27-30 are offered
-- on the VAT Transactions screen. tran_type: -1 reduces the VAT due, +1 increases it.
INSERT INTO vat_tran_master (vat_tran_code, description, tran_type, system_owned) VALUES
 (24, 'VAT on Sales',               1, 1),
 (25, 'VAT on Merchandise Receipt', -1, 1),
 (26, 'VAT on Return to Vendor',    1, 1),
 (27, 'VAT Payment',               -1, 0),
 (28, 'VAT Pay Back',               1, 0),
 (29, 'VAT Payable Increase',       1, 0),
 (30, 'VAT Payable Decrease',      -1, 0),
 (42, 'VAT on Sales Returns',      -1, 1);

-- Inventory transaction codes (clsSkuTransaction.eTranCode); -1 reduces stock, +1 adds.
INSERT INTO sku_tran_master (tran_code, description, inv_multiplier) VALUES
 (1,  'Sales',                    -1),
 (2,  'Returns',                   1),
 (3,  'Lost',                     -1),
 (4,  'Found',                     1),
 (5,  'Vendor Receipt',            1),
 (6,  'Vendor Return',            -1),
 (7,  'Transfer In',               1),
 (8,  'Transfer Out',             -1),
 (9,  'Transform Dissolve',       -1),
 (10, 'Transform Manifest',        1),
 (11, 'Post Void Sales',           1),
 (12, 'Post Void Returns',        -1),
 (15, 'Post Void Vendor Receipt', -1),
 (16, 'Post Void RTV',             1);

-- Reasons 1-13 exactly as upgrade 1.2.3 inserts them, plus a financial reason for register counting.
INSERT INTO reason_master (reason_code, description, filter_bitmap, enabled) VALUES
 (1, 'Sales', 1, 1), (2, 'Returns', 1, 1), (3, 'Lost', 1, 1), (4, 'Found', 1, 1),
 (5, 'Vendor Receipt', 1, 1), (6, 'Vendor Return', 1, 1), (7, 'Transfer In', 1, 1),
 (8, 'Transfer Out', 1, 1), (9, 'Purchase Order Add', 1, 1), (10, 'Purchase Order Cancel', 1, 1),
 (11, 'New Item Add', 1, 1), (12, 'Cycle Count', 1, 1), (13, 'Post Void', 1, 1);
INSERT INTO reason_master (reason_code, description, filter_bitmap, enabled, last_updated_by, last_update_time) VALUES
 (14, 'Register Count Difference', 2, 1, 'System', now());

-- Print layouts -------------------------------------------------------------------------------
-- field_type 1 constant (default_data, or global(...)/param(...)), 2 variable (data_tag asked from
-- the bill/order object), 3 composite (children name it in parent_field; repeated while
-- "advance" returns true). alignment 0 left, 1 centre, 2 right. 40 characters per line.
-- Layout 1: sales bill (clsSale.PrintingGetValue).
INSERT INTO print_layout (layout_no, seq_no, field_name, field_type, parent_field, format, width, alignment, default_data, rows, data_tag, row_terminator, advance) VALUES
 (1,  10, 'StoreName',    1, '',          '',                 40, 1, 'global(storeName)',                         1, '',                            1, ''),
 (1,  20, 'StoreAddress', 1, '',          '',                 40, 1, 'global(storeAddress1)',                     1, '',                            1, ''),
 (1,  30, 'StoreCity',    1, '',          '',                 40, 1, 'global(storeCity)',                         1, '',                            1, ''),
 (1,  40, 'Rule1',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                            1, ''),
 (1,  50, 'BillNoLabel',  1, '',          '',                  9, 0, 'Bill No: ',                                 1, '',                            0, ''),
 (1,  60, 'BillNo',       2, '',          '',                 10, 0, '',                                          1, 'BillNo',                      0, ''),
 (1,  70, 'BillDate',     2, '',          '',                 14, 2, '',                                          1, 'BillDate',                    0, ''),
 (1,  80, 'BillTime',     2, '',          '',                  7, 2, '',                                          1, 'BillTime',                    1, ''),
 (1,  90, 'CustLabel',    1, '',          '',                 10, 0, 'Customer: ',                                1, '',                            0, ''),
 (1, 100, 'CustomerName', 2, '',          '',                 30, 0, '',                                          1, 'CustomerName',                1, ''),
 (1, 110, 'Rule2',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                            1, ''),
 (1, 120, 'ColHeads',     1, '',          '',                 40, 0, 'Item               Qty     Rate   Amount', 1, '',                            1, ''),
 (1, 130, 'Rule3',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                            1, ''),
 (1, 200, 'SaleLines',    3, '',          '',                  0, 0, '',                                          0, '',                            0, 'lineItemSales'),
 (1, 210, 'ItemDesc',     2, 'SaleLines', '',                 16, 0, '',                                          0, 'lineItemSales.itemShortDesc', 0, ''),
 (1, 220, 'ItemQty',      2, 'SaleLines', '0.###',             6, 2, '',                                          0, 'lineItemSales.qty',           0, ''),
 (1, 230, 'ItemRate',     2, 'SaleLines', 'param(curFormat)',  9, 2, '',                                          0, 'lineItemSales.sellingPrice',  0, ''),
 (1, 240, 'ItemAmount',   2, 'SaleLines', 'param(curFormat)',  9, 2, '',                                          0, 'lineItemSales.amount',        1, ''),
 (1, 250, 'PromoLines',   3, 'SaleLines', '',                  0, 0, '',                                          0, '',                            0, 'lineItemPromo'),
 (1, 260, 'PromoDesc',    2, 'PromoLines', '',                31, 0, '',                                          0, 'lineItemPromo.PromoDesc',     0, ''),
 (1, 270, 'PromoAmount',  2, 'PromoLines', 'param(curFormat)', 9, 2, '',                                          0, 'lineItemPromo.Amount',        1, ''),
 (1, 280, 'DiscLines',    3, '',          '',                  0, 0, '',                                          0, '',                            0, 'lineItemDiscount'),
 (1, 285, 'DiscDesc',     2, 'DiscLines', '',                 31, 0, '',                                          0, 'lineItemDiscount.itemShortDesc', 0, ''),
 (1, 290, 'DiscAmount',   2, 'DiscLines', 'param(curFormat)',  9, 2, '',                                          0, 'lineItemDiscount.amount',     1, ''),
 (1, 300, 'Rule4',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                            1, ''),
 (1, 310, 'SubTotLabel',  1, '',          '',                 31, 0, 'Sub Total',                                 1, '',                            0, ''),
 (1, 320, 'SubTotal',     2, '',          'param(curFormat)',  9, 2, '',                                          1, 'subTotal',                    1, ''),
 (1, 330, 'RangeLabel',   1, '',          '',                 31, 0, 'Quantity Discount',                         1, '',                            0, ''),
 (1, 340, 'RangeDisc',    2, '',          'param(curFormat)',  9, 2, '',                                          1, 'RangeDiscount',               1, ''),
 (1, 350, 'PreferLabel',  1, '',          '',                 31, 0, 'Preferred Customer Discount',               1, '',                            0, ''),
 (1, 360, 'PreferDisc',   2, '',          'param(curFormat)',  9, 2, '',                                          1, 'PreferDiscount',              1, ''),
 (1, 370, 'TaxLabel',     1, '',          '',                 31, 0, 'Tax',                                       1, '',                            0, ''),
 (1, 380, 'Tax',          2, '',          'param(curFormat)',  9, 2, '',                                          1, 'Tax',                         1, ''),
 (1, 390, 'TotalLabel',   1, '',          '',                 31, 0, 'TOTAL',                                     1, '',                            0, ''),
 (1, 400, 'GrandTotal',   2, '',          'param(curFormat)',  9, 2, '',                                          1, 'GrandTotal',                  1, ''),
 (1, 410, 'Rule5',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                            1, ''),
 (1, 420, 'Thanks',       1, '',          '',                 40, 1, 'Thank you. Please visit again.',            1, '',                            1, '');

-- Layout 2: purchase order (clsOrder.PrintingGetValue).
INSERT INTO print_layout (layout_no, seq_no, field_name, field_type, parent_field, format, width, alignment, default_data, rows, data_tag, row_terminator, advance) VALUES
 (2,  10, 'Title',        1, '',          '',                 40, 1, 'PURCHASE ORDER',                            1, '',                         1, ''),
 (2,  20, 'StoreName',    1, '',          '',                 40, 1, 'global(storeName)',                         1, '',                         1, ''),
 (2,  30, 'OrderLabel',   1, '',          '',                 11, 0, 'Order No : ',                               1, '',                         0, ''),
 (2,  40, 'OrderNo',      2, '',          '',                 29, 0, '',                                          1, 'OrderNo',                  1, ''),
 (2,  50, 'SuppLabel',    1, '',          '',                 11, 0, 'Supplier : ',                               1, '',                         0, ''),
 (2,  60, 'SupplierName', 2, '',          '',                 29, 0, '',                                          1, 'SupplierName',             1, ''),
 (2,  70, 'DelivLabel',   1, '',          '',                 11, 0, 'Delivery : ',                               1, '',                         0, ''),
 (2,  80, 'DeliveryDate', 2, '',          'dd/MM/yyyy',       29, 0, '',                                          1, 'DeliveryDate',             1, ''),
 (2,  90, 'Rule1',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                         1, ''),
 (2, 100, 'ColHeads',     1, '',          '',                 40, 0, 'SKU    Item            Qty   Cost Amount', 1, '',                         1, ''),
 (2, 200, 'OrderLines',   3, '',          '',                  0, 0, '',                                          0, '',                         0, 'OrderDetail'),
 (2, 210, 'SkuNo',        2, 'OrderLines', '',                 7, 0, '',                                          0, 'OrderDetail.SkuNo',        0, ''),
 (2, 220, 'ShortName',    2, 'OrderLines', '',                14, 0, '',                                          0, 'OrderDetail.ShortName',    0, ''),
 (2, 230, 'Quantity',     2, 'OrderLines', '0.###',            5, 2, '',                                          0, 'OrderDetail.Quantity',     0, ''),
 (2, 240, 'Cost',         2, 'OrderLines', 'param(curFormat)', 7, 2, '',                                          0, 'OrderDetail.Cost',         0, ''),
 (2, 250, 'Amount',       2, 'OrderLines', 'param(curFormat)', 7, 2, '',                                          0, 'OrderDetail.Amount',       1, ''),
 (2, 300, 'Rule2',        1, '',          '',                 40, 0, '----------------------------------------', 1, '',                         1, ''),
 (2, 310, 'SubTotLabel',  1, '',          '',                 31, 0, 'Sub Total',                                 1, '',                         0, ''),
 (2, 320, 'SubTotal',     2, '',          'param(curFormat)',  9, 2, '',                                          1, 'SubTotal',                 1, '');

-- Layout 3: merchandise receipt (no printing code reads it yet; a header so the layout exists).
INSERT INTO print_layout (layout_no, seq_no, field_name, field_type, parent_field, format, width, alignment, default_data, rows, data_tag, row_terminator, advance) VALUES
 (3,  10, 'Title',        1, '',          '',                 40, 1, 'MERCHANDISE RECEIPT',                       1, '',                         1, ''),
 (3,  20, 'StoreName',    1, '',          '',                 40, 1, 'global(storeName)',                         1, '',                         1, ''),
 (3,  30, 'PrintDate',    1, '',          '',                 40, 1, 'global(datetime)',                          1, '',                         1, '');

-- startup: the customer id the licence screen (frmLicence) reads and saves; empty, so it adds
-- nothing to the key until one is entered with a valid key.
INSERT INTO sys_param (param_id, description, param_value, param_type, last_updated_by, last_update_time, read_only) VALUES
 ('custId',     'Customer ID',                                '',                    0,    'System', now(), 0);

-- pos ------------------------------------------------------------------------------------------
-- POS101's bill printer: the CUPS queue "PDF" (cups-pdf) that scripts/start.sh and .ci/run add,
-- printing the sales bill layout 1.
INSERT INTO printer (register_id, print_type, printer_name, layout_no) VALUES (101, 1, 'PDF', 1);

-- Inventory: the one message the code asks for by id. fnValidateWh returns LocalizeID("rqWh", "")
-- for an empty warehouse box; without this row that is "", so the box counts as valid with no
-- warehouse and frmTransfer's From/To LostFocus (run as soon as the form opens under Mono) fails on
-- Nothing. lable_name names no control, so LocalizeContainer relabels nothing.
INSERT INTO message (mesg_id, narration, mesg_type, default_reply, lable_name) VALUES
 ('rqWh', 'Warehouse is required', 1, 0, 'rqWh');
