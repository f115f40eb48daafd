''' <summary>
''' Checks identifiers, dates and numbers typed into forms, and turns valid entries into loaded
''' business objects. Most functions share one contract: they clear the ByRef output, accept or
''' reject a blank entry according to OptionalField, and reject non-numeric text. They then ask
''' rvDbFunct whether the record exists, and only after that build the matching class from the
''' parsed number. The return value is an empty string on success and a user-facing message
''' otherwise, so callers test it against "" rather than relying on the output argument. When
''' DisplayMessage is left True, the same string, empty or not, is passed to mesgHandler as an
''' informative message before returning.
''' </summary>
Module modValidation

    ''' <summary>
    ''' Returns "" and sets objWh to a new clsWarehouse only when the text is numeric and
    ''' rvDbFunct.WarehouseExists confirms it; every other path returns a message with objWh left as
    ''' Nothing.
    ''' </summary>
    Public Function fnValidateWh(ByVal v_strWh As String, ByRef objWh As clsWarehouse, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateWh = ""
        ' The output is cleared first, so a caller reusing a variable never keeps an object from
        ' an earlier successful call when this one fails.
        objWh = Nothing

        If Trim(v_strWh) = "" Then
            If OptionalField Then
                fnValidateWh = ""
            Else
                ' Unlike the other required-field messages in this module, this one is fetched
                ' from modLocalize under the key rqWh instead of being a literal.
                fnValidateWh = modLocalize.LocalizeID("rqWh", "")
            End If
        ElseIf (Not IsNumeric(v_strWh)) Then
            ' IsNumeric is tested before Val because Val silently keeps only a leading numeric
            ' prefix, so "12AB" would otherwise become warehouse 12.
            fnValidateWh = "Warehouse must be a numeric value"
        Else
            If rvDbFunct.WarehouseExists(Val(v_strWh)) Then
                objWh = New clsWarehouse(Val(v_strWh))
            Else
                fnValidateWh = "Warehouse doesnt exist"
            End If
        End If

        ' mesgHandler is called even when the result is empty, so any suppression of an empty
        ' message is left to mesgHandler.
        If DisplayMessage Then mesgHandler(fnValidateWh, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Follows the warehouse flow with an extra type check; the default ePartyType.Other accepts a
    ''' party of any type.
    ''' </summary>
    Public Function fnValidateParty(ByVal v_strParty As String, ByRef objParty As clsParty, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True, _
        Optional ByVal v_PartyType As clsParty.ePartyType = clsParty.ePartyType.Other) As String

        fnValidateParty = ""
        objParty = Nothing

        If Trim(v_strParty) = "" Then
            If OptionalField Then
                fnValidateParty = ""
            Else
                fnValidateParty = "Party is required"
            End If
        ElseIf (Not IsNumeric(v_strParty)) Then
            fnValidateParty = "Party must be a numeric value"
        Else
            If rvDbFunct.PartyExists(Val(v_strParty)) Then
                objParty = New clsParty(Val(v_strParty))
                ' Comparisons bind tighter than Not, so this reads (requested type is not Other)
                ' And (requested type differs from the loaded one). objParty stays assigned on a
                ' mismatch, so callers must rely on the returned string rather than on objParty
                ' being non-Nothing.
                If Not v_PartyType = clsParty.ePartyType.Other And Not v_PartyType = objParty.Type Then
                    fnValidateParty = "Party is not of correct type"
                End If

            Else
                fnValidateParty = "Party doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateParty, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' SKUs are looked up as text through isSkuAliasExists, so there is no numeric check, and
    ''' clsProduct is constructed from the same trimmed string.
    ''' </summary>
    Public Function fnValidateSku(ByVal v_strSku As String, ByRef objSku As clsProduct, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateSku = ""
        objSku = Nothing
        ' Trimming the parameter itself means both the existence check and the constructor see the
        ' text without its outer spaces; for example, " AB12 " is looked up as "AB12".
        v_strSku = v_strSku.Trim()

        If v_strSku = "" Then
            If OptionalField Then
                fnValidateSku = ""
            Else
                fnValidateSku = "SKU is required"
            End If
        Else
            If rvDbFunct.isSkuAliasExists(v_strSku) Then
                objSku = New clsProduct(v_strSku)
            Else
                fnValidateSku = "Sku doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateSku, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Applies the shared blank, numeric and existence checks to a department ID, and loads
    ''' clsDepartment on success.
    ''' </summary>
    Public Function fnValidateDept(ByVal v_strDeptId As String, ByRef objDept As clsDepartment, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateDept = ""
        objDept = Nothing

        If Trim(v_strDeptId) = "" Then
            If OptionalField Then
                fnValidateDept = ""
            Else
                fnValidateDept = "Department is required"
            End If
        ElseIf (Not IsNumeric(v_strDeptId)) Then
            fnValidateDept = "Department ID must be a numeric value"
        Else
            If rvDbFunct.DeptExists(Val(v_strDeptId)) Then
                objDept = New clsDepartment(Val(v_strDeptId))
            Else
                fnValidateDept = "Department doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateDept, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Applies the shared pattern to order numbers; on success it builds clsOrder from the parsed
    ''' value with False as the second argument.
    ''' </summary>
    Public Function fnValidateOrder(ByVal v_strOrderNo As String, ByRef objOrder As clsOrder, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateOrder = ""
        objOrder = Nothing

        If Trim(v_strOrderNo) = "" Then
            If OptionalField Then
                fnValidateOrder = ""
            Else
                fnValidateOrder = "Order Number is required"
            End If
        ElseIf (Not IsNumeric(v_strOrderNo)) Then
            fnValidateOrder = "Order Number must be a numeric value"
        Else
            If rvDbFunct.OrderExists(Val(v_strOrderNo)) Then
                ' Val returns a Double, so the value is converted with CLng for the clsOrder
                ' constructor.
                objOrder = New clsOrder(CLng(Val(v_strOrderNo)), False)
            Else
                fnValidateOrder = "Order doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateOrder, eMesgType.Informative)
    End Function

    Public Function fnValidateReceipt(ByVal v_strReceiptNo As String, ByRef objReceipt As clsReceipt, _
    Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateReceipt = ""
        objReceipt = Nothing

        If Trim(v_strReceiptNo) = "" Then
            If OptionalField Then
                fnValidateReceipt = ""
            Else
                fnValidateReceipt = "Receipt Number is required"
            End If
        ElseIf (Not IsNumeric(v_strReceiptNo)) Then
            fnValidateReceipt = "Receipt Number must be a numeric value"
        Else
            If rvDbFunct.ReceiptExists(Val(v_strReceiptNo)) Then
                ' Receipts are built from an Integer via CInt, not a Long as orders are, and with
                ' True as the second argument.
                objReceipt = New clsReceipt(CInt(Val(v_strReceiptNo)), True)
            Else
                fnValidateReceipt = "Receipt doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateReceipt, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Accepts dates separated by "-" or "/", fills in the current year when only two parts are
    ''' given, and returns the parsed value through dtOutDate.
    ''' </summary>
    Public Function fnValidateDate(ByVal v_strDate As String, ByRef dtOutDate As Date, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True, _
        Optional ByVal v_FieldName As String = "Date") As String

        fnValidateDate = ""
        ' Nothing assigns the Date type's default value, so after a failure or a blank optional
        ' entry dtOutDate holds that default rather than a real date.
        dtOutDate = Nothing

        If Trim(v_strDate) = "" Then
            If OptionalField Then
                fnValidateDate = ""
            Else
                fnValidateDate = v_FieldName & " is required"
            End If
        Else
            ' Dashes are turned into slashes only so the parts can be counted; exactly two parts
            ' (UBound 1) means the year was left out.
            Dim v_strSplit() As String = Split(Replace(v_strDate, "-", "/"), "/")
            If UBound(v_strSplit) = 1 Then
                ' For example, "3-15" splits into "3" and "15" and becomes "3/15/" plus the
                ' current four-digit year. An entry with three parts keeps its original text,
                ' dashes included, for IsDate.
                v_strDate = v_strSplit(0) & "/" & v_strSplit(1) & "/" & Format(Now, "yyyy")
            End If
            ' IsDate and CDate read the text under the current culture, so the day and month order
            ' follows the machine's regional settings.
            If Not IsDate(v_strDate) Then
                fnValidateDate = "Invalid Date Format for " & v_FieldName
            Else
                dtOutDate = CDate(v_strDate)
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateDate, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' v_blnEntryGuide is passed unchanged to both AcctCodeExists and the AccountMaster
    ''' constructor, so the existence check and the load use the same mode.
    ''' </summary>
    Public Function fnValidateAcctCode(ByVal v_strAcctCode As String, ByRef objAcctMaster As AccountMaster, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True, _
        Optional ByVal v_blnEntryGuide As Boolean = False) As String

        fnValidateAcctCode = ""
        objAcctMaster = Nothing

        If Trim(v_strAcctCode) = "" Then
            If OptionalField Then
                fnValidateAcctCode = ""
            Else
                fnValidateAcctCode = "Account Code is required"
            End If
        ElseIf (Not IsNumeric(v_strAcctCode)) Then
            fnValidateAcctCode = "Account Code must be a numeric value"
        Else
            If rvDbFunct.AcctCodeExists(Val(v_strAcctCode), v_blnEntryGuide) Then
                objAcctMaster = New AccountMaster(Val(v_strAcctCode), v_blnEntryGuide)
            Else
                fnValidateAcctCode = "Account Code doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateAcctCode, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Applies the shared pattern to inventory transaction numbers and loads clsSkuTransaction on
    ''' success.
    ''' </summary>
    Public Function fnValidateSkuTran(ByVal v_strSkuTranNo As String, ByRef objSkuTran As clsSkuTransaction, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateSkuTran = ""
        objSkuTran = Nothing

        If Trim(v_strSkuTranNo) = "" Then
            If OptionalField Then
                fnValidateSkuTran = ""
            Else
                fnValidateSkuTran = "Inventory Transaction number is required"
            End If
        ElseIf (Not IsNumeric(v_strSkuTranNo)) Then
            fnValidateSkuTran = "Inventory Transaction number must be a numeric value"
        Else
            If rvDbFunct.SkuTranExists(Val(v_strSkuTranNo)) Then
                objSkuTran = New clsSkuTransaction(Val(v_strSkuTranNo))
            Else
                fnValidateSkuTran = "Inventory Transaction number doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateSkuTran, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Produces no object; instead it writes the entry, reformatted with v_numFormat, into
    ''' v_strNumber, and v_FieldName is inserted into each message.
    ''' </summary>
    Public Function fnValidateNumeric(ByVal v_strInput As String, ByRef v_strNumber As String, ByVal v_numFormat As String, ByVal v_FieldName As String, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateNumeric = ""

        If Trim(v_strInput) = "" Then
            If OptionalField Then
                fnValidateNumeric = ""
            Else
                fnValidateNumeric = v_FieldName & " is required"
            End If
        ElseIf (Not IsNumeric(v_strInput)) Then
            fnValidateNumeric = v_FieldName & " must be a numeric value"
        Else
            ' Example: input "12.5" with format "0.00" yields "12.50". v_strNumber is written only
            ' on this path, so on a blank or invalid entry it keeps whatever the caller passed in.
            v_strNumber = Format(Val(v_strInput), v_numFormat)
        End If

        If DisplayMessage Then mesgHandler(fnValidateNumeric, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' v_intDiscountTypes is a bit mask of acceptable discount types, tested against the loaded
    ''' discount's DiscountType.
    ''' </summary>
    Public Function fnValidateDiscountCode(ByVal v_strDiscountCode As String, ByRef objDiscount As clsDiscount, _
    ByVal v_intDiscountTypes As Integer, Optional ByVal OptionalField As Boolean = False, _
    Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateDiscountCode = ""
        objDiscount = Nothing

        If Trim(v_strDiscountCode) = "" Then
            ' This is the optional-field rule in single-line form: the result stays "" when a
            ' blank code is optional.
            If Not OptionalField Then fnValidateDiscountCode = "Discount Code is required"
        ElseIf (Not IsNumeric(v_strDiscountCode)) Then
            fnValidateDiscountCode = "Discount Code must be a numeric value"
        Else
            If rvDbFunct.isDiscountExists(Val(v_strDiscountCode)) Then
                objDiscount = New clsDiscount(Val(v_strDiscountCode))
                ' Example: a mask of 6 accepts DiscountType 4, because 4 And 6 = 4, but rejects
                ' type 1, because 1 And 6 = 0. objDiscount remains assigned when the type is
                ' rejected.
                If (objDiscount.DiscountType And v_intDiscountTypes) = 0 Then fnValidateDiscountCode = "Invalid Discount Type"
            Else
                fnValidateDiscountCode = "Discount Code doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateDiscountCode, eMesgType.Informative)

    End Function

    ''' <summary>
    ''' Applies the shared pattern to reason codes, with an error handler around the whole check.
    ''' </summary>
    Public Function fnValidateReasonCode(ByVal v_strReasonCode As String, ByRef objReason As clsReason, Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String
        ' Runtime errors in this function do not reach the caller; they are returned as a
        ' validation message.
        On Error GoTo ErrHandler

        fnValidateReasonCode = ""
        objReason = Nothing

        If Trim(v_strReasonCode) = "" Then
            If OptionalField Then
                fnValidateReasonCode = ""
            Else
                fnValidateReasonCode = "Reason Code is required"
            End If
        ElseIf (Not IsNumeric(v_strReasonCode)) Then
            fnValidateReasonCode = "Reason Code must be a numeric value"
        Else
            If rvDbFunct.ReasonCodeExists(Val(v_strReasonCode)) Then
                objReason = New clsReason(Val(v_strReasonCode))
            Else
                fnValidateReasonCode = "Reason Code doesnt exist"
            End If
        End If

        If DisplayMessage Then mesgHandler(fnValidateReasonCode, eMesgType.Informative)
        Exit Function
ErrHandler:
        ' The output is reset because the error may arrive after objReason was assigned, for
        ' example inside mesgHandler; this keeps a failure message from ever being paired with a
        ' live object.
        objReason = Nothing
        fnValidateReasonCode = "Reason Code could not be validated"
        If DisplayMessage Then mesgHandler(fnValidateReasonCode, eMesgType.Informative)

    End Function


    ''' <summary>
    ''' Applies the shared pattern to register IDs, with the same error-handling arrangement as
    ''' fnValidateReasonCode.
    ''' </summary>
    Public Function fnValidateRegister(ByVal v_strRegisterId As String, ByRef objRegister As clsRegister, Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String
        ' Runtime errors in this function do not reach the caller; they are returned as a
        ' validation message.
        On Error GoTo ErrHandler

        fnValidateRegister = ""
        objRegister = Nothing
        If Trim(v_strRegisterId) = "" Then
            If OptionalField Then
                fnValidateRegister = ""
            Else
                fnValidateRegister = "Register ID is required"
            End If
        ElseIf (Not IsNumeric(v_strRegisterId)) Then
            fnValidateRegister = "Register ID must be a numeric value"
        Else
            If rvDbFunct.RegisterExists(Val(v_strRegisterId)) Then
                objRegister = New clsRegister(Val(v_strRegisterId))
            Else
                fnValidateRegister = "Register ID doesnt exist"
            End If
        End If
        If DisplayMessage Then mesgHandler(fnValidateRegister, eMesgType.Informative)
        Exit Function
ErrHandler:
        ' Cleared for the same reason as in fnValidateReasonCode: an error raised after
        ' construction must not leave a register object behind.
        objRegister = Nothing
        fnValidateRegister = "Register ID could not be validated"
        If DisplayMessage Then mesgHandler(fnValidateRegister, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Applies the shared pattern to store IDs and loads clsStore on success.
    ''' </summary>
    Public Function fnValidateStore(ByVal v_strStoreId As String, ByRef objStore As clsStore, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateStore = ""
        objStore = Nothing
        If Trim(v_strStoreId) = "" Then
            If OptionalField Then
                fnValidateStore = ""
            Else
                fnValidateStore = "Store ID is required"
            End If
        ElseIf (Not IsNumeric(v_strStoreId)) Then
            fnValidateStore = "Store ID must be a numeric value"
        Else
            If rvDbFunct.isStoreExists(Val(v_strStoreId)) Then
                objStore = New clsStore(Val(v_strStoreId))
            Else
                fnValidateStore = "Store doesnt exist"
            End If
        End If
        If DisplayMessage Then mesgHandler(fnValidateStore, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' User IDs are treated as text, so there is no numeric check; existence is tested with
    ''' isUserExists on the trimmed value.
    ''' </summary>
    Public Function fnValidateUser(ByVal v_strUserId As String, ByRef objUser As clsUser, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateUser = ""
        objUser = Nothing
        ' Trimming the parameter means clsUser is constructed from the same spaceless text that
        ' was checked.
        v_strUserId = v_strUserId.Trim()
        If v_strUserId = "" Then
            If OptionalField Then
                fnValidateUser = ""
            Else
                fnValidateUser = "User ID is required"
            End If
        ElseIf rvDbFunct.isUserExists(v_strUserId) Then
            objUser = New clsUser(v_strUserId)
        Else
            fnValidateUser = "User doesnt exist"
        End If

        If DisplayMessage Then mesgHandler(fnValidateUser, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Applies the shared pattern to promotion IDs and loads clsMasterProm on success.
    ''' </summary>
    Public Function fnValidatePromotion(ByVal v_strPromoId As String, ByRef objPromotion As clsMasterProm, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidatePromotion = ""
        objPromotion = Nothing
        If Trim(v_strPromoId) = "" Then
            If OptionalField Then
                fnValidatePromotion = ""
            Else
                fnValidatePromotion = "Promotion is required"
            End If
        ElseIf (Not IsNumeric(v_strPromoId)) Then
            fnValidatePromotion = "Promotion must be a numeric value"
        Else
            If rvDbFunct.PromotionExists(Val(v_strPromoId)) Then
                objPromotion = New clsMasterProm(Val(v_strPromoId))
            Else
                fnValidatePromotion = "Promotion doesnt exist"
            End If
        End If
        If DisplayMessage Then mesgHandler(fnValidatePromotion, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' A POS ID is PREFIX_POS followed by a register number. It resolves through RegisterExists and
    ''' clsRegister, and only registers whose RegisterType is POS are accepted.
    ''' </summary>
    Public Function fnValidatePos(ByVal v_strPosId As String, ByRef objPos As clsRegister, _
        Optional ByVal OptionalField As Boolean = False, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidatePos = ""
        objPos = Nothing
        If Trim(v_strPosId) = "" Then
            If OptionalField Then
                fnValidatePos = ""
            Else
                fnValidatePos = "POS ID is required"
            End If
        Else
            ' Upper-casing first makes a lowercase entry match PREFIX_POS whenever that constant
            ' is itself upper case.
            v_strPosId = v_strPosId.ToUpper()
            If Not v_strPosId.StartsWith(PREFIX_POS) Then
                fnValidatePos = "POS ID must start with " & PREFIX_POS
            Else
                ' Only the text after the prefix is treated as the register number.
                v_strPosId = v_strPosId.Substring(PREFIX_POS.Length)
                If (Not IsNumeric(v_strPosId)) Then
                    ' Every failure after the prefix check, whether a non-numeric remainder, an
                    ' unknown register or the wrong register type, reports the same "doesnt exist"
                    ' message.
                    fnValidatePos = "POS ID doesnt exist"
                Else
                    If rvDbFunct.RegisterExists(Val(v_strPosId)) Then
                        objPos = New clsRegister(Val(v_strPosId))
                        If Not (objPos.RegisterType = clsRegister.eRegType.POS) Then
                            fnValidatePos = "POS ID doesnt exist"
                            ' Unlike fnValidateParty, a type mismatch discards the loaded object
                            ' here, so objPos is non-Nothing exactly when the result is "".
                            objPos = Nothing
                        End If
                    Else
                        fnValidatePos = "POS ID doesnt exist"
                    End If
                End If
            End If
        End If
        If DisplayMessage Then mesgHandler(fnValidatePos, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' Takes SKU and warehouse numbers that are already parsed, so there is no blank or
    ''' OptionalField handling; it only checks that the pair exists and loads clsInventory.
    ''' </summary>
    Public Function fnValidateInventory(ByVal intSku As Integer, ByVal intWh As Integer, ByRef objInventory As clsInventory, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateInventory = ""
        objInventory = Nothing

        If rvDbFunct.isInventoryExist(intSku, intWh) Then
            objInventory = New clsInventory(intSku, intWh)
        Else
            fnValidateInventory = "SKU " & intSku & " doesn't exist in warehouse " & intWh
        End If

        If DisplayMessage Then mesgHandler(fnValidateInventory, eMesgType.Informative)
    End Function

    ''' <summary>
    ''' This overload adds a minimum-quantity test on top of the existence check.
    ''' </summary>
    Public Function fnValidateInventory(ByVal intSku As Integer, ByVal intWh As Integer, ByVal dblMinReqQty As Double, ByRef objInventory As clsInventory, Optional ByVal DisplayMessage As Boolean = True) As String

        fnValidateInventory = ""
        objInventory = Nothing

        If rvDbFunct.isInventoryExist(intSku, intWh) Then
            objInventory = New clsInventory(intSku, intWh)
            ' The comparison is strict, so an available quantity equal to the requirement passes.
            ' Example: AvailableQty 2.5 against dblMinReqQty 3 returns "Required quantity (3.000)
            ' doesnt exist for SKU …" while objInventory stays loaded.
            If objInventory.AvailableQty < dblMinReqQty Then
                fnValidateInventory = "Required quantity (" & Format(dblMinReqQty, "0.000") & ") doesnt exist for SKU " & intSku
            End If
        Else
            fnValidateInventory = "SKU " & intSku & " doesn't exist in warehouse " & intWh
        End If

        If DisplayMessage Then mesgHandler(fnValidateInventory, eMesgType.Informative)
    End Function

End Module
