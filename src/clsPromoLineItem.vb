''' <summary>
''' Records one promotion applied to a sale line item: the promotion, its accumulated amount, how
''' many times it was applied, the tax on that amount, and whether it reverses an earlier promotion
''' for a return. It is built in three ways. A sale builds it fresh and grows it with AddPromoGain
''' on each further application. It can also be loaded from lineitem_promo, or derived from an
''' original promo line in proportion to returned applications. Save inserts a row linking the bill,
''' this sequence number and the parent line's sequence number.
''' </summary>
Public Class clsPromoLineItem

    Public SeqNo As Integer ' Prevailing Seq No of the LineItem
    Private objPromotion As clsMasterProm
    Private dblPromoAmount As Double
    ''' <summary>
    ''' Number of applications behind dblPromoAmount. It starts at 1 for a new item and is the
    ''' divisor for per-application shares in the return constructor.
    ''' </summary>
    Private intApplyCount As Integer

    Public intFlag As Integer = 0

    Public intAllowedDiscounts As Integer
    ''' <summary>
    ''' Yes marks a reversal for a return. It drives isNegatingPromtion and the sign printed for
    ''' Amount.
    ''' </summary>
    Private isReturn As eDbYesNo = eDbYesNo.No
    Private dblTax As Double
    Private objParent As clsSale
    Private objParentLineItem As clsSaleLineItem

    Private objectStatus As modCommon.eObjStatus

    ''' <summary>
    ''' First application on a sale line. Tax is zero when the product's price includes VAT,
    ''' otherwise amount times VAT percent; for example 10.00 at 5 percent gives 0.50.
    ''' </summary>
    Public Sub New(ByVal v_intSeqNo As Integer, ByVal v_objPromotion As clsMasterProm, ByVal v_dblPromoAmt As Double, ByVal objSaleLineItem As clsSaleLineItem)
        SeqNo = v_intSeqNo

        objPromotion = v_objPromotion
        dblPromoAmount = v_dblPromoAmt
        intApplyCount = 1

        objParent = objSaleLineItem.Parent
        objParentLineItem = objSaleLineItem

        Dim objSku As clsProduct
        objSku = objSaleLineItem.getSku
        If objSku.VatIncluded Then
            dblTax = 0
        Else
            dblTax = dblPromoAmount * objSku.vatPercent / 100
        End If

        isReturn = eDbYesNo.No

        objectStatus = eObjStatus.StatusNew
    End Sub

    Public Sub New(ByVal objSaleLineItem As clsSaleLineItem, ByVal v_intSeqNo As Integer)

        Dim rsResultSet As ADODB.Recordset
        Dim strSql As String

        strSql = "select promo_id, apply_count, amount, tax, isReturn, ref_seq_no " & _
        " from lineitem_promo " & _
        " where bill_no = " & objSaleLineItem.Parent.BillNo & " and seq_no = " & v_intSeqNo
        ' Looks up the row by the parent line's bill and this sequence number. With no row, the
        ' error is raised and the constructor returns with the fields unset.
        rsResultSet = getRs(strSql, False)

        If rsResultSet.EOF() Then
            rsResultSet.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Promo Lineitem doesnt exist")
            Exit Sub
        End If

        SeqNo = v_intSeqNo
        ' The promotion master is resolved from the stored promo_id. Amount, apply count, return
        ' flag and tax come back as saved, not recomputed.
        objPromotion = rv_global.getPromotion(rsResultSet.Fields("promo_id").Value)
        dblPromoAmount = rsResultSet.Fields("amount").Value
        intApplyCount = rsResultSet.Fields("apply_count").Value
        isReturn = rsResultSet.Fields("isReturn").Value
        dblTax = rsResultSet.Fields("tax").Value
        rsResultSet.Close()

        objParent = objSaleLineItem.Parent
        objParentLineItem = objSaleLineItem

        objectStatus = eObjStatus.StatusOriginal ' For return, the object builds Parent


    End Sub

    Public Sub New(ByVal objPromoLineItemOriginal As clsPromoLineItem, ByVal objReturnLineItem As clsSaleLineItem, ByVal intDeltaApplyCount As Integer, ByVal v_intSeqNo As Integer)
        ' There are two things we need to Check, First - If PromotionAmount is same as that of 
        ' Promo for Return item 
        ' Second , If we include promo is bitmap for line item
        ' For present we shall not check for that

        SeqNo = v_intSeqNo
        objPromotion = objPromoLineItemOriginal.objPromotion
        ' The per-application share is multiplied by the returned count: 6.00 applied 3 times with
        ' 2 returned gives 6.00 / 3 * 2 = 4.00.
        dblPromoAmount = objPromoLineItemOriginal.dblPromoAmount / objPromoLineItemOriginal.ApplyCount * intDeltaApplyCount
        intApplyCount = intDeltaApplyCount

        objParent = objReturnLineItem.Parent
        objParentLineItem = objReturnLineItem

        ' Tax is scaled the same way, so it matches what was charged on those applications instead
        ' of being recomputed at the current VAT percent.
        dblTax = objPromoLineItemOriginal.Tax / objPromoLineItemOriginal.ApplyCount * intDeltaApplyCount

        isReturn = eDbYesNo.Yes

    End Sub

    Public ReadOnly Property PromoId() As Integer
        Get
            Return objPromotion.PromNum
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return objPromotion.PromDesc
        End Get
    End Property

    Public ReadOnly Property Parent() As clsSale
        Get
            Return objParent
        End Get
    End Property

    Public ReadOnly Property ParentLineItem() As clsSaleLineItem
        Get
            Return objParentLineItem
        End Get
    End Property

    Public ReadOnly Property PromoAmount() As Double
        Get
            Return dblPromoAmount
        End Get
    End Property

    Public ReadOnly Property Tax() As Double
        Get
            Return dblTax
        End Get
    End Property

    Public ReadOnly Property ApplyCount() As Integer
        Get
            Return intApplyCount
        End Get
    End Property

    Public ReadOnly Property isNegatingPromtion() As Boolean
        Get
            If isReturn = eDbYesNo.Yes Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Adds one more application of the same promotion to this line. Counting it keeps later
    ''' per-application proration by ApplyCount correct.
    ''' </summary>
    Public Sub AddPromoGain(ByVal v_dblPromoGain As Double)
        dblPromoAmount += v_dblPromoGain
        ' Tax is recomputed on the whole accumulated amount at the product's VAT percent, and stays
        ' zero when VAT is included in the price.
        If objParentLineItem.getSku.VatIncluded Then
            dblTax = 0
        Else
            dblTax = dblPromoAmount * objParentLineItem.getSku.vatPercent / 100
        End If
        intApplyCount += 1
    End Sub

    ' SEQ_NO will be passed from the parent
    Public Function Save() As Boolean
        Dim strSql As String

        ' Only a StatusNew item inserts. vat_percent is taken from the product at save time, and
        ' isReturn is stored as its integer value.
        If objectStatus <> eObjStatus.StatusNew Then
            rvErrorHandler(ERROR_USER_DEFINED, "Existing Promo Line Item cant be saved again")
        Else

            strSql = "insert into lineitem_promo " & _
            " (bill_no, seq_no, promo_id, apply_count, " & _
            " amount, tax, isreturn, ref_seq_no, vat_percent " & _
                " ) values ( " & objParent.BillNo & ", " & SeqNo & ", " & PromoId & ", " & intApplyCount & ", " & _
            PromoAmount & ", " & dblTax & ", " & CInt(isReturn) & ", " & objParentLineItem.SeqNo & ", " & objParentLineItem.getSku.vatPercent & ") "

            execCmd(strSql)
            Save = True
        End If
    End Function

    ''' <summary>
    ''' Maps receipt element names to values. An unknown name returns Nothing after raising an
    ''' error.
    ''' </summary>
    Public Function PrintingGetValue(ByVal elementName As String) As Object
        Select Case elementName
            Case "PromoId" : Return PromoId
            Case "PromoDesc" : Return Description
            ' Printed as negative because it reduces the bill; a promotion a return gives back adds
            ' to it.
            Case "Amount" : Return If(isNegatingPromtion, PromoAmount, -PromoAmount)
            Case Else
                PrintingGetValue = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid property")
        End Select
    End Function

End Class
