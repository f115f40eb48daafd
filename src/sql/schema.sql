-- WELNOLIN schema: every sequence and table the program uses, in the final shape (after all
-- modUpgrade steps up to 1.2.2; seed.sql sets dbVersion '1.2.2' so those steps are skipped).
-- Load once into an empty PostgreSQL database whose standard_conforming_strings is off.
-- Conventions (see shared SCHEMA.md 0.1): smallint 0/1 flags, varchar not char, NOT NULL with
-- DEFAULTs where inserts leave columns out, date for business dates, timestamp for audit times,
-- no foreign keys (the code writes sentinel ids such as party -1/-2 and xref 0/-1).

-- Sequences fed through getNextSeqNo or column defaults (audit_log_event_no_seq comes from the
-- bigserial column below).
CREATE SEQUENCE account_tran_data_seq;
CREATE SEQUENCE cyc_head_seq;
CREATE SEQUENCE limbo_seq;
CREATE SEQUENCE order_head_seq;
CREATE SEQUENCE receipt_head_seq;
CREATE SEQUENCE reg_tran_data_seq;
CREATE SEQUENCE rtv_head_seq;
CREATE SEQUENCE sales_head_seq;
CREATE SEQUENCE sku_tran_data_seq;
CREATE SEQUENCE sku_xfm_head_seq;
CREATE SEQUENCE transfer_head_seq;
CREATE SEQUENCE vat_tran_data_seq;

-- Accounting ----------------------------------------------------------------------------------

CREATE TABLE account_master (
    acct_code           integer         NOT NULL PRIMARY KEY,
    description         varchar(100)    NOT NULL,
    acct_type           integer         NOT NULL DEFAULT 0,   -- 1 Credit, -1 Debit, 0 General Expense
    monitory            smallint        NOT NULL DEFAULT 0,   -- 1: amount comes from tenders
    pl_flag             integer         NOT NULL DEFAULT 0    -- 16 TaxOwe, 8 TaxPaid, 4 Income, 2 Costs, 1 Expenses
);

CREATE TABLE account_tran_data (
    acct_tran_no        bigint          NOT NULL PRIMARY KEY,  -- from account_tran_data_seq
    party_id            integer         NOT NULL,              -- -1 none, -2 VAT party, 0 general customer
    xref_tran_no        bigint          NOT NULL DEFAULT 0,
    acct_code           integer         NOT NULL,
    tran_type           integer         NOT NULL,              -- copy of account_master.acct_type
    tran_date           date            NOT NULL,
    tran_amount         double precision NOT NULL,
    pend_amount         double precision NOT NULL,
    wh                  integer         NOT NULL,
    post_voided         smallint        NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);
CREATE INDEX account_tran_data_party_idx ON account_tran_data (party_id, tran_type);
CREATE INDEX account_tran_data_xref_idx ON account_tran_data (xref_tran_no);

