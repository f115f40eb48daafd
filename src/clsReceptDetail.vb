''' <summary>
''' One line of a goods receipt, holding a SKU with its received quantity, unit cost and VAT, misc
''' and discount amounts. Save writes the line to receipt_detail and, once the parent receipt has
''' status "C", also moves stock, weighted average cost and purchase VAT. PostVoid undoes the stock
''' and VAT effects. Both methods read the receipt number, warehouse and status from the parent
''' clsReceipt passed to the constructor.
''' </summary>
Public Class clsReceptDetail
    ' ============================================================================
    ' Classname: clsReceptDetail
    ' This presents the Original Purchase order
    ' ============================================================================
    Private objRecept As clsReceipt
    Private sku As Integer      ' inventory.sku
    Private dblReceiptQty As Double
    Private dblCost As Double
    Private qualityCheckQty As Double
    Private qualityFailQty As Double
    Public VatAmount As Double = 0    ' copied from receipt_detail.vat_amount
    Public MiscAmount As Double = 0    ' copied from receipt_detail.misc_amount
    Public Discount As Double = 0       ' copied from receipt_detail.discount_amount

    Private objSku As clsProduct
    Private objStatus As eObjStatus

    Public CustomProperties As clsCustomProperties

    ''' <summary>
    ''' flgExisting decides whether the first Save inserts or updates. The quality-check quantities
    ''' start at zero and nothing in this class changes them, so Save always writes 0 for qc_qty and
    ''' qc_fail.
    ''' </summary>
    Public Sub New(ByVal v_Receipt As clsReceipt, ByVal v_sku As Integer, ByVal v_recv_qty As Double, ByVal v_cost As Double, ByVal flgExisting As Boolean)
        objRecept = v_Receipt
        sku = v_sku
        dblReceiptQty = v_recv_qty
        dblCost = v_cost
        qualityCheckQty = 0
        qualityFailQty = 0
        objSku = New clsProduct(sku)
        objStatus = eObjStatus.StatusNew
        If flgExisting = True Then objStatus = eObjStatus.StatusOriginal
        CustomProperties = New clsCustomProperties
        CustomProperties.toBeDeleted = False
    End Sub

    Public ReadOnly Property RecvSKU() As Integer
        Get
            Return sku
        End Get
    End Property
    ''' <summary>
    ''' This is the line value before VAT, misc and discount. For example, a cost of 2.5 and a
    ''' quantity of 4 gives 10.
    ''' </summary>
    Public ReadOnly Property TotalAmount() As Double
        Get
            Return Cost * ReceiptQty
        End Get
    End Property

    Public Property ReceiptQty() As Double
        Get
            Return dblReceiptQty
        End Get
        Set(ByVal Value As Double)
            ' Zero also reaches the error handler here, while Cost accepts zero. Setting either
            ' property clears toBeDeleted, so editing a line marked for deletion keeps it.
            If Value <= 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Receipt qty cannot be -ve")
            dblReceiptQty = Value
            CustomProperties.toBeDeleted = False
        End Set
    End Property
    Public Property Cost() As Double
        Get
            Return dblCost
        End Get
        Set(ByVal Value As Double)
            If Value < 0 Then rvErrorHandler(ERROR_USER_DEFINED, "Cost cannot be -ve")
            dblCost = Value
            CustomProperties.toBeDeleted = False
        End Set
    End Property

    Public Function Save() As Boolean
        Dim strSql As String, objInventory As clsInventory
        ' A line loaded as existing is updated, or deleted when flagged. In both cases the row is
        ' found by receipt_no and sku.
        If objStatus = eObjStatus.StatusNew Then
            strSql = "insert into receipt_detail " & _
            " (receipt_no, sku, received_qty,   cost, qc_qty, qc_fail,  " & _
            " misc_amount, discount_amount, vat_amount, vat_percent) " & _
            " values (" & CStr(objRecept.ReceiptNumber) & ", " & CStr(sku) & ", " & _
            CStr(ReceiptQty) & ", " & CStr(Cost) & ", " & _
            CStr(qualityCheckQty) & ", " & CStr(qualityFailQty) & ", " & _
            CStr(MiscAmount) & ", " & CStr(Discount) & ", " & CStr(VatAmount) & ", " & objSku.vatPercent & ")"
        Else
            If CustomProperties.toBeDeleted = False Then
                strSql = "update receipt_detail set received_qty = " & CStr(ReceiptQty) & ", cost = " & CStr(Cost) & _
                ", qc_qty = " & CStr(qualityCheckQty) & ", qc_fail = " & _
                CStr(qualityFailQty) & ", " & "misc_amount = " & CStr(MiscAmount) & ", discount_amount = " & CStr(Discount) & ", vat_amount = " & CStr(VatAmount) & ", vat_percent = " & CStr(objSku.vatPercent) & _
                " where receipt_no = " & CStr(objRecept.ReceiptNumber) & " and sku = " & CStr(sku)
            Else
                strSql = "delete from receipt_detail " & _
                " where receipt_no = " & CStr(objRecept.ReceiptNumber) & " and sku = " & CStr(sku)
            End If
        End If
        execCmd(strSql)

        ' Stock, average cost and purchase VAT move only when the receipt status is "C" and the line
        ' is kept. Under any other status, or for a dropped line, Save only writes receipt_detail.
        If objRecept.Status = "C" AndAlso Not CustomProperties.toBeDeleted Then
            ' Recv item valuation first
            If rvDbFunct.isInventoryExist(sku, objRecept.WhId) = True Then
                ' When the warehouse has no inventory row for this SKU, a new inventory object is
                ' built with zero values and an empty string instead.
                objInventory = New clsInventory(sku, objRecept.WhId)
            Else
                objInventory = New clsInventory(sku, objRecept.WhId, 0, 0, 0, "")
            End If
            ' The weighted average cost is recomputed from this line's cost and quantity before
            ' the stock quantity is posted against the receipt number.
            clsProduct.UpdateWAC(sku, Cost, ReceiptQty)
            objInventory.POReceipts(ReceiptQty, objRecept.ReceiptNumber)

            ' The VAT percent comes from the product's current setting, not from the value stored
            ' on the row.
            clsVatTran.PostVatTranDetailPurchase(objInventory.getSku.vatPercent, VatAmount)
        End If
        ' After this, later saves update rather than insert. A deleted line is also marked
        ' Original, so saving it again issues the delete again.
        objStatus = eObjStatus.StatusOriginal
        Return True
    End Function

    ''' <summary>
    ''' Reverses a completed line's stock and VAT using the same quantity, posting the VAT negated
    ''' (a VatAmount of 12 posts -12). It does not check the receipt status and does not touch
    ''' receipt_detail or the average cost.
    ''' </summary>
    Public Sub PostVoid()
        Dim objInventory As clsInventory
        If rvDbFunct.isInventoryExist(sku, objRecept.WhId) = True Then
            objInventory = New clsInventory(sku, objRecept.WhId)
        Else
            objInventory = New clsInventory(sku, objRecept.WhId, 0, 0, 0, "")
        End If
        objInventory.PostVoidPOReceipts(ReceiptQty, objRecept.ReceiptNumber)
        clsVatTran.PostVatTranDetailPurchase(objInventory.getSku.vatPercent, -VatAmount)
    End Sub
End Class
