''' <summary>
''' Holds one inventory row, meaning a SKU stocked at one warehouse, in memory and records stock
''' movements against it in the database. Each movement method first writes an audit row to
''' sku_tran_data through PostTransaction, using the current in-memory quantity as the
''' from-quantity, and then moves the stored quantity through UpdateDelta. InventoryCount and
''' CycleCount also write a limbo row through PostLimbo. InventoryCount and Delete also save an
''' accounting transaction valued at product cost. objectStatus decides whether Save inserts or
''' updates, and the shared list functions build partial objects through the private constructor.
''' </summary>
Public Class clsInventory

    '************************************************
    ' Data Fields
    '************************************************
    Private Sku As Integer
    Private sku_desc As String
    Private wh_id As Integer
    Private min_qty As Double
    Private max_qty As Double
    ''' <summary>
    ''' In-memory copy of the stored quantity; UpdateDelta adjusts the stored value and this copy
    ''' separately.
    ''' </summary>
    Private avail_qty As Double
    ''' <summary>
    ''' Public and written directly by callers; Save persists it, quoting it through DBS.
    ''' </summary>
    Public LocationRef As String
    ''' <summary>
    ''' Only the loading constructor fills cost and UOM; objects built any other way keep zero and
    ''' Nothing.
    ''' </summary>
    Private cost As Double
    Private UOM As String
    ''' <summary>
    ''' Cached product, set by the insert constructor or lazily by getSku.
    ''' </summary>
    Private objSku As clsProduct = Nothing


    ' Status of this object
    Private objectStatus As eObjStatus

    '************************************************
    ' Constructors
    '************************************************
    Public Sub New(ByVal i_Sku As Integer, ByVal i_wh_id As Integer)
        ' Loads the row by joining inventory to product on sku for the given warehouse. Fields are
        ' read by position, so the select list order must match the assignments below. If no row
        ' matches, the recordset is closed and the error handler is called; no field is set in
        ' that case, not even objectStatus.
        Dim sSql As String
        Dim rsInventory As ADODB.Recordset

        ' Retrieve the record from the Database
        sSql = "select long_desc, min_qty, max_qty, avail_qty, location_ref, " _
            & "sku_cost, uom " _
            & " from inventory i, product p " _
            & "where p.sku = " & i_Sku _
            & " and p.sku = i.sku  and wh_id = " & i_wh_id
        rsInventory = getRs(sSql, False)

        If rsInventory.EOF() Then
            rsInventory.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "The SKU - Wh combination doesnt exist.")
        Else
            Sku = i_Sku
            wh_id = i_wh_id
            ' Positions follow the select list: 0 long_desc, 1 min_qty, 2 max_qty, 3 avail_qty, 4
            ' location_ref, 5 sku_cost, 6 uom.
            sku_desc = rsInventory.Fields(0).Value
            min_qty = rsInventory.Fields(1).Value
            max_qty = rsInventory.Fields(2).Value
            avail_qty = rsInventory.Fields(3).Value
            LocationRef = rsInventory.Fields(4).Value
            cost = rsInventory.Fields(5).Value
            UOM = rsInventory.Fields(6).Value

            rsInventory.Close()

            objectStatus = eObjStatus.StatusOriginal

        End If

    End Sub

    '***** Insert Constructor
    Public Sub New( _
            ByVal v_Sku As Integer, _
            ByVal v_wh As Integer, _
            ByVal v_minQty As Double, _
            ByVal v_maxQty As Double, _
            ByVal v_availQty As Double, _
            ByVal v_locationRef As String)

        ' Loads the product only to copy its long description, and caches it so getSku does not
        ' load it again; cost and UOM stay unset on this path.
        objSku = New clsProduct(v_Sku)

        Sku = v_Sku
        wh_id = v_wh
        sku_desc = objSku.longDesc
        min_qty = v_minQty
        max_qty = v_maxQty
        avail_qty = v_availQty
        LocationRef = v_locationRef
        ' Marked new, so the first Save or UpdateDelta inserts the row instead of updating it.
        objectStatus = eObjStatus.StatusNew

    End Sub

    '*** Private Constructor with No parameters
    Private Sub New()

        ' Used only by the shared list functions, which set the fields directly; marking the
        ' object original means Save would issue an update.
        objectStatus = eObjStatus.StatusOriginal

    End Sub

    ''' <summary>
    ''' Sums the outstanding quantity of this SKU's order lines, taken as ordered minus received
    ''' minus cancelled, over orders for this warehouse with status A or R. Example: a line ordered
    ''' 10, received 4, cancelled 1 adds 5, while a fully received line is excluded by the last
    ''' condition.
    ''' </summary>
    Public Function onOrderQty() As Double

        Dim sSql As String
        Dim rs As ADODB.Recordset
        Dim dblQty As Double

        sSql = "select sum(ordered_qty - received_qty - cancelled_qty) " _
            & " from order_detail " _
            & " where sku = " & Sku _
            & " and order_no in (" _
            & "    select order_no from order_head" _
            & "    where wh_id = " & wh_id _
            & "   and order_status in ('A', 'R') )" _
            & " and ordered_qty > (received_qty + cancelled_qty)"

        rs = getRs(sSql, False)

        ' SUM over no matching lines yields NULL, which is reported as zero.
        If IsDBNull(rs.Fields(0).Value) Then
            dblQty = 0
        Else
            dblQty = rs.Fields(0).Value
        End If

        rs.Close()

        Return dblQty

    End Function


    '************************************************************
    ' InventoryTransaction
    ' Abstract: This subroutine handles Inventory Transactions.
    '************************************************************
    Public Sub Sales(ByVal saleQty As Double, ByVal intBillNo As Long)

        ' The audit row must be written before UpdateDelta, because it reads avail_qty as the
        ' from-quantity; swapping them would log the quantity after the movement. Example: avail
        ' 20, sale 3 logs 20 to 17, then the stored quantity moves by -3.
        PostTransaction(avail_qty, avail_qty - saleQty, clsSkuTransaction.eTranCode.Sales, clsReason.eStandardReasons.Sales, intBillNo)
        UpdateDelta(-saleQty)

    End Sub

    Public Sub Returns(ByVal ReturnQty As Double, ByVal intBillNo As Long)

        PostTransaction(avail_qty, avail_qty + ReturnQty, clsSkuTransaction.eTranCode.Returns, clsReason.eStandardReasons.Returns, intBillNo)
        UpdateDelta(ReturnQty)

    End Sub

    Public Sub PostVoidSales(ByVal saleQty As Double, ByVal intBillNo As Long)

        ' Reverses a sale by adding the quantity back, with the bill number as cross-reference.
        PostTransaction(avail_qty, avail_qty + saleQty, clsSkuTransaction.eTranCode.PostVoidSales, clsReason.eStandardReasons.PostVoid, intBillNo)
        UpdateDelta(saleQty)

    End Sub

    Public Sub PostVoidReturns(ByVal ReturnQty As Double, ByVal intBillNo As Long)

        ' Reverses a return by taking the quantity out again.
        PostTransaction(avail_qty, avail_qty - ReturnQty, clsSkuTransaction.eTranCode.PostVoidReturns, clsReason.eStandardReasons.PostVoid, intBillNo)
        UpdateDelta(-ReturnQty)

    End Sub

    Public Sub POReceipts(ByVal ReceivedQty As Double, ByVal intRcptNo As Integer)

        ' Receipts add stock and cross-reference the receipt number; PostVoidPOReceipts mirrors
        ' this with a subtraction.
        PostTransaction(avail_qty, avail_qty + ReceivedQty, clsSkuTransaction.eTranCode.VendorReceipt, clsReason.eStandardReasons.VendorReceipt, intRcptNo)
        UpdateDelta(ReceivedQty)

    End Sub

    Public Sub PostVoidPOReceipts(ByVal ReceivedQty As Double, ByVal intRcptNo As Integer)

        PostTransaction(avail_qty, avail_qty - ReceivedQty, clsSkuTransaction.eTranCode.PostVoidVendRcpt, clsReason.eStandardReasons.PostVoid, intRcptNo)
        UpdateDelta(-ReceivedQty)

    End Sub

    Public Sub RTV(ByVal ReturnQty As Double, ByVal intRtvNo As Integer)

        ' Returning goods to a vendor removes stock, cross-referenced to the RTV number.
        PostTransaction(avail_qty, avail_qty - ReturnQty, clsSkuTransaction.eTranCode.VendorReturn, clsReason.eStandardReasons.VendorReturn, intRtvNo)
        UpdateDelta(-ReturnQty)

    End Sub

    ''' <summary>
    ''' The reason code comes from the caller rather than a standard reason, as with
    ''' TransformManifest.
    ''' </summary>
    Public Sub TransformDissolve(ByVal v_dblDissolveQty As Double, ByVal v_intReason As Integer, ByVal v_intXfmNo As Integer)

        ' When dissolving to re-manifest, we can check this easily as remanifest happens with a manifest performed from the same screen.
        ' But when dissolving to break open, its difficult to guage how many did we finally put into limbo, so we just check here.
        If avail_qty < v_dblDissolveQty Then
            rvErrorHandler(ERROR_USER_DEFINED, "There is not enough Inventory to Dissolve, Count the FROM SKU first.")
        End If

        ' Logs and applies the removal after the quantity check.
        PostTransaction(avail_qty, avail_qty - v_dblDissolveQty, clsSkuTransaction.eTranCode.XfmDissolve, v_intReason, v_intXfmNo)
        UpdateDelta(-v_dblDissolveQty)

    End Sub

    Public Sub TransformManifest(ByVal v_dblManifestQty As Double, ByVal v_intReason As Integer, ByVal v_intXfmNo As Integer)

        ' Adds stock with no availability check, unlike TransformDissolve.
        PostTransaction(avail_qty, avail_qty + v_dblManifestQty, clsSkuTransaction.eTranCode.XfmManifest, v_intReason, v_intXfmNo)
        UpdateDelta(v_dblManifestQty)

    End Sub

    Public Sub TransferOut(ByVal TsfOutQty As Double, ByVal v_intTransferNo As Integer)

        ' TransferOut and TransferIn are opposite movements, each cross-referenced to the transfer
        ' number.
        PostTransaction(avail_qty, avail_qty - TsfOutQty, clsSkuTransaction.eTranCode.TransferOut, clsReason.eStandardReasons.TransferOut, v_intTransferNo)
        UpdateDelta(-TsfOutQty)

    End Sub

    Public Sub TransferIn(ByVal TsfInQty As Double, ByVal v_intTransferNo As Integer)

        PostTransaction(avail_qty, avail_qty + TsfInQty, clsSkuTransaction.eTranCode.TransferIn, clsReason.eStandardReasons.TransferIn, v_intTransferNo)
        UpdateDelta(TsfInQty)

    End Sub

    ''' <summary>
    ''' Sets the quantity to a physical count as an absolute value instead of a delta. Direction
    ''' decides the limbo reason, transaction code and accounting code, and the accounting amount
    ''' links to the limbo number.
    ''' </summary>
    Public Sub InventoryCount(ByVal v_PhysicalQty As Double, ByVal v_intReason As Integer)
        Dim lngLimboNo As Long
        Dim oAccountRule As clsAccountTran
        Dim oProduct As clsProduct

        ' Differences under 0.00999 count as no discrepancy. Example: avail 10 and physical 9.995
        ' differ by 0.005, so nothing is posted.
        If (Math.Abs(avail_qty - v_PhysicalQty) < 0.00999) Then
            ' discrepancy zero. Do Nothing.
            Exit Sub
        End If
        If avail_qty > v_PhysicalQty Then
            ' shrinkage because available more than physically.
            lngLimboNo = PostLimbo(avail_qty - v_PhysicalQty, clsReason.eStandardReasons.Lost, -1)
            ' No cross-reference is passed, so the audit row takes the default of -1.
            PostTransaction(avail_qty, v_PhysicalQty, clsSkuTransaction.eTranCode.Lost, v_intReason)

            ' 10 is Shrinkage
            oAccountRule = New clsAccountTran(AccountMaster.eAcctCodes.acctMerchLost)
        Else
            ' positive adjustment because available less than physically.
            lngLimboNo = PostLimbo(v_PhysicalQty - avail_qty, clsReason.eStandardReasons.Found, -1)
            PostTransaction(avail_qty, v_PhysicalQty, clsSkuTransaction.eTranCode.Found, v_intReason)

            ' 9 is Counting adjustment Changes.
            oAccountRule = New clsAccountTran(AccountMaster.eAcctCodes.acctMerchFound)
        End If

        ' Loaded fresh for its cost rather than using objSku or the cost field.
        oProduct = New clsProduct(Sku)

        ' Accounting Code Transaction, parameters are Cost * Discrepancy Qty
        oAccountRule.PartyId = -1
        oAccountRule.XrefNo = lngLimboNo
        ' Must run before avail_qty is overwritten below, or the difference would be zero.
        ' Example: cost 2.5, avail 10, physical 7 gives 2.5 × 3 = 7.5.
        oAccountRule.TranAmount = oProduct.Cost * (Math.Abs(avail_qty - v_PhysicalQty))
        oAccountRule.Save(Nothing)

        ' Update new Avail Qty
        avail_qty = v_PhysicalQty

        ' Save writes the absolute quantity over the stored one, or inserts the row if the object
        ' is still new.
        Me.Save()

    End Sub

    ''' <summary>
    ''' Works from the caller's original quantity rather than avail_qty, and moves stock by the
    ''' difference. Equal quantities take the Found branch, posting a zero limbo row and a zero
    ''' delta. No accounting transaction is written, and the result is always True.
    ''' </summary>
    Public Function CycleCount(ByVal v_dblOrigQty As Double, ByVal v_dblActualQty As Double, ByVal v_intCycleId As Integer) As Boolean

        If v_dblOrigQty > v_dblActualQty Then
            ' shrinkage because available more than physically.
            PostLimbo(v_dblOrigQty - v_dblActualQty, clsReason.eStandardReasons.Lost, v_intCycleId)
            PostTransaction(v_dblOrigQty, v_dblActualQty, clsSkuTransaction.eTranCode.Lost, clsReason.eStandardReasons.CycleCount, v_intCycleId)
        Else
            ' positive adjustment because available less than physically.
            PostLimbo(v_dblActualQty - v_dblOrigQty, clsReason.eStandardReasons.Found, v_intCycleId)
            PostTransaction(v_dblOrigQty, v_dblActualQty, clsSkuTransaction.eTranCode.Found, clsReason.eStandardReasons.CycleCount, v_intCycleId)
        End If

        ' Example: orig 12 and actual 9 give a delta of -3.
        UpdateDelta(v_dblActualQty - v_dblOrigQty)
        Return True
    End Function

    ''' <summary>
    ''' When stock is positive, writes it all off first with an audit row down to zero, a Lost limbo
    ''' row with cross-reference 0, and an accounting transaction at cost × quantity. Zero or
    ''' negative stock skips the write-off. The inventory row is then deleted; the in-memory
    ''' quantity is left unchanged.
    ''' </summary>
    Public Function Delete() As Boolean
        Dim lngModId As Integer
        Dim oAccountRule As clsAccountTran
        Dim oProduct As clsProduct
        Dim sSql As String

        If avail_qty > 0 Then
            PostTransaction(avail_qty, 0, clsSkuTransaction.eTranCode.Lost, clsReason.eStandardReasons.Lost)

            lngModId = PostLimbo(avail_qty, clsReason.eStandardReasons.Lost, 0)

            ' 10 is Shrinkage
            oAccountRule = New clsAccountTran(AccountMaster.eAcctCodes.acctMerchLost)

            oProduct = New clsProduct(Sku)

            ' Accounting Code Transaction, parameters are Cost * Discrepancy Qty
            oAccountRule.PartyId = -1
            oAccountRule.XrefNo = lngModId
            oAccountRule.TranAmount = oProduct.Cost * avail_qty
            oAccountRule.Save(Nothing)
        End If

        sSql = "delete from inventory " _
        & " where sku = " & Sku _
        & " and wh_id = " & wh_id

        execCmd(sSql)

    End Function

    ''' <summary>
    ''' Inserts one audit row stamped with the current user and system date, leaving quantities
    ''' untouched. The cross-reference defaults to -1 when callers omit it.
    ''' </summary>
    Private Sub PostTransaction(ByVal v_dblFromQty As Double, ByVal v_dblToQty As Double, ByVal v_intTranCode As Integer, ByVal v_intReasonCode As Integer, Optional ByVal v_intXrefNo As Long = -1)

        Dim sSql As String

        sSql = "insert into sku_tran_data " _
            & " (sku, wh_id, from_qty, to_qty, " _
            & "  tran_code, reason_code, xref_no, last_updated_by, last_update_time) " _
            & " values " _
            & " ( " & Sku _
            & ", " & wh_id _
            & ", " & v_dblFromQty _
            & ", " & v_dblToQty _
            & ", " & v_intTranCode _
            & ", " & v_intReasonCode _
            & ", " & v_intXrefNo _
            & ", '" & rv_global.CurUserId _
            & "', " & rv_global.SystemDateSql() & ")"

        execCmd(sSql)

    End Sub


    ''' <summary>
    ''' Takes the next number from limbo_seq, inserts the limbo row under it, and returns the number
    ''' so callers can link an accounting transaction to it.
    ''' </summary>
    Private Function PostLimbo(ByVal v_dblQty As Double, ByVal v_intReason As Integer, ByVal v_intXrefNo As Long) As Integer
        Dim lngModId As Integer
        Dim sSql As String

        lngModId = getNextSeqNo("limbo_seq")

        sSql = "insert into limbo " _
            & " (limbo_no, sku, wh_id, limbo_qty, reason, xref_no, last_updated_by, last_update_time) " _
            & " values " _
            & " ( " & lngModId _
            & ", " & Sku _
            & ", " & wh_id _
            & ", " & v_dblQty _
            & ", " & v_intReason _
            & ", " & v_intXrefNo _
            & ", '" & rv_global.CurUserId _
            & "', " & rv_global.SystemDateSql() & ")"

        execCmd(sSql)

        PostLimbo = lngModId

    End Function

    ''' <summary>
    ''' Inserts every field when new, otherwise updates the row keyed by wh_id and sku.
    ''' </summary>
    Public Sub Save()

        Dim sSql As String

        If objectStatus = eObjStatus.StatusNew Then
            sSql = "insert into inventory " _
            & "( sku, wh_id, min_qty, max_qty, " _
            & "avail_qty, location_ref, " _
            & "last_updated_by, last_update_time ) " _
            & " values " _
            & "( " & Sku _
            & ", " & wh_id _
            & ", " & min_qty _
            & ", " & max_qty _
            & ", " & avail_qty _
            & ", '" & DBS(LocationRef) _
            & "', '" & rv_global.CurUserId _
            & "', " & rv_global.SystemDateSql() & ") "
        Else
            sSql = "update inventory " _
            & " set min_qty = " & min_qty _
            & ", max_qty = " & max_qty _
            & ", avail_qty = " & avail_qty _
            & ", location_ref = '" & DBS(LocationRef) _
            & "', last_updated_by = '" & rv_global.CurUserId _
            & "', last_update_time = " & rv_global.SystemDateSql() _
            & " where wh_id = " & wh_id _
            & " and   sku = " & Sku
        End If

        execCmd(sSql)

        ' Marking the object original afterward makes a second Save update instead of inserting a
        ' duplicate.
        objectStatus = eObjStatus.StatusOriginal

    End Sub

    ''' <summary>
    ''' A new object has no stored row to add to, so the delta goes into memory and Save inserts the
    ''' whole row.
    ''' </summary>
    Public Sub UpdateDelta(ByVal v_dblDelta As Double)

        Dim lngRowsAffected As Integer = 0
        Dim sSql As String

        If objectStatus = eObjStatus.StatusNew Then

            avail_qty = avail_qty + v_dblDelta

            Save()

        Else

            ' The update adds to the stored avail_qty, not to the in-memory value. The in-memory
            ' value then moves by the same delta.
            sSql = "update inventory " _
            & " set avail_qty = avail_qty + " & v_dblDelta _
            & ", last_updated_by = '" & rv_global.CurUserId _
            & "', last_update_time = " & rv_global.SystemDateSql() _
            & " where wh_id = " & wh_id _
            & " and   sku = " & Sku

            ' execCmd's return is taken as rows affected; zero means the row is gone or was never
            ' saved, and more than one means duplicate rows.
            lngRowsAffected = execCmd(sSql)

            If lngRowsAffected <> 1 Then
                rvErrorHandler(ERROR_USER_DEFINED, "Delta Update failed. Only " & lngRowsAffected & " updated.")
            End If

            ' Since the stored value was adjusted relatively, this copy can drift from it if the
            ' row was changed elsewhere after loading.
            avail_qty = avail_qty + v_dblDelta

        End If

    End Sub

    '********* Properties
    Public ReadOnly Property SkuNo() As Integer
        Get
            SkuNo = Sku
        End Get
    End Property

    Public ReadOnly Property WH() As Integer
        Get
            WH = wh_id
        End Get
    End Property

    Public ReadOnly Property SkuDescription() As String
        Get
            SkuDescription = sku_desc
        End Get
    End Property

    Public ReadOnly Property AvailableQty() As Double
        Get
            AvailableQty = avail_qty
        End Get
    End Property

    ''' <summary>
    ''' Changes only the in-memory quantity; nothing is written until Save or UpdateDelta.
    ''' </summary>
    Public WriteOnly Property InitialAvailQty() As Double
        Set(ByVal Value As Double)
            avail_qty = Value
        End Set
    End Property

    Public Property MinimumQty() As Double
        Get
            MinimumQty = min_qty
        End Get
        Set(ByVal Value As Double)
            min_qty = Value
        End Set
    End Property

    Public Property MaxQty() As Double
        Get
            MaxQty = max_qty
        End Get
        Set(ByVal Value As Double)
            max_qty = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero unless the object came from the loading constructor.
    ''' </summary>
    Public ReadOnly Property SkuCost() As Double
        Get
            SkuCost = cost
        End Get
    End Property

    ''' <summary>
    ''' Nothing unless the object came from the loading constructor.
    ''' </summary>
    Public ReadOnly Property SkuUom() As String
        Get
            SkuUom = UOM
        End Get
    End Property

    Public Function getWhObject() As clsWarehouse
        ' Builds a new warehouse object on every call; nothing is cached.
        getWhObject = New clsWarehouse(wh_id)
    End Function


    ''' <summary>
    ''' Returns one partial object per inventory row of the warehouse, or an empty collection if
    ''' there are none. Cost and UOM are not selected, and objSku is left empty.
    ''' </summary>
    Public Shared Function getAllInventory(ByVal intWh As Integer) As Collection
        Dim rsInventory As ADODB.Recordset
        Dim cInventory As New Collection
        Dim pInventory As clsInventory
        Dim sSql As String

        sSql = "select i.sku, long_desc, min_qty, max_qty, avail_qty, location_ref " _
            & " from inventory i, product p " _
            & "where p.sku = i.sku  and wh_id = " & intWh
        rsInventory = getRs(sSql, False)

        While Not rsInventory.EOF
            pInventory = New clsInventory
            With pInventory
                .wh_id = intWh
                .Sku = rsInventory.Fields(0).Value
                .sku_desc = rsInventory.Fields(1).Value
                .min_qty = rsInventory.Fields(2).Value
                .max_qty = rsInventory.Fields(3).Value
                .avail_qty = rsInventory.Fields(4).Value
                .LocationRef = rsInventory.Fields(5).Value
            End With
            cInventory.Add(pInventory)
            rsInventory.MoveNext()
        End While

        rsInventory.Close()

        getAllInventory = cInventory

    End Function

    ''' <summary>
    ''' Returns products with no inventory row at this warehouse. Only SKU, description and
    ''' warehouse are set, so quantities are zero.
    ''' </summary>
    Public Shared Function getAllMissingInventory(ByVal intWh As Integer) As Collection
        Dim rsInventory As ADODB.Recordset
        Dim cInventory As New Collection
        Dim pInventory As clsInventory
        Dim sSql As String

        sSql = "select sku, long_desc " _
            & " from product p " _
            & " where sku not in (select sku from inventory where wh_id = " & intWh & ")"

        rsInventory = getRs(sSql, False)

        While Not rsInventory.EOF
            pInventory = New clsInventory
            With pInventory
                .wh_id = intWh
                .Sku = rsInventory.Fields(0).Value
                .sku_desc = rsInventory.Fields(1).Value
            End With

            cInventory.Add(pInventory)
            rsInventory.MoveNext()
        End While

        rsInventory.Close()

        getAllMissingInventory = cInventory

    End Function

    ''' <summary>
    ''' Loads the product on first access and reuses it afterward.
    ''' </summary>
    Public ReadOnly Property getSku() As clsProduct
        Get
            If objSku Is Nothing Then
                objSku = New clsProduct(Sku)
            End If
            Return objSku
        End Get
    End Property

End Class
