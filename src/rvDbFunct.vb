' Shared lookups against the database, built on modCommon.getRs. The getAll functions read an
' ordered list of ids and build one entity object per id. The existence checks run a select 1
' query and report whether any row came back, getNextSeqNo draws a value from a database sequence,
' and the licence key pair reads and writes an application setting. Each function that opens a
' recordset closes it before returning, and no state is kept between calls.
Imports ADODB
Public NotInheritable Class rvDbFunct


    ''' <summary>
    ''' Each id is passed to the clsWarehouse constructor to build an element; the Collection is
    ''' 1-based and ordered by wh_id, and an empty table returns an empty Collection.
    ''' </summary>
    Public Shared Function getAllWh() As Collection
        Dim rsTemp As Recordset
        Dim colList As New Collection
        Dim strSelect As String

        strSelect = "select wh_id from warehouse order by 1"
        rsTemp = modCommon.getRs(strSelect, False)

        Do While Not rsTemp.EOF
            colList.Add(New clsWarehouse(CInt(rsTemp(0).Value)))
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colList
    End Function

    ''' <summary>
    ''' Same pattern for stores, in store_id order; CInt converts each id, so an id beyond the
    ''' Integer range raises an overflow.
    ''' </summary>
    Public Shared Function getAllStore() As Collection
        Dim rsTemp As Recordset
        Dim colList As New Collection
        Dim strSelect As String

        strSelect = "select store_id from store order by 1"
        rsTemp = modCommon.getRs(strSelect, False)

        Do While Not rsTemp.EOF
            colList.Add(New clsStore(CInt(rsTemp(0).Value)))
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colList
    End Function
    ''' <summary>
    ''' Every department id becomes a clsDepartment loaded through its id constructor, so the list
    ''' costs one query for the ids plus one per department.
    ''' </summary>
    Public Shared Function getAllDept() As Collection
        Dim rsTemp As Recordset
        Dim colList As New Collection
        Dim strSelect As String

        strSelect = "select dept_id from department order by 1"
        rsTemp = modCommon.getRs(strSelect, False)

        Do While Not rsTemp.EOF
            colList.Add(New clsDepartment(CInt(rsTemp(0).Value)))
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colList
    End Function

    ''' <summary>
    ''' Builds clsDiscount objects the same way, each loaded with its own query, in discount_id
    ''' order; disabled discounts are included, since the query has no filter on enabled.
    ''' </summary>
    Public Shared Function getAllDiscounts() As Collection
        Dim rsTemp As Recordset
        Dim colList As New Collection
        Dim strSelect As String

        strSelect = "select discount_id from discount order by 1"
        rsTemp = modCommon.getRs(strSelect, False)

        Do While Not rsTemp.EOF
            colList.Add(New clsDiscount(CInt(rsTemp(0).Value)))
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colList
    End Function


    ''' <summary>
    ''' Picks registers of register_type 1 whose cur_user is not empty; rows with a NULL cur_user
    ''' also drop out, since a comparison with NULL is never true. The query has no order by, so the
    ''' order of the result follows the database.
    ''' </summary>
    Public Shared Function getLoggedInRegisters() As Collection
        Dim rsTemp As Recordset
        Dim colList As New Collection
        Dim strSelect As String

        strSelect = "select register_id from register " & _
                    " where register_type =  1 and cur_user <> '' "
        rsTemp = modCommon.getRs(strSelect, False)

        Do While Not rsTemp.EOF
            colList.Add(New clsRegister(CInt(rsTemp(0).Value)))
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colList

    End Function

    ''' <summary>
    ''' Returns every register regardless of type or current user, ordered by register_id.
    ''' </summary>
    Public Shared Function getAllRegister() As Collection
        Dim rsTemp As Recordset
        Dim colList As New Collection
        Dim strSelect As String

        strSelect = "select register_id from register order by 1"
        rsTemp = modCommon.getRs(strSelect, False)

        Do While Not rsTemp.EOF
            colList.Add(New clsRegister(CInt(rsTemp(0).Value)))
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colList

    End Function

    ''' <summary>
    ''' Any promo_head row with this promo_no gives True; the query selects a constant, so only the
    ''' presence of a row matters.
    ''' </summary>
    Public Shared Function PromotionExists(ByVal v_intPromId As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from promo_head " & _
                    " where promo_no = " & v_intPromId
        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            PromotionExists = False
        Else
            PromotionExists = True
        End If
        rsTemp.Close()
    End Function

    ''' <summary>
    ''' True when warehouse has a row with this wh_id; no row gives False rather than an error.
    ''' </summary>
    Public Shared Function WarehouseExists(ByVal v_intWh As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from warehouse" & _
            " where wh_id = " & v_intWh
        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF = True Then
            WarehouseExists = False
        Else
            WarehouseExists = True
        End If
        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Looks for party_id in party and reports the result without loading any column of the row.
    ''' </summary>
    Public Shared Function PartyExists(ByVal v_intParty As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from party" & _
                    " where party_id = " & v_intParty
        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            PartyExists = False
        Else
            PartyExists = True
        End If
        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Checks the product table by sku only; aliases and barcodes are tested by the two functions
    ''' that follow.
    ''' </summary>
    Public Shared Function SkuExists(ByVal v_intSku As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from product" & _
                            " where sku = " & v_intSku
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF = True Then
            SkuExists = False
        Else
            SkuExists = True
        End If

        rsTemp.Close()

    End Function

    ''' <summary>
    ''' Both sides are lowercased, so the test ignores case: an alias stored as AB12 matches ab12 or
    ''' Ab12.
    ''' </summary>
    Public Shared Function isSkuAliasExists(ByVal v_strSkuAlias As String) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from sku_alias" & _
                            " where lower(sku_alias) = '" & modCommon.DBS(LCase(v_strSkuAlias)) & "'"
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF = True Then
            isSkuAliasExists = False
        Else
            isSkuAliasExists = True
        End If

        rsTemp.Close()

    End Function

    ''' <summary>
    ''' With no lower() call here, case is compared by the database's own rules, and the row must
    ''' also have isBarCode set to 1, so a plain alias with the same text gives False.
    ''' </summary>
    Public Shared Function isBarcode(ByVal v_strBarcode As String) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from sku_alias" & _
                            " where isBarCode = 1 " & _
                            " and sku_alias = '" & modCommon.DBS(v_strBarcode) & "'"
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF = True Then
            isBarcode = False
        Else
            isBarcode = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Checks dept_id in department, the same key the clsDepartment constructor loads by.
    ''' </summary>
    Public Shared Function DeptExists(ByVal v_intDept As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from department" & _
                            " where dept_id = " & v_intDept
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF = True Then
            DeptExists = False
        Else
            DeptExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' True when order_head holds a row with this order_no; only that table is queried.
    ''' </summary>
    Public Shared Function OrderExists(ByVal v_intOrder As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from order_head" & _
                    " where order_no = " & v_intOrder
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF = True Then
            OrderExists = False
        Else
            OrderExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' True when receipt_head holds a row with this receipt_no, False otherwise.
    ''' </summary>
    Public Shared Function ReceiptExists(ByVal v_intReceiptNo As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from receipt_head" & _
                    " where receipt_no = " & v_intReceiptNo
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF = True Then
            ReceiptExists = False
        Else
            ReceiptExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' True when transfer_head holds a row with this transfer_no.
    ''' </summary>
    Public Shared Function TransferExists(ByVal v_intTransferNo As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from transfer_head" & _
                            " where transfer_no = " & v_intTransferNo
        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            TransferExists = False
        Else
            TransferExists = True
        End If

        rsTemp.Close()

    End Function

    ''' <summary>
    ''' True when sku_xfm_head holds a row with this transform_no.
    ''' </summary>
    Public Shared Function TransformExists(ByVal v_intTransformNo As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from sku_xfm_head" & _
                    " where transform_no = " & v_intTransformNo
        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF = True Then
            TransformExists = False
        Else
            TransformExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' Takes a Long, so transaction numbers beyond the Integer range can be checked; the value is
    ''' joined into the SQL as digits.
    ''' </summary>
    Public Shared Function AccountTranExists(ByVal v_intAcctTran As Long) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String

        strSelect = "select 1 from account_tran_data" & _
                    " where acct_tran_no = " & v_intAcctTran

        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            AccountTranExists = False
        Else
            AccountTranExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' With isEntryGuideAccount False, any account_master row with the code counts. With True, an
    ''' exists subquery also requires the code in entry_guide. Example: a code present only in
    ''' account_master gives True for False and False for True.
    ''' </summary>
    Public Shared Function AcctCodeExists(ByVal v_intAcctCode As Integer, ByVal isEntryGuideAccount As Boolean) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String

        strSelect = "select 1 from account_master" & _
                    " where acct_code = " & v_intAcctCode
        If isEntryGuideAccount Then
            strSelect = strSelect & " and exists (select 1 from entry_guide where acct_code = " & v_intAcctCode & ") "
        End If
        rsTemp = modCommon.getRs(strSelect, False)


        If rsTemp.EOF Then
            AcctCodeExists = False
        Else
            AcctCodeExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' True when sku_tran_master holds a row with this tran_code.
    ''' </summary>
    Public Shared Function SkuTranExists(ByVal v_intSkuTran As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from sku_tran_master" & _
                    " where tran_code = " & v_intSkuTran
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            SkuTranExists = False
        Else
            SkuTranExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' True when reason_master holds a row with this reason_code.
    ''' </summary>
    Public Shared Function ReasonCodeExists(ByVal v_intReasonCode As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from reason_master" & _
                            " where reason_code = " & v_intReasonCode
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            ReasonCodeExists = False
        Else
            ReasonCodeExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' Checks register_id in register regardless of register_type or current user.
    ''' </summary>
    Public Shared Function RegisterExists(ByVal v_intRegister As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from register" & _
                    " where register_id = " & v_intRegister
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            RegisterExists = False
        Else
            RegisterExists = True
        End If
        rsTemp.Close()
    End Function


    ''' <summary>
    ''' True when store holds a row with this store_id.
    ''' </summary>
    Public Shared Function isStoreExists(ByVal v_intStore As Integer) As Boolean


        Dim rsTemp As Recordset
        Dim strSelect As String


        strSelect = "select 1 from store" & _
                    " where store_id = " & v_intStore

        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            isStoreExists = False
        Else
            isStoreExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Both sku and wh_id must match in one inventory row; a sku stocked only in another warehouse
    ''' gives False.
    ''' </summary>
    Public Shared Function isInventoryExist(ByVal v_intSku As Integer, ByVal v_intWh As Integer) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from inventory " & _
                    " where sku = " & v_intSku & _
                    " and wh_id = " & v_intWh
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            isInventoryExist = False
        Else
            isInventoryExist = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Runs the same promo_head query as PromotionExists. With no As clause the function returns
    ''' Object, holding the Boolean assigned below; the next three functions are declared the same
    ''' way.
    ''' </summary>
    Public Shared Function isPromotionExists(ByVal v_intPromoNo As Integer)
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from promo_head " & _
                    " where promo_no = " & v_intPromoNo

        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            isPromotionExists = False
        Else
            isPromotionExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' Checks discount_id in discount, disabled discounts included.
    ''' </summary>
    Public Shared Function isDiscountExists(ByVal v_intDiscountId As Integer)
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from discount " & _
                    " where discount_id = " & v_intDiscountId

        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            isDiscountExists = False
        Else
            isDiscountExists = True
        End If
        rsTemp.Close()

    End Function

    ''' <summary>
    ''' True when rtv_head holds a row with this rtv_no.
    ''' </summary>
    Public Shared Function isRtvExists(ByVal v_intRtvNo As Integer)
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from rtv_head " & _
                    " where rtv_no = " & v_intRtvNo
        rsTemp = modCommon.getRs(strSelect, False)
        If rsTemp.EOF Then
            isRtvExists = False
        Else
            isRtvExists = True
        End If

        rsTemp.Close()

    End Function

    ''' <summary>
    ''' True when cyc_head holds a row with this cycle_id.
    ''' </summary>
    Public Shared Function isCycleCountExists(ByVal v_intCycleId As Integer)
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from cyc_head " & _
                    " where cycle_id = " & v_intCycleId
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            isCycleCountExists = False
        Else
            isCycleCountExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Takes a Long bill number and checks sales_head by bill_no.
    ''' </summary>
    Public Shared Function isBillExists(ByVal v_intBillNo As Long)
        Dim rsTemp As Recordset
        Dim strSelect As String
        strSelect = "select 1 from sales_head " & _
                    " where bill_no = " & v_intBillNo
        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            isBillExists = False
        Else
            isBillExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Calls the PostgreSQL nextval function on the named sequence cast to regclass, which advances
    ''' it and returns the new value; an unknown name makes the query fail. The row is read without
    ''' an EOF test because nextval returns one row. Each call uses up a number even if the caller
    ''' discards it, since sequence advances are not rolled back.
    ''' </summary>
    Public Shared Function getNextSeqNo(ByVal v_strSequenceName As String) As Long
        Dim rsTemp As Recordset
        Dim strSelect As String

        strSelect = "select nextval('" & modCommon.DBS(v_strSequenceName) & " '::regclass)"

        rsTemp = modCommon.getRs(strSelect, False)

        getNextSeqNo = rsTemp(0).Value

        rsTemp.Close()

    End Function

    ''' <summary>
    ''' User ids are matched after lowercasing both sides, so ids that differ only in case count as
    ''' the same user.
    ''' </summary>
    Public Shared Function isUserExists(ByVal v_strUserId As String) As Boolean
        Dim rsTemp As Recordset
        Dim strSelect As String

        strSelect = "select 1 from sys_user " & _
                    " where lower(user_id) = '" & modCommon.DBS(LCase(v_strUserId)) & "'"

        rsTemp = modCommon.getRs(strSelect, False)

        If rsTemp.EOF Then
            isUserExists = False
        Else
            isUserExists = True
        End If

        rsTemp.Close()
    End Function

    ''' <summary>
    ''' Reads licenceKey from My.Settings, returning whatever value was last assigned or stored.
    ''' </summary>
    Public Shared Function getLicenceKey(ByVal v_strCompName As String) As String
        getLicenceKey = My.Settings.licenceKey
    End Function

    ''' <summary>
    ''' Assigning My.Settings changes the value in memory for this run; it reaches the user
    ''' configuration file only when the settings are saved, which happens on exit if the project is
    ''' set to save settings on shutdown.
    ''' </summary>
    Public Shared Sub setLicenceKey(ByVal v_strCompName As String, ByVal v_strLicence As String)
        My.Settings.licenceKey = v_strLicence
    End Sub

End Class
