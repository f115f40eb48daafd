''' <summary>
''' Builds SQL searches over orders, pending account transactions and receipts. Each search runs
''' through getRs, and every returned row is copied into a small record class that is added to a
''' Collection. Each record class serves both as the search criteria and as the row type. getOrder
''' and getAccountDetail read their filters from one instance and append fresh instances to a
''' Collection the caller supplies. getReceipts takes its filters as parameters and returns a new
''' Collection. Unused filters are marked by sentinel values: -1, an empty string or 01-Jan-1900
''' inside the SQL for the first two, and NULL_CODE, an empty string or 01-Jan-1900 tested in code
''' for getReceipts.
''' </summary>
Module modDatabase

    ''' <summary>
    ''' Holds criteria on input and one order per result row. In results, FromOrderDate and
    ''' FromDeliveryDate hold that order's own order and delivery dates, and Warehouse, Sku and
    ''' ToOrderDate/ToDeliveryDate stay unset.
    ''' </summary>
    Public Class clsFindOrder
        Public Warehouse As Integer
        Public OrderNo As Integer
        Public OrderStatus As String
        Public Sku As Integer
        Public VendorNo As Integer
        Public Comment As String
        Public FromOrderDate As String
        Public ToOrderDate As String
        Public FromDeliveryDate As String
        Public ToDeliveryDate As String
    End Class

    ''' <summary>
    ''' Returns True only when at least one row matched. With no match it shows an informative
    ''' message and returns the default False. Rows are appended to clnFindOrder, so it must already
    ''' exist and any items already in it come first.
    ''' </summary>
    Public Function getOrder(ByVal objFindOrder As clsFindOrder, ByVal clnFindOrder As Collection) As Boolean

        Dim intWh As Integer
        Dim intOrderNo As Integer
        Dim strStatus As String
        Dim intSku As Integer
        Dim intVendor As Integer
        Dim strComment As String
        Dim strFromOrderDate As String
        Dim strToOrderDate As String
        Dim strFromDeliveryDate As String
        Dim strToDeliveryDate As String

        Dim rsFindOrder As ADODB.Recordset
        Dim strSQL As String
        Dim objEnumOrderStatus As clsEnumerate
        Dim objOrder As clsFindOrder

        intWh = objFindOrder.Warehouse
        intOrderNo = objFindOrder.OrderNo
        strStatus = objFindOrder.OrderStatus
        intSku = objFindOrder.Sku
        intVendor = objFindOrder.VendorNo
        strComment = objFindOrder.Comment
        strFromOrderDate = objFindOrder.FromOrderDate
        strToOrderDate = objFindOrder.ToOrderDate
        strFromDeliveryDate = objFindOrder.FromDeliveryDate
        strToDeliveryDate = objFindOrder.ToDeliveryDate

        ' The status enumeration is fetched once, before the loop, and reused to translate the
        ' status code of every row.
        objEnumOrderStatus = rv_global.getEnumerate(clsEnumList.eEnumList.OrderStatus)
        ' Every filter takes the form (value = sentinel or column = value), so the database
        ' switches unused filters off. For example, intWh = -1 gives ( -1 = -1 or oh.wh_id = -1 ),
        ' which holds for every row, while intWh = 3 gives ( 3 = -1 or oh.wh_id = 3 ). A date
        ' string must equal 01-Jan-1900 exactly for its bound to be ignored. The SKU filter keeps
        ' an order if any of its detail lines has that SKU.
        strSQL = "select order_no, vendor_id, order_date, delivery_date, comment, order_status from order_head oh where " & _
                 "     (  " & intWh & "  = " & -1 & " or oh.wh_id =  " & intWh & "  ) " & _
                 "and (  " & intOrderNo & "  = " & -1 & " or oh.order_no =  " & intOrderNo & "  ) " & _
                 "and (  " & intVendor & "  = " & -1 & " or oh.vendor_id =  " & intVendor & "  ) " & _
                 "and ( '" & Replace(strStatus, "'", "''") & "' = '' or oh.order_status = '" & Replace(strStatus, "'", "''") & "' ) " & _
                 "and ( '" & Replace(strComment, "'", "''") & "' = '' or oh.comment like '%" & DBS(strComment) & "%' ) " & _
                 "and ( '" & Replace(strFromOrderDate, "'", "''") & "' = '01-Jan-1900' or oh.order_date >= '" & Replace(strFromOrderDate, "'", "''") & "' ) " & _
                 "and ( '" & Replace(strToOrderDate, "'", "''") & "' = '01-Jan-1900' or oh.order_date <= '" & Replace(strToOrderDate, "'", "''") & "' ) " & _
                 "and ( '" & Replace(strFromDeliveryDate, "'", "''") & "' = '01-Jan-1900' or oh.delivery_date >= '" & Replace(strFromDeliveryDate, "'", "''") & "' ) " & _
                 "and ( '" & Replace(strToDeliveryDate, "'", "''") & "' = '01-Jan-1900' or oh.delivery_date <= '" & Replace(strToDeliveryDate, "'", "''") & "' ) " & _
                 "and (  " & intSku & "  = " & -1 & " or exists ( select 1 from order_detail od where od.order_no = oh.order_no and od.sku =  " & intSku & "  ) ) " & _
                 "order by order_no"
        rsFindOrder = getRs(strSQL, False)
        ' An empty result ends the search here, before any row is read, and the function keeps its
        ' default False.
        If rsFindOrder.EOF Then
            clnFindOrder = Nothing
            rsFindOrder.Close()
            mesgHandler("No matching records found.", eMesgType.Informative)
            Exit Function
        End If
        Do While Not rsFindOrder.EOF
            objOrder = New clsFindOrder
            objOrder.OrderNo = rsFindOrder.Fields(0).Value
            objOrder.VendorNo = rsFindOrder.Fields(1).Value
            ' A null order_date becomes an empty string instead of being passed to displayDate.
            If Not IsDBNull(rsFindOrder.Fields(2).Value) Then
                objOrder.FromOrderDate = displayDate(rsFindOrder.Fields(2).Value)
            Else
                objOrder.FromOrderDate = ""
            End If
            objOrder.FromDeliveryDate = displayDate(rsFindOrder.Fields(3).Value)
            objOrder.Comment = If(IsDBNull(rsFindOrder.Fields(4).Value), "", CStr(rsFindOrder.Fields(4).Value))
            ' The raw order_status code is replaced by whatever the status enumeration's getValue
            ' returns for it.
            objOrder.OrderStatus = objEnumOrderStatus.getValue(rsFindOrder.Fields(5).Value)
            ' Rows arrive sorted by order_no, so the Collection ends up in ascending order-number
            ' order.
            clnFindOrder.Add(objOrder)
            rsFindOrder.MoveNext()
        Loop
        rsFindOrder.Close()
        getOrder = True

    End Function

    ''' <summary>
    ''' Holds criteria on input and one transaction per result row. In results, FromTransactionDate
    ''' holds the row's tran_date, while PartyID and ToTransactionDate stay unset.
    ''' </summary>
    Public Class clsAccountDetail
        Public PartyID As Integer
        Public FromTransactionDate As String
        Public ToTransactionDate As String
        Public InstrumentNo As Integer
        Public TransactionNo As Integer
        Public Amount As Double
        Public Balance As Double
        Public AccountCode As Integer
    End Class

    ''' <summary>
    ''' Finds only transactions of the given party and acct_type that still have pend_amount above
    ''' zero. It returns True when any rows were found. With none it shows a message and returns the
    ''' default False. Rows are appended to the caller's Collection.
    ''' </summary>
    Public Function getAccountDetail(ByVal objAccountDetail As clsAccountDetail, ByVal clnAccountDetail As Collection, ByVal intAccountType As Integer) As Boolean

        Dim intPartyID As Integer
        Dim strFromTransactionDate As String
        Dim strToTransactionDate As String

        Dim objDetail As clsAccountDetail
        Dim rsFindAccount As ADODB.Recordset
        Dim strSQL As String

        intPartyID = objAccountDetail.PartyID
        strFromTransactionDate = objAccountDetail.FromTransactionDate
        strToTransactionDate = objAccountDetail.ToTransactionDate
        ' Both date bounds are inclusive, and each is ignored when it equals 01-Jan-1900. For
        ' example, a From of 01-Jan-1900 with a To of 31-Mar-2020 keeps every pending transaction
        ' up to that To date.
        strSQL = "select xref_tran_no, acct_tran_no, tran_date, tran_amount, pend_amount, acct_code from  account_tran_data where party_id = '" & intPartyID & "' and pend_amount > 0" & _
                    " and acct_type = " & intAccountType & _
                    " and ( '" & Replace(strFromTransactionDate, "'", "''") & "' = '01-Jan-1900' or tran_date >= '" & Replace(strFromTransactionDate, "'", "''") & "' ) " & _
                    "and ( '" & Replace(strToTransactionDate, "'", "''") & "' = '01-Jan-1900' or tran_date <= '" & Replace(strToTransactionDate, "'", "''") & "' )"
        rsFindAccount = getRs(strSQL, False)
        If rsFindAccount.EOF Then
            mesgHandler("No matching records found.", eMesgType.Informative)
            rsFindAccount.Close()
            Exit Function
        End If
        Do While Not rsFindAccount.EOF
            objDetail = New clsAccountDetail
            ' Columns map as follows: xref_tran_no goes to InstrumentNo, acct_tran_no to
            ' TransactionNo, tran_amount to Amount and pend_amount to Balance.
            objDetail.InstrumentNo = rsFindAccount.Fields(0).Value
            objDetail.TransactionNo = rsFindAccount.Fields(1).Value
            objDetail.FromTransactionDate = rsFindAccount.Fields(2).Value
            objDetail.Amount = rsFindAccount.Fields(3).Value
            objDetail.Balance = rsFindAccount.Fields(4).Value
            objDetail.AccountCode = rsFindAccount.Fields(5).Value
            clnAccountDetail.Add(objDetail)
            rsFindAccount.MoveNext()
        Loop
        rsFindAccount.Close()
        getAccountDetail = True

    End Function

    ''' <summary>
    ''' One receipt row, with VendorName taken from the party table.
    ''' </summary>
    Public Class clsReceiptFind
        Public ReceiptNo As Integer
        Public OrderNo As String
        Public VendorNo As Integer
        Public VendorName As String
        Public Wh As Integer
        Public ReceiptDate As DateTime
        Public Comment As String
        Public Status As String
    End Class

    ''' <summary>
    ''' Always returns a new Collection, which is empty when nothing matches, and shows no message.
    ''' The base query joins receipt_head to party on vendor_id, so only receipts whose vendor has a
    ''' party row are returned. Every other filter is appended only when its argument differs from
    ''' its sentinel.
    ''' </summary>
    Public Function getReceipts(ByVal v_intRcptNo As Integer, ByVal v_intWh As Integer, ByVal v_intOrderNo As Integer, ByVal v_strStatus As String, ByVal v_intSku As Integer, ByVal v_intVendorNo As Integer, ByVal v_strComment As String, ByVal v_dtFromDeliveryDate As DateTime, ByVal v_dtToDeliveryDate As DateTime) As Collection
        Dim clnReceiptFind As Collection
        Dim objReceiptFind As clsReceiptFind
        Dim rsFindReceipt As ADODB.Recordset
        Dim strSQL As String

        clnReceiptFind = New Collection

        strSQL = "select receipt_no, Order_no, vendor_id, party_name, wh_id, received_date, comment, receipt_status " & _
                 " from receipt_head rh, party p " & _
                 " where rh.vendor_id = p.party_id "

        ' NULL_CODE marks an unused numeric filter. Any other value adds an equality clause, for
        ' example " and receipt_no = 42".
        If v_intRcptNo <> NULL_CODE Then
            strSQL = strSQL & " and receipt_no = " & CStr(v_intRcptNo)
        End If
        If v_intWh <> NULL_CODE Then
            strSQL = strSQL & " and wh_id = " & v_intWh
        End If
        If v_intOrderNo <> NULL_CODE Then
            strSQL = strSQL & " and order_no = " & v_intOrderNo
        End If
        If v_strStatus <> "" Then
            strSQL = strSQL & " and receipt_status = '" & Replace(v_strStatus, "'", "''") & "' "
        End If
        If v_intSku <> NULL_CODE Then
            ' A receipt is kept if any of its detail lines carries the SKU.
            strSQL = strSQL & " and exists (select 1 from receipt_detail rd where rd.receipt_no = rh.receipt_no and sku =  " & CStr(v_intSku) & ") "
        End If
        If v_intVendorNo <> NULL_CODE Then
            strSQL = strSQL & " and vendor_id = " & v_intVendorNo
        End If
        If v_strComment <> "" Then
            strSQL = strSQL & " and comment like '%" & DBS(v_strComment) & "%' "
        End If
        ' The 01-Jan-1900 sentinel is compared as a DateTime here. A real bound is converted back
        ' to text through formatDate before it is embedded in the SQL, and both bounds are
        ' inclusive.
        If v_dtFromDeliveryDate <> CDate("01-Jan-1900") Then
            strSQL = strSQL & " and received_date >= '" & formatDate(v_dtFromDeliveryDate) & "' "
        End If
        If v_dtToDeliveryDate <> CDate("01-Jan-1900") Then
            strSQL = strSQL & " and received_date <= '" & formatDate(v_dtToDeliveryDate) & "' "
        End If
        strSQL = strSQL & " order by receipt_no "

        ' There is no EOF check before the loop, so an empty result simply skips the loop.
        rsFindReceipt = getRs(strSQL, False)

        Do While Not rsFindReceipt.EOF
            objReceiptFind = New clsReceiptFind
            objReceiptFind.ReceiptNo = rsFindReceipt.Fields(0).Value
            objReceiptFind.OrderNo = rsFindReceipt.Fields(1).Value
            objReceiptFind.VendorNo = rsFindReceipt.Fields(2).Value
            objReceiptFind.VendorName = rsFindReceipt.Fields(3).Value
            objReceiptFind.Wh = rsFindReceipt.Fields(4).Value
            objReceiptFind.ReceiptDate = rsFindReceipt.Fields(5).Value
            ' A null comment becomes an empty string. The other columns are assigned directly.
            objReceiptFind.Comment = If(IsDBNull(rsFindReceipt.Fields(6).Value), "", CStr(rsFindReceipt.Fields(6).Value))
            objReceiptFind.Status = rsFindReceipt.Fields(7).Value

            clnReceiptFind.Add(objReceiptFind)

            rsFindReceipt.MoveNext()
        Loop
        rsFindReceipt.Close()
        getReceipts = clnReceiptFind
    End Function

End Module
