''' <summary>
''' Holds one sale or return line of a bill: the product, quantity and charged unit price, the
''' promotion and discount amounts spread onto it, and tax figures. Promotion code consumes
''' PromotionableQty through ReducePromotionableQty, can bookmark and restore it, and calls
''' ApplyPromotion, which also narrows the discount types still allowed. Discount code then reads
''' getDiscountableAmount and calls ApplyDiscount, both for sales lines only. Tax and ActualTax are
''' computed live for new sales lines but come from stored or prorated values for returns and loaded
''' lines. Save inserts one lineitem_sales row for a new line.
''' </summary>
Public Class clsSaleLineItem

    Public SeqNo As Integer ' Number of items in sequence
    Private objProduct As clsProduct ' SKU
    ''' <summary>
    ''' Discount types still allowed on this line. It starts as the product's bitmap, is ANDed with
    ''' each applied promotion's bitmap, and is restored by ResetPromotionableQty.
    ''' </summary>
    Private intDiscountBitmap As Integer
    Public ItemType As clsSale.eLineItemType
    Public ActualPrice As Double ' Final Price after all discounts and promotion
    Private dblQty As Double
    Private dblPromotionableQty As Double ' Quantity of the product that hasnt been promoted yet
    Private dblPromotionAmount As Double 'Amount given to lineitem via promotion
    Private dblDiscountAmount As Double ' Amount given to lineitem via discount
    Public intFlag As Integer = 0


    ''' <summary>
    ''' PromotionableQty saved by PromoBookMarkStart for PromoBookMarkRollback.
    ''' </summary>
    Private dblBackupPromoQty As Double

    Private dblLandedPrice As Double
    ''' <summary>
    ''' dblTax is the value reported by Tax and stays zero when the price includes VAT. dblActualTax
    ''' applies the VAT percent in either case. Both are read only for returns and loaded lines.
    ''' </summary>
    Private dblTax As Double
    Private dblActualTax As Double

    Private objParent As clsSale

    ''' <summary>
    ''' Matching sales line on the bill being returned against, when one exists. It shares its
    ''' product object and serves as the base for prorating tax.
    ''' </summary>
    Private objOriginalSaleLineItem As clsSaleLineItem = Nothing
    Private objectStatus As modCommon.eObjStatus

    Public Sub New(ByVal v_parent As clsSale, ByVal v_seq_no As Integer, ByVal v_intSku As Integer, ByVal v_intItemType As clsSale.eLineItemType, ByVal v_dblActualPrice As Double, ByVal v_dblQty As Double)

        ' Only Sales or Returns are accepted; any other type raises an error and leaves the fields
        ' unset. A new line has its whole quantity promotionable and nothing applied yet.
        If v_intItemType <> clsSale.eLineItemType.Sales And v_intItemType <> clsSale.eLineItemType.Returns Then
            rvErrorHandler(ERROR_USER_DEFINED, "This can either be Sale or Return item")
        Else
            objParent = v_parent
            SeqNo = v_seq_no
            objProduct = New clsProduct(v_intSku)
            intDiscountBitmap = objProduct.DiscountBitmap
            ItemType = v_intItemType
            ActualPrice = v_dblActualPrice
            dblQty = v_dblQty
            dblPromotionableQty = v_dblQty
            dblPromotionAmount = 0
            dblDiscountAmount = 0
            objectStatus = eObjStatus.StatusNew
        End If

    End Sub

    Public Sub New(ByVal v_parent As clsSale, ByVal v_intSeqNo As Integer)
        objParent = v_parent
        SeqNo = v_intSeqNo
        Dim intSKu As Integer

        Dim strSql As String = " select lineitem, item_type, retail_price, actual_price, qty, amount, " & _
          "  promo_gain, discount_amount, tax_amount, actual_tax " & _
          " from lineitem_sales " & _
          " where bill_no = " & objParent.BillNo & " and seq_no = " & v_intSeqNo
        Dim rsResultSet As ADODB.Recordset
        rsResultSet = getRs(strSql, False)

        If rsResultSet.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "Discount Lineitem not found for bill " & objParent.BillNo)
        End If

        ' The SKU is read by position, from the first selected column, lineitem.
        intSKu = rsResultSet.Fields(0).Value
        objProduct = New clsProduct(intSKu)
        intDiscountBitmap = objProduct.DiscountBitmap

        ItemType = rsResultSet.Fields("item_type").Value

        ActualPrice = rsResultSet.Fields("actual_price").Value

        dblQty = rsResultSet.Fields("qty").Value
        ' Promotion progress is not stored, so after loading the full quantity is promotionable
        ' again.
        dblPromotionableQty = dblQty
        dblPromotionAmount = rsResultSet.Fields("promo_gain").Value
        dblDiscountAmount = rsResultSet.Fields("discount_amount").Value

        ' Stored tax figures are kept so that Tax and ActualTax return them unchanged for this
        ' original line.
        dblTax = rsResultSet.Fields("tax_amount").Value
        dblActualTax = rsResultSet.Fields("actual_tax").Value

        objectStatus = eObjStatus.StatusOriginal

    End Sub

    ''' <summary>
    ''' Builds a return line. It links to the matching sales line of the parent's ReturnBill when
    ''' there is one, and computes tax from the return price unless that price equals the original
    ''' net unit price.
    ''' </summary>
    Public Sub New(ByVal v_parent As clsSale, ByVal v_intSeqNo As Integer, ByVal v_intSku As Integer, ByVal v_dblReturnQty As Double, Optional ByVal v_dblPrice As Double = 0)
        objParent = v_parent
        SeqNo = v_intSeqNo
        objOriginalSaleLineItem = Nothing

        If Not v_parent.ReturnBill Is Nothing Then
            objOriginalSaleLineItem = v_parent.ReturnBill.getLineItem(v_intSku, clsSale.eLineItemType.Sales)
        End If

        If Not objOriginalSaleLineItem Is Nothing Then
            objProduct = objOriginalSaleLineItem.getSku ' Salelineitem returns the Object rather than making a new object
        Else
            objProduct = New clsProduct(v_intSku)
        End If
        intDiscountBitmap = objProduct.DiscountBitmap

        ItemType = clsSale.eLineItemType.Returns

        ActualPrice = v_dblPrice

        dblQty = v_dblReturnQty
        ' A return starts with nothing promotionable; assigning Qty later would reset this to the
        ' full quantity.
        dblPromotionableQty = 0

        dblPromotionAmount = 0
        dblDiscountAmount = 0
        dblTax = 0
        ' Default is the VAT percent of the return amount; for example 5 percent on 2 units at
        ' 10.00 gives 1.00.
        dblActualTax = objProduct.vatPercent * dblQty * ActualPrice / 100

        If Not objOriginalSaleLineItem Is Nothing Then
            ' If the return price equals the original price less its per-unit discount, to within
            ' about a cent, tax is prorated from the original line instead. For example, 3.00 charged for
            ' a qty of 3, with 2 returned, gives 2.00. This matches the tax actually charged.
            If Math.Abs(objOriginalSaleLineItem.ActualPrice - objOriginalSaleLineItem.DiscountAmount / objOriginalSaleLineItem.Qty - ActualPrice) < 0.00999 Then
                dblActualTax = objOriginalSaleLineItem.ActualTax * dblQty / objOriginalSaleLineItem.Qty
            End If
        End If

        ' Added tax exists only when VAT is not included in the price. It gets the same proration
        ' test against the original line as the actual tax above.
        If Not objProduct.VatIncluded Then
            dblTax = objProduct.vatPercent * dblQty * ActualPrice / 100
            If Not objOriginalSaleLineItem Is Nothing Then
                If Math.Abs(objOriginalSaleLineItem.ActualPrice - objOriginalSaleLineItem.DiscountAmount / objOriginalSaleLineItem.Qty - ActualPrice) < 0.00999 Then
                    dblTax = objOriginalSaleLineItem.Tax * dblQty / objOriginalSaleLineItem.Qty
                End If
            End If
        End If

        objectStatus = eObjStatus.StatusNew

    End Sub

    Public Function getSku() As clsProduct
        Return objProduct
    End Function

    Public Property Qty() As Double
        Get
            Return dblQty
        End Get
        Set(ByVal value As Double)
            ' Assigning a quantity also resets the promotionable quantity to it, discarding any
            ' consumption by promotions so far.
            dblQty = value
            dblPromotionableQty = value
        End Set
    End Property

    Public Sub ReducePromotionableQty(ByVal v_dblQty As Double)
        ' Called as a promotion consumes units of this line; ResetPromotionableQty or a Qty
        ' assignment restores the full amount.
        dblPromotionableQty -= v_dblQty ' There shouldnt be any conditions
    End Sub

    Public ReadOnly Property PromotionableQty() As Double
        Get
            Return dblPromotionableQty
        End Get
    End Property

    Public ReadOnly Property Parent() As clsSale
        Get
            Return objParent
        End Get
    End Property

    Public ReadOnly Property SkuNo() As Integer
        Get
            Return objProduct.SkuNo
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return objProduct.longDesc
        End Get
    End Property

    Public ReadOnly Property RetailPrice() As Double
        Get
            Return objProduct.RetailPrice
        End Get
    End Property

    Public ReadOnly Property UOM() As String
        Get
            Return objProduct.UOM
        End Get
    End Property

    Public ReadOnly Property isFoodItem() As Boolean
        Get
            Return objProduct.FoodItem
        End Get
    End Property

    Public ReadOnly Property DiscountAmount() As Double
        Get
            Return dblDiscountAmount
        End Get
    End Property

    Public ReadOnly Property PromotionAmount() As Double
        Get
            Return dblPromotionAmount
        End Get
    End Property

    ''' <summary>
    ''' Prepares a fresh promotion pass: every unit becomes promotionable and the allowed discount
    ''' types return to the product's. The promotion amount already added is left as it is.
    ''' </summary>
    Public Sub ResetPromotionableQty()
        dblPromotionableQty = dblQty
        intDiscountBitmap = objProduct.DiscountBitmap
    End Sub

    ''' <summary>
    ''' Start saves the promotionable quantity, Rollback restores it after a trial that should not
    ''' stick, and Commit keeps the current value by doing nothing. Only the quantity is saved, not
    ''' the promotion amount or bitmap.
    ''' </summary>
    Public Sub PromoBookMarkStart()
        dblBackupPromoQty = dblPromotionableQty
    End Sub

    Public Sub PromoBookMarkCommit()

    End Sub

    Public Sub PromoBookMarkRollback()
        dblPromotionableQty = dblBackupPromoQty
    End Sub

    ''' <summary>
    ''' Amount still open to this discount type: the line amount less promotions and discounts
    ''' already given, or zero when the type's bit is cleared. For example, 3 units at 10.00 with
    ''' 5.00 promoted and 2.50 discounted gives 22.50. A return line raises an error and returns 0.
    ''' </summary>
    Public Function getDiscountableAmount(ByVal v_intDiscountType As clsDiscount.eDiscountType) As Double

        If ItemType <> clsSale.eLineItemType.Sales Then
            rvErrorHandler(ERROR_USER_DEFINED, "There is no need to apply discount on the Return Items")
        Else
            If (intDiscountBitmap And v_intDiscountType) > 0 Then
                getDiscountableAmount = Amount - dblPromotionAmount - dblDiscountAmount
            Else
                getDiscountableAmount = 0
            End If
        End If

    End Function

    Public Sub ApplyDiscount(ByVal v_dblDiscountRatio As Double, ByVal v_intDiscountType As clsDiscount.eDiscountType)
        If ItemType <> clsSale.eLineItemType.Sales Then
            rvErrorHandler(ERROR_USER_DEFINED, "There is no need to apply discount on the Return Items")
        Else
            If (intDiscountBitmap And v_intDiscountType) > 0 Then
                ' The ratio applies to what remains after earlier discounts, so successive
                ' discounts compound; 22.50 at a ratio of 0.1 adds 2.25.
                dblDiscountAmount += getDiscountableAmount(v_intDiscountType) * v_dblDiscountRatio
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts any item type. Because of the AND, a discount type stays allowed only if every
    ''' applied promotion allows it.
    ''' </summary>
    Public Sub ApplyPromotion(ByVal v_dblPromoAmount As Double, ByVal v_intPromoDiscountBitmap As Integer)
        dblPromotionAmount += v_dblPromoAmount
        intDiscountBitmap = intDiscountBitmap And v_intPromoDiscountBitmap
    End Sub

    Public ReadOnly Property Amount() As Double
        Get
            Return dblQty * ActualPrice
        End Get
    End Property

    ''' <summary>
    ''' A new sales line taxes the amount after discounts but before promotions; for example, 30.00
    ''' less a 3.00 discount at 5 percent gives 1.35. Returns and loaded lines give the stored
    ''' figure.
    ''' </summary>
    Public Function Tax() As Double

        If objectStatus = eObjStatus.StatusNew Then
            If ItemType = clsSale.eLineItemType.Sales Then
                If objProduct.VatIncluded Then
                    Return 0
                Else
                    Return (Amount - dblDiscountAmount) * objProduct.vatPercent / 100
                End If
            Else
                Return (dblTax)
            End If
        Else
            Return (dblTax)

        End If

    End Function

    ''' <summary>
    ''' Matches Tax for new sales lines except that VatIncluded is ignored, so the result is nonzero
    ''' even when VAT is inside the price.
    ''' </summary>
    Public Function ActualTax() As Double
        If objectStatus = eObjStatus.StatusNew Then
            If ItemType = clsSale.eLineItemType.Sales Then
                Return (Amount - dblDiscountAmount) * objProduct.vatPercent / 100
            Else
                Return dblActualTax
            End If
        Else
            Return dblActualTax
        End If
    End Function

    Public Function Save() As Boolean
        Dim strSql As String

        If objectStatus <> eObjStatus.StatusNew Then
            rvErrorHandler(ERROR_USER_DEFINED, "Existing Sales Line Item cant be saved again")
        Else

            ' retail_price is filled from the product's SellingPrice. Amount, Tax and ActualTax
            ' are evaluated at the moment of saving.
            strSql = "insert into lineitem_sales " & _
                " (bill_no, seq_no, lineitem, item_type, retail_price, actual_price," & _
                " qty, amount, " & _
                "  promo_gain, discount_amount, tax_amount, actual_tax, vat_percent " & _
                ") values " & _
            " (" & objParent.BillNo & ", " & SeqNo & ", " & objProduct.SkuNo & ", " & CInt(ItemType) & ", " & _
                objProduct.SellingPrice & ", " & _
                ActualPrice & ", " & dblQty & ", " & Amount() & ", " & _
                dblPromotionAmount & ", " & dblDiscountAmount & ", " & Tax() & ", " & ActualTax() & ", " & objProduct.vatPercent & ") "

            execCmd(strSql)
            Save = True
        End If
    End Function

    ''' <summary>
    ''' Return lines print a negated amount and sales lines a positive one. An unknown name returns
    ''' Nothing after raising an error.
    ''' </summary>
    Public Function PrintingGetValue(ByVal elementName As String) As Object
        Select Case elementName
            Case "itemNo" : Return objProduct.SkuNo
            Case "itemShortDesc" : Return objProduct.shortDesc
            Case "itemLongDesc" : Return objProduct.longDesc
            Case "RetailPrice" : Return objProduct.RetailPrice
            Case "sellingPrice" : Return ActualPrice
            Case "qty" : Return dblQty
            Case "amount"
                If ItemType = clsSale.eLineItemType.Returns Then
                    Return -Amount()
                Else
                    Return Amount()
                End If
            Case Else
                PrintingGetValue = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid Property")
        End Select
    End Function


End Class
