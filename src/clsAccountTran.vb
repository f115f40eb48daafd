' Represents one row of account_tran_data, either created new for an account code or loaded by its
' number, and writes it back with knock-off against the party's opposite-type open entries. A new
' entry gets its amount from TranAmount, or for monitory accounts from Tenders and TenderChange.
' The setters for party, amount, cross-reference and tenders accept changes only while the object
' is still new. Save inserts the row, its entry guide text and its tenders, then matches its
' pending amount against open entries in date order, recording each match in account_tran_alloc.
' PostVoid marks a saved entry as voided and saves a reversing entry on a post-void account, and
' shared helpers load the entries tied to a bill or a merchandise receipt.
Option Strict On
Option Explicit On

Public Class clsAccountTran
    ' Account Tran Object for inserting intp the Account_Tran table    -------------------------

    Private acct_tran_no As Long
    Private party_id As Int32
    ''' <summary>
    ''' Number of the document this entry belongs to, such as the bill or receipt number that the
    ''' shared lookups search on, or the voided entry's number for a post-void reversal.
    ''' </summary>
    Private xref_tran_no As Long
    Private acct_code As Int32
    ''' <summary>
    ''' Account row loaded at construction; its monitory flag decides whether the amount comes from
    ''' TranAmount or from tenders, and its type becomes tran_type for new entries.
    ''' </summary>
    Private ObjAcct As AccountMaster
    ''' <summary>
    ''' 0 (GeneralExpense) entries are never knocked off; Save matches other entries against those
    ''' of the negated type.
    ''' </summary>
    Private tran_type As AccountMaster.eAccountType      ' 1 - credit, -1 Debit
    Private tran_date As Date
    Private tran_amount As Double
    ''' <summary>
    ''' Part of tran_amount not yet matched against opposite entries; it starts equal to tran_amount
    ''' for a new entry and only shrinks during Save's knock-off.
    ''' </summary>
    Private pend_amount As Double
    Public Wh As Int32        ' Pulic field for fast access for the presentation layer
    ''' <summary>
    ''' Mirrors the post_voided column; PostVoid refuses a second void of the same entry.
    ''' </summary>
    Private isPostVoided As Boolean
    ''' <summary>
    ''' When True, the knock-off candidates that Save finds by search are limited to this entry's
    ''' warehouse Wh.
    ''' </summary>
    Private isConfineToWarehouse As Boolean = False

    ''' <summary>
    ''' Entry guide text, kept in eg_account_detail keyed by acct_tran_no; fnValidate requires it
    ''' when the account is listed in entry_guide.
    ''' </summary>
    Private eg_tran_details As String

    ''' <summary>
    ''' StatusNew from the new-entry constructor until Save inserts the row; StatusOriginal after
    ''' loading or saving. The setters and PostVoid check it.
    ''' </summary>
    Private objectStatus As modCommon.eObjStatus
    ''' <summary>
    ''' Tender objects for monitory accounts; their sum less objTenderChange gives tran_amount.
    ''' </summary>
    Private colTenders As Collection = Nothing
    Private objTenderChange As clsTender = Nothing

#Region "First Level error checking .... Properties and their privilages"
    Public ReadOnly Property AcctTranNo() As Long
        Get
            AcctTranNo = acct_tran_no
        End Get
    End Property


    Public Property PartyId() As Int32
        Get
            PartyId = party_id
        End Get
        Set(ByVal Value As Int32)
            ' Checked so the party cannot change once the row exists, because Save's knock-off has
            ' already matched allocations by this party id.
            If objectStatus = modCommon.eObjStatus.StatusNew Then
                party_id = Value
            Else
                WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Party cannot be changed as it impacts the Account related to him")
            End If
        End Set
    End Property
