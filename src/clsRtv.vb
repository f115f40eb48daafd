''' <summary>
''' Holds one RTV header from rtv_head and its detail lines, keyed by SKU text. It is built from a
''' receipt when new, or loaded by rtv_no. It is then edited through startUpdateAll, updateDetail
''' and Status, and written with Save.
''' </summary>
Public Class clsRtvHead
    Private intRtvNo As Integer
    Private intReceiptNo As Integer
    Public WhId As Integer
    Public VendorId As Integer
    ''' <summary>
    ''' Status codes handled here are "W", "X" and "C", with the error texts calling them worksheet,
    ''' cancelled and completed; it changes only through the Status setter.
    ''' </summary>
    Private strStatus As String
    Private strOrigStatus As String 'Original value of Status. This is needed to make sure that things are happening logically
    Public ReturnDate As Date
    Public VatAmt As Double
    Public MiscAmt As Double
    Public Comment As String


    ''' <summary>
    ''' Stays StatusNew until the first Save, and it decides whether rtv_head gets an insert or an
    ''' update.
    ''' </summary>
    Private objectStatus As eObjStatus
    ''' <summary>
    ''' Keys are CStr(sku), so each SKU can appear only once; adding a second line for the same SKU
    ''' makes Collection.Add raise an error.
    ''' </summary>
    Public colRtvDetails As Collection


    'New
    Public Sub New(ByVal v_intReceiptNo As Integer)
        ' -1 marks an RTV number not yet assigned; Save takes the real one from the rtv_head_seq
        ' sequence.
        intRtvNo = -1
        Dim objReceipt As clsReceipt
        ' The receipt is loaded only to copy its vendor and warehouse; the RTV keeps just the
        ' receipt number.
        objReceipt = New clsReceipt(v_intReceiptNo, True)
        intReceiptNo = v_intReceiptNo
        VendorId = objReceipt.VendorNo
        WhId = objReceipt.WhId
        objectStatus = eObjStatus.StatusNew
        strStatus = "W"
        strOrigStatus = "W"
        colRtvDetails = New Collection
        ' Placeholder date; the Status setter sets the system date when the status moves from "W"
        ' to "X" or "C".
        ReturnDate = CDate("01-Jan-1900")

    End Sub

    'Load
    Public Sub New(ByVal v_intRtvNo As Integer, ByVal isExisting As Boolean)
        ' The flag only selects this overload; passing False is reported through rvErrorHandler.
        If isExisting = False Then rvErrorHandler(ERROR_USER_DEFINED, "Value of isExisting must be True, it is here just to differentiate the constructors.")

        Dim objRs As ADODB.Recordset
        Dim sqlStr As String
        ' The column order of this select fixes the Fields indexes 0 to 7 read below.
        sqlStr = " select receipt_no " & _
            ",wh_id " & _
            ",vendor_id " & _
            ",status " & _
            ",return_date " & _
            ",vat_amount " & _
            ",misc_amount " & _
            ",comment " & _
            " from rtv_head " & _
            " where rtv_no =  " & v_intRtvNo

        objRs = getRs(sqlStr, False)
        ' EOF right after opening means no header row exists for that number.
        If objRs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "RTV Doesnt exist.")
        Else
            intRtvNo = v_intRtvNo
            intReceiptNo = CInt(objRs.Fields(0).Value)
            WhId = CInt(objRs.Fields(1).Value)
            VendorId = CInt(objRs.Fields(2).Value)
            strStatus = CStr(objRs.Fields(3).Value)
            ' The loaded status is also the original one, so Save refuses to rewrite a header
            ' already stored as "C".
            strOrigStatus = strStatus
            ReturnDate = CDate(objRs.Fields(4).Value)
            VatAmt = CDbl(objRs.Fields(5).Value)
            MiscAmt = CDbl(objRs.Fields(6).Value)
            Comment = CStr(objRs.Fields(7).Value)


            objRs.Close()

            Dim intSku As Integer
            Dim dblQty As Double
            Dim dblCost As Double

            sqlStr = "select sku, return_qty, cost " & _
             " from rtv_detail where rtv_no = " & intRtvNo
            objRs = getRs(sqlStr, False)

            colRtvDetails = New Collection
            While objRs.EOF = False
                intSku = CInt(objRs.Fields(0).Value)
                dblQty = CDbl(objRs.Fields(1).Value)
                dblCost = CDbl(objRs.Fields(2).Value)
                ' Loaded lines are added with isNew False, so their later Save updates or deletes
                ' instead of inserting.
                addDetail(intSku, dblCost, dblQty, False)
                objRs.MoveNext()
            End While

            objRs.Close()
            objectStatus = eObjStatus.StatusOriginal
        End If
    End Sub

    '=================Begin Public functions============================
    Public Function getRtvDetail(ByVal v_intSku As Integer) As clsRtvDetail
        ' Lookup is by the SKU's text, e.g. SKU 1042 is stored under "1042"; an unknown SKU
        ' returns Nothing.
        If colRtvDetails.Contains(CStr(v_intSku)) Then
            getRtvDetail = CType(colRtvDetails.Item(CStr(v_intSku)), clsRtvDetail)
        Else
            getRtvDetail = Nothing
        End If
    End Function

    ''' <summary>
    ''' Starts a sync pass by flagging every line for deletion. Each later updateDetail clears the
    ''' flag for its SKU or adds a new line, and lines left flagged are deleted by the next Save.
    ''' </summary>
    Public Sub startUpdateAll()
        Dim objRtvDetail As clsRtvDetail
        For Each objRtvDetail In Me.colRtvDetails
            objRtvDetail.CustomProperties.toBeDeleted = True
        Next
    End Sub


    Public Sub updateDetail(ByVal v_intSku As Integer, ByVal v_dblCost As Double, ByVal v_dblQty As Double)
        Dim objRtvDetail As clsRtvDetail

        objRtvDetail = getRtvDetail(v_intSku)
        If Not objRtvDetail Is Nothing Then
            objRtvDetail.CustomProperties.toBeDeleted = False
            objRtvDetail.Cost = v_dblCost
            objRtvDetail.Qty = v_dblQty
        Else
            ' An unknown SKU becomes a new line that the next Save inserts.
            addDetail(v_intSku, v_dblCost, v_dblQty, True)
        End If
    End Sub

    Public Sub endUpdateAll()

    End Sub

    Public Sub Save()
        Dim sqlst As String
        Dim objRtvDetail As clsRtvDetail
        Dim i As Integer

        ' Checks the stored status, not the current one. An RTV switched from "W" to "C" in memory
        ' can therefore still be saved once, and that save posts the account and VAT transactions.
        If strOrigStatus = "C" Then 'Completed RTV cant be modified
            rvErrorHandler(ERROR_USER_DEFINED, "Completed RTV cant be saved")
        Else

            If objectStatus = eObjStatus.StatusNew Then
                ' The number is taken before any detail is saved, because detail SQL reads it
                ' through RtvNo.
                intRtvNo = rvDbFunct.getNextSeqNo("rtv_head_seq")
                sqlst = "insert into rtv_head " & _
                    " (rtv_no, receipt_no, wh_id, vendor_id, status, return_date, " & _
                    " vat_amount, misc_amount, comment, last_updated_by, last_update_time ) " & _
                    " values " & _
                    "( " & intRtvNo & ", " & intReceiptNo & ", " & WhId & ", " & VendorId & ", '" & _
                    strStatus & "', '" & Format(ReturnDate, rv_global.DateFormat) & "', " & _
                    VatAmt & ", " & MiscAmt & ", '" & DBS(Comment) & "', '" & rv_global.CurUserId & "', " & _
                    rv_global.SystemDateSql() & " " & _
                    " ) "
            Else
                sqlst = " update rtv_head " & _
                " set   receipt_no = " & intReceiptNo & _
                ", wh_id = " & WhId & _
                ", vendor_id = " & VendorId & _
                ", status = '" & strStatus & "'" & _
                ", return_date = '" & Format(ReturnDate, rv_global.DateFormat) & "'" & _
                ", vat_amount = " & VatAmt & _
                ", misc_amount = " & MiscAmt & _
                ", comment = '" & DBS(Comment) & "'" & _
                ", last_updated_by = '" & rv_global.CurUserId & "' " & _
                ", last_update_time = " & rv_global.SystemDateSql() & " " & _
                " where rtv_no = " & intRtvNo

            End If
            ' The header is written before the details, so a new RTV already has its row and
            ' number when its lines are inserted.
            execCmd(sqlst)


            'Updating Objects: the totals count only the lines kept
            Dim TotalAmt As Double = SubTotal
            ' Both totals are read before the loop and cover only unflagged lines; flagged lines
            ' add nothing to the shares.
            Dim TotalVat As Double = EstimatedVat

            ' Kept details are written, and their shares assigned, only when they total more than
            ' about one cent; the flagged ones are deleted either way.
            For Each objRtvDetail In colRtvDetails
                If objRtvDetail.CustomProperties.toBeDeleted Then
                    ' A flagged line that was loaded or saved before issues a DELETE; it is
                    ' removed from the collection further down.
                    objRtvDetail.Save()
                ElseIf TotalAmt > 0.00999 Then
                    If TotalVat <> 0 Then
                        ' The header VAT is split in proportion to each line's estimated VAT. For
                        ' example, VatAmt 18 with line estimates 10 and 20 (TotalVat 30) gives
                        ' shares of 6 and 12, which add back to 18.
                        objRtvDetail.VatAmount = objRtvDetail.EstimatedVat * VatAmt / TotalVat
                    Else
                        objRtvDetail.VatAmount = 0
                    End If
                    ' Misc is split by line amount. For example, MiscAmt 5 over lines of 60 and 40
                    ' (TotalAmt 100) gives 3 and 2.
                    objRtvDetail.MiscAmount = MiscAmt * objRtvDetail.TotalAmount / TotalAmt
                    objRtvDetail.Save()
                End If
            Next

            ' Posting runs on a Save whose current status is "C". Since strOrigStatus then becomes
            ' "C", any later Save of this object is refused.
            If strStatus = "C" Then
                Dim objTran As clsAccountTran
                Dim objVatTran As clsVatTran

                objTran = New clsAccountTran(AccountMaster.eAcctCodes.acctVendReturns)
                objTran.PartyId = VendorId
                ' Kept lines plus header VAT and misc, e.g. 100 + 18 + 5 = 123, which matches
                ' GrandTotal.
                objTran.TranAmount = TotalAmt + VatAmt + MiscAmt
                objTran.XrefNo = intRtvNo
                objTran.Wh = WhId
                objTran.Save(Nothing)

                ' A VAT transaction is written only when the header VAT exceeds about one cent; it
                ' uses today's year, month and date.
                If VatAmt > 0.00999 Then
                    'Vat Transaction
                    objVatTran = New clsVatTran(clsVatTranMaster.eTranCodes.RTV, WhId)
                    With objVatTran
                        .Year = Today.Year
                        .Month = Today.Month
                        .PartyId = VendorId
                        .RefNo = CStr(RtvNo)
                        .Narration = "RTV: " & RtvNo & ", Vendor:  " & VendorId & ", Date: " & _
                            displayDate(Today)
                        .Amount = VatAmt
                        .TranDate = Today
                        .Save()
                    End With
                End If
            End If

            ' Walks the indexes backwards so that each removal does not shift the positions still
            ' to be visited.
            For i = colRtvDetails.Count To 1 Step -1
                objRtvDetail = CType(colRtvDetails.Item(i), clsRtvDetail)
                If objRtvDetail.CustomProperties.toBeDeleted Then
                    colRtvDetails.Remove(i)
                End If
            Next

            ' From now on the header is updated rather than inserted.
            objectStatus = eObjStatus.StatusOriginal
            strOrigStatus = strStatus
        End If
    End Sub

    Public Sub addDetail(ByVal v_intSku As Integer, ByVal v_dblCost As Double, ByVal v_dblQty As Double, ByVal isNew As Boolean)
        Dim objRtvDetail As clsRtvDetail

        ' The detail constructor loads the product; the Qty setter below checks the quantity.
        objRtvDetail = New clsRtvDetail(Me, v_intSku, isNew)
        objRtvDetail.Qty = v_dblQty
        objRtvDetail.Cost = v_dblCost
        ' A duplicate SKU makes this Add raise an error; updateDetail avoids that by looking the
        ' SKU up first.
        colRtvDetails.Add(objRtvDetail, CStr(v_intSku))

    End Sub

    '=================End Public functions============================

    '=================Begin Public properties==========================
    Public Property Status() As String
        Get
            Status = strStatus
        End Get
        Set(ByVal value As String)
            ' Setting the same value does nothing, so ReturnDate is not restamped.
            If value = strStatus Then
                'Nothing to do 
            Else
                ' Allowed moves are "W" to "X" or "C", which also stamps ReturnDate, and "X" back
                ' to "W"; nothing leaves "C".
                Select Case strStatus
                    Case "W"
                        If value = "X" Or value = "C" Then
                            strStatus = value
                            ReturnDate = rv_global.SystemDate
                        Else
                            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Status for RTV")
                        End If
                    Case "X"
                        If value = "W" Then
                            strStatus = value
                        Else
                            rvErrorHandler(ERROR_USER_DEFINED, "Cancelled RTV can be converted only to Worksheet.")
                        End If
                    Case "C"
                        rvErrorHandler(ERROR_USER_DEFINED, "Completed RTV cant be modified.")
                End Select
            End If
        End Set
    End Property

    Public ReadOnly Property RtvNo() As Long
        Get
            Dim result As Long
            If result = -1 Then
                rvErrorHandler(ERROR_USER_DEFINED, "It is still new id")
            End If
            ' Widens the stored Integer to Long.
            result = CLng(intRtvNo)
            Return result
        End Get
    End Property

    Public ReadOnly Property ReceiptNo() As Long
        Get
            Return CLng(intReceiptNo)
        End Get
    End Property

    Public ReadOnly Property SubTotal() As Double
        Get
            Dim db As Double
            Dim clsDetail As clsRtvDetail
            db = 0
            ' Lines that startUpdateAll left flagged are deleted by Save and count for nothing.
            For Each clsDetail In colRtvDetails
                If Not clsDetail.CustomProperties.toBeDeleted Then db += clsDetail.TotalAmount
            Next
            SubTotal = db
        End Get
    End Property


    ''' <summary>
    ''' Uses the header's VatAmt and MiscAmt, not the per-line estimated VAT.
    ''' </summary>
    Public ReadOnly Property GrandTotal() As Double
        Get
            Return SubTotal + VatAmt + MiscAmt
        End Get
    End Property

    ''' <summary>
    ''' Sums the product-based VAT of kept lines; Save uses it only as the weight for splitting
    ''' VatAmt.
    ''' </summary>
    Public ReadOnly Property EstimatedVat() As Double
        Get
            Dim result As Double
            Dim clsDetail As clsRtvDetail
            For Each clsDetail In colRtvDetails
                If Not clsDetail.CustomProperties.toBeDeleted Then result = result + clsDetail.EstimatedVat
            Next
            Return result
        End Get
    End Property

    '=================End Public properties==========================

