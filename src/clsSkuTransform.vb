''' <summary>
''' Builds and records an SKU transformation, in which stock of some SKUs in one warehouse is turned
''' into stock of others. A new object collects a reason, a type and a warehouse, then From and To
''' detail lines through AddFromSkuDetail and AddToSkuDetail. Save validates the object, takes a
''' number from the sku_xfm_head_seq sequence and inserts the header. It then has each
''' clsSkuXfmDetail insert itself and adjust inventory, and books any cost difference to a gain or
''' loss account. The numbered constructor reloads a saved transform for reading only, because Save
''' rejects any object that is not in StatusNew.
''' </summary>
Public Class clsSkuTransform
    ''' <summary>
    ''' Stays -1 until Save assigns a sequence number or the loading constructor sets it.
    ''' </summary>
    Private intTransformNo As Integer = -1
    Public Enum eXfmType
        OneToMany
        ManyToOne
    End Enum
    Private objReason As clsReason
    Private strNarration As String
    ''' <summary>
    ''' Defaults to OneToMany, and each Add call checks this value, so the type must be set before
    ''' lines are added. For example, under the default, adding a second From SKU calls
    ''' rvErrorHandler.
    ''' </summary>
    Private intXfmType As eXfmType = eXfmType.OneToMany
    ''' <summary>
    ''' -1 means no warehouse has been chosen, and fnValidateProperties rejects it.
    ''' </summary>
    Public Wh As Integer
    Public colFromXfmDetl As Collection
    Public colToXfmDetl As Collection
    Private objectStatus As eObjStatus = eObjStatus.StatusNew

    Public Sub New()
        objReason = Nothing
        Wh = -1
        strNarration = ""
        colFromXfmDetl = New Collection
        colToXfmDetl = New Collection
    End Sub

    Public Sub New(ByVal v_intTranformNo As Integer)

        Dim strSql As String
        Dim rs As ADODB.Recordset
        strSql = "select reason, narration, transform_type, wh " & _
                " from sku_xfm_head " & _
                " where transform_no = " & v_intTranformNo
        rs = getRs(strSql, False)
        If rs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "Sku Transform doesnt exist.")
        End If

        ' The header fields, including the type, are set before the detail rows are read, because
        ' the Add methods check the line count against intXfmType.
        intTransformNo = v_intTranformNo
        objReason = New clsReason(rs(0).Value)
        strNarration = rs(1).Value
        intXfmType = rs(2).Value
        Wh = rs(3).Value
        rs.Close()
        strSql = "select from_to, sku, qty " & _
                   " from sku_xfm_detail " & _
                   " where transform_no = " & v_intTranformNo
        rs = getRs(strSql, False)

        colFromXfmDetl = New Collection
        colToXfmDetl = New Collection

        Do While Not rs.EOF
            ' from_to holds the eXfmFromTo value, 0 for FromSku and 1 for ToSku. A row with any
            ' other value matches neither case and is skipped.
            Select Case CType(rs(0).Value, clsSkuXfmDetail.eXfmFromTo)
                Case clsSkuXfmDetail.eXfmFromTo.FromSku
                    AddFromSkuDetail(rs(1).Value, rs(2).Value)
                Case clsSkuXfmDetail.eXfmFromTo.ToSku
                    AddToSkuDetail(rs(1).Value, rs(2).Value)
            End Select

            rs.MoveNext()
        Loop
        rs.Close()
        ' Marks the object as loaded, so isNew returns False and a later Save call is rejected.
        objectStatus = eObjStatus.StatusOriginal
    End Sub

    Public Function isNew() As Boolean
        If objectStatus = eObjStatus.StatusNew Then
            Return True
        Else
            Return False
        End If
    End Function

    Public ReadOnly Property TransformNo() As Integer
        Get
            Return intTransformNo
        End Get
    End Property

    ''' <summary>
    ''' The reason is held as a clsReason built from the code. Setting a code replaces that object,
    ''' and ReasonDesc reads its description.
    ''' </summary>
    Public Property Reason() As Integer
        Get
            Return objReason.ReasonCode
        End Get
        Set(ByVal Value As Integer)
            objReason = New clsReason(Value)
        End Set
    End Property
    Public ReadOnly Property ReasonDesc() As String
        Get
            Return objReason.ReasonDescription
        End Get
    End Property

    Public Property TransformType() As eXfmType
        Get
            Return intXfmType
        End Get
        Set(ByVal Value As eXfmType)
            intXfmType = Value
        End Set
    End Property

    Public Sub AddFromSkuDetail(ByVal v_intSku As Integer, _
        ByVal v_dblQty As Double)

        ' Only the From side is capped here, and only for OneToMany, so ManyToOne accepts any
        ' number of From lines. Each detail keeps a reference to this transform for its own Save.
        If intXfmType = eXfmType.OneToMany And _
        colFromXfmDetl.Count > 0 Then
            rvErrorHandler(ERROR_USER_DEFINED, _
                        "For 'One To Many' " & _
                        "Transformation, only one " & _
                        "'From Sku' can exist")
        Else
            Dim objSkuXfmDetl As clsSkuXfmDetail
            objSkuXfmDetl = New clsSkuXfmDetail(Me, _
                                                v_intSku, _
                                                v_dblQty, _
                                                clsSkuXfmDetail.eXfmFromTo.FromSku)
            colFromXfmDetl.Add(objSkuXfmDetl)
        End If
    End Sub

    Public Sub AddToSkuDetail(ByVal v_intSku As Integer, _
        ByVal v_dblQty As Double)

        ' Mirrors AddFromSkuDetail: a ManyToOne transform may hold just one To line, while
        ' OneToMany takes any number.
        If intXfmType = eXfmType.ManyToOne And _
        colToXfmDetl.Count > 0 Then
            rvErrorHandler(ERROR_USER_DEFINED, _
                        "For 'Many To One' " & _
                        "Transformation, only one " & _
                        "'To Sku' can exist")
        Else
            Dim objSkuXfmDetl As clsSkuXfmDetail
            objSkuXfmDetl = New clsSkuXfmDetail(Me, _
                                                v_intSku, _
                                                v_dblQty, _
                                                clsSkuXfmDetail.eXfmFromTo.ToSku)
            colToXfmDetl.Add(objSkuXfmDetl)
        End If
    End Sub

    Public Sub Save()
        ' Running totals of quantity times unit cost for each side. Example: 2 From units costing
        ' 50 give 100, and 3 To units costing 30 give 90.
        Dim lngCostFromXfmDetl As Double = 0
        Dim lngCostToXfmDetl As Double = 0

        If objectStatus <> eObjStatus.StatusNew Then
            rvErrorHandler(ERROR_USER_DEFINED, "Existing Transform cannot be saved.")
        End If

        If fnValidateProperties() = False Then
            Exit Sub
        End If

        ' The number is taken before any insert, because each detail's Save writes
        ' objParent.TransformNo into its row and passes it to the inventory update.
        intTransformNo = rvDbFunct.getNextSeqNo("sku_xfm_head_seq")
        Dim strSql As String
        strSql = "insert into sku_xfm_head " & _
                 "(transform_no, " & _
                   "reason, " & _
                   "narration, " & _
                   "transform_type, " & _
                   "wh, " & _
                   "last_updated_by, " & _
                    "last_update_time) " & _
                " values ( " & _
                 intTransformNo & ", " & _
                 objReason.ReasonCode & ", '" & _
                 DBS(strNarration) & "', " & _
                 intXfmType & ", " & _
                 Wh & ", " &
                 "'" & DBS(rv_global.CurUserId) & "', " & _
                 rv_global.SystemDateSql() & _
                 ") "
        execCmd(strSql)

        Dim objSkuXfmDetl As clsSkuXfmDetail
        For Each objSkuXfmDetl In colFromXfmDetl
            ' The unit cost comes from a clsProduct built for the SKU at this point. Each line is
            ' costed and then saved, one at a time.
            lngCostFromXfmDetl += objSkuXfmDetl.Qty * objSkuXfmDetl.getCost
            objSkuXfmDetl.Save()
        Next

        Dim objSkuXfmDetl1 As clsSkuXfmDetail
        For Each objSkuXfmDetl1 In colToXfmDetl
            lngCostToXfmDetl += objSkuXfmDetl1.Qty * objSkuXfmDetl1.getCost
            objSkuXfmDetl1.Save()
        Next

        ' Differences under 0.00999 count as balanced, and no account entry is made. With totals
        ' of 100 and 90, the difference of 10 goes on to be booked.
        If Math.Abs(lngCostToXfmDetl - lngCostFromXfmDetl) < 0.00999 Then
            Exit Sub
        End If


        Dim objAcctTran As clsAccountTran
        ' Higher output cost books a transform gain, and lower books a transform loss. The amount
        ' is always positive. In the example, 10 is booked as a loss.
        If lngCostToXfmDetl > lngCostFromXfmDetl Then
            objAcctTran = New clsAccountTran(AccountMaster.eAcctCodes.acctXfmGain)
        Else
            objAcctTran = New clsAccountTran(AccountMaster.eAcctCodes.acctXfmLoss)
        End If

        ' The entry carries the transform number as XrefNo and uses the transform's warehouse.
        ' PartyId is fixed at -1.
        objAcctTran.PartyId = -1
        objAcctTran.XrefNo = intTransformNo
        objAcctTran.Wh = Wh
        objAcctTran.TranAmount = Math.Abs(lngCostToXfmDetl - lngCostFromXfmDetl)
        objAcctTran.Save(Nothing)

    End Sub
    ''' <summary>
    ''' Reports each problem through rvErrorHandler. A reason must be set. OneToMany needs exactly
    ''' one From line and at least one To line, and ManyToOne needs the reverse. A warehouse must be
    ''' chosen. The function then returns True.
    ''' </summary>
    Private Function fnValidateProperties() As Boolean

        If objReason Is Nothing Then
            rvErrorHandler(ERROR_USER_DEFINED, _
                "Reason is mandatory")
        End If

        Select Case intXfmType
            Case eXfmType.OneToMany
                If Not colFromXfmDetl.Count = 1 Then
                    rvErrorHandler(ERROR_USER_DEFINED, _
                        "Invalid From SKU for One-To-Many Transform")
                End If
                If colToXfmDetl.Count = 0 Then
                    rvErrorHandler(ERROR_USER_DEFINED, _
                        "Atleast one 'To' SKU needed One-To-Many Transform")
                End If
            Case eXfmType.ManyToOne
                If colFromXfmDetl.Count = 0 Then
                    rvErrorHandler(ERROR_USER_DEFINED, _
                        "Atleast one 'Fromo' SKU needed Many-To-One Transform")
                End If
                If Not colToXfmDetl.Count = 1 Then
                    rvErrorHandler(ERROR_USER_DEFINED, _
                        "Invalid To SKU for Many-To-One Transform")
                End If
        End Select

        If Wh = -1 Then
            rvErrorHandler(ERROR_USER_DEFINED, _
                "Warehouse must be spacified.")
        End If

        Return True
    End Function


End Class
