''' <summary>
''' Holds a stock transfer between two warehouses: a header row in transfer_head plus one
''' clsTransferDetail per SKU, keyed in TransferDetails by the SKU as a string. A new transfer
''' starts as a worksheet with sentinel values, while the number constructor reloads the header and
''' then each detail. Status moves from W to T or X, from X back to W, and never out of T. Save
''' writes the header, then each detail, and when the status has just become T it posts matching out
''' and in account entries for the total value. getAutoXferDetails proposes quantities to cover
''' destination shortfalls.
''' </summary>
Public Class clsTransfer

    Private intTransferNo As Integer
    Private strStatus As String ' W - Frame created, T - Executed, X - Cancelled
    ''' <summary>
    ''' Status as last loaded or saved, compared with strStatus by isExecuting.
    ''' </summary>
    Private strSavedStatus As String
    Public FromWh As Integer
    Public ToWh As Integer
    Public PlannedDate As Date
    Public ActualDate As Date
    Public Comment As String

    Private objectStatus As eObjStatus

    Public TransferDetails As Collection

    Sub New()
        ' -1 and 01-Jan-1900 mark unset values; the Status setter tests that date to decide
        ' whether to stamp an actual date.
        intTransferNo = -1
        strStatus = "W"
        FromWh = -1
        ToWh = -1
        PlannedDate = "01-Jan-1900"
        ActualDate = "01-Jan-1900"
        Comment = ""
        objectStatus = eObjStatus.StatusNew
        TransferDetails = New Collection
    End Sub

    Sub New(ByVal v_intTransferNo As Integer)
        Dim v_strSql As String = "select from_wh, to_wh, planned_date, actual_date, status, comment " & _
                                  " from transfer_head " & _
                                  " where transfer_no = " & v_intTransferNo
        Dim v_rsXfer As ADODB.Recordset = getRs(v_strSql, False)
        With v_rsXfer
            If .EOF Then
                rvErrorHandler(ERR_INVALID, "Transfer Number doesnt exist.")
                .Close()
                Exit Sub
            End If

            intTransferNo = v_intTransferNo
            FromWh = .Fields(0).Value
            ToWh = .Fields(1).Value
            PlannedDate = .Fields(2).Value
            ActualDate = .Fields(3).Value
            strStatus = .Fields(4).Value
            strSavedStatus = strStatus
            Comment = .Fields(5).Value

            .Close()
        End With ' v_rsXfer

        ' Each detail is loaded through the SKU-only AddDetail, which reads quantity and cost by
        ' TransferNo, so intTransferNo must already be set above.
        v_strSql = "select sku from transfer_detail " & _
                    " where transfer_no = " & v_intTransferNo & _
                    " order by sku "
        Dim v_rsXferDtl As ADODB.Recordset = getRs(v_strSql, False)
        TransferDetails = New Collection

        With v_rsXferDtl
            Do Until .EOF
                AddDetail(.Fields(0).Value)
                .MoveNext()
            Loop
            .Close()
            ' Marked original only after the details load, so a later Save updates the header
            ' instead of inserting it.
            objectStatus = eObjStatus.StatusOriginal
        End With 'v_rsXferDtl 
    End Sub

    Public ReadOnly Property TransferNo() As Integer
        Get
            TransferNo = intTransferNo
        End Get
    End Property

    Public Property Status() As String
        Get
            Status = strStatus
        End Get
        Set(ByVal Value As String)
            If Value = strStatus Then Exit Property

            ' W can move to any status, and moving to T with no date yet stamps the system date as
            ' ActualDate. T rejects every change, and X can only return to W. A current status
            ' outside these three leaves the value unchanged.
            Select Case strStatus
                Case "W"
                    If Value = "T" And ActualDate = "01-Jan-1900" Then ActualDate = rv_global.SystemDate
                    strStatus = Value
                Case "T"
                    rvErrorHandler(ERR_INVALID, "Executed Transfer cant be edited")

                Case "X"
                    If Value = "W" Then
                        strStatus = Value
                    Else
                        rvErrorHandler(ERR_INVALID, "Cancelled Transfer can only be changed to Worksheet.")
                    End If
            End Select
        End Set
    End Property

    ''' <summary>
    ''' True while the status is T but was not T when loaded or last saved, so Save posts the
    ''' accounts and moves the stock only once.
    ''' </summary>
    Friend ReadOnly Property isExecuting() As Boolean
        Get
            Return strStatus = "T" And strSavedStatus <> "T"
        End Get
    End Property

    Public ReadOnly Property isNew() As Boolean
        Get
            If objectStatus = eObjStatus.StatusNew Then Return True
            Return False
        End Get
    End Property

    Public Sub Save()
        Dim v_dblTotVal As Double
        Dim v_objAcctTran As clsAccountTran
        Dim strSql As String

        ' A new transfer takes its number from the sequence before the insert. The details below
        ' use that number, so the header must be written first.
        If objectStatus = eObjStatus.StatusNew Then
            intTransferNo = getNextSeqNo("transfer_head_seq")
            strSql = "insert into transfer_head " & _
                      " ( transfer_no, from_wh, to_wh, " & _
                      "planned_date, actual_date, " & _
                      "   status, comment, last_updated_by, last_update_time ) values ( " & _
                      intTransferNo & ", " & _
                            FromWh & ", " & _
                            ToWh & ", '" & _
                            Format(Me.PlannedDate, rv_global.DateFormat) & "', '" & _
                            Format(Me.ActualDate, rv_global.DateFormat) & "', '" & _
                            strStatus & "', '" & _
                            DBS(Me.Comment) & "', '" & _
                            rv_global.CurUserId & "', " & _
                            rv_global.SystemDateSql() & _
                      ")"
        Else
            strSql = " update transfer_head " & _
                        " set  " & _
                        " from_wh = " & FromWh & _
                        ", to_wh = " & ToWh & _
                        ", planned_date = '" & _
                        Format(Me.PlannedDate, rv_global.DateFormat) & _
                        "' , actual_date = '" & _
                        Format(Me.ActualDate, rv_global.DateFormat) & _
                        "' , status = '" & strStatus & _
                        "' , comment = '" & DBS(Me.Comment) & _
                        "' , last_updated_by = '" & rv_global.CurUserId & _
                        "' , last_update_time = " & rv_global.SystemDateSql() & _
                        "  where transfer_no = " & intTransferNo
        End If
        execCmd(strSql)

        ' Each detail saves or deletes itself, and rows flagged for deletion are then dropped from
        ' the collection and left out of the total. For example, kept lines of 10 at 2.5 and 4 at
        ' 3 give a total of 37.
        For Each v_detail As clsTransferDetail In TransferDetails
            v_detail.Save()
            If v_detail.CustomProperties.toBeDeleted Then
                TransferDetails.Remove(CStr(v_detail.SKU))
            Else
                v_dblTotVal += v_detail.Qty * v_detail.Cost
            End If
        Next

        ' Both entries carry the same total, the transfer number as cross-reference and party -1,
        ' one for the source warehouse and one for the destination.
        If isExecuting Then
            'Post to Accounts
            v_objAcctTran = New clsAccountTran(AccountMaster.eAcctCodes.acctTranferOut)
            v_objAcctTran.PartyId = -1
            v_objAcctTran.TranAmount = v_dblTotVal
            v_objAcctTran.XrefNo = intTransferNo
            v_objAcctTran.Wh = Me.FromWh
            v_objAcctTran.Save(Nothing)

            v_objAcctTran = New clsAccountTran(AccountMaster.eAcctCodes.acctTransferIn)
            v_objAcctTran.PartyId = -1
            v_objAcctTran.TranAmount = v_dblTotVal
            v_objAcctTran.XrefNo = intTransferNo
            v_objAcctTran.Wh = Me.ToWh
            v_objAcctTran.Save(Nothing)
        End If

        ' Resetting the saved status here, after the details have moved stock, makes isExecuting
        ' false, so a further Save neither reposts nor moves stock again.
        objectStatus = eObjStatus.StatusOriginal
        strSavedStatus = strStatus
    End Sub

    ''' <summary>
    ''' Creates an unsaved detail that Save will insert. A SKU already in the collection makes the
    ''' keyed Add throw.
    ''' </summary>
    Public Sub AddDetail(ByVal v_intSku As Integer, ByVal v_dblQty As Double, ByVal v_dblCost As Double)
        Dim v_Detail As New clsTransferDetail(Me, v_intSku, v_dblQty, v_dblCost)
        v_Detail.CustomProperties.toBeDeleted = False

        TransferDetails.Add(v_Detail, CStr(v_intSku))
    End Sub

    ''' <summary>
    ''' Reports ERR_INVALID when the SKU is absent. Otherwise it sets quantity and cost and clears
    ''' the delete flag, so the line survives the next Save.
    ''' </summary>
    Public Sub UpdateDetail(ByVal v_intSku As Integer, ByVal v_dblQty As Double, ByVal v_dblCost As Double)
        Dim v_objDetail As clsTransferDetail = getDetail(v_intSku)
        If v_objDetail Is Nothing Then rvErrorHandler(ERR_INVALID, "Use Add Detail to insert records")

        v_objDetail.Qty = v_dblQty
        v_objDetail.Cost = v_dblCost
        v_objDetail.CustomProperties.toBeDeleted = False
    End Sub

    ''' <summary>
    ''' Loads an already stored detail for this transfer, which Save will update rather than insert.
    ''' </summary>
    Public Sub AddDetail(ByVal v_intSku As Integer)
        Dim v_Detail As New clsTransferDetail(Me, v_intSku)
        v_Detail.CustomProperties.toBeDeleted = False

        TransferDetails.Add(v_Detail, CStr(v_intSku))
    End Sub

    ''' <summary>
    ''' Returns Nothing when no detail has that SKU key.
    ''' </summary>
    Public Function getDetail(ByVal v_intSku As Integer) As clsTransferDetail
        getDetail = Nothing

        If TransferDetails.Contains(CStr(v_intSku)) Then getDetail = TransferDetails.Item(CStr(v_intSku))
        Return getDetail
    End Function

    ''' <summary>
    ''' Marks every line for deletion; lines then passed to UpdateDetail are kept, and Save deletes
    ''' the rest. Lines still present must be updated rather than added again, since their key is
    ''' taken.
    ''' </summary>
    Public Sub startUpdateAll()
        For Each v_Detail As clsTransferDetail In TransferDetails
            v_Detail.CustomProperties.toBeDeleted = True
        Next
    End Sub

    Public Sub endUpdateAll()
    End Sub

    Public Shared Function getAutoXferDetails(ByVal intFromWh As Integer, _
                                                ByVal intToWh As Integer) As Collection
        Dim intResult As Integer
        Dim v_Coll As New Collection
        Dim dblFromQty As Double
        Dim dblToQty As Double
        Dim v_XferDtl As clsAutoXferDetail

        ' Only SKUs that are short in the destination and in stock at the source are selected.
        Dim v_strSql As String = "select fi.sku, fi.avail_qty, ti.avail_qty " & _
                                  "from inventory fi, inventory ti " & _
                                  "where fi.sku = ti.sku " & _
                                  "and fi.wh_id = " & intFromWh & _
                                  " and ti.wh_id = " & intToWh & _
                                  " and ti.avail_qty < 0 and fi.avail_qty > 0"
        Dim v_rsXfer As ADODB.Recordset = getRs(v_strSql, False)
        'dblToQty is negative here.
        With v_rsXfer
            Do Until .EOF
                intResult = .Fields(0).Value
                dblFromQty = .Fields(1).Value
                dblToQty = Math.Abs(.Fields(2).Value)
                ' Amounts below 0.00999 on either side are skipped. A source of 8 and a
                ' destination of -3 give 3, while a source of 2 and a destination of -5 give 2.
                If Not (dblFromQty < 0.00999 _
                            Or dblToQty < 0.00999) Then
                    'transferQty will be the smaller of the from qty(available) and tq qty(shortfall)
                    v_XferDtl = New clsAutoXferDetail
                    v_XferDtl.SKU = intResult
                    If dblFromQty > dblToQty Then
                        v_XferDtl.Qty = dblToQty
                    Else
                        v_XferDtl.Qty = dblFromQty
                    End If

                    v_Coll.Add(v_XferDtl, CStr(intResult))
                End If

                .MoveNext()
            Loop

            .Close()
        End With 'v_rsXfer 

        ' Returns an empty collection, not Nothing, when no SKU qualifies.
        Return v_Coll ' getAutoXferDetails
    End Function
End Class
