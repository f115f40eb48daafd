' Models a stock cycle count: a header for one warehouse with a status and a date range, plus one
' detail per counted SKU holding its expected quantity, counted quantity and unit cost. To refresh
' a count, call startUpdateAll to flag every detail, then updateDetail for each SKU counted, then
' Save. Details that are still flagged are deleted from cyc_detail and removed from the
' collection. Save writes the header first and then each detail. When the status is Completed,
' each kept detail passes its quantities to clsInventory, and the header saves the net value as a
' found or lost merchandise account transaction.
Option Strict On
Option Explicit On

Imports ADODB
Imports Microsoft.VisualBasic

Public Class clsCycleCount
    Private intCycleCountId As Integer
    Public Description As String
    Private intWh As Integer
    ''' <summary>
    ''' Holds one of the four status codes declared below; the warehouse can be changed only while
    ''' this is "I".
    ''' </summary>
    Private strStatus As String

    Public Const statusInitialized As String = "I"
    Public Const statusInProgress As String = "P"
    Public Const statusCancelled As String = "X"
    Public Const statusCompleted As String = "C"

    Public StartDate As Date
    Public EndDate As Date
    ''' <summary>
    ''' Keyed by the SKU number as a string, so each SKU appears at most once; getDetail and
    ''' subRefreshDetails look details up by that key.
    ''' </summary>
    Public colCycDetails As Collection
    ''' <summary>
    ''' StatusNew makes Save insert the header and assign a new id; any other value makes Save
    ''' update the existing row.
    ''' </summary>
    Private objectStatus As eObjStatus
    Public ReadOnly Property CycleId() As Integer
        Get
            CycleId = intCycleCountId
        End Get
        'Never Add a set procedure
    End Property
    Public Property Wh() As Integer
        Get
            Wh = intWh
        End Get
        Set(ByVal value As Integer)
            If strStatus = "I" Then
                intWh = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "The warehouse cant be changed once the counting started")
            End If
        End Set
    End Property
    Public Property Status() As String
        Get
            Status = strStatus
        End Get
        Set(ByVal value As String)

            ' Setting the current value again does nothing, even for Completed. Any change away
            ' from Completed is reported through rvErrorHandler, and codes other than the four
            ' constants are reported as invalid.
            If value = strStatus Then
                'Nothing. The same value is set
            Else
                If strStatus = statusCompleted Then
                    rvErrorHandler(ERROR_USER_DEFINED, "Completed status cant be altered.")
                End If
                Select Case value
                    Case statusCompleted
                        strStatus = value

                    Case statusInitialized
                        strStatus = value

                    Case statusInProgress
                        strStatus = value

                    Case statusCancelled
                        strStatus = value

                    Case Else
                        rvErrorHandler(ERROR_USER_DEFINED, "Invalid Status")
                End Select
            End If
        End Set
    End Property

    Public Sub New()
        ' The id stays -1 until Save assigns the next value of cyc_head_seq.
        intCycleCountId = -1
        Description = ""
        intWh = -1
        strStatus = "I"
        StartDate = CDate("01-Jan-1900")
        EndDate = CDate("01-Jan-1900")
        colCycDetails = New Collection
        objectStatus = eObjStatus.StatusNew
    End Sub

    Public Sub New(ByVal v_intCycleId As Integer)
        Dim sqlstr As String
        Dim rs As Recordset
        Dim objCycleDetail As clsCycleDetail

        sqlstr = "select description, wh_id, start_date, end_date, status " & _
                 " from cyc_head " & _
                 " where cycle_id = " & v_intCycleId

        ' An unknown id is reported through rvErrorHandler, and the fields below are read by
        ' position in the order of the select list.
        rs = getRs(sqlstr, False)
        If rs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "The cycle id doesnt exist.")
        End If
        intCycleCountId = v_intCycleId
        Description = CStr(rs.Fields(0).Value)
        intWh = CInt(rs.Fields(1).Value)
        StartDate = CDate(rs.Fields(2).Value)
        EndDate = CDate(rs.Fields(3).Value)
        strStatus = CStr(rs.Fields(4).Value)
        rs.Close()

        sqlstr = "select sku " & _
                 " from cyc_detail " & _
                 " where cycle_id = " & v_intCycleId
        rs = getRs(sqlstr, False)
        colCycDetails = New Collection
        While Not rs.EOF
            ' Each detail runs its own query for its row, so loading a count issues one query per
            ' SKU after the header query.
            objCycleDetail = New clsCycleDetail(Me, CInt(rs.Fields(0).Value))
            colCycDetails.Add(objCycleDetail, CStr(objCycleDetail.Sku))
            rs.MoveNext()
        End While
        rs.Close()
        objectStatus = eObjStatus.StatusOriginal

    End Sub

    Public Sub startUpdateAll()
        Dim objDetail As clsCycleDetail

        ' A detail that no later updateDetail call touches keeps this flag until Save deletes it.
        For Each objDetail In colCycDetails
            objDetail.CustomProperties.toBeDeleted = True
        Next
    End Sub
    Public Sub endUpdateAll()

    End Sub
    Public Sub updateDetail(ByVal objSku As clsProduct, ByVal v_dblOriginalQty As Double, ByVal v_dblActualQty As Double)
        Dim objCycleDetail As clsCycleDetail

        ' An existing SKU keeps its stored cost and only receives new quantities; a new SKU takes
        ' its cost from the product and is added under its SKU key.
        objCycleDetail = getDetail(objSku.SkuNo)
        If objCycleDetail Is Nothing Then
            objCycleDetail = New clsCycleDetail(Me, objSku.SkuNo, v_dblOriginalQty, v_dblActualQty, objSku.Cost)
            colCycDetails.Add(objCycleDetail, CStr(objCycleDetail.Sku))

        Else
            objCycleDetail.OriginalQty = v_dblOriginalQty
            objCycleDetail.ActualQty = v_dblActualQty
        End If
        ' Clearing the flag keeps this SKU through the next Save, even after startUpdateAll has
        ' flagged it.
        objCycleDetail.CustomProperties.toBeDeleted = False

    End Sub
    Public Function getDetail(ByVal v_intSku As Integer) As clsCycleDetail
        If colCycDetails.Contains(CStr(v_intSku)) Then
            Return CType(colCycDetails.Item(CStr(v_intSku)), clsCycleDetail)
        End If

        Return Nothing

    End Function

    Public Sub Save()
        Dim sqlstr As String
        Dim objCycleDetail As clsCycleDetail
        Dim dblTotalValue As Double
        Dim objAcTxn As clsAccountTran

        If objectStatus = eObjStatus.StatusNew Then
            ' The id is assigned here, before the details are saved, because each detail's SQL
            ' uses the parent's CycleId.
            intCycleCountId = CInt(getNextSeqNo("cyc_head_seq"))
            sqlstr = "insert into cyc_head " & _
                     " (cycle_id, description, wh_id,  start_date, end_date, status, " & _
                     " last_updated_by, last_update_time) values ( " & _
                     intCycleCountId & ", '" & _
                     DBS(Description) & _
                     "', " & intWh & ", '" & _
                     formatDate(StartDate) & "', '" & _
                     formatDate(EndDate) & "', '" & _
                     strStatus & "', '" & _
                     rv_global.CurUserId & "', " & _
                     rv_global.SystemDateSql & ")"
        Else
            sqlstr = "update cyc_head " & _
                     " set  " & _
                     " description = '" & DBS(Description) & "'," & _
                     " wh_id = " & intWh & "," & _
                     " start_date = '" & formatDate(StartDate) & "'," & _
                     " end_date = '" & formatDate(EndDate) & "'," & _
                     " status = '" & Status & "'," & _
                     " last_updated_by = '" & rv_global.CurUserId & "'," & _
                     " last_update_time = " & rv_global.SystemDateSql & _
                     " where cycle_id = " & intCycleCountId
        End If
        execCmd(sqlstr)

        dblTotalValue = 0
        ' Flagged details run their own Save, which deletes them, but are left out of the total.
        ' For example, a kept detail with delta +2 at cost 5 adds 10, and one with delta -4 at
        ' cost 3 adds -12, giving a total of -2.
        For Each objCycleDetail In colCycDetails
            objCycleDetail.Save()
            If objCycleDetail.CustomProperties.toBeDeleted = False Then dblTotalValue = dblTotalValue + (objCycleDetail.Delta * objCycleDetail.Cost)
        Next

        If strStatus = statusCompleted Then
            ' This runs on every Save made while the status is Completed. A positive total uses
            ' the found-merchandise account, while zero or a negative total uses the lost account.
            ' The amount is the absolute value, so a total of -2 saves 2 to the lost account.
            If dblTotalValue > 0 Then
                objAcTxn = New clsAccountTran(AccountMaster.eAcctCodes.acctMerchFound)
            Else
                objAcTxn = New clsAccountTran(AccountMaster.eAcctCodes.acctMerchLost)
            End If
            objAcTxn.XrefNo = intCycleCountId
            objAcTxn.PartyId = -1
            objAcTxn.TranAmount = Math.Abs(dblTotalValue)
            objAcTxn.Save(Nothing)
        End If

        ' Flagged details are removed only after the loop above, so each one stays in the
        ' collection long enough for its Save to run the delete.
        subRefreshDetails()
        objectStatus = eObjStatus.StatusOriginal

    End Sub
    Private Sub subRefreshDetails()
        Dim objCycleDetail As clsCycleDetail
        For Each objCycleDetail In colCycDetails
            If objCycleDetail.CustomProperties.toBeDeleted = True Then
                colCycDetails.Remove(CStr(objCycleDetail.Sku))
            End If
        Next

    End Sub