End Class


''' <summary>
''' One rtv_detail row for a SKU. It reads its header for RtvNo, WhId and Status, and its product
''' for the VAT percent.
''' </summary>
Public Class clsRtvDetail
    Private objParent As clsRtvHead
    Private intSku As Integer
    Private objSku As clsProduct
    Public Cost As Double
    Private dblQty As Double
    Public MiscAmount As Double = 0
    Public VatAmount As Double = 0
    Public CustomProperties As clsCustomProperties
    Private objectStatus As eObjStatus


    Public Sub New(ByVal v_objParent As clsRtvHead, ByVal v_intSku As Integer, ByVal isNew As Boolean)
        objParent = v_objParent
        intSku = v_intSku
        objSku = New clsProduct(intSku)
        ' -1 marks cost and quantity as not yet set; addDetail sets both right after construction.
        Cost = -1
        dblQty = -1
        If isNew = True Then
            objectStatus = eObjStatus.StatusNew
        Else
            objectStatus = eObjStatus.StatusOriginal
        End If
        CustomProperties = New clsCustomProperties
        CustomProperties.toBeDeleted = False
    End Sub


    Public Property Qty() As Double
        Get
            Qty = dblQty
        End Get
        Set(ByVal value As Double)
            ' Anything below 0.00999 counts as zero or negative.
            If value < 0.00999 Then
                rvErrorHandler(ERROR_USER_DEFINED, "Qty cannot be 0 or -ve")
            End If
            dblQty = value
        End Set
    End Property

    Public Sub Save()
        Dim sqlst As String = ""

        ' New lines insert the VAT and misc shares that the header's Save assigned just before.
        If objectStatus = eObjStatus.StatusNew Then
            sqlst = " insert into rtv_detail " & _
            " (rtv_no, sku, return_qty, cost,  " & _
            " misc_amount, vat_amount) " & _
            " values ( " & _
            objParent.RtvNo & ", " & _
            intSku & ", " & _
            Qty & ", " & _
            Cost & ", " & _
            MiscAmount & ", " & _
            VatAmount & ") "
        Else
            ' Existing lines are updated, or deleted when flagged by startUpdateAll.
            If CustomProperties.toBeDeleted = False Then
                sqlst = "update rtv_detail " & _
                " set " & _
                " return_qty = " & Qty & ", " & _
                "cost = " & Cost & ", " & _
                "misc_amount = " & MiscAmount & ", " & _
                "vat_amount = " & VatAmount & " " & _
                " where rtv_no = " & objParent.RtvNo & " " & _
                " and sku = " & intSku
            Else
                sqlst = "delete from rtv_detail " & _
                " where rtv_no = " & objParent.RtvNo & _
                " and sku = " & intSku
            End If
        End If

        execCmd(sqlst)
        ' After the first Save, later saves update or delete instead of insert.
        objectStatus = eObjStatus.StatusOriginal

        ' Stock is touched only for kept lines while the header status is "C". The weighted
        ' average cost is updated, and the inventory of the header's warehouse records the RTV.
        If objParent.Status = "C" And CustomProperties.toBeDeleted = False Then

            ' The quantity is passed negated, e.g. 5 units at cost 12 go in as (sku, 12, -5).
            clsProduct.UpdateWAC(intSku, Cost, -Qty)


            Dim objInventory As clsInventory
            objInventory = New clsInventory(intSku, objParent.WhId)

            objInventory.RTV(Qty, objParent.RtvNo)

        End If
    End Sub

    '=================End Public functions============================


    '=================Begin Public properties==========================    
    Public ReadOnly Property SKU() As Integer
        Get
            SKU = intSku
        End Get
    End Property

    Public ReadOnly Property TotalAmount() As Double
        Get
            ' For example, 5 units at cost 12 give 60.
            Return Qty * Cost
        End Get
    End Property

    Public ReadOnly Property EstimatedVat() As Double
        Get
            ' vatPercent is a percentage, so a line of 60 at 15 gives 9.
            Return objSku.vatPercent * TotalAmount / 100
        End Get
    End Property
    '=================End Public properties==========================
End Class