CREATE TABLE account_tran_alloc (
    from_acct_tran_no   bigint          NOT NULL,
    to_acct_tran_no     bigint          NOT NULL,
    tran_amount         double precision NOT NULL,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE eg_account_detail (
    acct_tran_no        bigint          NOT NULL PRIMARY KEY,
    tran_details        text            NOT NULL             -- entry-guide XML
);

CREATE TABLE entry_guide (
    acct_code           integer         NOT NULL,
    field_no            integer         NOT NULL,
    field_name          varchar(50)     NOT NULL,   -- also the XML element name
    field_type          integer         NOT NULL,   -- enumControlType: 0 title, -1 frame, 2 text, 3 number, 4 drop-down, 5 check box
    pos_x               integer         NOT NULL DEFAULT 0,
    pos_y               integer         NOT NULL DEFAULT 0,
    length              integer         NOT NULL DEFAULT 0,
    width               integer         NOT NULL DEFAULT 0,
    height              integer         NOT NULL DEFAULT 0,
    default_data        varchar(255)    NOT NULL DEFAULT '',  -- drop-down: 'A|B|C'
    description         varchar(100)    NOT NULL DEFAULT '',
    val_sql             varchar(255)    NOT NULL DEFAULT '',
    mandatory           smallint        NOT NULL DEFAULT 0,
    PRIMARY KEY (acct_code, field_no),
    UNIQUE (acct_code, field_name)
);

CREATE TABLE vat_tran_master (
    vat_tran_code       integer         NOT NULL PRIMARY KEY,  -- also the account_master code
    description         varchar(100)    NOT NULL,
    tran_type           integer         NOT NULL,              -- -1 Payment (reduces due), +1 Receipt
    system_owned        smallint        NOT NULL DEFAULT 0
);

CREATE TABLE vat_tran_data (
    vat_tran_no         integer         NOT NULL PRIMARY KEY,  -- from vat_tran_data_seq
    year                integer         NOT NULL,
    month               integer         NOT NULL,
    tran_code           integer         NOT NULL,
    ref_no              integer         NOT NULL DEFAULT 0,    -- compared unquoted (clsVatTran.PostVoidVatTrans)
    party_id            integer         NOT NULL,
    narration           varchar(255)    NOT NULL DEFAULT '',
    amount              double precision NOT NULL,
    tran_date           date            NOT NULL,
    last_updated_by     varchar(10),
    last_update_time    timestamp,
    wh_id               integer         NOT NULL DEFAULT 1     -- added by upgrade 1.2.1
);

CREATE TABLE vat_tran_detail (
    wh_id               integer         NOT NULL,
    wh_date             date            NOT NULL,
    vat_percent         numeric(6,2)    NOT NULL,
    amt_purc            double precision NOT NULL DEFAULT 0,
    amt_sales           double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (wh_id, wh_date, vat_percent)
);

CREATE TABLE profit_loss_head (
    month_no            integer         NOT NULL,   -- yyyymm
    wh_id               integer         NOT NULL,
    month_start         date            NOT NULL,
    month_end           date            NOT NULL,
    description         varchar(100)    NOT NULL DEFAULT '',
    PRIMARY KEY (month_no, wh_id)
);

CREATE TABLE profit_loss_account (
    month_no            integer         NOT NULL,
    wh_id               integer         NOT NULL,
    acct_code           integer         NOT NULL,
    amount              double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (month_no, wh_id, acct_code)
);

CREATE TABLE daily_balance_sheet (
    tran_date           date            NOT NULL,
    wh                  integer         NOT NULL,
    entity_type         integer         NOT NULL,   -- 0 AcctPayable, 1 AcctReceivable, 2 Cash, 3 Inventory
    entity_id           integer         NOT NULL,   -- party_id, register_id, or 0 for inventory
    amount              double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (tran_date, wh, entity_type, entity_id)
);

CREATE TABLE daily_data_accounts (
    tran_date           date            NOT NULL,
    wh                  integer         NOT NULL,
    acct_code           integer         NOT NULL,
    amount              double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (tran_date, wh, acct_code)
);

-- Parties, users, access, parameters, lookup lists --------------------------------------------

CREATE TABLE party (
    party_id            integer         NOT NULL PRIMARY KEY,  -- 0, -1, -2 are system ids
    party_type          integer         NOT NULL DEFAULT 0,    -- 0 Customer, 1 Vendor, 2 Employee, 3 Other
    party_name          varchar(100)    NOT NULL DEFAULT '',
    address_line1       varchar(100)    NOT NULL DEFAULT '',
    address_line2       varchar(100)    NOT NULL DEFAULT '',
    city                varchar(50)     NOT NULL DEFAULT '',
    state               varchar(50)     NOT NULL DEFAULT '',
    pin                 varchar(20)     NOT NULL DEFAULT '',
    phone               varchar(30)     NOT NULL DEFAULT '',
    mobile              varchar(30)     NOT NULL DEFAULT '',
    vat_reg_no          varchar(30)     NOT NULL DEFAULT '',
    email_id            varchar(100)    NOT NULL DEFAULT '',
    rating              double precision NOT NULL DEFAULT 0,
    credit_flag         integer         NOT NULL DEFAULT 0,    -- -1 general customer, 0 non-credit, 1 credit
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE sys_user (
    user_id             varchar(10)     NOT NULL PRIMARY KEY,
    name                varchar(100)    NOT NULL DEFAULT '',
    passwd              varchar(50)     NOT NULL DEFAULT '',   -- plain text, compared by the program
    user_type           varchar(20)     NOT NULL,              -- key of database_enum 17
    register_access     integer         NOT NULL DEFAULT 0,    -- register-type bit set
    last_updated_by     varchar(10),
    last_update_time    timestamp
);
CREATE UNIQUE INDEX sys_user_lower_user_id_idx ON sys_user (lower(user_id));

CREATE TABLE sys_access (
    user_id             varchar(10)     NOT NULL,
    screen_name         varchar(50)     NOT NULL,   -- form Name or rep_<report_no>
    access_type         integer         NOT NULL DEFAULT 0,   -- clsUserAccess.eAccessTypes bit set
    seq_no              integer         NOT NULL DEFAULT 0,
    description         varchar(100)    NOT NULL DEFAULT '',  -- '/Menu/Item' (Admin rows build frmUserEdit's tree)
    last_updated_by     varchar(10),
    last_update_time    timestamp,
    PRIMARY KEY (user_id, screen_name)
);

CREATE TABLE sys_param (
    param_id            varchar(10)     NOT NULL PRIMARY KEY,
    description         varchar(100)    NOT NULL DEFAULT '',
    param_value         varchar(255)    NOT NULL DEFAULT '',
    param_type          integer         NOT NULL DEFAULT 1,   -- low 6 bits: 0 Numeric, 1 Text, 2 YesNo, 3 DbEnum (enum_id*64+3)
    last_updated_by     varchar(10),
    last_update_time    timestamp,
    read_only           smallint        NOT NULL DEFAULT 0    -- added by upgrade 1.1
);
CREATE UNIQUE INDEX sys_param_lower_param_id_idx ON sys_param (lower(param_id));

CREATE TABLE database_enum (
    enum_id             integer         NOT NULL,   -- 0..35 (array bound in clsEnumList)
    key                 varchar(20)     NOT NULL,
    sort_key            integer         NOT NULL DEFAULT 0,
    value               varchar(100)    NOT NULL,
    PRIMARY KEY (enum_id, key),
    CHECK (enum_id BETWEEN 0 AND 35)
);

CREATE TABLE message (
    mesg_id             varchar(20)     NOT NULL PRIMARY KEY,
    narration           varchar(255)    NOT NULL DEFAULT '',
    mesg_type           integer         NOT NULL DEFAULT 1,
    default_reply       integer         NOT NULL DEFAULT 0,
    lable_name          varchar(50)     NOT NULL DEFAULT ''   -- sic
);

CREATE TABLE reason_master (
    reason_code         integer         NOT NULL PRIMARY KEY,
    description         varchar(100)    NOT NULL,
    filter_bitmap       integer         NOT NULL DEFAULT 1,   -- 1 inventory, 2 financial
    enabled             smallint        NOT NULL DEFAULT 1,
    last_updated_by     varchar(10),                          -- nullable: upgrade 1.2.3 inserts without them
    last_update_time    timestamp
);

CREATE TABLE audit_log (                                      -- shape created by upgrade 1.1
    event_no            bigserial       NOT NULL,
    event_date          date            DEFAULT now(),
    user_id             varchar(10),
    wh_id               integer,
    register_id         integer,
    audit_type          integer         NOT NULL,
    sku                 integer,
    qty                 real,
    amount              real,
    ref_no              integer,
    free_form_desc      varchar(200),
    CONSTRAINT pk_audit_log PRIMARY KEY (event_no)
);

CREATE TABLE batch_queue (                                    -- only ever purged; columns unknown
    batch_no            integer         NOT NULL PRIMARY KEY
);

CREATE TABLE calendar (
    year                integer         NOT NULL,
    month               integer         NOT NULL,
    cal_type            integer         NOT NULL,   -- 1 Gregorian, 2 Fiscal
    bom_date            date            NOT NULL,
    eom_date            date            NOT NULL,
    PRIMARY KEY (year, month, cal_type)
);

-- Locations, registers, printing --------------------------------------------------------------

CREATE TABLE warehouse (
    wh_id               integer         NOT NULL PRIMARY KEY,
    wh_name             varchar(100)    NOT NULL DEFAULT '',
    address_line1       varchar(100)    NOT NULL DEFAULT '',
    address_line2       varchar(100)    NOT NULL DEFAULT '',
    city                varchar(50)     NOT NULL DEFAULT '',
    state               varchar(50)     NOT NULL DEFAULT '',
    pin                 varchar(20)     NOT NULL DEFAULT '',
    phone               varchar(30)     NOT NULL DEFAULT '',
    mobile              varchar(30)     NOT NULL DEFAULT '',
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE store (
    store_id            integer         NOT NULL PRIMARY KEY,
    store_name          varchar(100)    NOT NULL DEFAULT '',
    address_line1       varchar(100)    NOT NULL DEFAULT '',
    address_line2       varchar(100)    NOT NULL DEFAULT '',
    city                varchar(50)     NOT NULL DEFAULT '',
    state               varchar(50)     NOT NULL DEFAULT '',
    pin                 varchar(20)     NOT NULL DEFAULT '',
    phone               varchar(30)     NOT NULL DEFAULT '',
    mobile              varchar(30)     NOT NULL DEFAULT '',
    wh_id               integer         NOT NULL,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE register (
    register_id         integer         NOT NULL PRIMARY KEY,  -- login "POS101" -> 101
    description         varchar(100)    NOT NULL DEFAULT '',
    register_type       integer         NOT NULL,              -- 1 POS, 2 Cash, 4 Bank, 8 Card provider, 16 Other
    cur_user            varchar(10)     NOT NULL DEFAULT '',
    cur_balance         double precision NOT NULL DEFAULT 0,
    opening_balance     double precision NOT NULL DEFAULT 0,
    store_id            integer,                               -- NULL allowed (non-POS registers)
    tender_bitmap       integer         NOT NULL DEFAULT 0,    -- 1 cash, 2 card, 4 cheque, 8 other
    login_time          timestamp
);

CREATE TABLE register_tran_data (
    reg_tran_no         bigint          NOT NULL DEFAULT nextval('reg_tran_data_seq') PRIMARY KEY,
    acct_tran_no        bigint          NOT NULL,              -- -1 for inter-register transfers
    reg_tran_code       integer         NOT NULL,              -- account code; 22 transfer, 23 post void
    register_id         integer         NOT NULL,
    to_register_id      integer,
    reg_initial_amount  double precision NOT NULL DEFAULT 0,
    to_reg_initial_amount double precision,
    tender_type         integer         NOT NULL,              -- 1, 2, 4, 8, 16
    instrument_no       varchar(20)     NOT NULL DEFAULT '',
    tran_amount         double precision NOT NULL,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);
CREATE INDEX register_tran_data_acct_idx ON register_tran_data (acct_tran_no);

CREATE TABLE printer (
    register_id         integer         NOT NULL,
    print_type          integer         NOT NULL,   -- 1 Bill, 2 PO, 3 Receipt, 4 RTV, 5 General
    printer_name        varchar(255)    NOT NULL DEFAULT '',
    layout_no           integer         NOT NULL,
    PRIMARY KEY (register_id, print_type)
);

CREATE TABLE print_layout (
    layout_no           integer         NOT NULL,   -- 1 SalesBill, 2 PurchaseOrder, 3 MerchReceipt
    seq_no              integer         NOT NULL,
    field_name          varchar(50)     NOT NULL,
    field_type          integer         NOT NULL,   -- 1 constant, 2 variable, 3 composite
    parent_field        varchar(50)     NOT NULL DEFAULT '',
    format              varchar(50)     NOT NULL DEFAULT '',
    width               integer         NOT NULL DEFAULT 0,
    alignment           integer         NOT NULL DEFAULT 0,   -- 0 left, 1 middle, 2 right
    default_data        varchar(255)    NOT NULL DEFAULT '',
    rows                integer         NOT NULL DEFAULT 0,
    data_tag            varchar(100)    NOT NULL DEFAULT '',
    row_terminator      smallint        NOT NULL DEFAULT 0,
    advance             varchar(50)     NOT NULL DEFAULT '',
    PRIMARY KEY (layout_no, seq_no)
);

CREATE TABLE wh_date (
    wh_id               integer         NOT NULL,
    wh_date             date            NOT NULL,
    store_close_status  integer         NOT NULL DEFAULT 0,
    balance_sheet_status integer        NOT NULL DEFAULT 0,
    next_wh_date        date            NOT NULL,
    sales_vat           double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (wh_id, wh_date)
);

-- Items, inventory, promotions ----------------------------------------------------------------

CREATE TABLE department (
    dept_id             integer         NOT NULL PRIMARY KEY,
    dept_name           varchar(100)    NOT NULL DEFAULT '',
    uom                 varchar(10)     NOT NULL DEFAULT 'UN',  -- key of enum 29
    qty_format          varchar(20)     NOT NULL DEFAULT '0',   -- key of enum 28
    vat_percent         double precision NOT NULL DEFAULT 0,
    discount_bitmap     integer         NOT NULL DEFAULT 0,
    food_item           smallint        NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE product (
    sku                 integer         NOT NULL PRIMARY KEY,
    long_desc           varchar(100)    NOT NULL DEFAULT '',
    short_desc          varchar(50)     NOT NULL DEFAULT '',
    dept_id             integer         NOT NULL,
    sku_cost            double precision NOT NULL DEFAULT 0,
    po_cost             double precision NOT NULL DEFAULT 0,
    retail_price        double precision NOT NULL DEFAULT 0,
    selling_price       double precision NOT NULL DEFAULT 0,
    vat_included        smallint        NOT NULL DEFAULT 0,
    price_editable      smallint        NOT NULL DEFAULT 0,
    uom                 varchar(10)     NOT NULL DEFAULT 'UN',
    qty_format          varchar(20)     NOT NULL DEFAULT '0',
    vat_percent         double precision NOT NULL DEFAULT 0,
    discount_bitmap     integer         NOT NULL DEFAULT 0,
    storage_cost        double precision NOT NULL DEFAULT 0,
    handling_cost       double precision NOT NULL DEFAULT 0,
    advertising_cost    double precision NOT NULL DEFAULT 0,
    food_item           smallint        NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp,
    barcode             varchar(50)     NOT NULL DEFAULT '',   -- upgrade 1.2
    qty_per_unit        numeric(10,3)   NOT NULL DEFAULT 1,    -- upgrade 1.2
    parent_sku          integer         NOT NULL DEFAULT 0     -- upgrade 1.2
);
CREATE INDEX product_dept_idx ON product (dept_id);

CREATE TABLE sku_alias (
    sku_alias           varchar(50)     NOT NULL PRIMARY KEY,
    sku                 integer         NOT NULL,
    isbarcode           smallint        NOT NULL DEFAULT 0,
    defaultqty          double precision NOT NULL DEFAULT 1,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);
CREATE UNIQUE INDEX sku_alias_lower_idx ON sku_alias (lower(sku_alias));
CREATE INDEX sku_alias_sku_idx ON sku_alias (sku);

CREATE TABLE inventory (
    sku                 integer         NOT NULL,
    wh_id               integer         NOT NULL,
    min_qty             double precision NOT NULL DEFAULT 0,
    max_qty             double precision NOT NULL DEFAULT 0,
    avail_qty           double precision NOT NULL DEFAULT 0,
    location_ref        varchar(25)     NOT NULL DEFAULT '',
    last_updated_by     varchar(10),
    last_update_time    timestamp,
    PRIMARY KEY (sku, wh_id)
);

CREATE TABLE limbo (
    limbo_no            integer         NOT NULL PRIMARY KEY,  -- from limbo_seq
    sku                 integer         NOT NULL,
    wh_id               integer         NOT NULL,
    limbo_qty           double precision NOT NULL,
    reason              integer         NOT NULL,              -- 3 lost, 4 found
    xref_no             bigint          NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE sku_tran_master (
    tran_code           integer         NOT NULL PRIMARY KEY,
    description         varchar(100)    NOT NULL,
    inv_multiplier      integer         NOT NULL   -- -1 reduces stock, +1 adds
);

CREATE TABLE sku_tran_data (
    sku_tran_no         bigint          NOT NULL DEFAULT nextval('sku_tran_data_seq') PRIMARY KEY,
    sku                 integer         NOT NULL,
    wh_id               integer         NOT NULL,
    from_qty            double precision NOT NULL,
    to_qty              double precision NOT NULL,
    tran_code           integer         NOT NULL,
    reason_code         integer         NOT NULL DEFAULT 0,
    xref_no             bigint          NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);
CREATE INDEX sku_tran_data_sku_idx ON sku_tran_data (sku, wh_id);

CREATE TABLE daily_data_sku (
    tran_date           date            NOT NULL,
    sku                 integer         NOT NULL,
    wh                  integer         NOT NULL,
    sales_qty           double precision NOT NULL DEFAULT 0,
    sales_retail        double precision NOT NULL DEFAULT 0,
    sales_promo         double precision NOT NULL DEFAULT 0,
    sales_discount      double precision NOT NULL DEFAULT 0,
    sales_cost          double precision NOT NULL DEFAULT 0,
    sales_tax           double precision NOT NULL DEFAULT 0,
    return_qty          double precision NOT NULL DEFAULT 0,
    return_retail       double precision NOT NULL DEFAULT 0,
    return_promo        double precision NOT NULL DEFAULT 0,
    return_cost         double precision NOT NULL DEFAULT 0,
    return_tax          double precision NOT NULL DEFAULT 0,
    purchase_qty        double precision NOT NULL DEFAULT 0,
    purchase_cost       double precision NOT NULL DEFAULT 0,
    purchase_retail     double precision NOT NULL DEFAULT 0,
    rtv_qty             double precision NOT NULL DEFAULT 0,
    rtv_cost            double precision NOT NULL DEFAULT 0,
    rtv_retail          double precision NOT NULL DEFAULT 0,
    shrink_qty          double precision NOT NULL DEFAULT 0,
    shrink_cost         double precision NOT NULL DEFAULT 0,
    shrink_retail       double precision NOT NULL DEFAULT 0,
    opening_qty         double precision NOT NULL DEFAULT 0,
    opening_cost        double precision NOT NULL DEFAULT 0,
    opening_retail      double precision NOT NULL DEFAULT 0,
    closing_qty         double precision NOT NULL DEFAULT 0,
    closing_cost        double precision NOT NULL DEFAULT 0,
    closing_retail      double precision NOT NULL DEFAULT 0,
    on_order_qty        double precision NOT NULL DEFAULT 0,
    transfer_qty        double precision NOT NULL DEFAULT 0,
    transfer_cost       double precision NOT NULL DEFAULT 0,
    transform_qty       double precision NOT NULL DEFAULT 0,
    transform_cost      double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (tran_date, wh, sku)
);

CREATE TABLE discount (
    discount_id         integer         NOT NULL PRIMARY KEY,  -- max()+1
    description         varchar(100)    NOT NULL DEFAULT '',
    appl_range_low      double precision NOT NULL DEFAULT 0,
    appl_range_high     double precision NOT NULL DEFAULT 0,
    appl_bracket_low    double precision NOT NULL DEFAULT 0,
    appl_bracket_high   double precision NOT NULL DEFAULT 0,
    discount_amount     double precision NOT NULL DEFAULT 0,
    discount_percent    double precision NOT NULL DEFAULT 0,
    discount_type       integer         NOT NULL,              -- 1 Other, 2 Range, 4 Preferred, 8 Employee
    apply_order         integer         NOT NULL DEFAULT 0,
    enabled             smallint        NOT NULL DEFAULT 1,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE promo_head (
    promo_no            integer         NOT NULL PRIMARY KEY,
    description         varchar(100)    NOT NULL DEFAULT '',
    promo_type          integer         NOT NULL,              -- 0 Threshold, 1 MixMatch
    discount_bitmap     integer         NOT NULL DEFAULT 0,
    start_date          date            NOT NULL,
    end_date            date            NOT NULL,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE promo_threshold (
    promo_no            integer         NOT NULL PRIMARY KEY,  -- one row per promotion
    sku                 integer         NOT NULL,
    buy_qty             double precision NOT NULL DEFAULT 0,
    get_qty             double precision NOT NULL DEFAULT 0,
    percent             double precision NOT NULL DEFAULT 0
);

CREATE TABLE promo_mix_match (
    promo_no            integer         NOT NULL,
    buy_get             integer         NOT NULL,   -- 0 buy, 1 get
    sku                 integer         NOT NULL,
    qty                 double precision NOT NULL DEFAULT 0,
    percent             double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (promo_no, buy_get, sku)
);

-- Sales ---------------------------------------------------------------------------------------

CREATE TABLE sales_head (
    bill_no             bigint          NOT NULL PRIMARY KEY,  -- from sales_head_seq
    party_id            integer         NOT NULL DEFAULT 0,
    pos_id              integer         NOT NULL,
    bill_date           date            NOT NULL,
    sales_person        varchar(50)     NOT NULL DEFAULT '',
    ref_bill_no         bigint          NOT NULL DEFAULT 0,
    bill_amount         double precision NOT NULL DEFAULT 0,
    tax_amount          double precision NOT NULL DEFAULT 0,
    post_voided         smallint        NOT NULL DEFAULT 0,
    post_voided_by      varchar(10),
    party_name          varchar(100)    NOT NULL DEFAULT '',
    last_updated_by     varchar(10),
    last_update_time    timestamp       NOT NULL DEFAULT now() -- used as the bill time
);
CREATE INDEX sales_head_date_idx ON sales_head (bill_date);

CREATE TABLE lineitem_sales (
    bill_no             bigint          NOT NULL,
    seq_no              integer         NOT NULL,
    lineitem            integer         NOT NULL,   -- sku
    item_type           integer         NOT NULL,   -- 1 Sales, 2 Returns
    retail_price        double precision NOT NULL DEFAULT 0,
    actual_price        double precision NOT NULL DEFAULT 0,
    qty                 double precision NOT NULL DEFAULT 0,
    amount              double precision NOT NULL DEFAULT 0,
    promo_gain          double precision NOT NULL DEFAULT 0,
    discount_amount     double precision NOT NULL DEFAULT 0,
    tax_amount          double precision NOT NULL DEFAULT 0,
    actual_tax          double precision NOT NULL DEFAULT 0,
    vat_percent         double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (bill_no, seq_no)
);

CREATE TABLE lineitem_promo (
    bill_no             bigint          NOT NULL,
    seq_no              integer         NOT NULL,
    promo_id            integer         NOT NULL,
    apply_count         integer         NOT NULL DEFAULT 0,
    amount              double precision NOT NULL DEFAULT 0,
    tax                 double precision NOT NULL DEFAULT 0,
    isreturn            smallint        NOT NULL DEFAULT 0,
    ref_seq_no          integer         NOT NULL DEFAULT 0,
    vat_percent         double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (bill_no, seq_no)
);

CREATE TABLE lineitem_discount (
    bill_no             bigint          NOT NULL,
    seq_no              integer         NOT NULL,
    discount_id         integer         NOT NULL,
    fixed_amount        double precision NOT NULL DEFAULT 0,
    discount_percent    double precision NOT NULL DEFAULT 0,
    discount_amount     double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (bill_no, seq_no)
);

CREATE TABLE sales_summary_cust (
    month_no            integer         NOT NULL,   -- yyyymm
    party_id            integer         NOT NULL,
    bill_amount         double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (month_no, party_id)
);

-- Purchasing, receiving, returns, transfers, transforms, counts --------------------------------

CREATE TABLE order_head (
    order_no            integer         NOT NULL PRIMARY KEY,  -- from order_head_seq
    wh_id               integer         NOT NULL,
    vendor_id           integer         NOT NULL,
    order_date          date            NOT NULL,              -- '1900-01-01' until approved
    delivery_date       date            NOT NULL,
    order_status        varchar(1)      NOT NULL,              -- W/A/R/C/X
    comment             varchar(255)    NOT NULL DEFAULT '',
    order_creator       varchar(10)     NOT NULL DEFAULT '',
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE order_detail (
    order_no            integer         NOT NULL,
    sku                 integer         NOT NULL,
    ordered_qty         double precision NOT NULL DEFAULT 0,
    received_qty        double precision NOT NULL DEFAULT 0,
    cancelled_qty       double precision NOT NULL DEFAULT 0,
    cost                double precision NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp,
    PRIMARY KEY (order_no, sku)
);

CREATE TABLE receipt_head (
    receipt_no          integer         NOT NULL PRIMARY KEY,  -- from receipt_head_seq
    order_no            integer         NOT NULL DEFAULT 0,    -- 0 for ad-hoc receipts
    received_date       date            NOT NULL,
    total_amount        double precision NOT NULL DEFAULT 0,
    vat_amount          double precision NOT NULL DEFAULT 0,
    misc_amount         double precision NOT NULL DEFAULT 0,
    discount_amount     double precision NOT NULL DEFAULT 0,
    invoice_no          varchar(50)     NOT NULL DEFAULT '',
    comment             varchar(255)    NOT NULL DEFAULT '',
    receipt_status      varchar(1)      NOT NULL,              -- R/C/X
    wh_id               integer         NOT NULL,
    vendor_id           integer         NOT NULL,
    post_voided         smallint        NOT NULL DEFAULT 0,
    formflag            integer         NOT NULL DEFAULT 0,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE receipt_detail (
    receipt_no          integer         NOT NULL,
    sku                 integer         NOT NULL,
    received_qty        double precision NOT NULL DEFAULT 0,
    cost                double precision NOT NULL DEFAULT 0,
    qc_qty              double precision NOT NULL DEFAULT 0,
    qc_fail             double precision NOT NULL DEFAULT 0,
    misc_amount         double precision NOT NULL DEFAULT 0,
    discount_amount     double precision NOT NULL DEFAULT 0,
    vat_amount          double precision NOT NULL DEFAULT 0,
    vat_percent         double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (receipt_no, sku)
);

CREATE TABLE rtv_head (
    rtv_no              integer         NOT NULL PRIMARY KEY,  -- from rtv_head_seq
    receipt_no          integer         NOT NULL DEFAULT 0,
    wh_id               integer         NOT NULL,
    vendor_id           integer         NOT NULL,
    status              varchar(1)      NOT NULL,              -- W/C/X
    return_date         date            NOT NULL,
    vat_amount          double precision NOT NULL DEFAULT 0,
    misc_amount         double precision NOT NULL DEFAULT 0,
    comment             varchar(255)    NOT NULL DEFAULT '',
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE rtv_detail (
    rtv_no              integer         NOT NULL,
    sku                 integer         NOT NULL,
    return_qty          double precision NOT NULL DEFAULT 0,
    cost                double precision NOT NULL DEFAULT 0,
    misc_amount         double precision NOT NULL DEFAULT 0,
    vat_amount          double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (rtv_no, sku)
);

CREATE TABLE transfer_head (
    transfer_no         integer         NOT NULL PRIMARY KEY,  -- from transfer_head_seq
    from_wh             integer         NOT NULL,
    to_wh               integer         NOT NULL,
    planned_date        date            NOT NULL,
    actual_date         date            NOT NULL,              -- '1900-01-01' placeholder
    status              varchar(1)      NOT NULL,              -- W/T/X
    comment             varchar(255)    NOT NULL DEFAULT '',
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE transfer_detail (
    transfer_no         integer         NOT NULL,
    sku                 integer         NOT NULL,
    transfer_qty        double precision NOT NULL DEFAULT 0,
    cost                double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (transfer_no, sku)
);

CREATE TABLE sku_xfm_head (
    transform_no        integer         NOT NULL PRIMARY KEY,  -- from sku_xfm_head_seq
    reason              integer         NOT NULL,
    narration           varchar(255)    NOT NULL DEFAULT '',
    transform_type      integer         NOT NULL,              -- 0 OneToMany, 1 ManyToOne
    wh                  integer         NOT NULL,
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE sku_xfm_detail (
    transform_no        integer         NOT NULL,
    from_to             integer         NOT NULL,   -- 0 from, 1 to
    sku                 integer         NOT NULL,
    qty                 double precision NOT NULL DEFAULT 0,
    PRIMARY KEY (transform_no, from_to, sku)
);

CREATE TABLE cyc_head (
    cycle_id            integer         NOT NULL PRIMARY KEY,  -- from cyc_head_seq
    description         varchar(100)    NOT NULL DEFAULT '',
    wh_id               integer         NOT NULL,
    start_date          date            NOT NULL,
    end_date            date            NOT NULL,
    status              varchar(1)      NOT NULL,              -- I/P/C/X
    last_updated_by     varchar(10),
    last_update_time    timestamp
);

CREATE TABLE cyc_detail (
    cycle_id            integer         NOT NULL,
    sku                 integer         NOT NULL,
    orig_qty            double precision NOT NULL DEFAULT 0,
    actual_qty          double precision NOT NULL DEFAULT 0,
    cost                double precision NOT NULL DEFAULT 0,
    count_date          timestamp       NOT NULL DEFAULT now(),
    PRIMARY KEY (cycle_id, sku)
);
