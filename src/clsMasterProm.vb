''' <summary>
''' Models a sales promotion of two kinds, threshold or mix-and-match, and works out the discount it
''' gives on a sale. A promotion is either loaded by number from promo_head plus promo_threshold or
''' promo_mix_match, or built empty and filled through the property setters, setThresholdProm and
''' addMixMatchItem. getPromoGain picks the path by type. The rule objects use up promotionable
''' quantity on the sale's line items inside the sale's PromoBookMark start, commit and rollback
''' calls, and each positive gain is recorded per SKU through addPromoLineItem. Save writes the head
''' row and then has each child rule, a clsThresProm or clsMixMatchProm holding a reference back to
''' this master, write its own row.
''' </summary>
Public Class clsMasterProm

    ''' <summary>
    ''' Stored in promo_head.promo_type as its integer value through string concatenation, so
    ''' Threshold is 0 and MixMatch is 1; reordering the members would change what existing rows
    ''' mean.
    ''' </summary>
    Public Enum ePromType
        Threshold
        MixMatch
    End Enum

    ''' <summary>
    ''' Written to promo_mix_match.buy_get as 0 for PromBuy and 1 for PromGet, and used to choose
    ''' which of the two mix-match collections an item joins.
    ''' </summary>
    Public Enum ePromBuyGet
        PromBuy
        PromGet
    End Enum


    Private intPromNum As Integer
    Private intPromType As ePromType
    Private strPromDesc As String
    Private objThresProm As clsThresProm
    ''' <summary>
    ''' Both mix-match collections are keyed by CStr(Sku), so each SKU can appear at most once in
    ''' the buy list and once in the get list.
    ''' </summary>
    Private colMixMatchBuy As Collection
    Private colMixMatchGet As Collection
    ''' <summary>
    ''' Kept in promo_head.discount_bitmap; this class only loads, exposes and saves it.
    ''' </summary>
    Public intDiscountBitmap As Integer
    Public StartDate As Date
    Public EndDate As Date

    ''' <summary>
    ''' Accumulated promotion gain per sale SKU, keyed by CStr(SkuNo); filled during getPromoGain
    ''' and emptied by ResetToOriginal.
    ''' </summary>
    Private colLineItems As Collection

    ''' <summary>
    ''' Starts as StatusNew and becomes StatusOriginal after a load or a Save; this decides insert
    ''' versus update and whether PromType and PromNum may still change.
    ''' </summary>
    Private objectStatus As eObjStatus = eObjStatus.StatusNew

    ''' <summary>
    ''' Empty promotion for creation; the mix-match collections are created later by the PromType
    ''' setter when MixMatch is chosen.
    ''' </summary>
    Sub New()
        intDiscountBitmap = 0
        colLineItems = New Collection
    End Sub

    ''' <summary>
    ''' Loads the head row, then the detail rows that match the stored type. On a missing head or
    ''' missing details rvErrorHandler is called, and objectStatus is left at StatusNew.
    ''' </summary>
    Sub New(ByVal v_intPromNum As Integer)
        Dim rsTmp As ADODB.Recordset
        Dim strSQL As String

        strSQL = "select description, promo_type, start_date, end_date, discount_bitmap from promo_head " & _
                     " where promo_no = " & v_intPromNum

        rsTmp = getRs(strSQL, False)

        ' If no head row exists, nothing is assigned, including colLineItems.
        If rsTmp.EOF Then
            rsTmp.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Promotion doesnt exist")
        Else
            intPromNum = v_intPromNum
            strPromDesc = rsTmp.Fields(0).Value
            ' The integer column converts straight into the enum, so 0 gives Threshold and any
            ' other stored value takes the mix-match branch below.
            intPromType = rsTmp.Fields(1).Value
            Me.StartDate = rsTmp.Fields(2).Value
            Me.EndDate = rsTmp.Fields(3).Value
            intDiscountBitmap = rsTmp.Fields(4).Value

            colLineItems = New Collection

            rsTmp.Close()

            ' A threshold promotion reads only the first promo_threshold row; any further rows for
            ' the same number are ignored.
            If intPromType = ePromType.Threshold Then


                strSQL = "select sku, buy_qty, get_qty, percent from promo_threshold" & _
                            " where promo_no = " & intPromNum

                rsTmp = getRs(strSQL, False)

                If rsTmp.EOF Then
                    rsTmp.Close()
                    rvErrorHandler(ERROR_USER_DEFINED, "Promotion details doesnt exist")
                    Exit Sub
                End If

                Me.setThresholdProm(rsTmp.Fields(0).Value, _
                                rsTmp.Fields(1).Value, _
                                rsTmp.Fields(2).Value, _
                                rsTmp.Fields(3).Value)

                rsTmp.Close()

            Else

                ' Created here rather than in PromType, because loading assigns intPromType
                ' directly and never goes through that setter.
                colMixMatchBuy = New Collection
                colMixMatchGet = New Collection

                strSQL = "select buy_get, sku, qty, percent  from promo_mix_match" & _
                        " where promo_no = " & intPromNum

                rsTmp = getRs(strSQL, False)

                If rsTmp.EOF Then
                    rsTmp.Close()
                    rvErrorHandler(ERROR_USER_DEFINED, "Promotion details doesnt exist")
                    Exit Sub
                End If

                ' Each row goes through addMixMatchItem, so a row whose buy_get and SKU pair
                ' repeats would fail on the duplicate collection key.
                Do While Not rsTmp.EOF
                    Me.addMixMatchItem(rsTmp.Fields(0).Value, _
                                   rsTmp.Fields(1).Value, _
                                   rsTmp.Fields(2).Value, _
                                   rsTmp.Fields(3).Value)

                    rsTmp.MoveNext()
                Loop

                rsTmp.Close()

            End If

            ' Set only after every detail row is read, so a promotion with missing details still
            ' counts as new.
            objectStatus = eObjStatus.StatusOriginal
        End If

    End Sub

    Property PromType() As ePromType
        Get
            Return intPromType
        End Get
        Set(ByVal Value As ePromType)
            ' The type is fixed once the promotion exists in the database; choosing MixMatch
            ' replaces both collections with empty ones, discarding items added earlier.
            If objectStatus = eObjStatus.StatusNew Then
                intPromType = Value
                If Value = ePromType.MixMatch Then
                    colMixMatchBuy = New Collection
                    colMixMatchGet = New Collection
                End If
            Else
                rvErrorHandler(ERROR_USER_DEFINED, _
                "Promotion Type cant be modified once created.")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Child rules check this during their own Save to choose between insert and update.
    ''' </summary>
    ReadOnly Property isNewPromo() As Boolean
        Get
            If objectStatus = eObjStatus.StatusNew Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Property PromNum() As Integer
        Get
            Return intPromNum
        End Get
        Set(ByVal value As Integer)
            ' The number is the key of every detail row, so it can only be set before the first
            ' Save.
            If objectStatus = eObjStatus.StatusNew Then
                intPromNum = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, _
                "Promotion Number cant be modified once created.")
            End If
        End Set
    End Property

    Property PromDesc() As String
        Get
            Return strPromDesc
        End Get
        Set(ByVal value As String)
            strPromDesc = value
        End Set
    End Property

    ReadOnly Property DiscountBitmap() As Integer
        Get
            Return intDiscountBitmap
        End Get
    End Property

    ''' <summary>
    ''' Replaces any earlier threshold rule with a new clsThresProm tied to this master; the
    ''' quantities are doubles, so fractional amounts are kept.
    ''' </summary>
    Public Sub setThresholdProm(ByVal v_intSku As Integer, _
                                    ByVal v_dblBuyQty As Double, _
                                    ByVal v_dblGetQty As Double, _
                                    ByVal v_dblGetPercent As Double)

        If intPromType = ePromType.MixMatch Then
            rvErrorHandler(ERROR_USER_DEFINED, _
            "Invalid operation. Cant set Threshold data for MixMatch promotion")
        End If

        objThresProm = New clsThresProm(Me)
        With objThresProm
            .SKU = v_intSku
            .BuyQty = v_dblBuyQty
            .GetQty = v_dblGetQty
            .GetPercent = v_dblGetPercent
        End With

    End Sub

    ''' <summary>
    ''' When the type is not Threshold, the function reaches its end without a Return, so it yields
    ''' Nothing whenever rvErrorHandler returns.
    ''' </summary>
    Public Function getThresholdProm() As clsThresProm

        If intPromType = ePromType.Threshold Then
            Return objThresProm
        Else
            rvErrorHandler(ERROR_USER_DEFINED, _
            "For non-Threshold promotion, this is an illegal operation")
        End If

    End Function

    ''' <summary>
    ''' For a threshold promotion only its single SKU is compared; otherwise the buy list is
    ''' searched, then the get list, and the default False is returned if neither matches.
    ''' </summary>
    Public Function isSkuExists(ByVal v_intSku As Integer) As Boolean
        Dim tmpObj As clsMixMatchProm

        If intPromType = ePromType.Threshold Then
            If objThresProm.SKU = v_intSku Then
                Return True
            Else
                Return False
            End If
        End If

        For Each tmpObj In colMixMatchBuy
            If tmpObj.Sku = v_intSku Then
                Return True
            End If
        Next

        For Each tmpObj In colMixMatchGet
            If tmpObj.Sku = v_intSku Then
                Return True
            End If
        Next

    End Function

    ''' <summary>
    ''' Percent defaults to 0, which suits buy items, since only get items use Percent when gain is
    ''' computed.
    ''' </summary>
    Public Sub addMixMatchItem(ByVal v_BuyGet As ePromBuyGet, _
                               ByVal v_intSku As Integer, _
                               ByVal v_dblQty As Double, _
                               Optional ByVal v_dblPercent As Double = 0.0)

        Dim tmpVar As New clsMixMatchProm(Me)

        With tmpVar
            .BuyGet = v_BuyGet
            .Sku = v_intSku
            .Qty = v_dblQty
            .Percent = v_dblPercent
        End With

        ' Any BuyGet value other than PromBuy lands in the get list.
        If v_BuyGet = ePromBuyGet.PromBuy Then
            colMixMatchBuy.Add(tmpVar, CStr(tmpVar.Sku))
        Else
            colMixMatchGet.Add(tmpVar, CStr(tmpVar.Sku))
        End If

    End Sub

    Public Function getMixMatchBuy() As Collection

        If intPromType = ePromType.MixMatch Then
            Return colMixMatchBuy
        Else
            rvErrorHandler(ERROR_USER_DEFINED, _
            "For non-MixMatch promotion, this is an illegal operation")
        End If

    End Function

    Public Function getMixMatchGet() As Collection

        If intPromType = ePromType.MixMatch Then
            Return colMixMatchGet
        Else
            rvErrorHandler(ERROR_USER_DEFINED, _
            "For non-MixMatch promotion, this is an illegal operation")
        End If

    End Function

    ''' <summary>
    ''' Clears only the recorded per-SKU gains; the rule definitions are kept, so the promotion can
    ''' be evaluated again on a fresh pass.
    ''' </summary>
    Public Sub ResetToOriginal()
        colLineItems.Clear()
    End Sub

    ''' <summary>
    ''' Merges gains per SKU: a second gain for the same SKU is added through AddPromoGain on the
    ''' existing entry instead of creating another one.
    ''' </summary>
    Public Sub addPromoLineItem(ByVal v_objSaleLineItem As clsSaleLineItem, _
                        ByVal v_dblPromoGain As Double)
        Dim objPromoLineItem As clsPromoLineItem = Nothing

        If colLineItems.Contains(CStr(v_objSaleLineItem.SkuNo)) Then
            objPromoLineItem = colLineItems(CStr(v_objSaleLineItem.SkuNo))
            objPromoLineItem.AddPromoGain(v_dblPromoGain)
        Else
            ' Only the first gain for a SKU creates a clsPromoLineItem, holding that gain and the
            ' sale line it came from.
            objPromoLineItem = New clsPromoLineItem(-1, Me, v_dblPromoGain, v_objSaleLineItem)
            colLineItems.Add(objPromoLineItem, CStr(v_objSaleLineItem.SkuNo))
        End If

    End Sub

    Public Function getPromoLineItems() As Collection
        Return colLineItems
    End Function

    Public Function getPromoLineItem(ByVal v_intSku As Integer) As clsPromoLineItem
        If colLineItems.Contains(CStr(v_intSku)) Then
            Return colLineItems(CStr(v_intSku))
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Returns the total discount and records per-SKU gains as a side effect. ApplyOnlyOnce stops
    ''' after the first successful application instead of repeating while the sale still qualifies.
    ''' </summary>
    Public Function getPromoGain(ByVal objSales As clsSale, _
                                 ByVal ApplyOnlyOnce As Boolean) As Double
        Dim dblPromoGain As Double = 0

        If intPromType = ePromType.Threshold Then
            dblPromoGain = getPromoGainThreshold(objSales, ApplyOnlyOnce)
        Else
            dblPromoGain = getPromoGainMixMatch(objSales, ApplyOnlyOnce)
        End If

        Return dblPromoGain

    End Function

    ''' <summary>
    ''' For each sales-type line, keeps applying the rule while PromoBookMarkStart returns True.
    ''' Each try is committed when its gain exceeds 0.01 and rolled back otherwise. Example: BuyQty
    ''' 2, GetQty 1, GetPercent 50, promotionable quantity 5 at price 10. The first try consumes 2
    ''' plus 1 and gains 5. The second consumes 2, leaves 0 to get, gains 0 and is rolled back, so
    ''' the total is 5.
    ''' </summary>
    Private Function getPromoGainThreshold(ByVal objSales As clsSale, _
                                           ByVal ApplyOnlyOnce As Boolean) As Double

        Dim objSaleLineItem As clsSaleLineItem
        Dim dblTmpPromVal As Double
        Dim dblPromoGain As Double = 0

        ' Lines of other item types are skipped.
        For Each objSaleLineItem In objSales.colSaleReturnLineItems


            If objSaleLineItem.ItemType = clsSale.eLineItemType.Sales Then
                Do While objSales.PromoBookMarkStart()

                    If objThresProm.CheckIfQualifies(objSaleLineItem) Then

                        dblTmpPromVal = objThresProm.GetPromoGain(objSaleLineItem)

                        If dblTmpPromVal > 0.01 Then
                            dblPromoGain += dblTmpPromVal
                            addPromoLineItem(objSaleLineItem, dblTmpPromVal)
                            objSales.PromoBookMarkCommit()
                            ' Exit For leaves both the Do loop and the For Each over lines, so at
                            ' most one gain is applied across the whole sale.
                            If ApplyOnlyOnce Then
                                Exit For
                            End If
                        Else
                            objSales.PromoBookMarkRollback()
                            Exit Do
                        End If
                    Else
                        objSales.PromoBookMarkRollback()
                        Exit Do
                    End If
                Loop
            End If
        Next

        Return dblPromoGain

    End Function

    ''' <summary>
    ''' Returns Nothing when the SKU is not in the chosen list; any BuyGet other than PromBuy
    ''' searches the get list.
    ''' </summary>
    Public Function getMixMatchObject(ByVal v_intBuyGet As ePromBuyGet, ByVal v_intSku As Integer) As clsMixMatchProm
        Dim tmpObj As clsMixMatchProm = Nothing

        If v_intBuyGet = ePromBuyGet.PromBuy Then
            If colMixMatchBuy.Contains(CStr(v_intSku)) Then
                tmpObj = colMixMatchBuy(CStr(v_intSku))
            End If
        Else
            If colMixMatchGet.Contains(CStr(v_intSku)) Then
                tmpObj = colMixMatchGet(CStr(v_intSku))
            End If
        End If

        Return tmpObj

    End Function

    ''' <summary>
    ''' Each round starts a bookmark and requires every buy item to find a qualifying line, using up
    ''' its quantity. Only then are get-item gains summed. A summed gain above 0.01 is committed and
    ''' a new round starts; otherwise the round is rolled back. An empty buy list always qualifies,
    ''' so gains then depend only on the get items.
    ''' </summary>
    Private Function getPromoGainMixMatch(ByVal objSales As clsSale, _
                                          ByVal ApplyOnlyOnce As Boolean) As Double

        Dim objPromo As clsMixMatchProm
        Dim bolStatus As Boolean = True

        Dim dblPromoGain As Double = 0

        objSales.PromoBookMarkStart()

        ' A single failing buy item rolls back the bookmark and sets bolStatus False, so the gain
        ' loop never runs.
        For Each objPromo In colMixMatchBuy
            If Not objPromo.CheckIfQualifies(objSales.colSaleReturnLineItems) Then
                bolStatus = False
                objSales.PromoBookMarkRollback()
                Exit For
            End If
        Next

        dblPromoGain = 0

        Do While bolStatus
            Dim dblTmpPromGain As Double

            dblTmpPromGain = 0
            ' Get items add their gains to colLineItems through addPromoLineItem even in a round
            ' that is later rolled back.
            For Each objPromo In colMixMatchGet
                dblTmpPromGain += objPromo.GetPromoGain(objSales.colSaleReturnLineItems)
            Next

            If dblTmpPromGain > 0.01 Then
                dblPromoGain += dblTmpPromGain
                objSales.PromoBookMarkCommit()
                If ApplyOnlyOnce Then Exit Do
            Else
                bolStatus = False
                objSales.PromoBookMarkRollback()
                Exit Do
            End If

            ' Before the next round, buy items must qualify again against the quantity left, so
            ' each round uses up a further full set of buy quantities.
            objSales.PromoBookMarkStart()
            For Each objPromo In colMixMatchBuy
                If Not objPromo.CheckIfQualifies(objSales.colSaleReturnLineItems) Then
                    bolStatus = False
                    objSales.PromoBookMarkRollback()
                    Exit For
                End If
            Next
        Loop


        Return dblPromoGain
    End Function

    ''' <summary>
    ''' The head row is written before the child rows so they can refer to PromNum.
    ''' </summary>
    Public Sub Save()

        If objectStatus = eObjStatus.StatusNew Then
            ' insert new promotion
            subInsertPromo()

        Else
            ' update promotion
            subUpdatePromo()
        End If

        ' Only the threshold rule or the mix-match items are saved, according to the type.
        If intPromType = ePromType.Threshold Then
            objThresProm.Save()
        Else
            Dim objPromo As clsMixMatchProm

            For Each objPromo In colMixMatchBuy
                objPromo.Save()
            Next

            For Each objPromo In colMixMatchGet
                objPromo.Save()
            Next

            ' Runs after the child Saves, so items flagged deleted have already issued their
            ' delete statements before they leave the collections.
            subCleanUpMixMatch()

        End If

        ' Must come after the child saves: clsThresProm.Save reads isNewPromo, and setting this
        ' earlier would make it update a row that was never inserted.
        objectStatus = eObjStatus.StatusOriginal
    End Sub

    Private Sub subInsertPromo()
        Dim strSQL As String

        ' Dates use rv_global.DateFormat inside quotes, while SystemDateSql is placed unquoted as
        ' an SQL expression; the description is passed through DBS.
        strSQL = "insert into promo_head (promo_no, description, promo_type, discount_bitmap, " & _
                 "start_date, end_date, last_updated_by, last_update_time)  " & _
                 "values ( " & intPromNum & ", '" & DBS(strPromDesc) & "', " & intPromType & _
                 ", " & intDiscountBitmap & ", '" & Format(StartDate, rv_global.DateFormat) & "', '" & _
                 Format(EndDate, rv_global.DateFormat) & "', '" & rv_global.CurUserId & "', " & _
                 rv_global.SystemDateSql & " )"

        execCmd(strSQL)
    End Sub

    ''' <summary>
    ''' promo_type and promo_no are not updated, in line with the setters that lock them once
    ''' created.
    ''' </summary>
    Private Sub subUpdatePromo()
        Dim strSQL As String

        strSQL = "update promo_head set  description = '" & DBS(strPromDesc) & _
                            "' , discount_bitmap = " & intDiscountBitmap & _
                            ", start_date = '" & Format(StartDate, rv_global.DateFormat) & "' ," & _
                            " end_date = '" & Format(EndDate, rv_global.DateFormat) & "' ," & _
                            " last_updated_by = '" & rv_global.CurUserId & "' ," & _
                            " last_update_time = " & rv_global.SystemDateSql & _
                            " where promo_no = " & intPromNum

        execCmd(strSQL)
    End Sub

    ''' <summary>
    ''' Drops items whose quantity marks them deleted, so later saves no longer see them.
    ''' </summary>
    Private Sub subCleanUpMixMatch()
        Dim objPromo As clsMixMatchProm

        For Each objPromo In colMixMatchBuy
            If objPromo.isDeleted Then
                colMixMatchBuy.Remove(CStr(objPromo.Sku))
            End If
        Next
        For Each objPromo In colMixMatchGet
            If objPromo.isDeleted Then
                colMixMatchGet.Remove(CStr(objPromo.Sku))
            End If
        Next
    End Sub

