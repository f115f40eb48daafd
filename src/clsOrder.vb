' Holds one purchase order header and its lines in memory, loads them from order_head and
' order_detail, and writes them back through Save. A new order starts in worksheet status "W" with
' no number. Save draws the number from order_head_seq, inserts or updates the header, then has
' each clsOrderDetail write itself using that number. To replace all lines, callers call
' StartUpdateAll to flag every line for deletion, then AddDetail or UpdateDetail to unflag the
' lines they keep, so Save deletes the rest. The Status property gates edits of vendor, delivery
' date and line quantities, and the Printing members let a report step through the lines.
Option Strict Off
Option Explicit On


Public Class clsOrder
    Dim order_no As Long
    Dim wh_id As Integer
    Dim vendor_id As Long
    Dim order_date As Date
    Dim delivery_date As Date
    ''' <summary>
    ''' Status codes, as the error messages name them: "W" WorkSheet, "A" Approved, "R" Receiving,
    ''' "C" Complete, "X" Cancelled.
    ''' </summary>
    Dim Order_status As String
    Dim strComment As String
    Dim Order_creator As String
    ''' <summary>
    ''' StatusNew makes Save insert, StatusOriginal makes it update, and StatusInvalid (set when the
    ''' load finds no header row) makes getOrderDetail return Nothing.
    ''' </summary>
    Private objectStatus As eObjStatus

    ''' <summary>
    ''' Keyed by the SKU as text, so the key built in AddDetail and the loader must match the one
    ''' Save passes to Remove.
    ''' </summary>
    Public orderDetails As Collection
    Public customProperties As clsCustomProperties

    ''' <summary>
    ''' 1-based position in orderDetails of the line being printed; 0 means no line is in context.
    ''' </summary>
    Private printOrderDetailIndex As Integer

    Sub New()
        ' -1 marks the number and vendor as unset; VendorName checks vendor_id for it, and Save
        ' replaces order_no with a sequence value.
        order_no = -1
        vendor_id = -1
        Order_status = "W"
        Order_creator = rv_global.CurUserId
        ' 01-Jan-1900 stands for "no order date" until approval stamps the real date.
        order_date = "01-Jan-1900"
        delivery_date = rv_global.SystemDate.AddDays(7)
        orderDetails = New Collection
        objectStatus = modCommon.eObjStatus.StatusNew
        customProperties = New clsCustomProperties
    End Sub
    ''' <summary>
    ''' Loads the header and all its lines; with v_lock the header query takes a row lock for the
    ''' caller's transaction.
    ''' </summary>
    Sub New(ByVal v_order_no As Long, Optional v_lock As Boolean = False)
        ' Fill from database

        Dim rsOrderHead As ADODB.Recordset
        Dim rsDetail As ADODB.Recordset
        Dim SqlStmt As String

        order_no = v_order_no

        SqlStmt = "select wh_id, vendor_id, order_date, delivery_date, order_status, comment, order_creator " & " from order_head " & " Where order_no = " & order_no
        If v_lock Then
            ' SELECT ... FOR UPDATE asks the database to lock the matching order_head row until
            ' the transaction ends.
            SqlStmt = SqlStmt & " For Update "
        End If

        rsOrderHead = getRs(SqlStmt, False)

        If rsOrderHead.EOF Then ' there is no such Item
            objectStatus = modCommon.eObjStatus.StatusInvalid
            rvErrorHandler(ERROR_USER_DEFINED, "Order doesnt exist")
            rsOrderHead.Close()
        Else
            wh_id = rsOrderHead.Fields(0).Value
            vendor_id = rsOrderHead.Fields(1).Value
            order_date = rsOrderHead.Fields(2).Value
            delivery_date = rsOrderHead.Fields(3).Value
            Order_status = rsOrderHead.Fields(4).Value
            ' A NULL comment becomes an empty string, so Save always has a string to pass to DBS.
            If IsDBNull(rsOrderHead.Fields(5).Value) Then strComment = "" Else strComment = rsOrderHead.Fields(5).Value
            Order_creator = rsOrderHead.Fields(6).Value

            objectStatus = modCommon.eObjStatus.StatusOriginal

            'fetch the orderline details
            rsOrderHead.Close()

            SqlStmt = "select sku, ordered_qty, received_qty, cancelled_qty, cost " & " from order_detail " & " where order_no = " & order_no

            Dim newOrderDetail As clsOrderDetail
            orderDetails = New Collection
            rsDetail = getRs(SqlStmt, False)
            Do While Not rsDetail.EOF
                newOrderDetail = New clsOrderDetail(Me, rsDetail.Fields(0).Value, rsDetail.Fields(1).Value, rsDetail.Fields(2).Value, _
                                                    rsDetail.Fields(3).Value, rsDetail.Fields(4).Value)
                ' The key is the SKU as text, matching the Remove call in Save.
                orderDetails.Add(newOrderDetail, "" & rsDetail.Fields(0).Value)
                rsDetail.MoveNext()
            Loop

            rsDetail.Close()

            customProperties = New clsCustomProperties
        End If
    End Sub
    ''' <summary>
    ''' Linear scan by SKU; returns Nothing when the SKU is absent or the order failed to load.
    ''' </summary>
    Public Function getOrderDetail(ByVal v_sku As Integer) As clsOrderDetail
        If objectStatus = eObjStatus.StatusInvalid Then Exit Function

        Dim curOrderDetail As clsOrderDetail

        getOrderDetail = Nothing

        For Each curOrderDetail In orderDetails
            If curOrderDetail.SKU = v_sku Then
                getOrderDetail = curOrderDetail
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' The new line is created with StatusNew so its Save inserts a row, and its delete flag is
    ''' cleared so a line added after StartUpdateAll is kept.
    ''' </summary>
    Public Function AddDetail(ByVal v_SKU As Integer, ByVal v_ord_qty As Decimal, ByVal v_recv_qty As Decimal, ByVal v_cancelled_qty As Decimal, ByVal v_cost As Decimal) As clsOrderDetail
        Dim newDetail As clsOrderDetail
        AddDetail = Nothing
        If Not getOrderDetail(v_SKU) Is Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, "Order Detail Already exists, can not be added again.")
        End If

        newDetail = New clsOrderDetail(Me, v_SKU, v_ord_qty, v_recv_qty, v_cancelled_qty, v_cost, True)
        orderDetails.Add(newDetail, "" & v_SKU)
        AddDetail = newDetail
        newDetail.customProperties.toBeDeleted = False
    End Function
    ''' <summary>
    ''' Builds a clsParty from the vendor id on every read, so each access performs a fresh lookup.
    ''' </summary>
    Public ReadOnly Property VendorName() As String
        Get
            If vendor_id = -1 Then
                rvErrorHandler(ERROR_USER_DEFINED, "Supplier ID is not set, so details cant be fetched.")
            End If
            Dim vendor As New clsParty(CInt(vendor_id))
            VendorName = vendor.Name
        End Get
    End Property
    ''' <summary>
    ''' The quantity goes through clsOrderDetail.OrdQty, which only changes it in worksheet status;
    ''' cost is set directly. Clearing the flag keeps the line through a StartUpdateAll cycle.
    ''' </summary>
    Public Sub UpdateDetail(ByVal v_SKU As Integer, ByVal v_ord_qty As Decimal, ByVal v_cost As Decimal)
        Dim curOrderDetail As clsOrderDetail = Nothing

        curOrderDetail = getOrderDetail(v_SKU)
        If curOrderDetail Is Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, "Order Detail doesnt exists, can not be updated.")
        End If
        curOrderDetail.OrdQty = v_ord_qty
        curOrderDetail.Cost = v_cost
        curOrderDetail.customProperties.toBeDeleted = False
    End Sub
    ''' <summary>
    ''' Marks every line for deletion; lines later passed to AddDetail or UpdateDetail are
    ''' unflagged, and Save deletes whatever stays flagged.
    ''' </summary>
    Public Sub StartUpdateAll()
        Dim ordDetail As clsOrderDetail
        For Each ordDetail In orderDetails
            ordDetail.customProperties.toBeDeleted = True
        Next
    End Sub
    Public Sub EndUpdateAll()
    End Sub
    ''' <summary>
    ''' Sums ordered quantity times cost over every line in the collection, including lines flagged
    ''' for deletion; e.g. 3 × 2.50 plus 4 × 1.25 gives 12.5.
    ''' </summary>
    Public ReadOnly Property SubTotal() As Double
        Get
            Dim tmpOrderDetail As clsOrderDetail
            SubTotal = 0
            For Each tmpOrderDetail In orderDetails
                SubTotal = SubTotal + tmpOrderDetail.OrdQty * tmpOrderDetail.Cost
            Next
        End Get
    End Property
    Public Function Save() As Boolean
        Dim sqlStmt As String
        Dim orderDetail As clsOrderDetail

        If objectStatus = eObjStatus.StatusNew Then
            ' The number must be assigned before the detail saves below, because each detail
            ' writes Parent.OrderNo into its row.
            order_no = rvDbFunct.getNextSeqNo("order_head_seq")

            sqlStmt = "insert into order_head " & _
                      " (order_no, wh_id, vendor_id, order_date, delivery_date, order_status, comment, order_creator, last_updated_by, last_update_time ) " & _
                      " values ( " & order_no & ", " & wh_id & ", " & vendor_id & ", '" & Format(order_date, rv_global.DateFormat) & "', '" & Format(delivery_date, rv_global.DateFormat) & "', '" & _
                                 DBS(Order_status) & "', '" & DBS(strComment) & "', '" & DBS(Order_creator) & "', '" & DBS(rv_global.CurUserId) & "', " & rv_global.SystemDateSql() & "  ) "


        Else
            sqlStmt = " update order_head " & _
                      " set wh_id = " & wh_id & ", vendor_id = " & vendor_id & ", order_date = '" & Format(order_date, rv_global.DateFormat) & _
                          "' , delivery_date = '" & Format(delivery_date, rv_global.DateFormat) & _
                          "' , order_status = '" & DBS(Order_status) & "' , comment = '" & DBS(strComment) & _
                          "' , order_creator = '" & DBS(Order_creator) & _
                          "' , last_updated_by = '" & DBS(rv_global.CurUserId) & _
                          "' , last_update_time = " & rv_global.SystemDateSql() & "  where order_no = " & order_no
        End If

        execCmd(sqlStmt)

        ' Details are written after the header so their rows refer to an existing order number;
        ' each chooses delete, insert or update itself.
        For Each orderDetail In orderDetails
            orderDetail.Save()
        Next

        ' Lines whose rows were just deleted are dropped from memory by their SKU key.
        For Each orderDetail In orderDetails
            If orderDetail.customProperties.toBeDeleted Then
                orderDetails.Remove("" & orderDetail.SKU)
            End If
        Next
        ' Later calls to Save update instead of inserting again.
        objectStatus = modCommon.eObjStatus.StatusOriginal
        Save = True

    End Function
    ReadOnly Property OrderNo() As Long
        Get
            OrderNo = order_no
        End Get
    End Property

    Property WH() As Integer
        Get
            WH = wh_id
        End Get
        Set(ByVal Value As Integer)
            wh_id = Value
        End Set
    End Property

    Property Vendor() As Long
        Get
            Vendor = vendor_id
        End Get
        Set(ByVal Value As Long)
            ' Setting the same vendor returns early, so it is accepted in any status.
            If vendor_id = Value Then Exit Property
            ' The vendor may only change while the order is a worksheet.
            If Order_status = "W" Then
                vendor_id = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Vendor Id can not be modified when Order isnt in WorkSheet Status")
            End If
        End Set
    End Property

    ReadOnly Property OrderDate() As Date
        Get
            OrderDate = order_date
        End Get
    End Property

    Property DeliveryDate() As Date
        Get
            DeliveryDate = delivery_date
        End Get
        Set(ByVal Value As Date)
            ' Same value exits early; otherwise the date may change only in worksheet status.
            If delivery_date = Value Then Exit Property
            If Order_status = "W" Then
                delivery_date = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Delivery Date can not be modified when order is not in WorkSheet status.")
            End If
        End Set
    End Property

    Property Status() As String
        Get
            Status = Order_status
        End Get
        Set(ByVal Value As String)
            ' Re-setting the current status returns before any branch, so approval does not
            ' re-stamp the order date.
            If Order_status = Value Then Exit Property
            Select Case Order_status
                Case "W"
                    If Value = "A" Then
                        Order_status = Value
                        ' Approval stamps the order date with the system date; PrintingGetValue
                        ' reports it as ApprovedDate.
                        order_date = rv_global.SystemDate ' approval date = order date
                    ElseIf Value = "X" Then
                        ' Same as default
                    Else
                        rvErrorHandler(ERROR_USER_DEFINED, "Order status can be changed from WorkSheet to Approved or Cancelled.")
                    End If
                ' An approved order accepts any target; going back to worksheet resets the order
                ' date to the empty date.
                Case "A"
                    Order_status = Value
                    If Value = "W" Then
                        order_date = "01-Jan-1900" 'Order date = zero date
                    End If
                Case "R"
                    If Value = "C" Then
                        Order_status = Value
                    Else
                        rvErrorHandler(ERROR_USER_DEFINED, "Order status can be changed from Receiving to Complete.")
                    End If
                Case "C"
                    ' Only clsReceipt.PostVoid takes a complete order back to Receiving.
                    If Value <> "R" Then rvErrorHandler(ERROR_USER_DEFINED, "Order status cannot be changed from Complete.")
            End Select
            ' The Select above stamps or resets order_date and reports disallowed moves; this
            ' assignment is what stores the requested status.
            Order_status = Value
        End Set
    End Property
    ''' <summary>
    ''' Derives receiving status from the lines not flagged for deletion. E.g. lines (ordered 10,
    ''' received 10) and (ordered 5, received 0) give any = True, all = False, so status becomes
    ''' "R"; with no counted lines "all" stays True and status becomes "C".
    ''' </summary>
    Public Sub ComputeOrderStatus()
        Dim bAnyReceived As Boolean
        Dim bAllReceived As Boolean
        Dim curDetail As clsOrderDetail

        bAnyReceived = False
        bAllReceived = True

        For Each curDetail In orderDetails
            If Not curDetail.customProperties.toBeDeleted Then
                ' Received amounts of 0.00999 or less do not count as received.
                If curDetail.RecvQty > 0.00999 Then
                    bAnyReceived = True
                End If

                If curDetail.RecvQty < curDetail.OrdQty Then
                    bAllReceived = False
                End If
            End If
        Next

        ' Assigning through Status applies its transition rules; if nothing was received and not
        ' all lines are complete, the status is left as it is.
        If bAllReceived Then
            Status = "C"
        ElseIf bAnyReceived Then
            Status = "R"
        End If
    End Sub
    Property Comment() As String
        Get
            Comment = strComment
        End Get
        Set(ByVal Value As String)
            strComment = Value
        End Set
    End Property

    ''' <summary>
    ''' The text before the first dot picks the field, e.g. "OrderDetail.Cost" selects the current
    ''' line and "SupplierName" the vendor name; unknown names give "".
    ''' </summary>
    Public Function PrintingGetValue(ByVal elementName As String) As Object
        Dim firstToken As String
        firstToken = elementName.Split("."c)(0)
        Select Case firstToken
            Case "OrderNo"
                Return OrderNo
            Case "SupplierId"
                Return Vendor
            Case "SupplierName"
                Return VendorName
            Case "Warehouse"
                Return wh_id
            Case "DeliveryDate"
                Return delivery_date
            Case "ApprovedDate"
                Return order_date
            Case "Comment"
                Return Comment
            Case "SubTotal"
                Return SubTotal
            Case "OrderDetail"
                ' PrintingElementAdvance("OrderDetail") must have been called first to move the
                ' index onto a line.
                If printOrderDetailIndex = 0 Then
                    rvErrorHandler(ERROR_USER_DEFINED, "No Order detail in context")
                End If
                Dim OrdDetail As clsOrderDetail = orderDetails.Item(printOrderDetailIndex)
                ' Strips "OrderDetail." (12 characters), so "OrderDetail.Amount" passes "Amount"
                ' to the line.
                Return OrdDetail.PrintingGetValue(elementName.Substring("OrderDetail".Length + 1))
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Steps through lines for the "OrderDetail" element: with two lines, calls return True (index
    ''' 1), True (index 2), then False and reset the index to 0 so printing can start over.
    ''' </summary>
    Public Function PrintingElementAdvance(ByVal elementName As String) As Boolean
        Select Case elementName
            Case "OrderDetail"
                If printOrderDetailIndex < orderDetails.Count Then
                    printOrderDetailIndex = printOrderDetailIndex + 1
                    Return True
                Else
                    ' Element names other than "OrderDetail" fall through and also return False.
                    PrintingElementAdvance = False
                    printOrderDetailIndex = 0
                End If
        End Select
    End Function
    ''' <summary>
    ''' Clears the line context before a new print run.
    ''' </summary>
    Public Sub PrintingReset()
        printOrderDetailIndex = 0
    End Sub
End Class