#End Region

    Public ReadOnly Property Acct() As AccountMaster
        Get
            Acct = ObjAcct
        End Get
    End Property

    Public ReadOnly Property TranDate() As Date
        Get
            TranDate = tran_date
        End Get
    End Property

    Public Property TranAmount() As Double
        Get
            TranAmount = tran_amount
        End Get
        Set(ByVal Value As Double)
            ' Monitory accounts take their amount from tenders, so a direct amount is reported as
            ' an error here.
            If ObjAcct.isMonitory Then
                WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "For Monitory transactions, use Tenders() and TenderChange() property to amount")
            End If

            If objectStatus = modCommon.eObjStatus.StatusNew Then
                ' Setting both values keeps a new entry fully open, so Save has the whole amount
                ' to knock off.
                tran_amount = Value
                pend_amount = Value
            Else
                Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Transaction amount cannot be changed for existing transactions")
            End If
        End Set
    End Property

    Public ReadOnly Property PendAmount() As Double
        Get
            PendAmount = pend_amount
        End Get
    End Property

    Public ReadOnly Property isClosed() As Boolean
        Get
            ' Residues under 0.00999 count as settled, as in knock-off.
            If pend_amount < 0.00999 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Not status-checked: an existing entry may change its guide text, which Save then writes
    ''' through its update path.
    ''' </summary>
    Public Property egDetails() As String
        Get
            egDetails = eg_tran_details
        End Get
        Set(ByVal newVal As String)
            eg_tran_details = newVal
        End Set
    End Property

    Public Property ConfineToWarehouse() As Boolean
        Get
            ConfineToWarehouse = isConfineToWarehouse
        End Get
        Set(ByVal Value As Boolean)
            isConfineToWarehouse = Value
        End Set
    End Property

    Public Property XrefNo() As Long
        Get
            XrefNo = xref_tran_no
        End Get
        Set(ByVal newXref As Long)
            If objectStatus = modCommon.eObjStatus.StatusNew Then
                xref_tran_no = newXref
            Else
                Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Cross-reference number cant be edited.")
            End If
        End Set
    End Property

    Public Property Tenders() As Collection
        Get
            If colTenders Is Nothing Then
                Call rvErrorHandler(ERROR_USER_DEFINED, "This functionality isnt yet incorporated.")
            End If
            Return colTenders
        End Get
        Set(ByVal newColl As Collection)
            If ObjAcct.isMonitory = False Then
                Call rvErrorHandler(ERROR_USER_DEFINED, "Tenders can be used only for Monitory type of transactions. Use TranAmount property.")
            End If

            If objectStatus <> modCommon.eObjStatus.StatusNew Then
                Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Tenders cannot be changed for existing transactions")
            End If

            ' Only a new entry takes tenders; its pending amount is the full recalculated amount.
            colTenders = newColl
            Call subRecalculateTranAmt()
            pend_amount = tran_amount
        End Set
    End Property

    Public Property TenderChange() As clsTender
        Get
            Return objTenderChange
        End Get
        Set(ByVal newTender As clsTender)
            If ObjAcct.isMonitory = False Then
                Call rvErrorHandler(ERROR_USER_DEFINED, "Tenders can be used only for Monitory type of transactions. Use TranAmount property.")
            End If

            ' The change tender must be a cash return because subRecalculateTranAmt subtracts it
            ' from the tender total.
            If newTender.TenderType <> clsTender.eTenderType.CashReturn Then
                Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "This can only be Cash Return")
            End If

            If objectStatus <> modCommon.eObjStatus.StatusNew Then
                Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Tender change cannot be changed for existing transactions")
            End If

            objTenderChange = newTender
            Call subRecalculateTranAmt()
            pend_amount = tran_amount
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds tran_amount from the tenders as the sum of every tender amount, less the
    ''' cash-return amount if one is set. With tenders of 60 and 50 and a cash return of 10,
    ''' tran_amount becomes 100; with no tenders and no change it is 0.
    ''' </summary>
    Private Sub subRecalculateTranAmt()
        Dim objTender As clsTender

        tran_amount = 0
        If Not colTenders Is Nothing Then
            For Each objTender In colTenders
                tran_amount = tran_amount + objTender.Amount
            Next

        End If

        If Not objTenderChange Is Nothing Then
            tran_amount = tran_amount - objTenderChange.Amount
        End If

    End Sub

#Region "2.Constructors"
    ''' <summary>
    ''' Builds an unsaved entry for an account code; the AccountMaster constructor reports an
    ''' unknown code before any field here is set.
    ''' </summary>
    Public Sub New(ByVal v_acct_code As Int32)
        ' Constructor for New transactions
        acct_tran_no = -1
        ' NULL_CODE means the party is not set yet, and fnValidate rejects it. Wh starts at the current
        ' warehouse.
        party_id = NULL_CODE
        ObjAcct = New AccountMaster(v_acct_code)
        ' The entry's credit, debit or expense type is taken from the account, not chosen by the
        ' caller.
        tran_type = ObjAcct.AcctType
        acct_code = v_acct_code
        Wh = rv_global.CurWhId
        eg_tran_details = ""
        isPostVoided = False
        objectStatus = eObjStatus.StatusNew
    End Sub

    ''' <summary>
    ''' Loads a saved entry by number; flgExisting only tells this overload apart from the Int32 one
    ''' and must be True.
    ''' </summary>
    Public Sub New(ByVal v_acct_tran_no As Long, ByVal flgExisting As Boolean)
        ' Constructor for Existing transactions
        Dim rsTmp As ADODB.Recordset
        Dim strSql As String

        If flgExisting = False Then
            Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "This field must be 'true', the aim is to differentiate from the previous constructor")
        End If

        ' The column order in this select matches the Fields indexes read below.
        strSql = "select party_id, xref_tran_no, acct_code, tran_type, tran_date, tran_amount, pend_amount, wh, post_voided " & _
                    "from account_tran_data " & _
                        "where acct_tran_no = " & v_acct_tran_no
        rsTmp = getRs(strSql, False)
        If rsTmp.EOF Then
            rsTmp.Close()
            Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Invalid Account Transaction; Transaction doesnt exist")
        End If
        acct_tran_no = v_acct_tran_no
        party_id = CInt(rsTmp.Fields(0).Value)
        xref_tran_no = CLng(rsTmp.Fields(1).Value)
        acct_code = CInt(rsTmp.Fields(2).Value)
        tran_type = CType(rsTmp.Fields(3).Value, AccountMaster.eAccountType)
        tran_date = CDate(rsTmp.Fields(4).Value)
        tran_amount = CDbl(rsTmp.Fields(5).Value)
        pend_amount = CDbl(rsTmp.Fields(6).Value)
        Wh = CInt(rsTmp.Fields(7).Value)
        isPostVoided = DbToBool(CInt(rsTmp.Fields(8).Value))
        rsTmp.Close()

        ' Loaded after the row is read because the account code comes from the row.
        ObjAcct = New AccountMaster(acct_code)

        strSql = "select tran_details from eg_account_detail " & _
                    " where acct_tran_no = " & v_acct_tran_no
        rsTmp = getRs(strSql, False)
        ' An entry without a guide row gets empty text, the same default a new entry starts with.
        If rsTmp.EOF Then
            eg_tran_details = ""
        Else
            eg_tran_details = CStr(rsTmp.Fields(0).Value)
        End If
        rsTmp.Close()

        ' For monitory accounts the tenders are reloaded and tran_amount is recomputed from them,
        ' replacing the stored amount, while pend_amount keeps its stored value.
        If ObjAcct.isMonitory Then
            colTenders = clsTender.getTenders(CInt(acct_tran_no))
            objTenderChange = clsTender.getTenderReturn(CInt(acct_tran_no))

            Call subRecalculateTranAmt()
        End If
        ' Marks the entry as saved, so setters refuse changes and Save takes its update path.
        objectStatus = modCommon.eObjStatus.StatusOriginal
    End Sub

#End Region

#Region "3.Save a new instruction to the database from the class object"
    ''' <summary>
    ''' Writes the entry and then knocks off its pending amount. clnAccountTranNo holds entry
    ''' numbers to match first; without it, matching uses open entries of the party found by search.
    ''' Returns True after writing; if fnValidate returns False, nothing is written and the result
    ''' is False.
    ''' </summary>
    Public Function Save(Optional ByVal clnAccountTranNo As Collection = Nothing) As Boolean
        ' 1. If clnAccountTranNo is null, implies that knock-off should happen against
        '       the existing transactions
        ' 2. Else, will mean that knock-off must happen against the transactions 
        '       in the clnAccountTranNo
        Dim strPrimTrans As String
        Dim rsOpenTrans As ADODB.Recordset
        Dim lng_acct_tran_no As Long
        Dim dbl_pend_amount As Double
        Dim strSql As String
        Dim strWhCondition As String

        Dim strSingleTran As String
        strPrimTrans = ""
        strSingleTran = ""

        strWhCondition = ""

        ' Validate
        Dim strTmp As String
        If fnValidate() = False Then
            Exit Function
        End If

        ' A new entry gets its number from the sequence before the insert, since guide detail,
        ' tenders and allocations all key on it.
        If objectStatus = modCommon.eObjStatus.StatusNew Then
            ' Point this to the last record created in the table thru a sequence
            acct_tran_no = rvDbFunct.getNextSeqNo("account_tran_data_seq")

            ' Both tran_date and last_update_time take the system date from SystemDateSql;
            ' pend_amount is inserted at its full value and rewritten after knock-off.
            strTmp = "insert into account_tran_data " & _
                      " (acct_tran_no, party_id, xref_tran_no, acct_code, " & _
                      "tran_type, tran_date, " & _
                      " tran_amount, pend_amount, " & _
                      "wh, last_updated_by, last_update_time ) " & _
                      " values ( " & _
                      acct_tran_no & ", " & party_id & ", " & _
                      xref_tran_no & ", " & acct_code & ", " & _
                      tran_type & ", " & rv_global.SystemDateSql() & ", " & _
                      tran_amount & ", " & pend_amount & ", " & _
                      Wh & ", " & _
                      "'" & rv_global.CurUserId & "', " & rv_global.SystemDateSql() & " )"

            Call execCmd(strTmp)

            ' Save entry guide details
            If eg_tran_details <> "" Then
                strTmp = "insert into eg_account_detail " & _
                         " (acct_tran_no, tran_details) " & _
                         " values ( "
                strTmp = strTmp & acct_tran_no & ", '" & DBS(eg_tran_details) & "') "

                Call execCmd(strTmp)
            End If

            If Not colTenders Is Nothing Then
                Dim objTender As clsTender
                ' Each tender is linked to the new entry number before its own Save, which also
                ' receives the entry type and the account code as an eAcctCodes value.
                For Each objTender In colTenders
                    objTender.AccountTranNo = CInt(acct_tran_no)
                    objTender.Save(tran_type, CType(ObjAcct.AcctCode, AccountMaster.eAcctCodes))
                Next
            End If

            If objTenderChange Is Nothing = False Then
                objTenderChange.AccountTranNo = CInt(acct_tran_no)
                objTenderChange.Save(tran_type, CType(ObjAcct.AcctCode, AccountMaster.eAcctCodes))
            End If

            ' From here a second Save goes to the update path rather than inserting another row.
            objectStatus = modCommon.eObjStatus.StatusOriginal
        Else
            ' Existing entries only rewrite the guide text, and only when it is non-empty; an entry
            ' without a guide row gets one.
            If eg_tran_details <> "" Then
                strTmp = "update eg_account_detail" & _
                         " set tran_details = '" & DBS(eg_tran_details) & "' " & _
                         " where acct_tran_no = " & acct_tran_no

                If execCmd(strTmp) = 0 Then
                    Call execCmd("insert into eg_account_detail (acct_tran_no, tran_details) values (?, ?)", acct_tran_no, eg_tran_details)
                End If
            End If

        End If

        ' Do knockoff for only those transactions other than 
        ' general expenses
        Dim blnNoNeedToKnockoff As Boolean

        ' Or does not short-circuit in VB, so both conditions are evaluated; either one skips
        ' knock-off.
        If tran_type = AccountMaster.eAccountType.GeneralExpense Or _
            party_id = -1 Then
            ' No needto do knock-offs for General Expense type of transactions
            ' The transactions which are inserted thru a background job say temp_invoice are for 
            '       temporary processing and are subsequently replaced by the actual transactions
            blnNoNeedToKnockoff = True
        Else
            blnNoNeedToKnockoff = False
        End If

        If blnNoNeedToKnockoff = False Then
            If clnAccountTranNo Is Nothing = False Then
                ' The listed numbers are joined into an IN list: items 101 and 105 give
                ' ',101,105', and Mid from position 2 drops the leading comma to give '101,105'.
                For Each strSingleTran In clnAccountTranNo
                    strPrimTrans = strPrimTrans & "," & strSingleTran
                Next
                strPrimTrans = Mid(strPrimTrans, 2)
            End If

            strWhCondition = ""
            ' The warehouse filter applies only to searched candidates; listed entries in the
            ' union query are taken from any warehouse.
            If ConfineToWarehouse = True Then
                strWhCondition = " and wh = " & Wh
            End If

            ' Without a list, candidates are the party's open entries of the opposite type
            ' (tran_type negated, so Credit 1 matches Debit -1), oldest date first, with ties
            ' broken by entry number.
            If strPrimTrans = "" Then
                strSql = "select acct_tran_no, pend_amount " & _
                           " from account_tran_data " & _
                            " where party_id = " & party_id & _
                            " and tran_type = " & (-tran_type) & _
                            " and pend_amount > " & 0.00999 & _
                            strWhCondition & _
                           " order by tran_date,  acct_tran_no"
            Else
                ' With a list, the listed entries come first (alt_sort 0) whatever their pending
                ' amount, followed by the party's other open opposite-type entries (alt_sort 1),
                ' each group in date then number order.
                strSql = "select * from ( " & _
                            "select acct_tran_no, pend_amount, tran_date, 0 as alt_sort " & _
                                "from account_tran_data " & _
                                " where acct_tran_no in (" & strPrimTrans & ") " & _
                                " and party_id = " & party_id & _
                                " and tran_type = " & (-tran_type) & _
                            " union " & _
                            " select acct_tran_no, pend_amount, tran_date, 1 as alt_sort " & _
                                "from account_tran_data " & _
                                " where acct_tran_no not in (" & strPrimTrans & ") " & _
                                " and party_id = " & party_id & _
                                " and tran_type = " & (-tran_type) & _
                                " and pend_amount > " & 0.00999 & _
                                strWhCondition & _
                        " ) as temp" & _
                        " order by alt_sort, tran_date, acct_tran_no"
            End If

            rsOpenTrans = getRs(strSql, False)

            ' Knock-off: this entry's pending amount is used up against the opposite entries in
            ' the order the query returns them, and the loop stops once it is under 0.00999. With 100
            ' pending and open entries of 30 and 90, the first drops to 0 (allocating 30, leaving
            ' 70) and the second drops to 20 (allocating 70, leaving 0).
            Do While ((rsOpenTrans.EOF = False) And (pend_amount > 0.00999))
                lng_acct_tran_no = CLng(rsOpenTrans.Fields(0).Value)
                dbl_pend_amount = CDbl(rsOpenTrans.Fields(1).Value)
                ' When this entry has more pending than the candidate, the candidate is cleared to
                ' 0 and its whole pending amount is allocated. Otherwise, including an exact
                ' match, the candidate keeps the difference and this entry's remaining amount is
                ' allocated: with 50 pending against a candidate of 50, the candidate drops to 0,
                ' 50 is allocated and the loop ends.
                If pend_amount > dbl_pend_amount Then
                    ' only partial knock off
                    strSql = "update account_tran_data " & _
                               " set pend_amount = 0 " & _
                               " where acct_tran_no = " & lng_acct_tran_no
                    Call execCmd(strSql)

                    strTmp = "insert into account_tran_alloc " & _
                                " (from_acct_tran_no, to_acct_tran_no, tran_amount, " & _
                                "  last_updated_by, last_update_time ) " & _
                                " values (" & acct_tran_no & ", " & _
                                lng_acct_tran_no & ", " & dbl_pend_amount & ", '" & _
                                rv_global.CurUserId & "', " & rv_global.SystemDateSql() & " )"

                    Call execCmd(strTmp)

                    pend_amount = pend_amount - dbl_pend_amount
                Else
                    strSql = "update account_tran_data " & _
                               " set pend_amount = " & (dbl_pend_amount - pend_amount)
                    strSql = strSql & " where acct_tran_no = " & lng_acct_tran_no
                    Call execCmd(strSql)

                    strTmp = "insert into account_tran_alloc " & _
                                " (from_acct_tran_no, to_acct_tran_no, tran_amount, " & _
                                " last_updated_by, last_update_time ) " & _
                                " values (" & acct_tran_no & ", " & _
                                lng_acct_tran_no & ", " & pend_amount & ", '" & _
                                rv_global.CurUserId & "', " & rv_global.SystemDateSql() & " )"

                    Call execCmd(strTmp)

                    pend_amount = 0
                End If

                rsOpenTrans.MoveNext()
            Loop
            rsOpenTrans.Close()

            ' Update the pending amount
            strSql = " update account_tran_data " & _
                       " set pend_amount = " & pend_amount & _
                       "  where acct_tran_no = " & acct_tran_no
            Call execCmd(strSql)
        Else
            Return True
        End If
        Return True

    End Function
#End Region

    ''' <summary>
    ''' Voids a saved entry once: it flags the row, voids each tender and the cash return with the
    ''' entry type, then saves a reversing entry.
    ''' </summary>
    Public Sub PostVoid()
        Dim objTender As clsTender
        Dim objAcctTranReverse As clsAccountTran = Nothing
        Dim strTmp As String

        If objectStatus = modCommon.eObjStatus.StatusNew Then
            Call rvErrorHandler(ERROR_USER_DEFINED, "New Transaction cant be postvoided.")
        ElseIf isPostVoided Then
            Call rvErrorHandler(ERROR_USER_DEFINED, "This account transaction is already postvoided.")
        Else
            strTmp = " update account_tran_data " & _
                       " set post_voided = " & BoolToDb(True) & _
                       " where acct_tran_no = " & acct_tran_no
            Call execCmd(strTmp)
            isPostVoided = True

            If Not colTenders Is Nothing Then
                For Each objTender In colTenders
                    objTender.PostVoid(tran_type)
                Next
            End If

            If objTenderChange Is Nothing = False Then
                objTenderChange.PostVoid(tran_type)
            End If

            ' The reversing entry uses the post-void account that matches this entry's type; its
            ' own type comes from that account's row.
            Select Case tran_type
                Case AccountMaster.eAccountType.Credit
                    objAcctTranReverse = New clsAccountTran(WELNOLIN.AccountMaster.eAcctCodes.acctPostVoidCredit)
                Case AccountMaster.eAccountType.Debit
                    objAcctTranReverse = New clsAccountTran(WELNOLIN.AccountMaster.eAcctCodes.acctPostVoidDebit)
                Case AccountMaster.eAccountType.GeneralExpense
                    objAcctTranReverse = New clsAccountTran(WELNOLIN.AccountMaster.eAcctCodes.acctPostVoidGeneralExpense)

            End Select

            ' The reversal carries the same amount and party and has its cross-reference set to
            ' this entry's number, so its Save knocks off against that party's open opposite-type
            ' entries.
            With objAcctTranReverse
                .TranAmount = tran_amount
                .PartyId = party_id

                .TranAmount = TranAmount
                .xref_tran_no = AcctTranNo
                .Save()
            End With

            objAcctTranReverse = Nothing
        End If
    End Sub

#Region "Private Functions ================================================"

#Region "4.Validate --- Fnvalidate"
    ''' <summary>
    ''' Checks amount, party and entry guide text before Save writes anything; each failure is
    ''' passed to rvErrorHandler.
    ''' </summary>
    Private Function fnValidate() As Boolean
        ' Validates the Account 

        If tran_amount < 0.00999 Then
            Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Transaction amount cant be zero or -ve")
        End If

        ' NULL_CODE is the unset marker from the new-entry constructor. -1 is a real value and skips
        ' knock-off.
        If party_id = NULL_CODE Then
            Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Party Id cant be blank")
        End If

        ' And does not short-circuit, so the entry_guide query runs on every validation, even when
        ' guide text is present.
        If ObjAcct.isEntryGuideCode() And eg_tran_details.Length = 0 Then
            Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Entry Guide details are needed")
        End If

        Return True


    End Function
#End Region

#End Region

#Region "Its all about Utility Functions - ===================================================================== "

    ''' <summary>
    ''' Loads every entry whose cross-reference is the bill number and whose account is one of the
    ''' customer sales, return, payment or payback codes. Each row goes through the existing-entry
    ''' constructor, which runs its own queries. Returns Nothing rather than an empty collection
    ''' when none match.
    ''' </summary>
    Public Shared Function getSalesRelatedTransactions(ByVal intBillNo As Int32) As Collection
        Dim clnAcctTrans As New Collection
        Dim objTran As clsAccountTran

        Dim rsTrans As ADODB.Recordset
        Dim strSql As String

        ' Sales related accounts
        strSql = "select acct_tran_no " & _
                   " from account_tran_data " & _
                    " where xref_tran_no = " & intBillNo & _
                    " and acct_code in (" & AccountMaster.eAcctCodes.acctCustSales & _
                    ", " & AccountMaster.eAcctCodes.acctCustReturns & _
                    ", " & AccountMaster.eAcctCodes.acctCustPay & _
                    ", " & AccountMaster.eAcctCodes.acctCustPayBack & ")"

        rsTrans = getRs(strSql, False)

        Do While ((rsTrans.EOF = False))
            objTran = New clsAccountTran(CLng(rsTrans.Fields(0).Value), True)
            clnAcctTrans.Add(objTran)

            rsTrans.MoveNext()
        Loop
        rsTrans.Close()

        If clnAcctTrans.Count = 0 Then
            Return Nothing
        Else
            Return clnAcctTrans
        End If
    End Function

#Region "getMerchRcptRelatedTransactions -  - Get accounts related to a particular MR- Merchendise receipt"

    ''' <summary>
    ''' Same pattern for vendor receipt entries cross-referenced to a merchandise receipt number;
    ''' returns Nothing when there are none.
    ''' </summary>
    Public Shared Function getMerchRcptRelatedTransactions(ByVal intReceiptNo As Int32) As Collection
        Dim clnAcctTrans As New Collection
        Dim objTran As clsAccountTran

        Dim rsTrans As ADODB.Recordset
        Dim strSql As String


        ' Vendor Receipts account
        strSql = "select acct_tran_no " & _
                   " from account_tran_data " & _
                    " where xref_tran_no = " & intReceiptNo & _
                    " and acct_code in (" & AccountMaster.eAcctCodes.acctVendRcpt & ")"

        rsTrans = getRs(strSql, False)

        Do While ((rsTrans.EOF = False))
            objTran = New clsAccountTran(CLng(rsTrans.Fields(0).Value), True)
            clnAcctTrans.Add(objTran)

            rsTrans.MoveNext()
        Loop
        rsTrans.Close()

        If clnAcctTrans.Count = 0 Then
            Return Nothing
        Else
            Return clnAcctTrans
        End If
    End Function

#End Region

#Region "getSalesPayment - returns the sales payment for a particular bill"

    ''' <summary>
    ''' Returns the first customer payment or payback entry for the bill, or Nothing. The query has
    ''' no order by, so with several matches the database decides which one comes first.
    ''' </summary>
    Public Shared Function getSalesPayment(ByVal intBillNo As Int32) As clsAccountTran
        Dim objTran As clsAccountTran
        Dim rsPayment As ADODB.Recordset
        Dim strSql As String

        objTran = Nothing

        strSql = "select acct_tran_no " & _
                   " from account_tran_data " & _
                    " where xref_tran_no = " & intBillNo & _
                    " and acct_code in (" & AccountMaster.eAcctCodes.acctCustPay & _
                    ", " & AccountMaster.eAcctCodes.acctCustPayBack & ")"

        rsPayment = getRs(strSql, False)

        If rsPayment.EOF = False Then
            objTran = New clsAccountTran(CLng(rsPayment.Fields(0).Value), True)
        End If
        rsPayment.Close()

        Return objTran
    End Function

#End Region

#End Region

End Class
