''' <summary>
''' Models a merchandise receipt from a vendor: a receipt_head row plus one clsReceptDetail per SKU,
''' keyed by SKU in ReceiptDetails. A receipt is built new or loaded by number, detail lines are
''' added or reconciled through startUpdateAll and updateDetail, and Save writes the head and the
''' details. The save that first moves status to "C" also raises received quantities on the linked
''' order, posts a vendor receipt account transaction and, when present, a VAT transaction. After
''' that the receipt can no longer be saved, only post-voided, which reverses those postings and the
''' order quantities.
''' </summary>
Public Class clsReceipt
	
	Dim receiptNo As Integer
	Public OrderNo As Integer
    Public WhId As Integer
    Public VendorNo As Integer
	Public ReceiptDate As Date
	''' <summary>
	''' Sum of detail line totals, recalculated by Save and by Amount rather than set directly;
	''' discount, misc and VAT sit outside it.
	''' </summary>
	Dim totalAmount As Double = 0.0#
	Public VatAmount As Double = 0.0#
    Public DiscountAmount As Double = 0.0#
    Public MiscAmount As Double = 0.0#
    Public InvoiceNo As String = ""
    Public Comment As String = ""
	''' <summary>
	''' Receipt status letter; the code treats "R" and "X" as open states and "C" as complete, which
	''' cannot be changed afterwards.
	''' </summary>
	Dim rcptStatus As String
	''' <summary>
	''' This is the status as last loaded or saved. Save compares it with rcptStatus so the account
	''' and VAT postings happen only on the first move from "R" or "X" to "C".
	''' </summary>
	Dim rcptOriginalStatus As String = "R"
	Dim isPostVoided As Boolean = False
	
	''' <summary>
	''' Saved to and loaded from the formFlag column.
	''' </summary>
	Public intFlag As Integer
	Public ReceiptDetails As Collection
	
	Dim objStatus As eObjStatus
    ''' <summary>
    ''' Counts details added through AddReceiptDetail; Save compares it with ReceiptDetails.Count to
    ''' catch lines added to the collection directly.
    ''' </summary>
    Dim intDetailCount As Integer
	
	Public Sub New()
		receiptNo = -1
		OrderNo = 0
		ReceiptDate = rv_global.SystemDate
		ReceiptDetails = New Collection
		objStatus = eObjStatus.StatusNew
		rcptStatus = "R"
		rcptOriginalStatus = "R"
		intFlag = 0
        intDetailCount = 0
		
	End Sub
	
	'Test for ExistingObject or NewObject of receipt
	Public Sub New(ByVal v_receipt_no As Integer, ByVal flgExisting As Boolean)
		Dim SQLstr As String
		Dim rs As ADODB.Recordset
		receiptNo = v_receipt_no
		
		objStatus = eObjStatus.StatusOriginal
		
		' Only loading is supported by this constructor, so flgExisting must be True; False is
		' reported through rvErrorHandler.
		If Not flgExisting Then
            rvErrorHandler(ERROR_USER_DEFINED, "This must be true")
		End If
		
        SQLstr = "select order_no, received_date, total_amount, " _
            & "vat_amount, misc_amount, discount_amount, " _
            & " invoice_no, receipt_status, comment, wh_id, vendor_id, post_voided, formFlag" _
            & " from receipt_head" _
            & " where receipt_no = " & receiptNo

        rs = getRs(SQLstr, False)
		
		If rs.EOF Then
			' An unknown receipt number leaves the object marked StatusInvalid and its fields
			' unloaded.
			objStatus = eObjStatus.StatusInvalid
			rs.Close()
		Else
			OrderNo = rs.Fields(0).Value
			ReceiptDate = rs.Fields(1).Value
			totalAmount = rs.Fields(2).Value
			VatAmount = rs.Fields(3).Value
			MiscAmount = rs.Fields(4).Value
			DiscountAmount = rs.Fields(5).Value
			InvoiceNo = rs.Fields(6).Value
			rcptStatus = rs.Fields(7).Value
            ' Remembering the loaded status lets Save refuse completed receipts and post accounts
            ' only on the first completion.
            rcptOriginalStatus = rcptStatus
            Comment = rs.Fields(8).Value
			WhId = rs.Fields(9).Value
            VendorNo = rs.Fields(10).Value
            isPostVoided = DbToBool(rs.Fields(11).Value)

            intFlag = rs.Fields(12).Value
			
			rs.Close()
			
            SQLstr = "select sku, received_qty, cost, vat_amount " _
                & " from receipt_detail " _
                & " where receipt_no = " & receiptNo _
                & " order by sku "
            rs = getRs(SQLstr, False)

            ReceiptDetails = New Collection
            intDetailCount = 0

			While Not rs.EOF
                ' Lines go through AddReceiptDetail flagged as existing, so the counter stays
                ' equal to the collection count.
                AddReceiptDetail(rs.Fields(0).Value, rs.Fields(1).Value, _
                                 rs.Fields(2).Value, rs.Fields(3).Value, True)
				rs.MoveNext()
			End While
			
			rs.Close()
		End If
	End Sub
	
	Public Function AddReceiptDetail(ByVal v_intSku As Integer, _
                                    ByVal v_dblRecvQty As Double, _
                                    ByVal v_dblCost As Double, _
                                    ByVal v_dblVatAmt As Double, _
                                    ByVal v_blnExisting As Boolean) As clsReceptDetail
		Dim receiptDetail As clsReceptDetail
        receiptDetail = Nothing
		
        receiptDetail = New clsReceptDetail(Me, v_intSku, v_dblRecvQty, v_dblCost, v_blnExisting)
        receiptDetail.VatAmount = v_dblVatAmt
		' The SKU string is the collection key, so adding the same SKU twice makes Collection.Add
		' fail before the counter is incremented.
		ReceiptDetails.Add(receiptDetail, CStr(v_intSku))
		AddReceiptDetail = receiptDetail
        intDetailCount = intDetailCount + 1
		
	End Function
	
	Public ReadOnly Property ReceiptNumber() As Integer
		Get
			ReceiptNumber = receiptNo
		End Get
	End Property
	
	Public Property Status() As String
		Get
			Status = rcptStatus
		End Get
		Set(ByVal Value As String)
			' Setting the same value is ignored and a complete status is locked; any other change
			' is accepted without checking the letter.
			If rcptStatus = Value Then
				'Do nothing
			ElseIf rcptStatus = "C" Then 
				rvErrorHandler(ERROR_USER_DEFINED, "Receipt status can not be changed from Complete")
			Else
				rcptStatus = Value
			End If
		End Set
	End Property

    Public Function getReceiptDetail(ByVal v_sku As Integer) As clsReceptDetail
        Dim objDetail As clsReceptDetail
        For Each objDetail In ReceiptDetails
            If v_sku = objDetail.RecvSKU Then
                Return objDetail
            End If
        Next
        Return Nothing
    End Function
	
	''' <summary>
	''' Starts a reconcile pass: every line is flagged for deletion, updateDetail clears the flag on
	''' SKUs still present or adds new ones, and lines still flagged are left out of the total and
	''' dropped from the collection after Save.
	''' </summary>
	Public Sub startUpdateAll()
		Dim objDetail As clsReceptDetail
		
		For	Each objDetail In ReceiptDetails
			objDetail.CustomProperties.toBeDeleted = True
		Next objDetail
		
    End Sub

    Public Sub updateDetail(ByVal v_intSku As Integer, ByVal v_dblQty As Double, ByVal v_dblCost As Double, ByVal v_dblVAT As Double)

        Dim objDetail As clsReceptDetail

        ' A known SKU is overwritten in place; an unknown one becomes a new line with existing set
        ' False.
        objDetail = getReceiptDetail(v_intSku)

        If Not objDetail Is Nothing Then
            objDetail.CustomProperties.toBeDeleted = False
            objDetail.Cost = v_dblCost
            objDetail.ReceiptQty = v_dblQty
            objDetail.VatAmount = v_dblVAT
        Else
            AddReceiptDetail(v_intSku, v_dblQty, v_dblCost, v_dblVAT, False)
        End If

    End Sub
	
	Public Sub endUpdateAll()
        ' It is added for compatibility with form processing. No use in other cases
    End Sub

    Public Function Save() As Boolean

        Dim i As Integer
        Dim SQLstr As String
        Dim receiptDetail As clsReceptDetail
        Dim objOrderDetail As clsOrderDetail
        Dim objOrder As clsOrder
        Dim VatObj As clsVatTran
        Dim objAccTran As clsAccountTran

        ' A receipt loaded or last saved as complete is refused, and the whole save body is
        ' skipped.
        If rcptOriginalStatus = "C" Then
            rvErrorHandler(ERROR_USER_DEFINED, "Completed receipt can not be edited/saved")
        Else
            If Not ReceiptDetails.Count = intDetailCount Then
                rvErrorHandler(ERROR_USER_DEFINED, "Use AddReceiptDetail method instead of directly adding the details")
            End If

            'Compute High Level Financials
            totalAmount = 0.0#
            For Each receiptDetail In ReceiptDetails
                If Not receiptDetail.CustomProperties.toBeDeleted Then
                    totalAmount = totalAmount + receiptDetail.TotalAmount
                End If
            Next receiptDetail

            ' Allocate Misc and Discount to the Receipt Detail.
            ' to ensure integrity of data later on
            If totalAmount > 0.0# Then
                For Each receiptDetail In ReceiptDetails
                    receiptDetail.MiscAmount = (MiscAmount * receiptDetail.TotalAmount) / totalAmount
                    receiptDetail.Discount = (DiscountAmount * receiptDetail.TotalAmount) / totalAmount
                Next receiptDetail
            End If

            If objStatus = eObjStatus.StatusNew Then
                ' New receipts take their number from receipt_head_seq just before the insert.
                receiptNo = getNextSeqNo("receipt_head_seq")

                SQLstr = "insert into receipt_head " _
                    & " (receipt_no, order_no, received_date, vat_amount, misc_amount, " _
                    & "discount_amount, total_amount, " _
                    & "  invoice_no, receipt_status, comment, " _
                    & " wh_id, vendor_id, formFlag, " _
                    & "  last_updated_by, last_update_time ) " _
                    & " values ( " _
                    & receiptNo & ", " _
                    & OrderNo _
                    & ", '" & formatDate(ReceiptDate) _
                    & "', " & VatAmount _
                    & ", " & MiscAmount _
                    & ", " & DiscountAmount _
                    & ", " & totalAmount _
                    & ", " & " '" & DBS(InvoiceNo) _
                    & "', '" & DBS(rcptStatus) _
                    & "', '" & DBS(Comment) _
                    & "', " & WhId _
                    & ", " & VendorNo _
                    & ", " & intFlag _
                    & ", '" & DBS(rv_global.CurUserId) _
                    & "', " & rv_global.SystemDateSql & ")"

            Else
                SQLstr = "update receipt_head" _
                               & " set order_no = " & OrderNo _
                               & ", received_date = '" & formatDate(ReceiptDate) _
                               & "' , total_amount = " & totalAmount _
                               & ", vat_amount = " & VatAmount _
                               & ", misc_amount = " & MiscAmount _
                               & ", discount_amount = " & DiscountAmount _
                               & ", invoice_no = '" & DBS(InvoiceNo) _
                               & "', receipt_status = '" & DBS(rcptStatus) _
                               & "', comment = '" & DBS(Comment) _
                               & "', wh_id = " & WhId _
                               & ", vendor_id = " & VendorNo _
                               & ", formFlag = " & intFlag _
                               & ", last_update_time = " & rv_global.SystemDateSql _
                               & ", last_updated_by = '" & DBS(rv_global.CurUserId) & "' " _
                               & " where receipt_no = " & receiptNo

            End If

            execCmd(SQLstr)

            ' Every line is saved, including ones flagged for deletion, before those are removed
            ' from the collection below.
            For Each receiptDetail In ReceiptDetails
                receiptDetail.Save()
            Next receiptDetail

            ' Compute Order Status
            ' if completing the receipt
            If rcptStatus = "C" Then
                ' Order quantities are only touched when the receipt is complete and linked to an
                ' order, with OrderNo 0 meaning no order. Because Save refuses a receipt already
                ' saved complete, this runs at most once per receipt.
                If Not OrderNo = 0 Then

                    objOrder = New clsOrder(OrderNo, False)

                    ' Only orders in status "A" or "R" may receive goods.
                    If Not objOrder.Status = "A" And Not objOrder.Status = "R" Then
                        rvErrorHandler(ERROR_USER_DEFINED, "Merchandise cant be received against this order as Status is : " & objOrder.Status)
                    End If

                    'Update Qty Recd at order_detail
                    For Each receiptDetail In ReceiptDetails
                        objOrderDetail = objOrder.getOrderDetail(receiptDetail.RecvSKU)
                        ' Lines flagged for deletion and SKUs absent from the order leave order
                        ' quantities unchanged.
                        If Not objOrderDetail Is Nothing AndAlso Not receiptDetail.CustomProperties.toBeDeleted Then
                            objOrderDetail.IncrReceivedQty(receiptDetail.ReceiptQty)
                        End If
                    Next

                    objOrder.ComputeOrderStatus()
                    objOrder.Save()


                End If
            End If

            ' Postings happen only on the move into "C" from an open state. The posted amount
            ' follows the same formula as Amount: total 100, discount 5, misc 10 and VAT 8 post
            ' 113.
            If rcptStatus = "C" And (rcptOriginalStatus = "R" Or rcptOriginalStatus = "X") Then
                'Complete the receipt
                objAccTran = New clsAccountTran(AccountMaster.eAcctCodes.acctVendRcpt)

                objAccTran.PartyId = VendorNo
                objAccTran.XrefNo = receiptNo
                objAccTran.Wh = WhId
                objAccTran.TranAmount = totalAmount - DiscountAmount + MiscAmount + VatAmount
                objAccTran.Save(Nothing)

                ' Save the Vat Related Transactions
                If VatAmount > 0.00999 Then
                    VatObj = New clsVatTran(clsVatTranMaster.eTranCodes.MerchReceipt, WhId)
                    With VatObj

                        .Year = Today.Year
                        .Month = Today.Month
                        .PartyId = VendorNo
                        .RefNo = receiptNo
                        .Narration = "Receipt: " & receiptNo _
                                     & ", Vendor:  " & VendorNo _
                                     & ", Date: " & displayDate(Today)
                        .Amount = VatAmount
                        .TranDate = Today

                        .Save()
                    End With
                End If
            End If

            ' Walking indexes downward keeps the remaining indexes valid while flagged lines are
            ' removed.
            For i = ReceiptDetails.Count() To 1 Step -1
                receiptDetail = ReceiptDetails.Item(i)
                If receiptDetail.CustomProperties.toBeDeleted Then
                    ReceiptDetails.Remove(i)
                End If
            Next i

            ' Reset after a successful save so the next Save updates, the completion check sees
            ' the saved status and the counter matches the trimmed collection.
            objStatus = eObjStatus.StatusOriginal
            rcptOriginalStatus = rcptStatus
            intDetailCount = ReceiptDetails.Count
            Save = True
        End If

    End Function
	
	Public ReadOnly Property Amount() As Double
		Get
			
			Dim receiptDetail As clsReceptDetail
			totalAmount = 0.0#
			For Each receiptDetail In ReceiptDetails
				totalAmount = totalAmount + receiptDetail.TotalAmount
			Next 

            ' Sums every line, flagged or not, and stores the sum in totalAmount before adding
            ' misc and VAT and subtracting discount.
            Amount = totalAmount - DiscountAmount + MiscAmount + VatAmount

        End Get
    End Property
    Public ReadOnly Property isPostVoidable() As Boolean
        Get
            ' Only a completed receipt not yet post-voided qualifies.
            If rcptStatus = "C" And isPostVoided = False Then
                isPostVoidable = True
            Else
                isPostVoidable = False
            End If
        End Get
    End Property
    Public Function PostVoid() As Boolean
        Dim SQLstr As String
        Dim objAccTran As clsAccountTran
        Dim receiptDetail As clsReceptDetail
        Dim objOrder As clsOrder
        Dim objOrderDetail As clsOrderDetail

        If Not rcptStatus = "C" Then
            rvErrorHandler(ERROR_USER_DEFINED, "This receipt cannot be postvoided")
        Else

            ' The head is marked post-voided first; then each line, the linked account
            ' transactions and the VAT transactions for this receipt number are reversed.
            SQLstr = "update receipt_head " _
                     & " set post_voided = " & BoolToDb(True) _
                     & " where receipt_no = " & receiptNo
            execCmd(SQLstr)

            For Each receiptDetail In ReceiptDetails
                receiptDetail.PostVoid()
            Next

            For Each objAccTran In clsAccountTran.getMerchRcptRelatedTransactions(receiptNo)
                objAccTran.PostVoid()
            Next

            clsVatTran.PostVoidVatTrans(receiptNo, clsVatTranMaster.eTranCodes.MerchReceipt)

            If Not OrderNo = 0 Then
                ' The order is reopened to "R" and each matching line's received quantity is
                ' lowered by what this receipt added.
                objOrder = New clsOrder(OrderNo, False)
                objOrder.Status = "R"

                'Update Qty Recd at order_detail
                For Each receiptDetail In ReceiptDetails
                    objOrderDetail = objOrder.getOrderDetail(receiptDetail.RecvSKU)
                    If Not objOrderDetail Is Nothing Then
                        objOrderDetail.DecrReceivedQty(receiptDetail.ReceiptQty)
                    End If
                Next

                objOrder.Save()
            End If

            ' Setting the flag makes isPostVoidable return False for this object.
            isPostVoided = True
        End If


    End Function
	
End Class
