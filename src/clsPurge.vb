''' <summary>
''' Clears business data from the database by sending fixed SQL statements through execCmd, with one
''' shared method per area: transactions, registers, inventory, promotions, items and parties. The
''' methods share no state and can be called alone or together, but each runs its statements
''' strictly in the order written. Within a method, detail and line tables are emptied before the
''' head tables they belong to. PurgeAllTransactions restarts its sequences only after all its
''' deletes.
''' </summary>
Public Class clsPurge

    Public Shared Sub PurgeAllTransactions()
        execCmd("delete from profit_loss_account")
        execCmd("delete from profit_loss_head")
        execCmd("delete from audit_log")
        execCmd("delete from batch_queue")
        execCmd("delete from daily_balance_sheet")
        execCmd("delete from daily_data_accounts")
        execCmd("delete from daily_data_sku")
        execCmd("delete from limbo")
        execCmd("delete from sales_summary_cust")
        execCmd("delete from sku_tran_data")
        execCmd("delete from sku_xfm_detail")
        execCmd("delete from sku_xfm_head")
        execCmd("delete from transfer_detail")
        execCmd("delete from transfer_head")

        ' Each detail or line table is deleted before its head table, for example cyc_detail
        ' before cyc_head and receipt_detail before receipt_head; keep that pairing order when
        ' adding tables.
        execCmd("delete from cyc_detail")
        execCmd("delete from cyc_head")
        execCmd("delete from lineitem_discount")
        execCmd("delete from lineitem_promo")
        execCmd("delete from lineitem_sales")
        execCmd("delete from sales_head")
        execCmd("delete from rtv_detail")
        execCmd("delete from rtv_head")
        execCmd("delete from receipt_detail")
        execCmd("delete from receipt_head")
        execCmd("delete from order_detail")
        execCmd("delete from order_head")
        execCmd("delete from register_tran_data")
        execCmd("delete from vat_tran_data")
        execCmd("delete from account_tran_alloc")
        execCmd("delete from eg_account_detail")
        execCmd("delete from account_tran_data")

        execCmd("delete from wh_date")


        'Reset the runnings
        execCmd("ALTER SEQUENCE account_tran_data_seq RESTART WITH 1")
        ' The restarts follow every delete above, so numbers handed out from 1 again cannot meet
        ' rows that still carry old numbers; clsReceipt.Save, for one, takes receipt numbers from
        ' receipt_head_seq.
        execCmd("ALTER SEQUENCE audit_log_event_no_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE cyc_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE limbo_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE order_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE receipt_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE reg_tran_data_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE rtv_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE sales_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE sku_tran_data_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE sku_xfm_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE transfer_head_seq RESTART WITH 1")
        execCmd("ALTER SEQUENCE vat_tran_data_seq RESTART WITH 1")

    End Sub

    Public Shared Sub PurgeAllRegisters()
        ' Registers 1, 2 and 101 survive the delete, and the following update has no where clause,
        ' so those kept registers end with zero current and opening balances.
        execCmd("delete from register where register_id not in (1, 2, 101)")
        execCmd("update register set cur_balance = 0, opening_balance = 0")
    End Sub

    Public Shared Sub PurgeAllInventory()
        execCmd("delete from inventory")
    End Sub

    Public Shared Sub PurgeAllPromo()
        execCmd("delete from discount")
        execCmd("delete from promo_mix_match")
        execCmd("delete from promo_threshold")
        execCmd("delete from promo_head")
    End Sub

    ''' <summary>
    ''' Aliases go first, then products, then departments, mirroring the detail-before-head order
    ''' used elsewhere in this class.
    ''' </summary>
    Public Shared Sub PurgeAllItems()
        execCmd("delete from sku_alias")
        execCmd("delete from product")
        execCmd("delete from department")
    End Sub

    Public Shared Sub PurgeAllParty()
        ' Only parties with an id above zero are removed, so rows numbered zero or below remain.
        execCmd("delete from party where party_id > 0")
    End Sub

End Class
