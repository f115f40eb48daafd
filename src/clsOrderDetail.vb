' Represents one line of an order, held by its parent clsOrder, and writes itself to order_detail
' when the parent saves. The constructor flag decides whether Save inserts or updates, and the
' delete flag in customProperties, set by the parent's StartUpdateAll, turns Save into a delete.
' The parent's status is read here to allow quantity edits only in worksheet status and to push
' cost to the product once the order is approved.
Option Strict Off
Option Explicit On
Public Class clsOrderDetail
    Dim Sku_no As Integer
    Dim ord_qty As Decimal
    Dim recv_qty As Decimal
    Dim cancelled_qty As Decimal
    Public Cost As Decimal
    ''' <summary>
    ''' Used for the order number in every SQL statement and for the status checks in Save and
    ''' OrdQty.
    ''' </summary>
    Private Parent As clsOrder
    Private objectStatus As eObjStatus

    Public customProperties As clsCustomProperties
    ''' <summary>
    ''' addNew = True marks a line not yet in the database, so the first Save inserts it; lines
    ''' loaded from order_detail pass False.
    ''' </summary>
    Public Sub New(ByVal v_parent As clsOrder, _
                   ByVal v_SKU As Integer, ByVal v_ord_qty As Decimal, ByVal v_recv_qty As Decimal, ByVal v_cancelled_qty As Decimal, ByVal v_cost As Decimal, Optional ByVal addNew As Boolean = False)
        Parent = v_parent
        Sku_no = v_SKU
        ord_qty = v_ord_qty
        recv_qty = v_recv_qty
        cancelled_qty = v_cancelled_qty
        Cost = v_cost
        If addNew Then
            objectStatus = eObjStatus.StatusNew
        Else
            objectStatus = eObjStatus.StatusOriginal
        End If
        customProperties = New clsCustomProperties
    End Sub

    Public Function Save() As Boolean
        Dim sqlStmt As String
        ' A flagged line is deleted and none of the insert, update or cost steps run.
        If customProperties.toBeDeleted Then
            sqlStmt = "delete from order_detail  where order_no = " & Parent.OrderNo & " and sku = " & Sku_no
        Else
            If objectStatus = eObjStatus.StatusNew Then
                sqlStmt = "insert into order_detail " & _
                            " (order_no, sku, ordered_qty, received_qty, cancelled_qty, " & _
                              "  cost, last_updated_by, last_update_time) values " & _
                              " (" & Parent.OrderNo & ", " & Sku_no & ", " & ord_qty & ", " & recv_qty & ", " & cancelled_qty & _
                                ", " & Cost & ", '" & DBS(rv_global.CurUserId) & "', " & rv_global.SystemDateSql() & ") "
            Else
                sqlStmt = "update order_detail " & _
                          " set ordered_qty = " & ord_qty & _
                          ", received_qty = " & recv_qty & _
                          ", cancelled_qty = " & cancelled_qty & _
                          ", cost = " & Cost & _
                          ", last_updated_by = '" & DBS(rv_global.CurUserId) & _
                          "' , last_update_time = " & rv_global.SystemDateSql() & _
                          "  where order_no = " & Parent.OrderNo & _
                          " and sku = " & Sku_no
            End If

            ' Only while the parent is approved is the line cost passed to
            ' clsProduct.UpdatePoCost.
            If Parent.Status = "A" Then
                clsProduct.UpdatePoCost(Sku_no, Cost)
            End If
        End If
        execCmd(sqlStmt)

        ' After any save the line counts as stored, so the next Save issues an update.
        objectStatus = eObjStatus.StatusOriginal
    End Function
    ''' <summary>
    ''' Returns the integer SKU converted to text, which the parent also uses as the collection key.
    ''' </summary>
    ReadOnly Property SKU() As String
        Get
            SKU = Sku_no
        End Get
    End Property
    Property OrdQty() As Decimal
        Get
            OrdQty = ord_qty
        End Get
        Set(ByVal Value As Decimal)
            If ord_qty = Value Then Exit Property
            ' The ordered quantity may only change while the parent order is a worksheet; setting
            ' the same value exits before this check.
            If Parent.Status = "W" Then
                ord_qty = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Order Qty can be modified only when Order is in WorkSheet Status")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike OrdQty, the received quantity has no status check.
    ''' </summary>
    Property RecvQty() As Decimal
        Get
            RecvQty = recv_qty
        End Get
        Set(ByVal Value As Decimal)
            recv_qty = Value
        End Set
    End Property
    ''' <summary>
    ''' Adds a Double amount to the Decimal received quantity; DecrReceivedQty subtracts the same
    ''' way.
    ''' </summary>
    Public Sub IncrReceivedQty(ByVal v_qty As Double)
        recv_qty = recv_qty + v_qty
    End Sub

    Public Sub DecrReceivedQty(ByVal v_qty As Double)
        recv_qty = recv_qty - v_qty
    End Sub

    ''' <summary>
    ''' Builds a clsProduct for the SKU on each call and returns its short or long description.
    ''' </summary>
    Public Function SkuName(Optional ByVal isShortName As Boolean = False) As String
        Dim sku As New clsProduct(Sku_no)
        If isShortName Then
            SkuName = sku.shortDesc
        Else
            SkuName = sku.longDesc
        End If
    End Function

    ''' <summary>
    ''' Receives the part of the print element name after "OrderDetail."; unknown names give "".
    ''' </summary>
    Public Function PrintingGetValue(ByVal elementName As String) As Object
        Select Case elementName
            Case "SkuNo"
                Return Sku_no
            Case "ShortName"
                Return SkuName(True)
            Case "LongName"
                Return SkuName(False)
            Case "Quantity"
                Return ord_qty
            Case "Cost"
                Return Cost
            Case "Amount"
                ' Line amount is ordered quantity times cost, e.g. 4 × 1.25 = 5.00, matching the
                ' term the parent adds into SubTotal.
                Return ord_qty * Cost
            Case Else
                Return ""
        End Select
    End Function
End Class
