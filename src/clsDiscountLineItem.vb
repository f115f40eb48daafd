''' <summary>
''' Represents one discount given on a sale bill. It is either built in memory from a clsDiscount
''' and a computed amount, or loaded from the lineitem_discount table by bill and sequence number. A
''' new item is written once through Save, which inserts a row keyed by the parent sale's BillNo and
''' then marks the object original, so a second Save goes to the error branch. A loaded item starts
''' original and cannot be saved. PrintingGetValue maps receipt element names to values.
''' </summary>
Public Class clsDiscountLineItem

    Public SeqNo As Integer
    Public DiscountId As Integer
    Public Description As String
    Public FixedAmount As Double
    Private objDiscount As clsDiscount
    Public DiscountPercent As Double
    Public DiscountAmount As Double
    ''' <summary>
    ''' Filter flags from clsSale.eFilters. Save does not store them, so the loading constructor
    ''' rebuilds them from the discount type.
    ''' </summary>
    Public FilterBitmap As clsSale.eFilters
    Public intFlag As Integer = 0

    Private objParent As clsSale
    Private objectStatus As modCommon.eObjStatus

    ''' <summary>
    ''' Builds an unsaved item: description, fixed amount and percent come from the discount, while
    ''' the applied amount and filter come from the caller.
    ''' </summary>
    Public Sub New(ByVal objSale As clsSale, ByVal v_intSeqNo As Integer, ByVal v_objDiscount As clsDiscount, ByVal v_dblDiscountAmount As Double, ByVal v_intFilter As clsSale.eFilters)
        objDiscount = v_objDiscount
        SeqNo = v_intSeqNo
        DiscountId = objDiscount.DiscountId
        Description = objDiscount.Description

        FixedAmount = objDiscount.FixedAmount
        DiscountPercent = objDiscount.DiscountPercent
        DiscountAmount = v_dblDiscountAmount
        FilterBitmap = v_intFilter
        objectStatus = eObjStatus.StatusNew
        objParent = objSale
    End Sub

    Public Sub New(ByVal objSale As clsSale, ByVal v_intSeqNo As Integer)
        Dim rsResultSet As ADODB.Recordset
        Dim strSql As String

        strSql = " select discount_id, fixed_amount, discount_percent, discount_amount " & _
          " from lineitem_discount " & _
          " where bill_no = " & objSale.BillNo & " and seq_no = " & v_intSeqNo
        ' The bill and sequence numbers are placed into the SQL text as they are. An empty result
        ' is reported through rvErrorHandler.
        rsResultSet = getRs(strSql, False)

        If rsResultSet.EOF Then
            rsResultSet.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Discount Lineitem not found for bill " & objSale.BillNo)
        End If

        DiscountId = rsResultSet.Fields("discount_id").Value
        ' The master discount supplies only the description and type here. The amounts are read
        ' from the stored row, so later edits to the master do not alter a saved line.
        objDiscount = rv_global.getDiscount(DiscountId)

        SeqNo = v_intSeqNo
        Description = objDiscount.Description

        FixedAmount = rsResultSet.Fields("fixed_amount").Value
        DiscountPercent = rsResultSet.Fields("discount_percent").Value
        DiscountAmount = rsResultSet.Fields("discount_amount").Value
        rsResultSet.Close()

        ' Preferred and Range discounts are tagged SystemGenerated; every other type is tagged
        ' UserVisible.
        If (objDiscount.DiscountType = clsDiscount.eDiscountType.Preferred Or objDiscount.DiscountType = clsDiscount.eDiscountType.Range) Then
            FilterBitmap = clsSale.eFilters.SystemGenerated
        Else
            FilterBitmap = clsSale.eFilters.UserVisible
        End If

        objectStatus = eObjStatus.StatusOriginal
        objParent = objSale
    End Sub

    Public Function Save() As Boolean
        Dim strSql As String

        ' Only a StatusNew item inserts. Success switches it to original, and an item that is not
        ' new leaves Save at its default False.
        If objectStatus <> eObjStatus.StatusNew Then
            rvErrorHandler(ERROR_USER_DEFINED, "Existing Sales LineItem cant be saved again")
        Else

            strSql = "insert into lineitem_discount " & _
            " (bill_no, seq_no, discount_id, " & _
            " fixed_amount, discount_percent, discount_amount " & _
            " ) values " & _
            "(" & objParent.BillNo & ", " & SeqNo & ", " & DiscountId & ", " & _
            FixedAmount & ", " & DiscountPercent & ", " & DiscountAmount & ") "

            execCmd(strSql)
            objectStatus = eObjStatus.StatusOriginal
            Save = True
        End If

    End Function

    Public ReadOnly Property DiscountType() As clsDiscount.eDiscountType
        Get
            Return objDiscount.DiscountType
        End Get
    End Property

    ''' <summary>
    ''' A discount line prints empty price and quantity columns and a negated amount because it
    ''' reduces the bill. An unknown name returns Nothing after raising an error.
    ''' </summary>
    Public Function PrintingGetValue(ByVal elementName As String) As Object
        Select Case elementName
            Case "itemNo" : Return objDiscount.DiscountId
            Case "itemShortDesc" : Return objDiscount.Description
            Case "itemLongDesc" : Return objDiscount.Description
            Case "RetailPrice" : Return ""
            Case "sellingPrice" : Return ""
            Case "qty" : Return ""
            Case "amount" : Return -DiscountAmount
            Case Else
                PrintingGetValue = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid Property")
        End Select
    End Function


End Class