End Class


''' <summary>
''' Threshold rule: for every BuyQty of the SKU bought, up to GetQty more units get GetPercent off
''' their actual price.
''' </summary>
Public Class clsThresProm
    Private objParent As clsMasterProm

    Sub New(ByVal v_objMasterProm As clsMasterProm)
        objParent = v_objMasterProm
    End Sub

    ''' <summary>
    ''' Declared Long while the master passes an Integer SKU; the value widens without loss.
    ''' </summary>
    Public SKU As Long
    Public BuyQty As Double
    Public GetQty As Double
    Public GetPercent As Double

    ''' <summary>
    ''' Has a side effect on success: it reduces the line's promotionable quantity by BuyQty, so it
    ''' must be called before GetPromoGain on the same line.
    ''' </summary>
    Public Function CheckIfQualifies(ByVal objSalesLineItem As clsSaleLineItem) As Boolean
        If objSalesLineItem.SkuNo <> SKU Then
            Return False
        End If

        ' An exact match qualifies, so quantity 2 with BuyQty 2 passes and leaves 0.
        If objSalesLineItem.PromotionableQty >= BuyQty Then
            objSalesLineItem.ReducePromotionableQty(BuyQty)
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Takes the smaller of GetQty and the remaining promotionable quantity and uses it up. The
    ''' gain is that quantity times ActualPrice times GetPercent / 100; for example, 1 × 10 × 50 /
    ''' 100 = 5.
    ''' </summary>
    Public Function GetPromoGain(ByVal objSaleLineItem As clsSaleLineItem) As Double
        Dim dblGetQty As Double

        ' An untouched promotionable quantity equal to Qty is taken to mean CheckIfQualifies has
        ' not yet consumed anything from the line.
        If objSaleLineItem.Qty = objSaleLineItem.PromotionableQty Then
            rvErrorHandler(ERROR_USER_DEFINED, _
                "Programmer error, function called before calling CheckIfQualifies()")
        End If

        ' When the remaining quantity is 0, dblGetQty is 0 and the gain is 0, which the master
        ' treats as a failed try.
        If objSaleLineItem.PromotionableQty > GetQty Then
            dblGetQty = GetQty
        Else
            dblGetQty = objSaleLineItem.PromotionableQty
        End If
        objSaleLineItem.ReducePromotionableQty(dblGetQty)

        Return dblGetQty * objSaleLineItem.ActualPrice * GetPercent / 100
    End Function

    ''' <summary>
    ''' Insert versus update follows the master's new status, so it must run before the master marks
    ''' itself original.
    ''' </summary>
    Public Sub Save()
        Dim strSQL As String

        If objParent.isNewPromo Then
            strSQL = "insert into promo_threshold ( promo_no, sku, buy_qty, get_qty, percent ) " & _
                     "values ( " & objParent.PromNum & ", " & SKU & ", " & BuyQty & _
                     ", " & GetQty & ", " & GetPercent & ")"
        Else

            ' The update matches on promo_no alone, because a threshold promotion has one detail
            ' row.
            strSQL = " update promo_threshold" & _
                     " set   sku = " & SKU & "," & _
                     " buy_qty = " & BuyQty & "," & _
                     " get_qty = " & GetQty & "," & _
                     " percent = " & GetPercent & _
                     " where promo_no = " & objParent.PromNum

        End If
        execCmd(strSQL)
    End Sub

