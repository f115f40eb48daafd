' Accounting jobs through the classes the accounting forms call, and the posting and
' knock-off rules they rest on. Parties 4001xx; open items are posted as clsReceipt (acct 5) and
' clsSale (acct 1) post them.
<Collection("db")>
Public Class AccountingTests
    ' An open item as clsReceipt (acct 5) or clsSale (acct 1) posts it.
    Private Shared Function OpenItem(ByVal intAcct As Integer, ByVal intParty As Integer, ByVal dblAmount As Double) As clsAccountTran
        Dim objTran As New clsAccountTran(intAcct)
        objTran.PartyId = intParty
        objTran.XrefNo = 4000
        objTran.TranAmount = dblAmount
        objTran.Save(Nothing)
        Return objTran
    End Function

    Private Shared Function Cash(ByVal dblAmount As Double, Optional ByVal intType As clsTender.eTenderType = clsTender.eTenderType.Cash) As clsTender
        Dim objTender As New clsTender(intType)
        objTender.Amount = dblAmount
        Return objTender
    End Function

    ' A vendor payment as frmAcctPayable makes it, paid in cash; not saved yet.
    Private Shared Function CashPayment(ByVal intParty As Integer, ByVal dblAmount As Double) As clsAccountTran
        Dim colTenders As New Collection
        colTenders.Add(Cash(dblAmount))
        Dim objPay As New clsAccountTran(AccountMaster.eAcctCodes.acctPayablePaid)
        objPay.PartyId = intParty
        objPay.Tenders = colTenders
        Return objPay
    End Function

    Private Shared Function Pend(ByVal objTran As clsAccountTran) As Double
        Return CDbl(DbFixture.Scalar("select pend_amount from account_tran_data where acct_tran_no = " & objTran.AcctTranNo))
    End Function

    Private Shared Function Balance(ByVal intRegister As Integer) As Double
        Return New clsRegister(intRegister).CurrentBalance
    End Function

    ' frmAcctPayable lists the vendor's open credits, then pays with tenders; ticked rows are
    ' knocked off first, the rest oldest first.
    <Fact>
    Public Sub PayableKnocksOffTickedRowsThenOldest()
        Dim objVendor As clsParty = NewParty(400101, clsParty.ePartyType.Vendor, eCredit:=clsParty.eCreditType.Credit)
        Dim r1 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400101, 100)
        Dim r2 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400101, 60)
        Dim r3 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400101, 40)
        Assert.Equal(3, objVendor.GetOpenTrans(AccountMaster.eAccountType.Credit, DATE_LOW, DATE_HIGH).Count)
        Dim dblBefore As Double = Balance(101)

        Dim objPay As clsAccountTran = CashPayment(objVendor.Party_Id, 130)
        Dim colTicked As New Collection
        colTicked.Add(r2.AcctTranNo) : colTicked.Add(r3.AcctTranNo)
        objPay.Save(colTicked)

        Assert.Equal(70.0, Pend(r1))
        Assert.Equal(0.0, Pend(r2))
        Assert.Equal(0.0, Pend(r3))
        Assert.Equal(0.0, Pend(objPay))
        Dim colOpen As Collection = objVendor.GetOpenTrans(AccountMaster.eAccountType.Credit, DATE_LOW, DATE_HIGH)
        Assert.Equal(1, colOpen.Count)
        Assert.Equal(70.0, CType(colOpen(1), clsAccountTran).PendAmount)
        Assert.Equal(dblBefore - 130, Balance(101))
        Assert.Equal(-130.0, CDbl(DbFixture.Scalar("select tran_amount from register_tran_data where reg_tran_code = 12 and acct_tran_no = " & objPay.AcctTranNo)))
    End Sub

    ' Paid typed, then corrected, on frmAcctPayable: the corrected amount is the cash tender
    ' posted, and the change worked out for a Paid over Due goes once Paid no longer exceeds it.
    <Fact>
    Public Sub PayablePostsCorrectedPaidAmount()
        NewParty(400102, clsParty.ePartyType.Vendor, eCredit:=clsParty.eCreditType.Credit)
        OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400102, 1250)
        OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400102, 610)
        Using frm As New frmAcctPayable
            Raise(frm, "frmAcctPayable_Load")
            frm.txtPartyId.Text = "400102" : Raise(frm, "cmdSearch_Click")
            frm.txtPaid.Text = "100" : LeaveBox(frm.txtPaid)
            frm.txtPaid.Text = "2000" : LeaveBox(frm.txtPaid)
            Assert.Equal("140.00", frm.txtChange.Text)
            frm.txtPaid.Text = "1500" : LeaveBox(frm.txtPaid)
            Assert.Equal("", frm.txtChange.Text)
            Raise(frm, "cmdOk_Click")
        End Using
        Assert.Equal("1500:-1500", DbFixture.Scalar("select string_agg(a.tran_amount || ':' || r.tran_amount, ' ') from register_tran_data r " & _
            "join account_tran_data a on a.acct_tran_no = r.acct_tran_no where a.acct_code = 12 and a.party_id = 400102"))
    End Sub

    ' frmAcctReceivable with nothing ticked: the oldest debit is paid first; the change goes
    ' back as a cash return, so the register gains received minus change.
    <Fact>
    Public Sub ReceivablePaysOldestFirstAndKeepsChangeOut()
        Dim objCust As clsParty = NewParty(400201, clsParty.ePartyType.Customer, eCredit:=clsParty.eCreditType.Credit)
        Dim s1 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctCustSales, 400201, 70)
        Dim s2 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctCustSales, 400201, 30)
        Dim dblBefore As Double = Balance(101)

        Dim colTenders As New Collection
        colTenders.Add(Cash(60))
        Dim objRcv As New clsAccountTran(AccountMaster.eAcctCodes.acctReceivableRcvd)
        objRcv.PartyId = objCust.Party_Id
        objRcv.Tenders = colTenders
        objRcv.TenderChange = Cash(10, clsTender.eTenderType.CashReturn)
        Assert.Equal(50.0, objRcv.TranAmount)
        objRcv.Save(Nothing)

        Assert.Equal(20.0, Pend(s1))
        Assert.Equal(30.0, Pend(s2))
        Assert.Equal(50.0, objCust.GetOpenTrans(AccountMaster.eAccountType.Debit, DATE_LOW, DATE_HIGH).Cast(Of clsAccountTran).Sum(Function(t) t.PendAmount))
        Assert.Equal(dblBefore + 50, Balance(101))
        Dim objBack As New clsAccountTran(objRcv.AcctTranNo, True)
        Assert.Equal(50.0, objBack.TranAmount)
        Assert.Equal(10.0, objBack.TenderChange.Amount)

        ' On the screen: a sole cash tender of 20 from the tender dialog, then Received typed as
        ' 60 (10 change against 50 due) and corrected to 30: 30 is received with no change, so the
        ' first debit is paid off and 10 of the second.
        Using frm As New frmAcctReceivable
            Raise(frm, "frmAcctReceivable_Load")
            frm.txtPartyId.Text = "400201" : Raise(frm, "cmdSearch_Click")
            CType(FieldOf(frm, "colTenders"), Collection).Add(Cash(20))
            frm.txtRcvdAmt.Text = "60" : LeaveBox(frm.txtRcvdAmt)
            frm.txtRcvdAmt.Text = "30" : LeaveBox(frm.txtRcvdAmt)
            Raise(frm, "cmdOk_Click")
        End Using
        Assert.Equal(20.0, Pend(s2))
    End Sub

    ' frmEntryGuide builds the fields of account 100 from entry_guide, validates them, and
    ' saves the expense with its XML details, paid in cash from the current POS.
    <Fact>
    Public Sub EntryGuideExpenseSavesXmlAndPaysFromRegister()
        NewParty(400301, clsParty.ePartyType.Vendor, eCredit:=clsParty.eCreditType.Credit)
        Dim frm As New frmEntryGuide
        Dim objGuide As New clsEntryGuide(100)
        objGuide.ShowControls(frm)
        Assert.Equal("Office Expenses", frm.Text)
        Assert.Equal(5, objGuide.colControls.Count)
        Assert.Contains("Expense Type is Mandatory", objGuide.Validate(False))
        CType(objGuide.colControls("Units"), clsEgControl).Value = "x"
        CType(objGuide.colControls("ExpenseType"), clsEgControl).Value = "Postage"
        Assert.Contains("Units must be numeric", objGuide.Validate(False))
        CType(objGuide.colControls("Units"), clsEgControl).Value = "2"
        CType(objGuide.colControls("BillNo"), clsEgControl).Value = "B-4"
        CType(objGuide.colControls("VatInvoice"), clsEgControl).Value = "True"
        Assert.Equal("", objGuide.Validate(False))
        Dim dblBefore As Double = Balance(101)

        Dim objExp As New clsAccountTran(100)
        objExp.PartyId = 400301
        Dim colTenders As New Collection
        colTenders.Add(Cash(150))
        objExp.Tenders = colTenders
        objExp.egDetails = objGuide.getDataXml()
        objExp.Save(Nothing)

        Dim strXml As String = CStr(DbFixture.Scalar("select tran_details from eg_account_detail where acct_tran_no = " & objExp.AcctTranNo))
        Assert.Contains("<ExpenseType>Postage</ExpenseType><BillNo>B-4</BillNo><Units>2</Units>", strXml)
        Assert.Contains("<VatInvoice>True</VatInvoice>", strXml)
        Assert.Equal(150.0, Pend(objExp))
        Assert.Equal(dblBefore - 150, Balance(101))
        ' Choosing another account code takes the fields off this form, not off the default one.
        objGuide.RemoveAll()
        Assert.Equal(0, frm.fraOthers.Controls.Count)
        Assert.Equal("Entry Guide - Account Details Form", frm.Text)

        ' The drill-down (showEntryGuide) loads the entry and puts the XML back into new fields.
        Dim objBack As New clsAccountTran(objExp.AcctTranNo, True)
        Dim objShown As New clsEntryGuide(100)
        objShown.ShowControls(New frmEntryGuide)
        objShown.setValueFromXml(objBack.egDetails)
        Assert.Equal("Postage", CType(objShown.colControls("ExpenseType"), clsEgControl).Value)
        Assert.Equal("B-4", CType(objShown.colControls("BillNo"), clsEgControl).Value)
        Assert.Equal(150.0, objBack.TranAmount)

        ' On the screen: a cash split of 10 + 15, then the amount typed as 30: OK pays 30.
        Using frmNew As New frmEntryGuide
            frmNew.Show()
            frmNew.txtAcctCode.Text = "100" : LeaveBox(frmNew.txtAcctCode)
            frmNew.txtPartyId.Text = "400301"
            CType(CType(FieldOf(frmNew, "gobjEntryGuide"), clsEntryGuide).colControls("ExpenseType"), clsEgControl).Value = "Postage"
            Dim colSplit As Collection = FieldOf(frmNew, "colTenders")
            colSplit.Add(Cash(10)) : colSplit.Add(Cash(15))
            frmNew.txtAmount.Text = "30.00"
            Raise(frmNew, "cmdOk_Click")
        End Using
        Assert.Equal(30.0, CDbl(DbFixture.Scalar("select tran_amount from account_tran_data where acct_code = 100 and party_id = 400301 order by acct_tran_no desc limit 1")))
    End Sub

    ' frmInterRegisterXfers moves cash between registers; the To register's opening balance
    ' is reset when asked.
    <Fact>
    Public Sub InterRegisterTransferMovesBalances()
        Dim dbl101 As Double = Balance(101), dbl102 As Double = Balance(102)
        Call New clsRegister(101).PostTransfer(102, "4401", 500, False, True)
        Assert.Equal(dbl101 - 500, Balance(101))
        Assert.Equal(dbl102 + 500, Balance(102))
        Assert.Equal(dbl102 + 500, New clsRegister(102).OpeningBalance)
        Assert.Equal(-500.0, CDbl(DbFixture.Scalar("select tran_amount from register_tran_data where reg_tran_code = 22 and instrument_no = '4401'")))
    End Sub

    ' frmRegisterCount replaces the balance with the counted one; a shortage posts acct 15,
    ' an excess acct 14, each with the reason XML.
    <Fact>
    Public Sub RegisterCountPostsShortageAndExcess()
        Dim dblBook As Double = Balance(102)
        Call New clsRegister(102).RegisterCount(dblBook - 20, 14, "count 4501")
        Assert.Equal(dblBook - 20, Balance(102))
        Call New clsRegister(102).RegisterCount(dblBook + 5, 14, "count 4502")
        Assert.Equal(dblBook + 5, Balance(102))

        Dim rs As ADODB.Recordset = getRs("select a.acct_code, a.tran_amount, a.party_id, r.tran_amount from account_tran_data a " & _
            "join eg_account_detail e on e.acct_tran_no = a.acct_tran_no join register_tran_data r on r.acct_tran_no = a.acct_tran_no " & _
            "where e.tran_details like '%<Reason>14</Reason><Narration>count 450_</Narration>%' order by a.acct_tran_no")
        Assert.Equal(15, CInt(rs(0).Value)) : Assert.Equal(20.0, CDbl(rs(1).Value))
        Assert.Equal(-1, CInt(rs(2).Value)) : Assert.Equal(-20.0, CDbl(rs(3).Value))
        rs.MoveNext()
        Assert.Equal(14, CInt(rs(0).Value)) : Assert.Equal(25.0, CDbl(rs(1).Value)) : Assert.Equal(25.0, CDbl(rs(3).Value))
        rs.Close()
    End Sub

    ' frmVatTran adds a VAT payment (monetary: a cash tender from fnFixTender) for the VAT
    ' party in the current warehouse; it is listed with its amount.
    <Fact>
    Public Sub VatPaymentIsPostedAndListed()
        Dim dblBefore As Double = Balance(101)
        Dim objVat As New clsVatTran(clsVatTranMaster.eTranCodes.Payment, rv_global.CurWhId)
        objVat.PartyId = -2 : objVat.RefNo = "4601" : objVat.Narration = "VAT 4601"
        objVat.Year = Today.Year : objVat.Month = Today.Month : objVat.TranDate = Today
        Dim colTenders As New Collection
        Assert.True(fnFixTender(colTenders, 120))
        objVat.Tenders = colTenders
        objVat.Save()

        Dim objListed As clsVatTran = clsVatTran.getAllVatTransactions().Cast(Of clsVatTran).Single(Function(v) v.VatTranNo = objVat.VatTranNo)
        Assert.Equal(120.0, objListed.Amount)
        Assert.Equal("4601", objListed.RefNo)
        Assert.Equal(-2, CInt(DbFixture.Scalar("select party_id from account_tran_data where acct_code = 27 and xref_tran_no = " & objVat.VatTranNo)))
        Assert.Equal(dblBefore - 120, Balance(101))
    End Sub

    ' What a payment cannot match stays pending and is knocked off by the next opposite entry.
    <Fact>
    Public Sub UnmatchedPaymentKnocksOffLaterReceipt()
        NewParty(400701, clsParty.ePartyType.Vendor, eCredit:=clsParty.eCreditType.Credit)
        Dim r1 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400701, 40)
        Dim objPay As clsAccountTran = CashPayment(400701, 50)
        objPay.Save()
        Assert.Equal(0.0, Pend(r1))
        Assert.Equal(10.0, Pend(objPay))

        Dim r2 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400701, 30)
        Assert.Equal(20.0, Pend(r2))
        Assert.Equal(0.0, Pend(objPay))
        Assert.Equal(10.0, CDbl(DbFixture.Scalar("select tran_amount from account_tran_alloc where from_acct_tran_no = " & r2.AcctTranNo)))
    End Sub

    ' General expenses (type 0) and party -1 are never knocked off against open items.
    <Fact>
    Public Sub GeneralExpenseDoesNotKnockOff()
        NewParty(400801, clsParty.ePartyType.Vendor, eCredit:=clsParty.eCreditType.Credit)
        Dim r1 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 400801, 40)
        Dim objExp As New clsAccountTran(AccountMaster.eAcctCodes.acctRegCountLost)
        objExp.PartyId = 400801
        objExp.TranAmount = 25
        objExp.Save()
        Assert.Equal(40.0, Pend(r1))
        Assert.Equal(25.0, Pend(objExp))
    End Sub

    ' The entry's own checks: no amount, no party, no guide details, amount on a monetary account.
    <Fact>
    Public Sub AccountTranRejectsBadEntries()
        Dim objTran As New clsAccountTran(AccountMaster.eAcctCodes.acctRegCountLost)
        objTran.PartyId = 400901
        Assert.ThrowsAny(Of Exception)(Sub() objTran.Save())
        Assert.Contains("zero or -ve", sys_last_error)
        objTran = New clsAccountTran(AccountMaster.eAcctCodes.acctRegCountLost)
        objTran.TranAmount = 5
        Assert.ThrowsAny(Of Exception)(Sub() objTran.Save())
        Assert.Contains("Party Id cant be blank", sys_last_error)
        objTran = New clsAccountTran(100)
        objTran.PartyId = 400901
        Dim colTenders As New Collection
        colTenders.Add(Cash(5))
        objTran.Tenders = colTenders
        Assert.ThrowsAny(Of Exception)(Sub() objTran.Save())
        Assert.Contains("Entry Guide details are needed", sys_last_error)
        Assert.ThrowsAny(Of Exception)(Sub() objTran.TranAmount = 5)
        Assert.Null(DbFixture.Scalar("select 1 from account_tran_data where party_id = 400901"))
    End Sub

    ' A saved entry counts as stored: saving it again inserts no second row and knocks off nothing
    ' twice, it can be post-voided once, and guide details set on it later are stored.
    <Fact>
    Public Sub SavedEntryIsNotPostedTwiceAndVoidsOnce()
        NewParty(401001, clsParty.ePartyType.Vendor, eCredit:=clsParty.eCreditType.Credit)
        Dim r1 As clsAccountTran = OpenItem(AccountMaster.eAcctCodes.acctVendRcpt, 401001, 40)
        Dim objPay As clsAccountTran = CashPayment(401001, 30)
        objPay.Save()
        objPay.Save()
        Assert.Equal(1L, CLng(DbFixture.Scalar("select count(*) from account_tran_data where acct_code = 12 and party_id = 401001")))
        Assert.Equal(10.0, Pend(r1))
        Assert.ThrowsAny(Of Exception)(Sub() objPay.Tenders = objPay.Tenders)

        objPay.PostVoid()
        Assert.ThrowsAny(Of Exception)(Sub() objPay.PostVoid())
        Assert.Equal(1L, CLng(DbFixture.Scalar("select count(*) from account_tran_data where xref_tran_no = " & objPay.AcctTranNo & " and party_id = 401001")))

        Dim objBack As New clsAccountTran(r1.AcctTranNo, True)
        objBack.egDetails = "<root><Note>late</Note></root>"
        objBack.Save()
        Assert.Equal("<root><Note>late</Note></root>", CStr(DbFixture.Scalar("select tran_details from eg_account_detail where acct_tran_no = " & r1.AcctTranNo)))
    End Sub
End Class
