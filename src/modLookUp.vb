''' <summary>
''' Gathers the program's pickers and searches. Each "Lookup" function fills a dialog's inputs,
''' shows it and then reads the choice back from that form. Each "Search" function builds a SQL
''' filter in which an empty string or a sentinel (0 or NULL_CODE) switches a condition off, reads
''' rows through getRs, wraps each accepted key in a business object, keeps at most 100, and returns
''' Nothing when none were kept. Several list pickers build a two-row string table and pass it to
''' fnGeneralLookup, which returns the chosen key as text; the caller turns it into a number with
''' Val and builds the object from it. fnTendersGet runs fnFixTender on a paid amount before it
''' shows the tender form.
''' </summary>
Friend Module modLookUp

    ''' <summary>
    ''' The description prefills the form's description box before the modal ShowDialog, and the
    ''' result is whatever getSelectedSku reports once the dialog has closed.
    ''' </summary>
    Public Function fnSkuLookup(Optional ByVal strSkuDesc As String = "") As clsProduct
        frmSkuLookUp.txtDescription.Text = strSkuDesc
        frmSkuLookUp.ShowDialog()
        fnSkuLookup = frmSkuLookUp.getSelectedSku()
    End Function

    ''' <summary>
    ''' A 0 for sku or dept and an empty description each disable that filter; for example
    ''' fnSearchSku(0, "Bolt", 0) keeps every product whose lower-cased long_desc contains "bolt",
    ''' in any department.
    ''' </summary>
    Public Function fnSearchSku(Optional ByVal v_sku As Integer = 0, Optional ByVal v_Desc As String = "", _
                            Optional ByVal v_dept As Integer = 0) As Collection

        Dim v_cnt As Integer = 0
        fnSearchSku = New Collection
        Dim strSql As String

        Dim rsData As ADODB.Recordset

        ' Each "(0 = v or col = v)" clause passes every row when the argument is 0; with v_sku =
        ' 42 it becomes "0 = 42 or sku = 42" and keeps only sku 42. LCase on the search text and
        ' lower() on the column make the description match ignore case.
        strSql = "select sku from product " & _
                " where ( 0 = " & v_sku & " or sku = " & v_sku & ") " & _
                " and   ( '' = '" & DBS(v_Desc) & "' or lower(long_desc) like '%" & LCase(DBS(v_Desc)) & "%' )" & _
                " and   ( 0 = " & v_dept & " or dept_id = " & v_dept & ") " & _
                " order by 1"

        rsData = getRs(strSql, False)
        ' Because rows come ordered by sku, stopping at 100 keeps the 100 lowest matching skus,
        ' and nothing tells the caller that more rows matched.
        Do While Not rsData.EOF And v_cnt < 100
            fnSearchSku.Add(New clsProduct(CInt(rsData.Fields(0).Value)))
            rsData.MoveNext()
            v_cnt = v_cnt + 1
        Loop
        rsData.Close()
        ' An empty result comes back as Nothing, not as an empty collection, so callers must test
        ' for Nothing before using Count or For Each.
        If v_cnt > 0 Then
            Return fnSearchSku
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' The phone number both prefills the search box and is passed to ShowForm together with the
    ''' party type. NULL_CODE means any type.
    ''' </summary>
    Public Function fnPartyLookup(Optional ByVal v_strPhoneNo As String = "", Optional ByVal v_intPartyType As Integer = NULL_CODE) As clsParty

        frmPartyLookUp.txtPhone.Text = v_strPhoneNo
        frmPartyLookUp.ShowForm(v_strPhoneNo, v_intPartyType)
        fnPartyLookup = frmPartyLookUp.getSelectedParty()
    End Function

    ''' <summary>
    ''' The address is not part of the query; it is checked in code after each clsParty has been
    ''' built from the returned party_id.
    ''' </summary>
    Public Function fnSearchParty(Optional ByVal v_party_id As Integer = NULL_CODE, _
                                Optional ByVal v_name As String = "", Optional ByVal v_phone As String = "", _
                                Optional ByVal v_credit As Integer = NULL_CODE, _
                                Optional ByVal v_intPartyType As Integer = NULL_CODE, _
                                Optional ByVal v_address As String = "") As Collection

        Dim v_cnt As Integer = 0
        fnSearchParty = New Collection
        Dim strSql As String

        Dim rsData As ADODB.Recordset

        ' NULL_CODE stands for "any" on the numeric filters, so a real id, flag or type of -256 cannot
        ' be searched for. Name matching ignores case, while phone matching is a plain substring
        ' match.
        strSql = "select party_id from party " & _
                " where ( " & NULL_CODE & " = " & v_party_id & " or party_id = " & v_party_id & ") " & _
                " and   ( '' = '" & DBS(v_name) & "' or lower(party_name) like '%" & LCase(DBS(v_name)) & "%' )" & _
                " and   ( '' = '" & DBS(v_phone) & "' or phone like '%" & DBS(v_phone) & "%' )" & _
                " and   ( " & NULL_CODE & " = " & v_credit & " or credit_flag = " & v_credit & ") " & _
                " and   ( " & NULL_CODE & " = " & v_intPartyType & " or party_type = " & v_intPartyType & ") " & _
                " order by party_id "

        rsData = getRs(strSql, False)
        ' Only accepted parties count toward the limit of 100, so with an address filter the loop
        ' may build far more objects than it returns; if 3 of 500 queried rows match the address,
        ' all 500 are loaded and 3 are returned.
        Do While Not rsData.EOF And v_cnt < 100
            Dim objParty As New clsParty(rsData.Fields(0).Value)
            ' The address matches either address line, ignoring case, as the name does.
            If v_address = "" OrElse InStr(LCase(objParty.Address1 & vbLf & objParty.Address2), LCase(v_address)) > 0 Then
                fnSearchParty.Add(objParty)
                v_cnt = v_cnt + 1
            End If
            rsData.MoveNext()
        Loop
        rsData.Close()
        If v_cnt > 0 Then
            Return fnSearchParty
        Else
            Return Nothing
        End If

    End Function

    Public Function fnUserLookup() As clsUser

        ' No prefill is passed; the result is what getSelectedUser reports after the form is
        ' shown.
        frmUserLookUp.ShowForm()
        fnUserLookup = frmUserLookUp.getSelectedUser()
    End Function


    ''' <summary>
    ''' For a Date, Nothing is the type's default value, so "= Nothing" tests for an omitted
    ''' argument, and a caller cannot pass that earliest date on purpose. Each omitted value becomes
    ''' the current moment, including the time of day: the default is now, and the range runs from
    ''' one year before now to one year after.
    ''' </summary>
    Public Function fnDateLookup(Optional ByVal v_default_date As Date = Nothing, Optional ByVal v_min_date As Date = Nothing, Optional ByVal v_max_date As Date = Nothing) As Date
        If v_default_date = Nothing Then
            v_default_date = Now
        End If
        If v_min_date = Nothing Then
            v_min_date = Now.AddYears(-1)
        End If
        If v_max_date = Nothing Then
            v_max_date = Now.AddYears(1)
        End If
        frmDateLookup.showForm(v_default_date, v_min_date, v_max_date)
        Return frmDateLookup.getSelectedDate()
    End Function


    Public Function fnAcctCodeLookup(Optional ByVal v_blnEntryGuide As Boolean = False) As AccountMaster

        frmAccountLookUp.showForm(v_blnEntryGuide)
        fnAcctCodeLookup = frmAccountLookUp.getSelectedAccount()
    End Function

    ''' <summary>
    ''' Unlike the other searches, code and type have no defaults; a caller passes NULL_CODE to
    ''' disable either one. The description match does no lower-casing, so case handling follows the
    ''' database's like. There is no order by, so which 100 rows are kept depends on the order the
    ''' database returns.
    ''' </summary>
    Public Function fnSearchAcctCode(ByVal v_intAcctCode As Integer, ByVal v_strAcctDesc As String, ByVal v_intAcctType As Integer, _
                                    Optional ByVal v_blnEntryGuide As Boolean = False) As Collection
        Dim v_cnt As Integer = 0
        fnSearchAcctCode = New Collection
        Dim strSql As String

        Dim rsData As ADODB.Recordset

        strSql = "select acct_code from account_master " & _
                " where ( " & NULL_CODE & " = " & v_intAcctCode & " or acct_code = " & v_intAcctCode & ") " & _
                " and   ( '' = '" & DBS(v_strAcctDesc) & "' or description like '%" & DBS(v_strAcctDesc) & "%' ) " & _
                " and   ( " & NULL_CODE & " = " & v_intAcctType & " or acct_type = " & v_intAcctType & " ) "
        ' With the flag set, only account codes that appear at least once in entry_guide are kept.
        If v_blnEntryGuide Then
            strSql = strSql & " and acct_code in (select distinct acct_code from entry_guide)"
        End If
        rsData = getRs(strSql, False)
        Do While Not rsData.EOF And v_cnt < 100

            fnSearchAcctCode.Add(New AccountMaster(rsData.Fields(0).Value, False))
            rsData.MoveNext()
            v_cnt = v_cnt + 1
        Loop

        rsData.Close()
        If v_cnt > 0 Then
            Return fnSearchAcctCode
        Else
            Return Nothing
        End If

    End Function


    Public Function fnReasonLookup(Optional ByVal v_intFilter As Integer = 1) As clsReason

        frmReasonLookUp.showForm(v_intFilter)
        fnReasonLookup = frmReasonLookUp.getSelectedReason()
    End Function

    ''' <summary>
    ''' No return type is declared, so the function returns Object: a Collection of clsReason, or
    ''' Nothing when no reason passes.
    ''' </summary>
    Public Function fnSearchReasonCode(Optional ByVal v_intReasonCode As Integer = NULL_CODE, _
                                        Optional ByVal v_strReasonDesc As String = "", _
                                        Optional ByVal v_intFilter As Integer = 1)

        Dim v_cnt As Integer = 0
        fnSearchReasonCode = New Collection
        Dim strSql As String

        Dim rsData As ADODB.Recordset
        Dim v_intReason As Integer

        strSql = "select reason_code, filter_bitmap from reason_master " & _
                " where ( " & NULL_CODE & " = " & v_intReasonCode & " or reason_code = " & v_intReasonCode & ") " & _
                " and   ( '' = '" & DBS(v_strReasonDesc) & "' or description like '%" & DBS(v_strReasonDesc) & "%' ) " & _
                " order by reason_code"

        rsData = getRs(strSql, False)
        ' As in fnSearchParty, only kept reasons count toward the limit, so dropped rows do not
        ' use up the 100.
        Do While Not rsData.EOF And v_cnt < 100
            v_intReason = rsData.Fields(1).Value
            ' A reason is kept when its filter_bitmap shares at least one bit with v_intFilter.
            ' Bitmap 5 (binary 101) with filter 4 gives 4 and is kept; with filter 2 it gives 0
            ' and is dropped. The default filter 1 tests only the lowest bit.
            If (v_intReason And v_intFilter) > 0 Then
                fnSearchReasonCode.Add(New clsReason(rsData.Fields(0).Value))
                v_cnt = v_cnt + 1
            End If
            rsData.MoveNext()
        Loop

        rsData.Close()
        If v_cnt > 0 Then
            Return fnSearchReasonCode
        Else
            Return Nothing
        End If

    End Function

    Public Function fnTendersGet(ByVal v_colTenders As Collection, ByVal v_strPartyName As String, ByVal v_dblDueAmount As Double, _
                                    Optional ByVal v_dblPaidAmt As Double = 0.0, Optional ByVal isReadOnly As Boolean = False) As Collection

        ' this is called from sale and receipt
        fnTendersGet = Nothing

        ' Amounts under 0.00999 count as nothing paid, so 0.005 skips the fix-up. If fnFixTender
        ' rejects the tenders, the function returns Nothing without showing the form.
        If v_dblPaidAmt > 0.00999 Then
            If fnFixTender(v_colTenders, v_dblPaidAmt) = False Then
                Exit Function
            End If
        End If

        ' The form receives the collection fnFixTender may have just changed, and its tenders, not
        ' the argument, are what comes back.
        frmTender.ShowForm(v_colTenders, v_strPartyName, v_dblDueAmount, isReadOnly)

        fnTendersGet = frmTender.getTenders()

    End Function

    ''' <summary>
    ''' Objects in colTenders are changed in place, and a cash tender may be added. Returns False
    ''' only when a single non-cash tender differs from the paid amount by more than 0.00999; every
    ''' other case returns True.
    ''' </summary>
    Public Function fnFixTender(ByRef colTenders As Collection, ByVal v_dblPaidAmt As Double) As Boolean

        fnFixTender = True

        Dim objTender As clsTender
        ' With two or more tenders nothing is changed and the result stays True.
        Select Case colTenders.Count

            Case 0 ' If there is no tender add the Cash.

                objTender = New clsTender(clsTender.eTenderType.Cash)
                objTender.Amount = v_dblPaidAmt
                colTenders.Add(objTender)

            Case 1 ' If there is one tender then set this tender to that tender.
                ' VB Collection indexes start at 1, so Item(1) is the only tender here.
                objTender = colTenders.Item(1)
                If objTender.TenderType = clsTender.eTenderType.Cash Then
                    objTender.Amount = v_dblPaidAmt
                Else
                    ' if there is tender other than cash and it is less than the receipt total 
                    ' then don't bother as user may have entered wrong value. 
                    ' Return with the error message.
                    If Math.Abs(objTender.Amount - v_dblPaidAmt) > 0.00999 Then
                        rvErrorHandler(ERROR_USER_DEFINED, "Tenders not correct")
                        Return False

                    End If

                End If

        End Select

    End Function

    ''' <summary>
    ''' The array is indexed (column, row): row 0 holds the column headers and column 0 holds the
    ''' key. The chosen key comes back as text, and the callers here treat "" as no choice.
    ''' </summary>
    Public Function fnGeneralLookup(ByVal v_arrList(,) As String, ByVal v_strTitle As String) As String

        frmGeneralLookup.showForm(v_arrList, v_strTitle)
        fnGeneralLookup = frmGeneralLookup.getSelectedKey()

    End Function

    ''' <summary>
    ''' The table is kept in Static locals and filled only on the first call, so warehouses added
    ''' after that call are not listed until the program restarts.
    ''' </summary>
    Public Function fnWarehouseLookup() As clsWarehouse

        Static blnFirstRun As Boolean = False
        Static arrTable(1, 1) As String


        ' Counting starts at 1 because row 0 holds the headers. ReDim Preserve can change only the
        ' last dimension, which is why rows are the second index.
        Dim v_cnt As Integer = 1
        Dim objWhTemp As clsWarehouse = Nothing

        Dim strWhId As String

        ' If getAllWh yields no warehouses, the table stays at its declared size and row 1 is left
        ' unset.
        If Not blnFirstRun Then
            arrTable(0, 0) = "Warehouse Id"
            arrTable(1, 0) = "Warehouse Name"
            For Each objWhTemp In getAllWh()
                ReDim Preserve arrTable(1, v_cnt)

                arrTable(0, v_cnt) = objWhTemp.Wh
                arrTable(1, v_cnt) = objWhTemp.wh_name
                v_cnt = v_cnt + 1
            Next
            blnFirstRun = True
        End If

        strWhId = fnGeneralLookup(arrTable, "Warehouse Lookup")

        ' An empty key leaves the return value as Nothing. Val turns key text such as "12" into 12
        ' for the constructor.
        If strWhId <> "" Then
            fnWarehouseLookup = New clsWarehouse(Val(strWhId))
        End If

    End Function

    ''' <summary>
    ''' Uses the same cached, fill-once table as fnWarehouseLookup, built from getAllStore.
    ''' </summary>
    Public Function fnStoreLookup() As clsStore

        Static blnFirstRun As Boolean = False
        Static arrTable(1, 1) As String


        Dim v_cnt As Integer = 1
        Dim objStoreTemp As clsStore = Nothing

        Dim strStoreId As String

        If Not blnFirstRun Then
            arrTable(0, 0) = "Store Id"
            arrTable(1, 0) = "Store Name"
            For Each objStoreTemp In getAllStore()
                ReDim Preserve arrTable(1, v_cnt)

                arrTable(0, v_cnt) = objStoreTemp.Store
                arrTable(1, v_cnt) = objStoreTemp.StoreName
                v_cnt = v_cnt + 1
            Next
            blnFirstRun = True
        End If

        strStoreId = fnGeneralLookup(arrTable, "Store Lookup")

        If strStoreId <> "" Then
            fnStoreLookup = New clsStore(Val(strStoreId))
        End If

    End Function

    ''' <summary>
    ''' Uses the same cached, fill-once table as fnWarehouseLookup, built from getAllRegister.
    ''' </summary>
    Public Function fnRegisterLookup() As clsRegister

        Static blnFirstRun As Boolean = False
        Static arrTable(1, 1) As String

        Dim v_cnt As Integer = 1
        Dim objRegTemp As clsRegister = Nothing

        Dim strRegId As String

        If Not blnFirstRun Then
            arrTable(0, 0) = "Register Id"
            arrTable(1, 0) = "Description"
            For Each objRegTemp In getAllRegister()
                ReDim Preserve arrTable(1, v_cnt)

                arrTable(0, v_cnt) = objRegTemp.RegisterId
                arrTable(1, v_cnt) = objRegTemp.Description
                v_cnt = v_cnt + 1
            Next
            blnFirstRun = True
        End If

        strRegId = fnGeneralLookup(arrTable, "Register Lookup")

        If strRegId <> "" Then
            fnRegisterLookup = New clsRegister(Val(strRegId))
        End If

    End Function

    ''' <summary>
    ''' Uses the same cached, fill-once table as fnWarehouseLookup, built from getAllDept.
    ''' </summary>
    Public Function fnDepartmentLookup() As clsDepartment

        Static blnFirstRun As Boolean = False
        Static arrTable(1, 1) As String

        Dim v_cnt As Integer = 1
        Dim objDeptTemp As clsDepartment = Nothing

        Dim strDeptId As String

        If Not blnFirstRun Then
            arrTable(0, 0) = "Department Id"
            arrTable(1, 0) = "Department Name"
            For Each objDeptTemp In getAllDept()
                ReDim Preserve arrTable(1, v_cnt)

                arrTable(0, v_cnt) = objDeptTemp.DeptId
                arrTable(1, v_cnt) = objDeptTemp.DeptName
                v_cnt = v_cnt + 1
            Next
            blnFirstRun = True
        End If

        strDeptId = fnGeneralLookup(arrTable, "Department Lookup")

        If strDeptId <> "" Then
            fnDepartmentLookup = New clsDepartment(Val(strDeptId))
        End If
    End Function

    ''' <summary>
    ''' The table is rebuilt on every call from rv_global.colDiscounts, and only Employee and Other
    ''' discounts are listed. The chosen id is resolved through rv_global.getDiscount.
    ''' </summary>
    Public Function fnDiscountLookup() As clsDiscount
        Dim arrTable(1, 1) As String
        Dim v_cnt As Integer = 1

        Dim objDiscTemp As clsDiscount
        arrTable(0, 0) = "Discount Id"
        arrTable(1, 0) = "Description"

        For Each objDiscTemp In rv_global.colDiscounts
            If objDiscTemp.DiscountType = clsDiscount.eDiscountType.Employee Or objDiscTemp.DiscountType = clsDiscount.eDiscountType.Other Then
                ReDim Preserve arrTable(1, v_cnt)
                arrTable(0, v_cnt) = objDiscTemp.DiscountId
                arrTable(1, v_cnt) = objDiscTemp.Description
                v_cnt = v_cnt + 1
            End If
        Next
        Dim strDiscId As String
        strDiscId = fnGeneralLookup(arrTable, "Discount Lookup")
        If strDiscId <> "" Then
            fnDiscountLookup = rv_global.getDiscount(Val(strDiscId))
        Else
            fnDiscountLookup = Nothing
        End If
    End Function

    ''' <summary>
    ''' Lists every discount from getAllDiscounts with no type filter, but the chosen id is still
    ''' resolved through rv_global.getDiscount, as in fnDiscountLookup.
    ''' </summary>
    Public Function fnDiscountLookupAll() As clsDiscount
        Dim arrTable(1, 1) As String
        Dim v_cnt As Integer = 1

        Dim objDiscTemp As clsDiscount
        arrTable(0, 0) = "Discount Id"
        arrTable(1, 0) = "Description"

        For Each objDiscTemp In getAllDiscounts()
            ReDim Preserve arrTable(1, v_cnt)
            arrTable(0, v_cnt) = objDiscTemp.DiscountId
            arrTable(1, v_cnt) = objDiscTemp.Description
            v_cnt = v_cnt + 1
        Next
        Dim strDiscId As String
        strDiscId = fnGeneralLookup(arrTable, "Discount Lookup")
        If strDiscId <> "" Then
            fnDiscountLookupAll = rv_global.getDiscount(Val(strDiscId))
        Else
            fnDiscountLookupAll = Nothing
        End If
    End Function

    ''' <summary>
    ''' Lists the warehouse's profit and loss heads, newest month_end first. The chosen key text is
    ''' converted to the Integer result, so "7" gives 7; 0 means nothing was chosen.
    ''' </summary>
    Public Function fnProfitLossReportLookup(ByVal intWh As Integer) As Integer
        Dim arrTable(1, 1) As String
        Dim v_cnt As Integer = 1

        arrTable(0, 0) = "Month No"
        arrTable(1, 0) = "Description"

        Dim strSql As String
        Dim rsData As ADODB.Recordset

        strSql = "select month_no, description from profit_loss_head where wh_id = " & intWh & " order by month_end desc, month_no desc"

        rsData = getRs(strSql, False)
        Do While Not rsData.EOF
            ReDim Preserve arrTable(1, v_cnt)
            arrTable(0, v_cnt) = rsData.Fields(0).Value
            arrTable(1, v_cnt) = rsData.Fields(1).Value
            v_cnt = v_cnt + 1
            rsData.MoveNext()
        Loop
        rsData.Close()

        Dim strMonNo As String
        strMonNo = fnGeneralLookup(arrTable, "Profit and Loss Lookup")
        If strMonNo <> "" Then
            fnProfitLossReportLookup = strMonNo
        Else
            Return 0

        End If
    End Function

    ''' <summary>
    ''' Although arrList is Static, it is refilled from sku_tran_master on every call, starting
    ''' again at row 1.
    ''' </summary>
    Public Function fnSkuTranLookup() As clsSkuTransaction

        Static arrList(1, 1) As String

        Dim rsData As ADODB.Recordset
        Dim v_cnt As Integer = 1
        Dim strKey As String
        Dim objTranHead As clsSkuTransaction = Nothing

        Dim strSql As String = "select tran_code, description from sku_tran_master order by 1 "
        rsData = getRs(strSql, False)
        arrList(0, 0) = "Tran No"
        arrList(1, 0) = "Description"
        Do While Not rsData.EOF
            ReDim Preserve arrList(1, v_cnt)
            arrList(0, v_cnt) = rsData.Fields(0).Value
            arrList(1, v_cnt) = rsData.Fields(1).Value
            v_cnt = v_cnt + 1
            rsData.MoveNext()
        Loop
        rsData.Close()

        strKey = fnGeneralLookup(arrList, "Inventory Tran Lookup")
        If strKey <> "" Then
            objTranHead = New clsSkuTransaction(Val(strKey))
        End If
        Return objTranHead

    End Function

    ''' <summary>
    ''' Each call creates its own report form for sales history with no filter. The key is read
    ''' before Close, and then converted with Val to load the sale.
    ''' </summary>
    Public Function fnBillLookup() As clsSale

        fnBillLookup = Nothing

        Dim frmLocal As New frmGenReport()
        Dim objReport As New clsGenReport(clsGenReport.eReportTypes.SalesHistory, frmLocal)
        frmLocal.showLookup(objReport, "")
        Dim strKey As String = frmLocal.getSelectedKey()
        frmLocal.Close()

        If strKey <> "" Then
            fnBillLookup = New clsSale(Val(strKey))
        End If

    End Function

    ''' <summary>
    ''' A non-empty status is placed, exactly as given, in a ReportFilter element; "OPEN" gives
    ''' "&lt;ReportFilter&gt;&lt;Status&gt;OPEN&lt;/Status&gt;&lt;/ReportFilter&gt;". An empty
    ''' status passes an empty filter.
    ''' </summary>
    Public Function fnPOLookup(Optional ByVal v_strStatus As String = "") As clsOrder

        fnPOLookup = Nothing

        Dim frmLocal As New frmGenReport()
        Dim objReport As New clsGenReport(clsGenReport.eReportTypes.PoFind, frmLocal)
        Dim strSelectedKey As String
        If v_strStatus = "" Then
            frmLocal.showLookup(objReport, "")
        Else
            Dim strFilter As String
            strFilter = "<ReportFilter>" & _
                        "<Status>" & v_strStatus & "</Status>" & _
                        "</ReportFilter>"
            frmLocal.showLookup(objReport, strFilter)
        End If
        ' The selection is read before the form is closed just below.
        strSelectedKey = frmLocal.getSelectedKey()
        frmLocal.Close()

        If strSelectedKey <> "" Then
            fnPOLookup = New clsOrder(Val(strSelectedKey), True)
        End If

    End Function

    ''' <summary>
    ''' Works like fnPOLookup, but uses the RecvFind report and builds a clsReceipt.
    ''' </summary>
    Public Function fnReceiptLookup(Optional ByVal v_strStatus As String = "") As clsReceipt

        fnReceiptLookup = Nothing

        Dim frmLocal As New frmGenReport()
        Dim objReport As New clsGenReport(clsGenReport.eReportTypes.RecvFind, frmLocal)
        Dim strSelectedKey As String
        If v_strStatus = "" Then
            frmLocal.showLookup(objReport, "")
        Else
            Dim strFilter As String
            strFilter = "<ReportFilter>" & _
                            "<Status>" & v_strStatus & "</Status>" & _
                        "</ReportFilter>"
            frmLocal.showLookup(objReport, strFilter)
        End If
        strSelectedKey = frmLocal.getSelectedKey()
        frmLocal.Close()

        If strSelectedKey <> "" Then
            fnReceiptLookup = New clsReceipt(Val(strSelectedKey), True)
        End If

    End Function

    ''' <summary>
    ''' Uses the promotion list report with no filter; the chosen key is resolved through
    ''' rv_global.getPromotion.
    ''' </summary>
    Public Function fnPromoLookup() As clsMasterProm

        fnPromoLookup = Nothing

        Dim frmLocal As New frmGenReport()
        Dim objReport As New clsGenReport(clsGenReport.eReportTypes.PromotionList, frmLocal)
        frmLocal.showLookup(objReport, "")
        Dim strKey As String = frmLocal.getSelectedKey()
        frmLocal.Close()

        If strKey <> "" Then
            fnPromoLookup = rv_global.getPromotion(Val(strKey))
        End If

    End Function

End Module