End Class

''' <summary>
''' One mix-match entry: a buy item sets a quantity of a SKU that must be present, and a get item
''' gives Percent off up to Qty units of its SKU.
''' </summary>
Public Class clsMixMatchProm

    Private objParent As clsMasterProm

    Sub New(ByVal v_objMasterProm As clsMasterProm)
        objParent = v_objMasterProm
    End Sub

    Public BuyGet As clsMasterProm.ePromBuyGet
    Public Sku As Integer
    Public Qty As Double
    Public Percent As Double

    ''' <summary>
    ''' Uses the first sales line of the SKU with at least Qty promotionable units and reduces that
    ''' line by Qty; quantity is not combined across several lines of the same SKU.
    ''' </summary>
    Public Function CheckIfQualifies(ByVal colSaleLineItems As Collection) As Boolean
        Dim tmpVar As clsSaleLineItem

        For Each tmpVar In colSaleLineItems
            If tmpVar.ItemType = clsSale.eLineItemType.Sales And _
                tmpVar.SkuNo = Me.Sku And _
                tmpVar.PromotionableQty >= Me.Qty Then
                tmpVar.ReducePromotionableQty(Me.Qty)
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Unlike CheckIfQualifies, this visits every matching line. Each line contributes up to Qty
    ''' units at ActualPrice × Percent / 100. For example, Qty 2 at 20% on two lines of price 5 with
    ''' 3 and 1 units gives 2 and 1 units, so the gain is 2 + 1 = 3.
    ''' </summary>
    Public Function GetPromoGain(ByVal colSaleLineItems As Collection) As Double
        Dim tmpVar As clsSaleLineItem
        Dim dblQty As Double
        Dim dblPromoGain As Double = 0

        For Each tmpVar In colSaleLineItems
            If tmpVar.ItemType = clsSale.eLineItemType.Sales And _
                tmpVar.SkuNo = Me.Sku And tmpVar.PromotionableQty > 0 Then

                If tmpVar.PromotionableQty > Me.Qty Then
                    dblQty = Me.Qty
                Else
                    dblQty = tmpVar.PromotionableQty
                End If

                tmpVar.ReducePromotionableQty(dblQty)
                dblPromoGain += tmpVar.ActualPrice * dblQty * Percent / 100

                ' Each line's gain is also recorded against the master's per-SKU totals.
                objParent.addPromoLineItem(tmpVar, tmpVar.ActualPrice * dblQty * Percent / 100)
            End If
        Next

        Return dblPromoGain

    End Function

    ''' <summary>
    ''' A quantity at or below the deletion limit issues a delete. Otherwise an update is used if
    ''' the row already exists, or an insert if it does not. This check does not rely on the
    ''' master's status.
    ''' </summary>
    Public Sub Save()
        Dim strSQL As String

        If isDeleted() Then
            strSQL = " delete from promo_mix_match " & _
                     " where promo_no = " & objParent.PromNum & _
                     " and   sku = " & Sku & _
                     " and   buy_get = " & BuyGet

        ElseIf isExistsInDatabase() Then
            strSQL = " update promo_mix_match" & _
                     " set  qty = " & Qty & "," & _
                     " percent = " & Percent & _
                     " where promo_no = " & objParent.PromNum & _
                     " and   sku = " & Sku & _
                     " and   buy_get = " & BuyGet
        Else
            strSQL = "insert into promo_mix_match  " & _
                     "(promo_no, buy_get,   sku, qty, percent ) " & _
                     "values ( " & objParent.PromNum & ", " & BuyGet & _
                             ", " & Sku & ", " & Qty & ", " & Percent & ") "

        End If
        execCmd(strSQL)
    End Sub

    ''' <summary>
    ''' Looks up the row by promo_no, SKU and buy_get, which are the same keys used by the delete
    ''' and update statements.
    ''' </summary>
    Private Function isExistsInDatabase() As Boolean
        Dim rsTmp As ADODB.Recordset
        Dim strSQL As String

        strSQL = "select 1 from promo_mix_match " & _
                 " where promo_no = " & objParent.PromNum & _
                 " and   sku = " & Sku & _
                 " and   buy_get = " & BuyGet

        rsTmp = getRs(strSQL, False)

        If rsTmp.EOF Then
            isExistsInDatabase = False
        Else
            isExistsInDatabase = True
        End If

        rsTmp.Close()
    End Function

    ''' <summary>
    ''' Quantities up to 0.00999 count as deleted, so setting Qty to 0 marks an item for removal at
    ''' the next Save.
    ''' </summary>
    Public Function isDeleted() As Boolean
        If Qty > 0.00999 Then
            Return False
        Else
            Return True
        End If
    End Function

End Class
