' Models one point-of-sale bill: its sale and return lines, promotion lines, negating promotion
' lines given back on returns, discount lines and tenders. A new bill is built by adding lines,
' then calling ApplyAllPromotions, ApplyDiscount and, for a return against an earlier bill,
' ApplyCancellingPromo. Save then writes the head row, each line, the inventory movements, the
' customer account transactions and the VAT postings. Loading by bill number rebuilds the same
' collections from the database, and PostVoid reverses a loaded bill. The printing methods walk
' the lines with three shared cursors, which PrintingReset clears.
Imports ADODB

Public Class clsSale
    ''' <summary>
    ''' Line kinds with values 1, 2, 4 and 8. getSrKey builds its key from Sales or Returns, and
    ''' getLineItem uses these values to pick a collection.
    ''' </summary>
    Enum eLineItemType
        Sales = 1
        Returns = 2
        Discounts = 4
        Promotions = 8
    End Enum

    ''' <summary>
    ''' Marks each discount line so printing can tell the discounts listed in the bill body from the
    ''' system discounts shown on their own totals.
    ''' </summary>
    Enum eFilters
        SystemGenerated = 1 'PreferredDiscount, RangeDiscount: applied to every sale, shown in their own boxes
        UserVisible = 2 'All Discount except Preferred and Range discount: grid rows and bill lines
    End Enum

    ''' <summary>
    ''' Holds -1 on a new bill until Save takes the next number from the sales_head sequence.
    ''' </summary>
    Private intBillNo As Long

    Private intCustomerNo As Integer

    Private objCustomer As clsParty = Nothing

    Public SalesPerson As String = ""

    Private pos_id As Long
    Private bill_date As Date
    Private bill_datetime As Date
    ''' <summary>
    ''' The earlier bill that this bill's returns refer to. Save writes its number as ref_bill_no,
    ''' and it must be set before ApplyCancellingPromo is called.
    ''' </summary>
    Private objReturnBill As clsSale
    Private isPostVoided As Boolean = False
    Private strCustomerName As String = ""

    ''' <summary>
    ''' StatusNew until the first save, StatusOriginal once loaded from the database, and
    ''' StatusInvalid after a failed load, a Save or a PostVoid. Save and PostVoid check this value
    ''' before doing any work.
    ''' </summary>
    Private objectStatus As eObjStatus

    ''' <summary>
    ''' Sale and return lines keyed by getSrKey, so each SKU can have at most one sale line and one
    ''' return line; a second Add under the same key fails.
    ''' </summary>
    Public colSaleReturnLineItems As Collection
    Public colPromoLineItems As Collection
    Public colDiscountLineItems As Collection
    ''' <summary>
    ''' Promotion lines taken back because of returned goods, keyed like colPromoLineItems. They add
    ''' back to the bill amount and reduce the tax on returns.
    ''' </summary>
    Public colNegatingPromo As Collection
    ''' <summary>
    ''' Used only on the original bill: the return lines of a later bill, handed in through
    ''' AcceptReturnItem, which ComputeCancelledPromo and getNegatingPromo work from.
    ''' </summary>
    Private colReturnItems As New Collection
    ''' <summary>
    ''' Running counters that give each newly added line its sequence number; ArrangeLineItems later
    ''' renumbers all lines into one order.
    ''' </summary>
    Private intSaleReturnLineItems As Integer
    Private intPromoLineItems As Integer
    Private intDiscountLineItems As Integer

    Private colTenders As Collection
    ''' <summary>
    ''' The change handed back to the customer. On a bill with a negative amount, Save pays this
    ''' amount back as a cash tender.
    ''' </summary>
    Private objTenderReturn As clsTender

    ''' <summary>
    ''' Guards the promotion bookmark so only one Start is open at a time and Commit or Rollback
    ''' need an open Start.
    ''' </summary>
    Private blnInTransaction As Boolean = False


    ''' <summary>
    ''' One-based print cursors into the line collections, where 0 means no element is current yet.
    ''' </summary>
    Private printLineItemSalesIndex As Integer = 0
    Private printLineItemPromoIndex As Integer = 0
    Private printLineItemDiscountIndex As Integer = 0
    ''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''
    '' If total sales, returns, promo and discounts are always available, then why have colTenders
    '' This collection is required because, sales are always adjusted agst corresponding tenders.
    '' for ex, a bill is raised of 500. First tender of 300 comes and then balance tender of 200
    '' comes. Now we need a mapping of the tenders, corresponding to the first or second paymnet.
    '' It might so happen that bills amount is never settled, in which case, first payment will be
    '' reminder, but 2nd payment cannot be the remainder.
    '' This makes sure, correct tender is non-remainder tender

    Public Sub New()
        ' -1 marks a bill with no number yet. colTenders is left unset here, so Tenders must be
        ' assigned before Save reads its Count.
        intBillNo = -1
        colSaleReturnLineItems = New Collection
        colPromoLineItems = New Collection
        colDiscountLineItems = New Collection
        colNegatingPromo = New Collection
        intSaleReturnLineItems = 0
        intPromoLineItems = 0
        intDiscountLineItems = 0
        bill_datetime = Now()
        ' Set to the calendar date first, then replaced below by the system business date, which
        ' is the value that is kept.
        bill_date = Now().Date
        objReturnBill = Nothing
        objectStatus = eObjStatus.StatusNew
        pos_id = rv_global.CurPosId
        bill_date = rv_global.SystemDate
        objectStatus = eObjStatus.StatusNew
    End Sub

    ''' <summary>
    ''' Loads an existing bill. If the head row is missing, the status is set to Invalid and the
    ''' error handler is called.
    ''' </summary>
    Public Sub New(ByVal v_bill_no As Long)
        intBillNo = v_bill_no
        Dim objRs As Recordset
        Dim strSql As String
        strSql = "select bill_no, party_id, pos_id, sales_person, last_update_time, post_voided, party_name  from sales_head " & _
            "Where bill_no = " & intBillNo
        objRs = getRs(strSql, False)
        If objRs.EOF Then
            objectStatus = eObjStatus.StatusInvalid
            objRs.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Bill doesn't exist")
        Else
            intBillNo = objRs.Fields("bill_no").Value
            intCustomerNo = objRs.Fields("party_id").Value

            ' The customer object must exist before CustomerName is set below, because a blank
            ' stored name falls back to the customer's own name.
            objCustomer = New clsParty(intCustomerNo)

            pos_id = objRs.Fields("pos_id").Value
            bill_datetime = objRs.Fields("last_update_time").Value
            ' The bill date is the date part of the head's last update time, and the time part is
            ' kept for printing.
            bill_date = bill_datetime.Date

            SalesPerson = objRs.Fields("sales_person").Value

            isPostVoided = DbToBool(objRs.Fields("post_voided").Value)

            CustomerName = objRs.Fields("party_name").Value

            objectStatus = eObjStatus.StatusOriginal

            objRs.Close()

            colSaleReturnLineItems = New Collection
            colPromoLineItems = New Collection
            colDiscountLineItems = New Collection
            colNegatingPromo = New Collection

            ' Sale lines are loaded first because the promotion fetch finds each promotion's
            ' parent line among them by sequence number.
            subFetchSaleLineItems()
            subFetchDiscountLineItems()
            subFetchPromoLineItems()


            Dim rsObj As clsAccountTran
            ' Tenders and change come from the recorded payment transaction; a bill without one
            ' gets an empty tender collection.
            rsObj = clsAccountTran.getSalesPayment(intBillNo)
            If rsObj IsNot Nothing Then
                colTenders = rsObj.Tenders
                objTenderReturn = rsObj.TenderChange
            Else
                colTenders = New Collection
            End If
            objectStatus = eObjStatus.StatusOriginal
        End If
    End Sub
    ''' <summary>
    ''' Key for sale and return lines: the SKU and the line type joined by "|", so one SKU's sale
    ''' and return lines have distinct keys. Any other type goes to the error handler.
    ''' </summary>
    Private Function getSrKey(ByVal v_intSku As Integer, ByVal v_intType As eLineItemType) As String
        If Not (v_intType = eLineItemType.Sales Or v_intType = eLineItemType.Returns) Then
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Type for this function")
        End If
        Return v_intSku & "|" & v_intType
    End Function

    ''' <summary>
    ''' Key of a promotion line: promotion id and parent SKU, so a promotion appears at most once
    ''' per SKU.
    ''' </summary>
    Private Function getPromoKey(ByVal v_intPromoId As Integer, ByVal v_intSku As Integer) As String
        Return v_intPromoId & "|" & v_intSku
    End Function

    ''' <summary>
    ''' The discount id converted to text is the key, so a bill holds one discount line per discount
    ''' id.
    ''' </summary>
    Private Function getDiscountKey(ByVal v_intDiscountId As Integer) As String
        Return v_intDiscountId
    End Function

    Private Sub subFetchSaleLineItems()
        colSaleReturnLineItems.Clear()
        Dim objSaleLineItem As clsSaleLineItem
        Dim objRs As Recordset
        Dim strSql As String
        strSql = "select seq_no " & _
            " from lineitem_sales " & _
            " where bill_no = " & intBillNo & " order by seq_no "
        objRs = getRs(strSql, False)
        Do Until objRs.EOF
            ' Each line item reads its own details from the sequence number, with this bill as its
            ' owner.
            objSaleLineItem = New clsSaleLineItem(Me, objRs.Fields("seq_no").Value)
            colSaleReturnLineItems.Add(objSaleLineItem, getSrKey(objSaleLineItem.SkuNo, objSaleLineItem.ItemType))
            objRs.MoveNext()
        Loop
        objRs.Close()
    End Sub

    Private Sub subFetchDiscountLineItems()
        colDiscountLineItems.Clear()
        Dim objDiscLineItem As clsDiscountLineItem
        Dim objRs As Recordset
        Dim strSql As String
        strSql = "select seq_no " & _
            " from lineitem_discount " & _
            " where bill_no = " & intBillNo & " order by seq_no "
        objRs = getRs(strSql, False)
        Do Until objRs.EOF
            objDiscLineItem = New clsDiscountLineItem(Me, objRs.Fields("seq_no").Value)
            colDiscountLineItems.Add(objDiscLineItem, getDiscountKey(objDiscLineItem.DiscountId))
            objRs.MoveNext()
        Loop
        objRs.Close()
    End Sub

    Private Sub subFetchPromoLineItems()
        colPromoLineItems.Clear()
        Dim objPromoLineItem As clsPromoLineItem
        Dim objRs As Recordset
        Dim strSql As String
        strSql = "select seq_no, ref_seq_no from lineitem_promo " & _
            " where bill_no = " & intBillNo & " order by seq_no "
        objRs = getRs(strSql, False)
        Dim objParentLineItem As clsSaleLineItem = Nothing
        Dim isParentFound As Boolean
        Do Until objRs.EOF
            isParentFound = False
            ' Linear search of the sale and return lines for the one whose SeqNo equals the
            ' promotion's ref_seq_no.
            For Each objParentLineItem In colSaleReturnLineItems
                If objParentLineItem.SeqNo = objRs.Fields("ref_seq_no").Value Then
                    isParentFound = True
                    Exit For
                End If
            Next
            If Not isParentFound Then
                rvErrorHandler(ERROR_USER_DEFINED, "Promotion's parent lineitem not found")
            End If

            objPromoLineItem = New clsPromoLineItem(objParentLineItem, objRs.Fields("seq_no").Value)
            ' Promotions that negate a returned line go to their own collection, so PromoTotal and
            ' NegatingPromoTotal stay separate.
            If Not objPromoLineItem.isNegatingPromtion Then
                colPromoLineItems.Add(objPromoLineItem, getPromoKey(objPromoLineItem.PromoId, objParentLineItem.SkuNo))
            Else
                colNegatingPromo.Add(objPromoLineItem, getPromoKey(objPromoLineItem.PromoId, objParentLineItem.SkuNo))
            End If
            objRs.MoveNext()
        Loop
        objRs.Close()
    End Sub

    Public Sub AddSaleLineItem(ByVal v_intSku As Integer, ByVal v_actual_price As Double, ByVal v_dblQty As Double)
        Dim blnApplyAllPromotionsAndDiscounts As Boolean = False
        ' The incremented count becomes the new line's sequence number: the third line added gets
        ' 3.
        intSaleReturnLineItems = intSaleReturnLineItems + 1

        If objectStatus = eObjStatus.StatusNew Then
            blnApplyAllPromotionsAndDiscounts = True
        End If

        Dim objLineItem As New clsSaleLineItem(Me, intSaleReturnLineItems, v_intSku, eLineItemType.Sales, v_actual_price, v_dblQty)
        colSaleReturnLineItems.Add(objLineItem, getSrKey(v_intSku, eLineItemType.Sales))
    End Sub

    Public Sub AddReturnLineItem(ByVal v_intSku As Integer, ByVal v_dblActualPrice As Double, ByVal v_dblReturnQty As Double)
        Dim blnApplyAllPromotionsAndDiscounts As Boolean = False
        intSaleReturnLineItems = intSaleReturnLineItems + 1

        If objectStatus = eObjStatus.StatusNew Then
            blnApplyAllPromotionsAndDiscounts = True
        End If

        ' The return line is built with a different constructor overload than a sale line, taking
        ' quantity before price.
        Dim objLineItem As New clsSaleLineItem(Me, intSaleReturnLineItems, v_intSku, v_dblReturnQty, v_dblActualPrice)
        colSaleReturnLineItems.Add(objLineItem, getSrKey(objLineItem.SkuNo, eLineItemType.Returns))
    End Sub

    Public Sub AddDiscountLineItem(ByVal v_intDiscountId As Integer, ByVal v_dblAmount As Double)
        Dim DiscFilter As eFilters
        Dim blnApplyAllPromotionsAndDiscounts As Boolean = False
        Dim objDiscount As clsDiscount = rv_global.getDiscount(v_intDiscountId)
        intDiscountLineItems = intDiscountLineItems + 1

        If objectStatus = eObjStatus.StatusNew Then
            blnApplyAllPromotionsAndDiscounts = True
        End If

        ' Preferred and Range discounts are system generated. Every other discount type is user
        ' visible and is printed as its own discount line.
        If objDiscount.DiscountType = clsDiscount.eDiscountType.Preferred Or objDiscount.DiscountType = clsDiscount.eDiscountType.Range Then
            DiscFilter = eFilters.SystemGenerated
        Else
            DiscFilter = eFilters.UserVisible
        End If

        Dim objLineItem As New clsDiscountLineItem(Me, intDiscountLineItems, objDiscount, v_dblAmount, DiscFilter)
        colDiscountLineItems.Add(objLineItem, getDiscountKey(objDiscount.DiscountId))
    End Sub

    ''' <summary>
    ''' Picks promotions greedily. Each promotion is first priced alone, and then the promotions are
    ''' applied from the largest gain down. Example: trial gains A=5, B=12 and C=0.005 drop C, sort
    ''' to B, A, apply B and then re-price A against what B left.
    ''' </summary>
    Public Sub ApplyAllPromotions()
        Dim colOrderedPromo As New Collection
        Dim dblPromoGains() As Double = Nothing
        Dim strPromoNum() As String = Nothing
        Dim intIndex As Integer = -1

        rv_global.ResetAllPromotions()
        Dim objMasterProm As clsMasterProm
        Dim dblPromoGain As Double
        For Each objMasterProm In rv_global.colPromotions
            dblPromoGain = objMasterProm.getPromoGain(Me, True)

            ' Restores every sale line's promotionable quantity after each trial, so one
            ' promotion's trial does not affect the next one's.
            ResetPromotionableQty()
            ' 0.00999 is the threshold for at least one cent of gain, so rounding dust does not
            ' count as a benefit.
            If dblPromoGain > 0.00999 Then
                intIndex += 1
                ReDim Preserve dblPromoGains(intIndex), strPromoNum(intIndex)
                dblPromoGains(intIndex) = dblPromoGain
                strPromoNum(intIndex) = objMasterProm.PromNum
            End If
        Next
        rv_global.ResetAllPromotions()

        If intIndex >= 0 Then
            ' Sorts the gains in ascending order and moves the promotion numbers along with them,
            ' which is why the loop below runs from the top index down.
            Array.Sort(dblPromoGains, strPromoNum)
            For intCount As Integer = intIndex To 0 Step -1
                objMasterProm = rv_global.getPromotion(strPromoNum(intCount))

                ' Re-priced with False, this time against the quantities left by the promotions
                ' already applied, so a promotion that no longer gains anything is skipped.
                dblPromoGain = objMasterProm.getPromoGain(Me, False)
                If dblPromoGain > 0.00999 Then
                    Dim objPromoLineItem As clsPromoLineItem
                    For Each objPromoLineItem In objMasterProm.getPromoLineItems
                        Me.AddPromoLineItem(objPromoLineItem)
                    Next
                End If
            Next
        End If
        ' Clears the promotions' working state once their lines have been copied onto this bill.
        rv_global.ResetAllPromotions()
    End Sub

    Private Sub AddPromoLineItem(ByVal v_intPromoId As Integer, ByVal v_dblAmount As Double, ByVal v_objSaleLineItem As clsSaleLineItem)
        Dim objMasterProm As clsMasterProm = rv_global.getPromotion(v_intPromoId)
        intPromoLineItems = intPromoLineItems + 1
        Dim objPromoLineItem As New clsPromoLineItem(intPromoLineItems, objMasterProm, v_dblAmount, v_objSaleLineItem)
        colPromoLineItems.Add(objPromoLineItem, getPromoKey(objMasterProm.PromNum, v_objSaleLineItem.SkuNo))
        v_objSaleLineItem.ApplyPromotion(v_dblAmount, objMasterProm.DiscountBitmap)
    End Sub

    Private Sub AddPromoLineItem(ByVal objPromoLineItem As clsPromoLineItem)
        Dim objMasterProm As clsMasterProm = rv_global.getPromotion(objPromoLineItem.PromoId)
        intPromoLineItems = intPromoLineItems + 1
        ' The line is stored under its promotion and parent SKU, and its amount is pushed onto the
        ' parent sale line together with the promotion's discount bitmap.
        colPromoLineItems.Add(objPromoLineItem, getPromoKey(objPromoLineItem.PromoId, objPromoLineItem.ParentLineItem.SkuNo))
        objPromoLineItem.ParentLineItem.ApplyPromotion(objPromoLineItem.PromoAmount, objMasterProm.DiscountBitmap)
    End Sub

    ''' <summary>
    ''' Used on a return bill. The order matters: the original bill first receives every return
    ''' line, then recomputes its promotions against the reduced quantities, and finally hands back
    ''' the negating lines that replace this bill's set.
    ''' </summary>
    Public Sub ApplyCancellingPromo()
        If objReturnBill Is Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, "This is a without receipt return, promo cant be cancelled")
        End If
        Dim objLineItem As clsSaleLineItem
        For Each objLineItem In colSaleReturnLineItems
            If objLineItem.ItemType = eLineItemType.Returns Then
                objReturnBill.AcceptReturnItem(objLineItem)
            End If
        Next
        objReturnBill.ComputeCancelledPromo()
        colNegatingPromo = objReturnBill.getNegatingPromo()
    End Sub

    Public Function getDiscountTotal(ByVal v_intDiscountType As clsDiscount.eDiscountType) As Double
        Dim objDiscLineItem As clsDiscountLineItem
        Dim dblAmount As Double = 0
        For Each objDiscLineItem In colDiscountLineItems
            If objDiscLineItem.DiscountType = v_intDiscountType Then
                dblAmount = dblAmount + objDiscLineItem.DiscountAmount
            End If
        Next
        Return dblAmount
    End Function

    ''' <summary>
    ''' Returns -1 on a new bill until Save assigns the number.
    ''' </summary>
    Public ReadOnly Property BillNo() As Integer
        Get
            Return intBillNo
        End Get
    End Property

    Public Property CustomerId() As Integer
        Get
            Return intCustomerNo
        End Get
        Set(ByVal Value As Integer)
            ' The customer can change only while the bill is new, and each change reloads the
            ' party so that discounts and the fallback name follow it.
            If objectStatus = eObjStatus.StatusNew Then
                intCustomerNo = Value
                objCustomer = New clsParty(intCustomerNo)
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Existing Sales transaction's Customer cant be changed.")
            End If
        End Set
    End Property

    Public ReadOnly Property PostVoided() As Boolean
        Get
            Return isPostVoided
        End Get
    End Property

    ''' <summary>
    ''' A stored name takes precedence; with none stored, the customer's own name is returned.
    ''' </summary>
    Public Property CustomerName() As String
        Get
            If strCustomerName = "" Then
                Return objCustomer.Name
            Else
                Return strCustomerName
            End If
        End Get
        Set(ByVal value As String)
            ' A blank or all-space value stores the customer's name instead, so the getter never
            ' falls back to a later customer change.
            If value.Trim = "" Then
                strCustomerName = objCustomer.Name
            Else
                strCustomerName = value.Trim
            End If
        End Set
    End Property

    Public Property ReturnBill() As clsSale
        Get
            Return objReturnBill
        End Get
        Set(ByVal Value As clsSale)
            objReturnBill = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when the bill refers to no earlier bill, and Save uses the same value for
    ''' ref_bill_no.
    ''' </summary>
    Public ReadOnly Property ReturnBillNo() As Long
        Get
            If objReturnBill Is Nothing Then
                Return 0
            Else
                Return objReturnBill.BillNo()
            End If
        End Get
    End Property

    Public Function BillAmount() As Double
        ' Net amount due. Example: sales 100, returns 20, promotions 10, negating promotions 2,
        ' discounts 5, sales tax 8.5 and return tax 1.8 give 100-20-10+2-5+8.5-1.8 = 73.7. A
        ' negative result means money goes back to the customer.
        Return SaleSubTotal() - ReturnSubTotal() - PromoTotal() + NegatingPromoTotal() - DiscountTotal() + TaxAmountSales() - TaxAmountReturns()
    End Function

    ''' <summary>
    ''' Counts only sale lines flagged as food: each line's amount less its promotion and discount
    ''' share, plus its tax. Return lines are left out.
    ''' </summary>
    Public Function FoodAmount() As Double
        Dim objLineItem As clsSaleLineItem
        Dim dblAmount As Double = 0
        For Each objLineItem In colSaleReturnLineItems
            If Not objLineItem.isFoodItem Then
                Continue For
            End If
            If objLineItem.ItemType = eLineItemType.Sales Then
                dblAmount = dblAmount + objLineItem.Amount - objLineItem.PromotionAmount - objLineItem.DiscountAmount + objLineItem.Tax()
            End If
        Next
        Return dblAmount
    End Function

    Public Function SaleSubTotal() As Double
        Dim objLineItem As clsSaleLineItem
        Dim dblAmount As Double = 0
        For Each objLineItem In colSaleReturnLineItems
            If objLineItem.ItemType = eLineItemType.Sales Then
                dblAmount = dblAmount + objLineItem.Amount
            End If
        Next
        Return dblAmount
    End Function

    Public Function ReturnSubTotal() As Double
        Dim objLineItem As clsSaleLineItem
        Dim dblAmount As Double = 0
        For Each objLineItem In colSaleReturnLineItems
            If objLineItem.ItemType = eLineItemType.Returns Then
                dblAmount = dblAmount + objLineItem.Amount
            End If
        Next
        Return dblAmount
    End Function

    Public Function DiscountTotal() As Double
        Dim objDiscLineItem As clsDiscountLineItem
        Dim dblAmount As Double = 0
        For Each objDiscLineItem In colDiscountLineItems
            dblAmount = dblAmount + objDiscLineItem.DiscountAmount
        Next
        Return dblAmount
    End Function

    Public Function DiscountTotal(ByVal intDiscountType As clsDiscount.eDiscountType) As Double
        Dim objDiscLineItem As clsDiscountLineItem
        Dim dblAmount As Double = 0
        For Each objDiscLineItem In colDiscountLineItems
            If objDiscLineItem.DiscountType = intDiscountType Then
                dblAmount = dblAmount + objDiscLineItem.DiscountAmount
            End If
        Next
        Return dblAmount
    End Function


    ''' <summary>
    ''' Sums only the regular promotion lines; the amounts given back on returns are totalled
    ''' separately by NegatingPromoTotal.
    ''' </summary>
    Public Function PromoTotal() As Double
        Dim objPromoLineItem As clsPromoLineItem
        Dim dblAmount As Double = 0
        For Each objPromoLineItem In colPromoLineItems
            dblAmount = dblAmount + objPromoLineItem.PromoAmount
        Next
        Return dblAmount
    End Function

    Public Function NegatingPromoTotal() As Double
        Dim objPromoLineItem As clsPromoLineItem
        Dim dblAmount As Double = 0
        For Each objPromoLineItem In colNegatingPromo
            dblAmount = dblAmount + objPromoLineItem.PromoAmount
        Next
        Return dblAmount
    End Function

    Public Property Tenders() As Collection
        Get
            Return colTenders
        End Get
        Set(ByVal Value As Collection)
            colTenders = Value
        End Set
    End Property

    Public Property TenderReturn() As clsTender
        Get
            Return objTenderReturn
        End Get
        Set(ByVal value As clsTender)
            objTenderReturn = value
        End Set
    End Property

    ''' <summary>
    ''' Only sale lines carry a promotionable quantity; return lines are skipped.
    ''' </summary>
    Public Sub ResetPromotionableQty()
        Dim objLineItem As clsSaleLineItem
        For Each objLineItem In colSaleReturnLineItems
            If objLineItem.ItemType = eLineItemType.Sales Then
                objLineItem.ResetPromotionableQty()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts a single-level bookmark over the promotion state of every sale line. Commit or
    ''' Rollback closes it and must follow before another Start. Each returns True on success and
    ''' False when the guard fails.
    ''' </summary>
    Public Function PromoBookMarkStart() As Boolean
        If blnInTransaction Then
            rvErrorHandler(ERROR_USER_DEFINED, "Transaction is already active, cannot start again")
            Exit Function
        End If
        Dim objSaleLi As clsSaleLineItem
        For Each objSaleLi In colSaleReturnLineItems
            If objSaleLi.ItemType = eLineItemType.Sales Then
                objSaleLi.PromoBookMarkStart()
            End If
        Next
        blnInTransaction = True
        PromoBookMarkStart = True
    End Function

    Public Function PromoBookMarkCommit() As Boolean
        If Not blnInTransaction Then
            rvErrorHandler(ERROR_USER_DEFINED, "No active Promo transaction for Commit.")
            Exit Function
        End If
        Dim objSaleLi As clsSaleLineItem
        For Each objSaleLi In colSaleReturnLineItems
            If objSaleLi.ItemType = eLineItemType.Sales Then
                objSaleLi.PromoBookMarkCommit()
            End If
        Next
        blnInTransaction = False
        PromoBookMarkCommit = True
    End Function

    Public Function PromoBookMarkRollback() As Boolean
        If Not blnInTransaction Then
            rvErrorHandler(ERROR_USER_DEFINED, "No active Promo transaction for Rollback.")
            Exit Function
        End If
        Dim objSaleLi As clsSaleLineItem
        For Each objSaleLi In colSaleReturnLineItems
            If objSaleLi.ItemType = eLineItemType.Sales Then
                objSaleLi.PromoBookMarkRollback()
            End If
        Next
        blnInTransaction = False
        PromoBookMarkRollback = True
    End Function

    ''' <summary>
    ''' Spreads one discount over the sale lines in proportion. The discountable base is summed
    ''' first, the gain is computed from that base and the customer rating, and each line then
    ''' receives the ratio gain/base. Example: base 200 and gain 10 give 0.05 to every sale line.
    ''' </summary>
    Public Function ApplyDiscount(ByVal objDiscount As clsDiscount) As Double
        Dim objLi As clsSaleLineItem

        Dim dblAmountForDiscount As Double = 0
        For Each objLi In colSaleReturnLineItems
            If objLi.ItemType = eLineItemType.Sales Then
                dblAmountForDiscount = dblAmountForDiscount + objLi.getDiscountableAmount(objDiscount.DiscountType)
            End If
        Next

        'objCustomer is also an Employee
        Dim dblDiscountGain As Double = objDiscount.getDiscountGain(dblAmountForDiscount, objCustomer.CustRating)
        ' A gain under one cent applies nothing and records no discount line.
        If dblDiscountGain < 0.00999 Then
            Return 0 'Return the NonAcceptingBit
        End If
        For Each objLi In colSaleReturnLineItems
            If objLi.ItemType = eLineItemType.Sales Then
                objLi.ApplyDiscount((dblDiscountGain / dblAmountForDiscount), objDiscount.DiscountType)
            End If
        Next

        ' The discount line is recorded only after every sale line has taken its share, so
        ' DiscountTotal agrees with the line amounts.
        AddDiscountLineItem(objDiscount.DiscountId, dblDiscountGain)
        Return dblDiscountGain
    End Function

    ''' <summary>
    ''' Writes a new bill only: the head row, the lines, the inventory movements, the account
    ''' transactions, the VAT and the payment or refund. Afterwards the object becomes Invalid, so
    ''' it cannot be saved twice.
    ''' </summary>
    Public Function Save() As Boolean
        Dim strSql As String = ""
        Dim objTenderTran As clsAccountTran = Nothing

        Dim objSalesTran As clsAccountTran = Nothing

        Dim objReturnsTran As clsAccountTran = Nothing

        Dim colCntrlTranIds As New Collection

        If objectStatus = eObjStatus.StatusInvalid Then
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid object cant be saved")
        End If

        Dim objWhDate As clsWhDate = rv_global.getWhDate()

        ' The amount is taken once, before anything is written, and it also decides below whether
        ' a payment, a refund or no tender transaction is posted.
        Dim dblBillAmount As Double = BillAmount()

        Dim ReturnRefBill As Integer = 0
        If Not objReturnBill Is Nothing Then
            ReturnRefBill = objReturnBill.BillNo
        End If


        Dim objInventory As clsInventory

        Dim objDiscountLineItem As clsDiscountLineItem
        Dim objSaleLineitem As clsSaleLineItem
        Dim objPromoLineItem As clsPromoLineItem

        If objectStatus = eObjStatus.StatusNew Then
            intBillNo = rvDbFunct.getNextSeqNo("sales_head_seq")
            strSql = "insert into sales_head " & _
                " (bill_no, party_id, pos_id, bill_date, sales_person, ref_bill_no, " & _
                "  bill_amount, tax_amount, last_updated_by, last_update_time, party_name " & _
                " ) " & _
                " values ( " & BillNo & ", " & intCustomerNo & ", " & pos_id & ", " & rv_global.SystemDateSql & _
                ", '" & DBS(SalesPerson) & "', " & ReturnRefBill & ", " & dblBillAmount & ", " & (TaxAmountSales() - TaxAmountReturns()) & _
                ", '" & DBS(rv_global.CurUserId) & "', " & rv_global.SystemDateSql & ", '" & DBS(CustomerName) & "')"
        Else
            rvErrorHandler(ERROR_USER_DEFINED, "Bill cannot be updated, can just be inserted.")
        End If
        execCmd(strSql)

        For Each objSaleLineitem In colSaleReturnLineItems
            objSaleLineitem.Save()
            ' A SKU that has no inventory row in the current warehouse gets one created with zero
            ' values before the movement is applied.
            If Not rvDbFunct.isInventoryExist(objSaleLineitem.SkuNo, rv_global.CurWhId) Then
                objInventory = New clsInventory(objSaleLineitem.SkuNo, rv_global.CurWhId, 0, 0, 0, "")
            Else
                objInventory = New clsInventory(objSaleLineitem.SkuNo, rv_global.CurWhId)
            End If
            If objSaleLineitem.ItemType = eLineItemType.Sales Then
                objInventory.Sales(objSaleLineitem.Qty, BillNo)
            Else
                objInventory.Returns(objSaleLineitem.Qty, BillNo)
            End If
        Next

        For Each objPromoLineItem In colPromoLineItems
            objPromoLineItem.Save()
        Next

        For Each objPromoLineItem In colNegatingPromo
            objPromoLineItem.Save()
        Next

        For Each objDiscountLineItem In colDiscountLineItems
            objDiscountLineItem.Save()
        Next


        ' Type 1 is the customer charge. With the figures used at BillAmount, 100 - 10 - 5 + 8.5 =
        ' 93.5, and 93.5 less the 19.8 return credit equals the 73.7 bill amount.
        If SaleSubTotal() > 0 Then
            objSalesTran = New clsAccountTran(AccountMaster.eAcctCodes.acctCustSales)
            objSalesTran.PartyId = intCustomerNo
            objSalesTran.XrefNo = BillNo
            objSalesTran.TranAmount = SaleSubTotal() - PromoTotal() - DiscountTotal() + TaxAmountSales()
            objSalesTran.Save(Nothing)
        End If

        ' Type 3 is the return credit: 20 returned - 2 negating promotion + 1.8 return tax = 19.8.
        ' It is linked to the customer charge when both exist.
        If ReturnSubTotal() > 0 Then
            objReturnsTran = New clsAccountTran(AccountMaster.eAcctCodes.acctCustReturns)
            objReturnsTran.PartyId = intCustomerNo
            objReturnsTran.XrefNo = BillNo
            objReturnsTran.TranAmount = ReturnSubTotal() - NegatingPromoTotal() + TaxAmountReturns()
            ''''' It must be error, If we are indicating that we dont want to populate colCntrlTranIds manually and thus
            ''''' leaving it blank in all other cases except this subroutine
            If objSalesTran Is Nothing Then
                objReturnsTran.Save(Nothing)
            Else
                colCntrlTranIds.Clear()
                colCntrlTranIds.Add(objSalesTran.AcctTranNo)
                objReturnsTran.Save(colCntrlTranIds)
            End If
        End If

        ' VAT is posted once per line at each SKU's rate; PostVoid later posts the same figures
        ' with the opposite sign.
        postActualVAT()

        ' A positive bill with tenders records the payment and links it to the sales charge when
        ' there is one. A bill of exactly zero posts no tender transaction.
        If dblBillAmount > 0 And colTenders.Count > 0 Then
            objTenderTran = New clsAccountTran(AccountMaster.eAcctCodes.acctCustPay)
            objTenderTran.PartyId = intCustomerNo
            objTenderTran.XrefNo = BillNo
            objTenderTran.Tenders = colTenders
            If Not objTenderReturn Is Nothing Then
                objTenderTran.TenderChange = objTenderReturn
            End If
            If objSalesTran Is Nothing Then
                objTenderTran.Save(Nothing)
            Else
                colCntrlTranIds.Clear()
                colCntrlTranIds.Add(objSalesTran.AcctTranNo)
                objTenderTran.Save(colCntrlTranIds)
            End If
        ElseIf dblBillAmount < 0 And Not objTenderReturn Is Nothing Then
            If colTenders.Count > 0 Then
                rvErrorHandler(ERROR_USER_DEFINED, "For return, no amount is expected from customer")
            End If
            Dim colTenderReturn As New Collection
            Dim objTender As New clsTender(clsTender.eTenderType.Cash)
            objTender.Amount = objTenderReturn.Amount
            colTenderReturn.Add(objTender)
            objTenderTran = New clsAccountTran(AccountMaster.eAcctCodes.acctCustPayBack)
            objTenderTran.PartyId = intCustomerNo
            objTenderTran.XrefNo = BillNo
            objTenderTran.Tenders = colTenderReturn
            If objReturnsTran Is Nothing Then
                objTenderTran.Save(Nothing)
            Else
                colCntrlTranIds.Clear()
                colCntrlTranIds.Add(objReturnsTran.AcctTranNo)
                objTenderTran.Save(colCntrlTranIds)
            End If
        End If
        ' Any later Save or PostVoid on this object is refused; the bill must be reloaded by
        ' number first.
        objectStatus = eObjStatus.StatusInvalid
    End Function

    ''' <summary>
    ''' Reverses a loaded bill. It sets the voided flag, moves inventory back for every line,
    ''' post-voids every related account transaction and posts the VAT with a sign of -1.
    ''' </summary>
    Public Function PostVoid() As Boolean
        Dim strSql As String = ""
        Dim objLineItem As clsSaleLineItem
        Dim objInventory As clsInventory

        ' Only a bill loaded from the database can be voided; a new or already saved object is
        ' refused.
        If objectStatus <> eObjStatus.StatusOriginal Then
            rvErrorHandler(ERROR_USER_DEFINED, "Only previously posted bill can be postvoided.")
            Exit Function
        End If

        If isPostVoided Then
            rvErrorHandler(ERROR_USER_DEFINED, "This bill is already postvoided.")
            Exit Function
        End If

        strSql = " update sales_head " & _
            " set post_voided = " & BoolToDb(True) & ", post_voided_by = '" & DBS(rv_global.CurUserId) & "' " & _
            " where bill_no = " & BillNo

        execCmd(strSql)

        For Each objLineItem In colSaleReturnLineItems
            objInventory = New clsInventory(objLineItem.SkuNo, rv_global.CurWhId)
            If objLineItem.ItemType = eLineItemType.Sales Then
                objInventory.PostVoidSales(objLineItem.Qty, BillNo)
            Else
                objInventory.PostVoidReturns(objLineItem.Qty, BillNo)
            End If
        Next

        Dim colTrans As Collection = clsAccountTran.getSalesRelatedTransactions(BillNo)
        Dim objTran As clsAccountTran
        For Each objTran In colTrans
            objTran.PostVoid()
        Next

        postActualVAT(True)

        isPostVoided = True
        Me.objectStatus = eObjStatus.StatusInvalid
    End Function

    ''' <summary>
    ''' Renumbers all lines into print order. Each sale line is followed by its promotion lines,
    ''' each return line by its negating lines, and the discounts come last. Example: sale A with
    ''' promotion P, return B with negation N and discount D become A=1, P=2, B=3, N=4, D=5.
    ''' </summary>
    Public Sub ArrangeLineItems()
        Dim intSeqNo As Integer = 0
        Dim objSaleLineItem As clsSaleLineItem
        Dim objPromoLineItem As clsPromoLineItem
        Dim objDiscountLineItem As clsDiscountLineItem
        For Each objSaleLineItem In colSaleReturnLineItems
            intSeqNo = intSeqNo + 1
            objSaleLineItem.SeqNo = intSeqNo
            If objSaleLineItem.ItemType = eLineItemType.Sales Then
                For Each objPromoLineItem In colPromoLineItems
                    ' Matched by reference rather than by SKU, because each promotion line holds
                    ' the actual parent line object.
                    If Object.ReferenceEquals(objPromoLineItem.ParentLineItem, objSaleLineItem) Then
                        intSeqNo += 1
                        objPromoLineItem.SeqNo = intSeqNo
                    End If
                Next
            Else
                For Each objPromoLineItem In colNegatingPromo
                    If Object.ReferenceEquals(objPromoLineItem.ParentLineItem, objSaleLineItem) Then
                        intSeqNo += 1
                        objPromoLineItem.SeqNo = intSeqNo
                    End If
                Next
            End If
        Next

        For Each objDiscountLineItem In colDiscountLineItems
            intSeqNo = intSeqNo + 1
            objDiscountLineItem.SeqNo = intSeqNo
        Next

    End Sub

    ''' <summary>
    ''' Tax on sales net of promotions: each sale line's tax minus the tax share of each promotion
    ''' line.
    ''' </summary>
    Public Function TaxAmountSales() As Double
        Dim objSaleRetLineItem As clsSaleLineItem
        Dim dblTaxAmount As Double = 0
        Dim objNegPromoLineItem As clsPromoLineItem

        For Each objSaleRetLineItem In colSaleReturnLineItems
            If objSaleRetLineItem.ItemType = eLineItemType.Sales Then
                dblTaxAmount = dblTaxAmount + objSaleRetLineItem.Tax()
            End If
        Next

        For Each objNegPromoLineItem In colPromoLineItems
            dblTaxAmount = dblTaxAmount - objNegPromoLineItem.Tax
        Next

        Return dblTaxAmount
    End Function

    ''' <summary>
    ''' Tax on returns, reduced by the tax carried by the negating promotion lines.
    ''' </summary>
    Public Function TaxAmountReturns() As Double
        Dim objSaleRetLineItem As clsSaleLineItem
        Dim dblTaxAmount As Double = 0
        Dim objNegPromoLineItem As clsPromoLineItem

        For Each objSaleRetLineItem In colSaleReturnLineItems
            If objSaleRetLineItem.ItemType = eLineItemType.Returns Then
                dblTaxAmount = dblTaxAmount + objSaleRetLineItem.Tax()
            End If
        Next

        For Each objNegPromoLineItem In colNegatingPromo
            dblTaxAmount = dblTaxAmount - objNegPromoLineItem.Tax
        Next

        Return dblTaxAmount
    End Function

    Private Sub postActualVAT(Optional ByVal isPostVoid As Boolean = False)
        If isPostVoid Then
            subPostActualVAT(-1)
        Else
            subPostActualVAT(1)
        End If
    End Sub

    ''' <summary>
    ''' Posts actual VAT for each line at its SKU's rate. Sales and negating promotions count as
    ''' positive, returns and promotions as negative, and everything is scaled by intSign. Example:
    ''' sale tax 8 and promotion tax 0.5 add 7.5 to the day's sales VAT, while a void posts -7.5.
    ''' </summary>
    Private Sub subPostActualVAT(ByVal intSign As Integer)
        Dim objSaleRetLineItem As clsSaleLineItem
        Dim dblActualTaxAmount As Double = 0
        Dim objPromoLineItem As clsPromoLineItem
        If Not Math.Abs(intSign) = 1 Then
            rvErrorHandler(ERROR_USER_DEFINED, "Sign must be +/- 1")
        End If
        For Each objSaleRetLineItem In colSaleReturnLineItems
            If objSaleRetLineItem.ItemType = eLineItemType.Sales Then
                dblActualTaxAmount = dblActualTaxAmount + (objSaleRetLineItem.ActualTax * intSign)
                clsVatTran.PostVatTranDetailSales(objSaleRetLineItem.getSku.vatPercent, objSaleRetLineItem.ActualTax * intSign)
            Else
                dblActualTaxAmount = dblActualTaxAmount - (objSaleRetLineItem.ActualTax * intSign)
                clsVatTran.PostVatTranDetailSales(objSaleRetLineItem.getSku.vatPercent, -1 * objSaleRetLineItem.ActualTax * intSign)
            End If
        Next
        For Each objPromoLineItem In colPromoLineItems
            dblActualTaxAmount = dblActualTaxAmount - (objPromoLineItem.Tax * intSign)
            clsVatTran.PostVatTranDetailSales(objPromoLineItem.ParentLineItem.getSku.vatPercent, (-1 * objPromoLineItem.Tax * intSign))
        Next
        For Each objPromoLineItem In colNegatingPromo
            dblActualTaxAmount = dblActualTaxAmount + (objPromoLineItem.Tax * intSign)
            clsVatTran.PostVatTranDetailSales(objPromoLineItem.ParentLineItem.getSku.vatPercent, (objPromoLineItem.Tax * intSign))
        Next
        ' The net figure is added to the warehouse date's sales VAT.
        rv_global.getWhDate.AddSalesVat(dblActualTaxAmount)
    End Sub

    ''' <summary>
    ''' For Sales and Returns the argument is a SKU; for Discounts it is a discount id. Nothing is
    ''' returned when no such line exists, and promotion lines are looked up through
    ''' getPromoLineItem.
    ''' </summary>
    Public Function getLineItem(ByVal v_intLineItem As Integer, ByVal intLineItemType As eLineItemType) As Object
        Dim LineItem As Object = Nothing
        Select Case intLineItemType
            Case eLineItemType.Sales
                If colSaleReturnLineItems.Contains(getSrKey(v_intLineItem, intLineItemType)) Then
                    LineItem = colSaleReturnLineItems.Item(getSrKey(v_intLineItem, intLineItemType))
                End If
            Case eLineItemType.Returns
                If colSaleReturnLineItems.Contains(getSrKey(v_intLineItem, intLineItemType)) Then
                    LineItem = colSaleReturnLineItems.Item(getSrKey(v_intLineItem, intLineItemType))
                End If
            Case eLineItemType.Discounts
                If colDiscountLineItems.Contains(getDiscountKey(v_intLineItem)) Then
                    LineItem = colDiscountLineItems.Item(getDiscountKey(v_intLineItem))
                End If
            Case eLineItemType.Promotions
                rvErrorHandler(ERROR_USER_DEFINED, "The right call will be getPromoLineItem()")
        End Select
        Return LineItem
    End Function

    ''' <summary>
    ''' Looks only at the regular promotion lines; negating lines cannot be found here.
    ''' </summary>
    Public Function getPromoLineItem(ByVal v_intPromoId As Integer, ByVal v_intSku As Integer) As clsPromoLineItem
        If colPromoLineItems.Contains(getPromoKey(v_intPromoId, v_intSku)) Then
            Return colPromoLineItems.Item(getPromoKey(v_intPromoId, v_intSku))
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Called on the original bill. Returns are keyed by SKU, so one return line per SKU can be
    ''' accepted.
    ''' </summary>
    Public Sub AcceptReturnItem(ByVal v_objReturnLineItem As clsSaleLineItem)
        If Me.objectStatus = eObjStatus.StatusNew Then
            rvErrorHandler(ERROR_USER_DEFINED, "This method can be used only for the existing bill")
        End If
        colReturnItems.Add(v_objReturnLineItem, getSrKey(v_objReturnLineItem.SkuNo, eLineItemType.Returns))
    End Sub

    ''' <summary>
    ''' Reduces the promotionable quantity of each sold SKU by its returned quantity, skipping
    ''' returns of SKUs this bill did not sell. Every promotion used on the bill is then re-priced,
    ''' and getNegatingPromo compares the lines each promotion holds afterwards with the original
    ''' ones.
    ''' </summary>
    Public Sub ComputeCancelledPromo()
        Dim objCancelItem As clsSaleLineItem
        Dim objParentLi As clsSaleLineItem
        Dim objPromoLineItem As clsPromoLineItem
        Dim dblPromoAmount As Double

        For Each objCancelItem In colReturnItems
            objParentLi = getLineItem(objCancelItem.SkuNo, eLineItemType.Sales)
            If objParentLi Is Nothing Then
                Continue For
            End If
            objParentLi.ReducePromotionableQty(objCancelItem.Qty)
        Next
        Dim objProm As clsMasterProm
        For Each objPromoLineItem In colPromoLineItems
            objProm = rv_global.getPromotion(objPromoLineItem.PromoId)
            dblPromoAmount = objProm.getPromoGain(Me, False)
        Next
    End Sub


    Public Function getNegatingPromo() As Collection
        Dim RetColl As New Collection
        Dim objPromoLi As clsPromoLineItem
        Dim objProm As clsMasterProm
        Dim objSaleLi As clsSaleLineItem
        Dim objRetPromoLi As clsPromoLineItem
        Dim objCurSaleLi As clsPromoLineItem
        Dim intCreditApplyCount As Integer
        ' For each original promotion line, the number of applications lost is credited. Example:
        ' applied 3 times originally and 1 time now gives a credit of 2; if the promotion no
        ' longer applies to that SKU at all, all 3 are credited.
        For Each objPromoLi In colPromoLineItems
            objProm = rv_global.getPromotion(objPromoLi.PromoId)
            objCurSaleLi = objProm.getPromoLineItem(objPromoLi.ParentLineItem.SkuNo)
            intCreditApplyCount = objPromoLi.ApplyCount
            If Not objCurSaleLi Is Nothing Then
                If objPromoLi.ApplyCount > objCurSaleLi.ApplyCount Then
                    intCreditApplyCount = objPromoLi.ApplyCount - objCurSaleLi.ApplyCount
                Else
                    intCreditApplyCount = 0
                End If
            End If

            If intCreditApplyCount > 0 Then
                ' Defaults to the last accepted return, which needs at least one item accepted
                ' through AcceptReturnItem. A return of the promotion's own parent SKU is
                ' preferred; without a current line, the loop looks for the first return whose SKU
                ' belongs to the promotion.
                objSaleLi = colReturnItems.Item(colReturnItems.Count)
                If Not objCurSaleLi Is Nothing Then
                    If colReturnItems.Contains(getSrKey(objCurSaleLi.ParentLineItem.SkuNo, eLineItemType.Returns)) Then
                        objSaleLi = colReturnItems.Item(getSrKey(objCurSaleLi.ParentLineItem.SkuNo, eLineItemType.Returns))
                    End If
                Else
                    For Each objSaleLi In colReturnItems
                        If objProm.isSkuExists(objSaleLi.SkuNo) Then
                            Exit For
                        End If
                    Next
                End If
                objRetPromoLi = New clsPromoLineItem(objPromoLi, objSaleLi, intCreditApplyCount, -1)
                RetColl.Add(objRetPromoLi, getPromoKey(objPromoLi.PromoId, objSaleLi.SkuNo))

            End If
        Next
        getNegatingPromo = RetColl
        ' Clears the promotion state left by ComputeCancelledPromo once the credits have been
        ' built.
        rv_global.ResetAllPromotions()
    End Function


    ''' <summary>
    ''' Loads the newest bill on the current POS that is not post-voided, below intCurBillNo when
    ''' that is non-zero. Example: bills 10, 11 (voided) and 12 with a current bill of 12 give 10.
    ''' No match leaves the result Nothing.
    ''' </summary>
    Public Shared Function getPreviousBill(Optional ByVal intCurBillNo As Integer = 0) As clsSale
        Dim strSql As String
        Dim objRs As Recordset
        getPreviousBill = Nothing
        strSql = "select max(bill_no)" & _
            " from sales_head " & _
            " where pos_id = " & rv_global.CurPosId & _
            " and post_voided = " & BoolToDb(False)
        If intCurBillNo <> 0 Then
            strSql = strSql & " and bill_no < " & intCurBillNo
        End If
        objRs = getRs(strSql, False)
        If Not objRs.EOF Then
            ' max() returns NULL instead of no row when nothing matches, so NULL is the case that
            ' means no bill was found.
            If Not IsDBNull(objRs.Fields.Item(0).Value) Then
                getPreviousBill = New clsSale(CLng(objRs.Fields.Item(0).Value))
            End If
        End If
        objRs.Close()
    End Function

    Public Function PrintingGetValue(ByVal elementName As String) As Object
        ' Only the part before the first "." selects the value; for the line item cases, the rest
        ' after "prefix." goes to the current line. Example: "lineItemSales.Qty" passes "Qty".
        Select Case elementName.Split("."c)(0)
            Case "CustomerId"
                Return Me.CustomerId()
            Case "BillNo"
                Return Me.BillNo()
            Case "CustomerName"
                Return Me.CustomerName()
            Case "SalesPerson"
                Return Me.SalesPerson
            Case "BillDate"
                Return displayDate(Me.bill_date)
            Case "BillTime"
                Return Format(Me.bill_datetime, "HH:mm")
            Case "subTotal"
                ' The subtotal leaves out tax and the Range and Preferred discounts, which print
                ' on their own below as negative figures.
                Return Me.SaleSubTotal - Me.ReturnSubTotal - Me.PromoTotal + Me.NegatingPromoTotal - Me.DiscountTotal(clsDiscount.eDiscountType.Employee) - Me.DiscountTotal(clsDiscount.eDiscountType.Other)
            Case "Tax"
                Return Me.TaxAmountSales - Me.TaxAmountReturns
            Case "GrandTotal"
                Return Me.BillAmount()
            Case "RangeDiscount"
                Return -1 * Me.DiscountTotal(clsDiscount.eDiscountType.Range)
            Case "PreferDiscount"
                Return -1 * Me.DiscountTotal(clsDiscount.eDiscountType.Preferred)
            Case "FoodTotal"
                Return Me.FoodAmount
            Case "PaidAmount"
                Dim strvalue As Object = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Not Yet Incorporated")
                Return strvalue
            Case "ChangeAmount"
                Dim strvalue As String = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Not Yet Incorporated")
                Return strvalue
            Case "lineItemSales"
                If Me.printLineItemSalesIndex = 0 Then
                    rvErrorHandler(ERROR_USER_DEFINED, "No LineItem in context")
                End If
                ' Reads the sale or return line under the sales cursor, which
                ' PrintingElementAdvance must have moved past 0 first.
                Dim objLi As clsSaleLineItem = colSaleReturnLineItems.Item(Me.printLineItemSalesIndex)
                Return objLi.PrintingGetValue(elementName.Substring(("lineItemSales").Length + 1))
            Case "lineItemPromo"
                If Me.printLineItemPromoIndex = 0 Then
                    rvErrorHandler(ERROR_USER_DEFINED, "No Promotion LineItem in context")
                End If
                Dim objLi As clsPromoLineItem = Me.PrintingPromoLines.Item(Me.printLineItemPromoIndex)
                Return objLi.PrintingGetValue(elementName.Substring(("lineItemPromo").Length + 1))
            Case "lineItemDiscount"
                If Me.printLineItemDiscountIndex = 0 Then
                    rvErrorHandler(ERROR_USER_DEFINED, "No Discount LineItem in context")
                End If
                Dim objLi As clsDiscountLineItem = colDiscountLineItems.Item(Me.printLineItemDiscountIndex)
                Return objLi.PrintingGetValue(elementName.Substring(("lineItemDiscount").Length + 1))
        End Select
        rvErrorHandler(ERROR_USER_DEFINED, "Unknown Property")
        Return Nothing
    End Function

    ''' <summary>
    ''' Moves a print cursor to the next element of the named kind and returns False when none is
    ''' left. Any unknown name also returns False.
    ''' </summary>
    Public Function PrintingElementAdvance(ByVal elementName As String) As Boolean
        Select Case elementName
            Case "lineItemSales"
                If Me.printLineItemSalesIndex < Me.colSaleReturnLineItems.Count Then
                    Me.printLineItemSalesIndex += 1
                    PrintingElementAdvance = True
                Else
                    PrintingElementAdvance = False
                End If
                ' Resets the promotion cursor so the next sale line's promotions are searched from
                ' the start.
                Me.printLineItemPromoIndex = 0
            Case "lineItemPromo"
                ' Promotions are walked only under a current sale line.
                If Me.printLineItemSalesIndex > Me.colSaleReturnLineItems.Count Or Me.printLineItemSalesIndex = 0 Then
                    Return False
                End If
                Me.printLineItemPromoIndex += 1
                ' Resumes after the last promotion printed and stops at the next one whose parent
                ' is this exact line object. When none is found, the cursor goes back to 0 for the
                ' next line.
                For i As Integer = Me.printLineItemPromoIndex To Me.PrintingPromoLines.Count
                    Dim objPromoli As clsPromoLineItem = Me.PrintingPromoLines.Item(i)
                    If Object.ReferenceEquals(objPromoli.ParentLineItem, Me.colSaleReturnLineItems(Me.printLineItemSalesIndex)) Then
                        Me.printLineItemPromoIndex = i
                        Return True
                    End If
                Next
                Me.printLineItemPromoIndex = 0
                Return False
            Case "lineItemDiscount"
                ' Range and Preferred discounts print after the sub total, so only the discounts
                ' taken off in it are walked.
                Do While Me.printLineItemDiscountIndex < Me.colDiscountLineItems.Count
                    Me.printLineItemDiscountIndex += 1
                    If Me.colDiscountLineItems.Item(Me.printLineItemDiscountIndex).FilterBitmap = eFilters.UserVisible Then Return True
                Loop
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The promotion lines of the current sale line: a return line's are the promotions it gives
    ''' back.
    ''' </summary>
    Private Function PrintingPromoLines() As Collection
        ' Needs a current sales cursor greater than 0, which the promotion branch of
        ' PrintingElementAdvance checks before calling.
        If Me.colSaleReturnLineItems.Item(Me.printLineItemSalesIndex).ItemType = eLineItemType.Returns Then Return Me.colNegatingPromo
        Return Me.colPromoLineItems
    End Function

    ''' <summary>
    ''' Returns all three cursors to their starting point so the bill can be printed again from the
    ''' first element.
    ''' </summary>
    Public Sub PrintingReset()
        Me.printLineItemSalesIndex = 0
        Me.printLineItemPromoIndex = 0
        Me.printLineItemDiscountIndex = 0
    End Sub

End Class