End Class

''' <summary>
''' One SKU line of a cycle count; the parent reference supplies the cycle id, warehouse and status
''' used when the line is saved.
''' </summary>
Public Class clsCycleDetail
    Private objParent As clsCycleCount
    Private intSku As Integer
    Private dblOriginalQty As Double
    Private dblActualQty As Double
    Private dblCost As Double
    Private dtCountDate As Date
    Public CustomProperties As New clsCustomProperties
    ''' <summary>
    ''' On Save, StatusNew rows are inserted and StatusModified rows are updated, while
    ''' StatusOriginal rows write nothing unless they are flagged for deletion.
    ''' </summary>
    Private objectStatus As eObjStatus

    Public Sub New(ByVal v_objParent As clsCycleCount, ByVal v_intSku As Integer)
        Dim sqlstr As String
        Dim rs As Recordset

        objParent = v_objParent

        sqlstr = "select orig_qty, actual_qty, cost, count_date " & _
                 " from cyc_detail " & _
                 " where cycle_id = " & objParent.CycleId & _
                 " and sku = " & v_intSku

        rs = getRs(sqlstr, False)
        ' Reads the stored row for this cycle and SKU; a missing row is reported through
        ' rvErrorHandler.
        If rs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "The cycle id & Sku do not exist.")
        End If

        intSku = v_intSku
        dblOriginalQty = CDbl(rs.Fields(0).Value)
        dblActualQty = CDbl(rs.Fields(1).Value)
        dblCost = CDbl(rs.Fields(2).Value)
        dtCountDate = CDate(rs.Fields(3).Value)
        rs.Close()

        objectStatus = eObjStatus.StatusOriginal
    End Sub
    Public Sub New(ByVal v_objParent As clsCycleCount, ByVal v_intSku As Integer, ByVal v_dblOrigQty As Double, _
                     ByVal v_dblActualQty As Double, ByVal v_dblCost As Double)
        objParent = v_objParent

        intSku = v_intSku
        dblOriginalQty = v_dblOrigQty
        dblActualQty = v_dblActualQty
        dblCost = v_dblCost
        dtCountDate = rv_global.SystemDate

        objectStatus = eObjStatus.StatusNew
    End Sub
    Public ReadOnly Property Sku() As Integer
        Get
            Sku = intSku
        End Get
    End Property
    Public Property OriginalQty() As Double
        Get
            OriginalQty = dblOriginalQty
        End Get
        Set(ByVal value As Double)
            dblOriginalQty = value
            ' A line that has not yet been inserted stays StatusNew, so Save still inserts it
            ' instead of updating a row that does not exist.
            If objectStatus <> eObjStatus.StatusNew Then objectStatus = eObjStatus.StatusModified
        End Set
    End Property
    Public Property ActualQty() As Double
        Get
            ActualQty = dblActualQty
        End Get
        Set(ByVal value As Double)
            dblActualQty = value
            ' Recording a new counted quantity also sets the count date to the system date.
            dtCountDate = rv_global.SystemDate
            If objectStatus <> eObjStatus.StatusNew Then objectStatus = eObjStatus.StatusModified
        End Set
    End Property

    Public ReadOnly Property Delta() As Double
        Get
            ' A positive delta means more stock was counted than expected; an original quantity of
            ' 10 and an actual quantity of 12 give +2.
            Delta = dblActualQty - dblOriginalQty
        End Get
    End Property
    Public Property Cost() As Double
        Get
            Cost = dblCost
        End Get
        Set(ByVal value As Double)
            dblCost = value
            If objectStatus <> eObjStatus.StatusNew Then objectStatus = eObjStatus.StatusModified
        End Set
    End Property
    Public ReadOnly Property CountDate() As Date
        Get
            CountDate = dtCountDate
        End Get
    End Property
    Public Sub Save()
        Dim sqlstr As String = ""
        Dim objInv As clsInventory
        If objectStatus = eObjStatus.StatusNew Then
            sqlstr = "insert into cyc_detail " & _
                     " ( cycle_id, sku, orig_qty, " & _
                     " actual_qty, cost, count_date ) " & _
                     "values ( " & _
                     objParent.CycleId & _
                     ", " & intSku & _
                     ", " & dblOriginalQty & _
                     ", " & dblActualQty & _
                     ", " & dblCost & _
                     ", '" & formatDate(dtCountDate) & "')"
        ElseIf objectStatus = eObjStatus.StatusModified Then
            sqlstr = "update cyc_detail " & _
                     " set  " & _
                     " orig_qty = " & dblOriginalQty & _
                     ", actual_qty = " & dblActualQty & _
                     ", cost = " & dblCost & _
                     ", count_date = '" & formatDate(dtCountDate) & "'" & _
                     " where cycle_id = " & objParent.CycleId & _
                     " and sku = " & intSku
        End If
        ' A deletion replaces whatever insert or update was chosen above.
        If CustomProperties.toBeDeleted = True Then
            sqlstr = "delete from cyc_detail " & _
                     " where cycle_id = " & objParent.CycleId & _
                     " and sku = " & intSku
        End If
        ' An unchanged, unflagged line leaves the statement empty, so nothing is sent to the
        ' database.
        If sqlstr <> "" Then
            execCmd(sqlstr)
        End If

        ' Once the parent is Completed, every kept line passes its original and actual quantities
        ' and the cycle id to clsInventory.CycleCount for the parent's warehouse, whether or not
        ' its own row changed.
        If objParent.Status = clsCycleCount.statusCompleted AndAlso CustomProperties.toBeDeleted = False Then
            objInv = New clsInventory(intSku, objParent.Wh)
            objInv.CycleCount(dblOriginalQty, dblActualQty, objParent.CycleId)
        End If
        ' After this reset, a later Save writes nothing for this line unless a setter changes it
        ' again.
        objectStatus = eObjStatus.StatusOriginal

    End Sub
End Class
