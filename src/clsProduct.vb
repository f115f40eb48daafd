' Loads, edits and stores one product row, keyed by an integer SKU. A product is found either by
' that SKU or by one of its names in sku_alias, and written back with an insert or an update.
' objectStatus decides which: the parameterless constructor marks the object new, while a
' successful fetch or a first save marks it original. Only a new object accepts a change to SkuNo.
' Aliases are read lazily into colSkuAliases through SkuAliases, changed in memory with
' UpdateSkuAlias and the toBeDeleted flag, and written by SaveSkuAliases. Shared methods update
' product rows by department or by SKU, including a weighted average cost worked out from
' inventory.
Option Strict Off
Option Explicit On

Public Class clsProduct
    ''' <summary>
    ''' Size of the block of SKU numbers that getNextBarcode gives each base product; the block
    ''' starts at SkuNo times this value.
    ''' </summary>
    Public Const DEFAULT_BARCODE_OFFSET = 10000

    ''' <summary>
    ''' Private so it can change only through a constructor or through SkuNo while the object is
    ''' new; it stays -1 until then.
    ''' </summary>
    Private SKU As Integer
    ''' <summary>
    ''' Built from the alias text or SKU text passed to a constructor; the parameterless constructor
    ''' leaves it Nothing.
    ''' </summary>
    Public objSkuAlias As clsSkuAlias

    Public longDesc As String
    Public shortDesc As String
    Public dept As Integer
    Public Cost As Double
    Public PoCost As Double
    Public RetailPrice As Double
    Public SellingPrice As Double
    Public VatIncluded As Boolean
    Public UOM As String
    Public vatPercent As Double
    Public StorageCost As Double
    Public HandlingCost As Double
    Public QtyFormat As String
    Public FoodItem As Boolean = False
    Public SellingPriceEditable As Boolean = False
    ''' <summary>
    ''' Exposed through DiscountBitmap, which stores any value without checks.
    ''' </summary>
    Private intDiscountBitmap As Integer
    Public Barcode As String = ""
    Public QtyPerUnit As Double = 0
    Public ParentSku As Integer = 0

    ''' <summary>
    ''' Nothing until SkuAliases is first read, so UpdateSkuAlias and getSkuAlias, which use this
    ''' field directly, need SkuAliases to have been read first.
    ''' </summary>
    Private colSkuAliases As Collection = Nothing
    ''' <summary>
    ''' Chooses insert or update in Save, and guards the SkuNo setter.
    ''' </summary>
    Private objectStatus As eObjStatus

    ''' <summary>
    ''' The SKU's own text becomes the alias object, then the product row is loaded by number.
    ''' </summary>
    Public Sub New(ByVal v_intSku As Integer)
        objSkuAlias = New clsSkuAlias(CStr(v_intSku))
        subFetchExisting(v_intSku)
    End Sub
    Public Sub New(ByVal v_strSkuAlias As String)
        objSkuAlias = New clsSkuAlias(v_strSkuAlias)
        Dim rsTmp As ADODB.Recordset
        Dim intSku As Integer
        Dim strSql As String

        ' Resolves an alias to its SKU first, then loads the product exactly as the SKU
        ' constructor does.
        strSql = "select sku from sku_alias "

        '08/04/06:changed to ignore case for SKU Alias
        If USE_CASE_SENSITIVE_SKU_ALIAS Then
            strSql = strSql & " where sku_alias = '" & DBS(v_strSkuAlias) & "'"
        Else
            ' Both sides are lowercased, so the alias "AbC" finds a stored "abc"; DBS is applied
            ' before LCase.
            strSql = strSql & " where lower(sku_alias) = '" & LCase(DBS(v_strSkuAlias)) & "'"
        End If

        rsTmp = getRs(strSql, False)
        ' With no matching alias, no product fields are loaded and only the error handler is
        ' called.
        If rsTmp.EOF Then
            rsTmp.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid SKU (alias): " & v_strSkuAlias)
        Else
            ' Only the first matching row is used.
            intSku = rsTmp(0).Value
            rsTmp.Close()
            subFetchExisting(intSku)
        End If
    End Sub
    ''' <summary>
    ''' Columns are read by position, so the select list must keep the order used by indexes 0 to 18
    ''' below.
    ''' </summary>
    Private Sub subFetchExisting(ByVal v_intSku As Integer)
        Dim rs As ADODB.Recordset
        Dim strSql As String

        strSql = "select long_desc, short_desc, dept_id, sku_cost, retail_price, selling_price, " & _
                " UOM, vat_percent, storage_cost, handling_cost, discount_bitmap, " & _
                " qty_format, food_item, vat_included, price_editable, po_cost, " & _
                " barcode, qty_per_unit, parent_sku" & _
                " from product " & _
                " where sku = " & v_intSku

        rs = getRs(strSql, False)
        If rs.EOF Then
            rs.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid SKU : " & v_intSku)
        Else
            SKU = v_intSku
            longDesc = rs(0).Value
            shortDesc = rs(1).Value
            dept = rs(2).Value
            Cost = rs(3).Value
            RetailPrice = rs(4).Value
            SellingPrice = rs(5).Value
            UOM = rs(6).Value
            vatPercent = rs(7).Value
            StorageCost = rs(8).Value
            HandlingCost = rs(9).Value
            intDiscountBitmap = rs(10).Value
            QtyFormat = rs(11).Value
            ' The flags are stored as integers, and only the value 1 sets them; any other value
            ' leaves them False.
            If rs(12).Value = 1 Then FoodItem = True
            If rs(13).Value = 1 Then VatIncluded = True
            If rs(14).Value = 1 Then SellingPriceEditable = True
            PoCost = rs(15).Value
            Barcode = rs(16).Value
            QtyPerUnit = rs(17).Value
            ParentSku = rs(18).Value

            ' A PO cost under 0.00999, meaning zero or less than a cent, falls back to the current
            ' cost. For example, po_cost 0 with sku_cost 4.5 gives PoCost 4.5. Save applies the
            ' same rule.
            If PoCost < 0.00999 Then
                PoCost = Cost
            End If

            rs.Close()

            ' Marked as loaded, so a later Save updates this row instead of inserting.
            objectStatus = eObjStatus.StatusOriginal
        End If
    End Sub

    ''' <summary>
    ''' A blank product for insertion. SKU, dept and both prices start at -1, so the dept and price
    ''' checks in fnValidateAttrib catch any that are never set.
    ''' </summary>
    Public Sub New()
        objectStatus = eObjStatus.StatusNew

        SKU = -1
        longDesc = ""
        shortDesc = ""
        dept = -1
        Cost = 0
        PoCost = 0
        RetailPrice = -1
        SellingPrice = -1
        VatIncluded = False
        UOM = ""
        vatPercent = 0
        StorageCost = 0
        HandlingCost = 0
        QtyFormat = "0"
        intDiscountBitmap = 0
    End Sub
    Public Property SkuNo() As Integer
        Get
            SkuNo = SKU
        End Get
        Set(ByVal Value As Integer)
            ' Once the row is loaded or inserted, the key is fixed.
            If objectStatus = eObjStatus.StatusNew Then
                SKU = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "SKU Number can not be updated")
            End If
        End Set
    End Property
    Public Property DiscountBitmap() As Integer
        Get
            DiscountBitmap = intDiscountBitmap
        End Get
        Set(ByVal Value As Integer)
            intDiscountBitmap = Value
        End Set
    End Property

    ''' <summary>
    ''' Finds the highest product number in this product's block of DEFAULT_BARCODE_OFFSET numbers
    ''' and returns the next one. It relies on the database dividing integers without a remainder.
    ''' For example, SkuNo 12 covers 120000 to 129999, and with no products there it returns 120001.
    ''' max() always returns one row, so the NVL fallback is what handles an empty block.
    ''' </summary>
    Public Function getNextBarcode() As Integer
        Dim strSql As String
        Dim rsTmp As ADODB.Recordset

        ' The division must truncate on the database side. SkuNo 12 only matches SKUs whose
        ' quotient by 10000 is exactly 12.
        strSql = "select max(sku) from product" & _
                 " where (sku / " & DEFAULT_BARCODE_OFFSET & ") = " & SkuNo

        rsTmp = getRs(strSql, False)
        ' This branch gives the same result as the NVL fallback below.
        If rsTmp.EOF Then
            getNextBarcode = SkuNo * DEFAULT_BARCODE_OFFSET + 1
        Else
            getNextBarcode = NVL(rsTmp.Fields(0).Value, SkuNo * DEFAULT_BARCODE_OFFSET) + 1
        End If

        rsTmp.Close()
    End Function
    ''' <summary>
    ''' Returns one clsInventory per inventory row of this SKU, in warehouse id order, or an empty
    ''' collection when there are none.
    ''' </summary>
    Public Function getWarehouseList() As Collection
        Dim rsTmp As ADODB.Recordset
        Dim colSupportedWh As New Collection
        Dim objInv As clsInventory
        Dim strSql As String

        strSql = "select wh_id from inventory " & _
                 " where sku = " & SKU & _
                 " order by 1"
        rsTmp = getRs(strSql, False)

        Do While Not rsTmp.EOF
            objInv = New clsInventory(SKU, rsTmp(0).Value)

            colSupportedWh.Add(objInv)

            rsTmp.MoveNext()
        Loop
        rsTmp.Close()


        getWarehouseList = colSupportedWh
    End Function
    ''' <summary>
    ''' The complement of getWarehouseList: every warehouse that has no inventory row for this SKU
    ''' yet, in warehouse id order.
    ''' </summary>
    Public Function getMissingWhRelations() As Collection
        Dim rsTmp As ADODB.Recordset
        Dim colNonSupportedWh As New Collection
        Dim objWarehouse As clsWarehouse
        Dim strSql As String

        strSql = "select wh_id from warehouse " & _
                 " where wh_id not in ( " & _
                 " select wh_id from inventory " & _
                 " where sku = " & SKU & _
                 ") order by 1"
        rsTmp = getRs(strSql, False)

        Do While Not rsTmp.EOF
            objWarehouse = New clsWarehouse(rsTmp(0).Value)

            colNonSupportedWh.Add(objWarehouse)

            rsTmp.MoveNext()
        Loop
        rsTmp.Close()


        getMissingWhRelations = colNonSupportedWh
    End Function

    ''' <summary>
    ''' The Boolean flags become 1 or 0 and the attributes are validated. PoCost then gets the same
    ''' fallback used on load, and the row is inserted or updated depending on objectStatus.
    ''' </summary>
    Public Sub Save()
        Dim intFoodItem As Integer = 0
        Dim intSellingPriceEditable As Integer = 0
        Dim intVatIncluded As Integer = 0

        Dim objBaseSkuAlias As clsSkuAlias
        Dim outString As String
        Dim outArray() As String

        If FoodItem Then intFoodItem = 1
        If VatIncluded Then intVatIncluded = 1
        If SellingPriceEditable Then intSellingPriceEditable = 1

        If Not fnValidateAttrib() Then Exit Sub

        If PoCost < 0.00999 Then
            PoCost = Cost
        End If

        If objectStatus = eObjStatus.StatusNew Then

            ' The pieces are joined with no separator. Numbers become text through VB conversion,
            ' and advertising_cost is always written as 0. SystemDateSql's result is placed
            ' unquoted, so it is used as SQL text.
            outArray = New String() _
                {"insert into product " & _
                    " (sku, long_desc, short_desc, dept_id, sku_cost, po_cost," & _
                    " retail_price, selling_price, vat_included, price_editable, uom," & _
                    " qty_format, vat_percent, discount_bitmap, storage_cost," & _
                    " handling_cost, advertising_cost, food_item," & _
                    " barcode, qty_per_unit, parent_sku," & _
                    " last_updated_by, last_update_time" & _
                    " ) values (", _
                SKU, ", '", _
                DBS(longDesc), "', '", _
                DBS(shortDesc), "', ", _
                dept, ", ", _
                Cost, ", ", _
                PoCost, ", ", _
                RetailPrice, ", ", _
                SellingPrice, ", ", _
                intVatIncluded, ", ", _
                intSellingPriceEditable, ", '", _
                DBS(UOM), "', '", _
                DBS(QtyFormat), "', ", _
                vatPercent, ", ", _
                DiscountBitmap, ", ", _
                StorageCost, ", ", _
                HandlingCost, ", ", _
                0#, ", ", _
                intFoodItem, ", '", _
                DBS(Barcode), "', ", _
                QtyPerUnit, ", ", _
                ParentSku, ", '", _
                rv_global.CurUserId, "', ", _
                rv_global.SystemDateSql(), _
                " ) "}

            outString = Join(outArray, "")

            execCmd(outString)
            ' Switching to original makes the next Save an update of the same row.
            objectStatus = eObjStatus.StatusOriginal

            ' A new product always gets an alias equal to its SKU text, with a default quantity of
            ' 1, so it can also be found by the alias constructor.
            objBaseSkuAlias = New clsSkuAlias(SKU, CStr(SKU), False, 1)
            objBaseSkuAlias.Save()

            ' When a barcode is set, it is also stored as a barcode alias.
            If Barcode <> "" Then
                objBaseSkuAlias = New clsSkuAlias(SKU, Barcode, True, 1)
                objBaseSkuAlias.Save()
            End If

        Else
            ' Every editable column is rewritten, not only the changed ones. The SKU itself is
            ' never updated.
            outArray = New String() _
                {"update product set " & _
                " long_desc = '", DBS(longDesc), _
                "', short_desc = '", DBS(shortDesc), _
                "', dept_id = ", dept, _
                ", sku_cost = ", Cost, _
                ", po_cost = ", PoCost, _
                ", retail_price = ", RetailPrice, _
                ", selling_price = ", SellingPrice, _
                ", vat_included = ", intVatIncluded, _
                ", price_editable = ", intSellingPriceEditable, _
                ", uom = '", DBS(UOM), _
                "', qty_format = '", DBS(QtyFormat), _
                "', vat_percent = ", vatPercent, _
                ", discount_bitmap = ", DiscountBitmap, _
                ", storage_cost = ", StorageCost, _
                ", handling_cost = ", HandlingCost, _
                ", advertising_cost = ", 0#, _
                ", food_item = ", intFoodItem, _
                ", barcode = '", DBS(Barcode), _
                "', qty_per_unit = ", QtyPerUnit, _
                ", parent_sku = ", ParentSku, _
                ", last_updated_by = '", rv_global.CurUserId, _
                "', last_update_time = ", rv_global.SystemDateSql(), _
                " where sku = ", SKU}

            outString = Join(outArray, "")

            execCmd(outString)
            ' The barcode alias is saved again on each update, while the alias made from the SKU
            ' text is only created on insert.
            If Barcode <> "" Then
                objBaseSkuAlias = New clsSkuAlias(SKU, Barcode, True, 1)
                objBaseSkuAlias.Save()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the VAT percent of every product in the department at once.
    ''' </summary>
    Public Shared Sub UpdateVatPercent(ByVal v_intDept As Integer, ByVal v_vatPercent As Double)
        Dim strSql As String
        strSql = "update product " & _
                 " set vat_percent = " & v_vatPercent & _
                 " where dept_id = " & v_intDept
        execCmd(strSql)
    End Sub
    ''' <summary>
    ''' Overwrites the discount bitmap of every product in the department.
    ''' </summary>
    Public Shared Sub UpdatedisountBitmap(ByVal v_intDept As Integer, ByVal v_DiscountBitmap As Integer)
        Dim strSql As String
        strSql = "update product " & _
                 " set discount_bitmap = " & v_DiscountBitmap & _
                 " where dept_id = " & v_intDept
        execCmd(strSql)
    End Sub
    ''' <summary>
    ''' BoolToDb converts the flag into the database form used for food_item.
    ''' </summary>
    Public Shared Sub UpdateFoodItemFlag(ByVal v_intDept As Integer, ByVal v_isFoodItem As Boolean)
        Dim strSql As String
        strSql = "update product " & _
                 " set food_item = " & BoolToDb(v_isFoodItem) & _
                 " where dept_id = " & v_intDept
        execCmd(strSql)
    End Sub
    ''' <summary>
    ''' Changes only the PO cost of one SKU and records who changed it and when.
    ''' </summary>
    Public Shared Sub UpdatePoCost(ByVal intSku As Integer, _
                                   ByVal newCost As Double)
        Dim strSql As String

        strSql = "update product set " & _
        " po_cost = " & newCost & _
        ", last_updated_by = '" & rv_global.CurUserId & _
        "', last_update_time = " & rv_global.SystemDateSql() & _
        " where sku = " & intSku
        execCmd(strSql)
    End Sub
    ''' <summary>
    ''' Recomputes sku_cost as a weighted average after a quantity change at newCost. For example,
    ''' 10 units on hand at cost 2 (20) plus 5 received at 4 (20) gives 40 / 15 = 2.6667. The
    ''' current sku_cost weights every warehouse's quantity.
    ''' </summary>
    Public Shared Sub UpdateWAC(ByVal intSku As Integer, _
                                ByVal newCost As Double, _
                                ByVal changedQty As Double)
        Dim strSql As String
        Dim rsTmp As ADODB.Recordset
        Dim newQty As Double
        Dim oldWeightedAmount As Double

        strSql = "select sum(avail_qty * sku_cost), sum(avail_qty)" & _
        " from product p, inventory i" & _
        " where p.sku = i.sku " & _
        " and p.sku = " & intSku

        rsTmp = getRs(strSql, False)

        ' With no inventory rows the sums are null and count as 0, so the new cost becomes
        ' newCost.
        oldWeightedAmount = NVL(rsTmp.Fields(0).Value, 0#) + (newCost * changedQty)
        newQty = NVL(rsTmp.Fields(1).Value, 0#) + changedQty
        rsTmp.Close()

        ' A total quantity within 0.00999 of zero leaves sku_cost unchanged and avoids dividing by
        ' zero. For example, 5 units on hand and a change of -5.
        If System.Math.Abs(newQty) < 0.00999 Then
        Else
            strSql = "update product set " & _
            " sku_cost = " & oldWeightedAmount / newQty & _
            ", last_updated_by = '" & rv_global.CurUserId & _
            "', last_update_time = " & rv_global.SystemDateSql() & _
            " where sku = " & intSku
            execCmd(strSql)

        End If


    End Sub
    ''' <summary>
    ''' Does nothing if the aliases were never loaded. Otherwise Save is called on each alias, and
    ''' clsSkuAlias decides what its toBeDeleted flag leads to.
    ''' </summary>
    Public Sub SaveSkuAliases()
        Dim objSkuAlias As clsSkuAlias
        If colSkuAliases Is Nothing Then Exit Sub

        For Each objSkuAlias In colSkuAliases
            objSkuAlias.Save()
        Next objSkuAlias
    End Sub
    ''' <summary>
    ''' Each failed rule calls the error handler with its own message. When the function returns, it
    ''' returns True.
    ''' </summary>
    Private Function fnValidateAttrib() As Boolean
        Dim blnTmp As Boolean
        blnTmp = False

        If Trim(longDesc) = "" Then rvErrorHandler(ERROR_USER_DEFINED, "Long Desc cant be empty")
        If Trim(shortDesc) = "" Then rvErrorHandler(ERROR_USER_DEFINED, "Short Desc cant be empty")
        If dept = -1 Then rvErrorHandler(ERROR_USER_DEFINED, "Invalid Department")
        If Cost < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Cost is invalid")
        If RetailPrice < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Retail Price is Invalid")
        If SellingPrice < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Selling Price is Invalid")
        If Trim(UOM) = "" Then rvErrorHandler(ERROR_USER_DEFINED, "Unit Of Measururement cant be empty")
        If vatPercent < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Vat % is Invalid")
        If StorageCost < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Storage Cost is Invalid")
        If HandlingCost < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Handling Cost is Invalid")
        If Trim(QtyFormat) = "" Then rvErrorHandler(ERROR_USER_DEFINED, "Invalid Quantity Format")

        blnTmp = True
        fnValidateAttrib = blnTmp
    End Function

    ''' <summary>
    ''' Both checks always run. If both fail, the reason left behind is the later one, "Open Order
    ''' exists".
    ''' </summary>
    Public Function CanBeDeleted(ByRef v_ErrorReason As String) As Boolean
        Dim strSql As String
        Dim rs As ADODB.Recordset
        Dim blnTmp As Boolean

        blnTmp = True

        strSql = "select count(*) from inventory " & _
                 " where sku = " & SKU & _
                 " and avail_qty > 0"

        rs = getRs(strSql, False)
        If rs(0).Value > 0 Then
            v_ErrorReason = "Inventory exists"
            blnTmp = False
        End If
        rs.Close()

        ' An order line counts as open when its head is not in status X or C and quantity is still
        ' outstanding. For example, 10 ordered, 6 received and 4 cancelled is not open.
        strSql = "select count(*) from order_head oh, order_detail od " & _
                 " where oh.order_no = od.order_no " & _
                 " and od.sku = " & SKU & _
                 " and oh.order_status not in ( 'X', 'C')" & _
                 " and ordered_qty > (received_qty + cancelled_qty)"

        rs = getRs(strSql, False)
        If rs(0).Value > 0 Then
            v_ErrorReason = "Open Order exists"
            blnTmp = False
        End If
        rs.Close()

        CanBeDeleted = blnTmp
    End Function

    ''' <summary>
    ''' Inventory, order lines and aliases are removed before the product row itself.
    ''' </summary>
    Public Sub Delete()
        Dim strSql As String
        Dim strErrorReason As String

        strErrorReason = ""

        If Not CanBeDeleted(strErrorReason) Then
            rvErrorHandler(ERROR_USER_DEFINED, "SKU can not be deleted.")
        End If

        strSql = "delete from inventory " & _
                 " where sku = " & SKU
        execCmd(strSql)

        strSql = "delete from order_detail" & _
                 " where sku = " & SKU
        execCmd(strSql)

        ' Its aliases, the original name included, go too, or they would still resolve to it.
        For Each objSkuAlias As clsSkuAlias In SkuAliases
            objSkuAlias.CustomProperties.toBeDeleted = True
        Next
        SaveSkuAliases()

        strSql = "delete from product " & _
                 " where sku = " & SKU
        execCmd(strSql)


    End Sub
    ''' <summary>
    ''' Loads the aliases from the database on first use and keeps them for later reads.
    ''' </summary>
    Public ReadOnly Property SkuAliases() As Collection
        Get
            If colSkuAliases Is Nothing Then
                subRefreshSkuAliases()
            End If
            SkuAliases = colSkuAliases
        End Get
    End Property
    ''' <summary>
    ''' Adds or changes an alias in memory, keyed by its text; a VB Collection compares keys without
    ''' regard to case. Nothing reaches the database until SaveSkuAliases runs.
    ''' </summary>
    Public Function UpdateSkuAlias(ByVal v_strAlias As String, _
                                   ByVal v_isBarcode As Boolean, _
                                   ByVal v_dblDefaultQty As Double)
        Dim objSkuAlias As clsSkuAlias

        If colSkuAliases.Contains(v_strAlias) Then
            objSkuAlias = colSkuAliases.Item(v_strAlias)
            objSkuAlias.isBarcode = v_isBarcode
            objSkuAlias.DefaultQty = v_dblDefaultQty
        Else
            objSkuAlias = New clsSkuAlias(SKU, v_strAlias, _
                                          v_isBarcode, v_dblDefaultQty)
            colSkuAliases.Add(objSkuAlias, objSkuAlias.SkuAlias)
        End If
        ' Clearing the flag keeps an alias that SkuAliasUpdateAllStart marked, once it is
        ' submitted again.
        objSkuAlias.CustomProperties.toBeDeleted = False
        UpdateSkuAlias = objSkuAlias

    End Function
    ''' <summary>
    ''' Returns Nothing when the alias is not in the loaded collection.
    ''' </summary>
    Public Function getSkuAlias(ByVal v_strAlias As String)
        If colSkuAliases.Contains(v_strAlias) Then
            getSkuAlias = colSkuAliases.Item(v_strAlias)
        Else
            getSkuAlias = Nothing
        End If
    End Function
    ''' <summary>
    ''' Replaces the cached collection with a new one, loading each alias by its text.
    ''' </summary>
    Private Sub subRefreshSkuAliases()
        Dim rs As ADODB.Recordset
        Dim strAlias As String
        Dim objSkuAlias As clsSkuAlias
        Dim strSql As String

        strSql = "select sku_alias from sku_alias " & _
                 " where sku = " & SKU
        rs = getRs(strSql, False)
        colSkuAliases = New Collection

        Do While Not rs.EOF
            strAlias = rs(0).Value
            objSkuAlias = New clsSkuAlias(strAlias)
            colSkuAliases.Add(objSkuAlias, objSkuAlias.SkuAlias)
            rs.MoveNext()
        Loop
        rs.Close()

    End Sub
    ''' <summary>
    ''' Meant to run before a batch of UpdateSkuAlias calls and a final SaveSkuAliases. Aliases that
    ''' are not submitted again stay marked for deletion.
    ''' </summary>
    Sub SkuAliasUpdateAllStart()
        'this will mark all sku_alias, except original one, to be deleted
        Dim objSkuAlias As clsSkuAlias

        For Each objSkuAlias In SkuAliases
            objSkuAlias.CustomProperties.toBeDeleted = True
            If objSkuAlias.isOriginalName Then
                objSkuAlias.CustomProperties.toBeDeleted = False
            End If
        Next objSkuAlias

    End Sub
    Sub SkuAliasUpdateAllEnd()
    End Sub
    ''' <summary>
    ''' True when no other SKU already uses the alias; this product's own aliases do not count. Case
    ''' is handled by the same rule as the alias constructor.
    ''' </summary>
    Function isValidAlias(ByVal v_strAlias As String) As Boolean
        Dim strSql As String
        Dim rsTmp As ADODB.Recordset
        Dim blnTmp As Boolean

        strSql = "select 1 from sku_alias "

        '08/04/06:changed to ignore case for SKU Alias
        If USE_CASE_SENSITIVE_SKU_ALIAS Then
            strSql = strSql & " where sku_alias = '" & DBS(v_strAlias) & "' "
        Else
            strSql = strSql & " where lower(sku_alias) = '" & LCase(DBS(v_strAlias)) & "' "
        End If

        strSql = strSql & " and sku <> " & SKU

        rsTmp = getRs(strSql, False)
        If rsTmp.EOF Then
            blnTmp = True
        Else
            blnTmp = False
        End If
        rsTmp.Close()
        isValidAlias = blnTmp
    End Function
End Class
