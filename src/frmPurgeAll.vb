''' <summary>
''' Wipes the data categories the user ticks from the database, after a yes/no confirmation.
''' cmdProceed_Click checks each checkbox in turn and runs fixed SQL deletes or updates through
''' execCmd, so any combination of categories can be purged in one run. The categories run in a
''' fixed order: transactions, registers, inventory quantities, promotions and discounts, then
''' items. cmdCancel_Click only closes the form.
''' </summary>
Public Class frmPurgeAll

    Private Sub cmdProceed_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                 Handles cmdProceed.Click

        ' Any answer other than Yes returns here, before any checkbox is read or any statement
        ' runs.
        If mesgHandler("This will destroy all the selected data. " & _
                       "Are you sure to proceed?", eMesgType.QuestionYesNo) <> _
                       MsgBoxResult.Yes Then Exit Sub

        ' Each detail or line-item table is emptied before the head table it belongs to. For
        ' example, lineitem_sales goes before sales_head, and account_tran_alloc goes before
        ' account_tran_data.
        If chkAllTrans.Checked Then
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
            execCmd("delete from vat_tran_detail")

            execCmd("delete from account_tran_alloc")
            execCmd("delete from eg_account_detail")
            execCmd("delete from account_tran_data")

            execCmd("delete from wh_date")

        End If

        If chkRegisters.Checked Then
            ' Register 101 is the only row this statement keeps, and the next statement zeroes its
            ' two balances.
            execCmd("delete from register where register_id <> 101")
            execCmd("update register set cur_balance = 0, opening_balance = 0 " & _
                    "where register_id = 101")
        End If

        If chkInventory.Checked Then
            ' This only zeroes quantities, so the inventory rows stay unless the items option also
            ' deletes them.
            execCmd("update inventory set avail_qty = 0")
        End If

        If chkPromoDiscounts.Checked Then
            execCmd("delete from promo_mix_match;")
            execCmd("delete from promo_threshold;")
            execCmd("delete from promo_head;")
            execCmd("delete from discount;")
        End If

        ' Inventory and aliases go before products and products before departments, matching the
        ' child-before-parent order above.
        If chkItems.Checked Then
            execCmd("delete from inventory;")
            execCmd("delete from sku_alias;")
            execCmd("delete from product;")
            execCmd("delete from department;")

        End If

        ' This message is shown for any set of checked options, including none.
        mesgHandler("Purge successful.", eMesgType.Blocking)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles cmdCancel.Click

        ' Closing here leaves every table untouched.
        Me.Close()

    End Sub

End Class
