''' <summary>
''' Receives a payment from a party against that party's open debit transactions. The party is
''' chosen by id or lookup and the date range by text or picker. Search loads the open transactions
''' into the grid and remembers the party in gobjParty. Clicking rows marks them, and
''' subRefreshTotals recomputes the due and change amounts. Tenders gathered in colTenders set the
''' received amount. OK re-validates against the searched party, posts through subSave inside a
''' transaction, then clears the tenders and re-runs the search.
''' </summary>
Public Class frmAcctReceivable
    ''' <summary>
    ''' Tender list for the payment being entered: created on Load and replaced by the lookup result
    ''' in subTenderLookup. It gets a default cash tender in subSave when empty and is cleared after
    ''' each successful posting.
    ''' </summary>
    Private colTenders As Collection
    ''' <summary>
    ''' Party of the last successful search, set only at the end of subSearchTrans; fnValidateInputs
    ''' requires the entered id to match it, and subSave posts against it.
    ''' </summary>
    Private gobjParty As clsParty
    ''' <summary>
    ''' Party-type lookup loaded on Load; subShowParty turns a party's Type into display text
    ''' through it.
    ''' </summary>
    Private enumPartyType As clsEnumerate
    Public Sub showForm()
        ' Access is checked by this form's Name; a refused user gets a blocking message and the
        ' form is never shown as an MDI child.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            Me.Show()
        End If
    End Sub

    Private Sub txtVendorNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyId.LostFocus
        On Error GoTo L0
        Dim objParty As clsParty = Nothing

        ' Only an empty result counts as valid; any other result leaves the name and type fields
        ' as they were.
        If fnValidateParty(Trim(txtPartyId.Text), objParty, False, True, clsParty.ePartyType.Other) = "" Then
            subShowParty(objParty)
        End If
        Return

L0:     frmError.showForm()
    End Sub

    Private Sub cmdPartyLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPartyLookup.Click
        On Error GoTo L0
        Dim objParty As clsParty

        ' The typed id seeds the lookup; a Nothing result leaves the party fields unchanged.
        objParty = fnPartyLookup(Trim(txtPartyId.Text), NULL_CODE)

        If Not objParty Is Nothing Then
            subShowParty(objParty)
            mesgHandler("", eMesgType.Informative)
        End If
        Return
L0:
        frmError.showForm()
    End Sub


    Private Sub subShowParty(ByVal objParty As clsParty)


        txtPartyId.Text = objParty.Party_Id
        txtPartyName.Text = objParty.Name
        txtPartyTYpe.Text = enumPartyType.getValue(objParty.Type)
    End Sub

    Private Sub cmdTranDateFromLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTranDateFromLu.Click
        On Error GoTo L0
        Dim datDate As Date
        ' The current text seeds the picker only when it parses as a date; otherwise the picker
        ' opens with no starting date.
        If IsDate(txtTranDateFrom.Text) Then
            datDate = fnDateLookup(CDate(txtTranDateFrom.Text), Nothing, Nothing)
        Else
            datDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If
        ' A default (Nothing) date from the picker leaves the field text untouched.
        If datDate <> Nothing Then
            txtTranDateFrom.Text = displayDate(datDate)
        End If
        Return
L0:     frmError.showForm()
    End Sub

    Private Sub txtTranDateFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDateFrom.LostFocus
        On Error GoTo L0
        Dim datDate As New Date
        ' A valid entry is rewritten in display format; a default date, such as from a blank
        ' field, keeps the text as typed.
        If fnValidateDate(txtTranDateFrom.Text, datDate, True, True, "Date") = "" Then
            If datDate <> Nothing Then
                txtTranDateFrom.Text = displayDate(datDate)
            End If
        End If
        Return
L0:     frmError.showForm()
    End Sub

    Private Sub txtTranDateTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDateTo.LostFocus
        On Error GoTo L0
        Dim datDate As New Date
        ' Same reformatting as the From date, applied to the To field.
        If fnValidateDate(txtTranDateTo.Text, datDate, True, True, "Date") = "" Then
            If datDate <> Nothing Then
                txtTranDateTo.Text = displayDate(datDate)
            End If
        End If
        Return
L0:     frmError.showForm()
    End Sub

    Private Sub cmdTranDateTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTranDateTo.Click
        On Error GoTo L0
        Dim datDate As Date
        ' Same seeding rule as the From picker: only parseable text is passed in as the start
        ' date.
        If IsDate(txtTranDateTo.Text) Then
            datDate = fnDateLookup(CDate(txtTranDateTo.Text), Nothing, Nothing)
        Else
            datDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If
        If datDate <> Nothing Then
            txtTranDateTo.Text = displayDate(datDate)
        End If
        Return
L0:     frmError.showForm()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo L0
        subSearchTrans()
        Return
L0: frmError.showForm()
    End Sub
    ''' <summary>
    ''' Every input is checked before any message is shown, so all errors appear together. Focus
    ''' goes to the first failing field, because focus is set only while strMesg is still empty.
    ''' </summary>
    Private Sub subSearchTrans()
        On Error GoTo L0
        Dim colTrans As Collection
        Dim objAcctTran As clsAccountTran
        Dim objParty As clsParty = Nothing
        Dim strMesg As String = ""
        Dim strRet As String

        strRet = fnValidateParty(txtPartyId.Text, objParty, False, False, clsParty.ePartyType.Other)
        If strRet <> "" Then
            If strMesg = "" Then
                txtPartyId.Focus()
            End If
            ' Each message is prefixed with vbNewLine, so the combined text starts with a line
            ' break.
            strMesg = strMesg & vbNewLine & strRet
        End If

        Dim TranDateFrom As Date
        strRet = fnValidateDate(txtTranDateFrom.Text, TranDateFrom, True, False, "Date")
        If strRet <> "" Then
            If strMesg = "" Then
                txtTranDateFrom.Focus()
            End If
            strMesg = strMesg & vbNewLine & "Invalid Tran Date (From)"
        End If

        ' A blank From date means no lower bound; with only To filled, the range runs from
        ' DATE_LOW to that date.
        If Trim(txtTranDateFrom.Text) = "" Then
            TranDateFrom = DATE_LOW
        End If

        Dim TranDateTo As Date
        strRet = fnValidateDate(txtTranDateTo.Text, TranDateTo, True, False, "Date")
        If strRet <> "" Then
            If strMesg = "" Then
                txtTranDateTo.Focus()
            End If
            strMesg = strMesg & vbNewLine & "Invalid Tran Date (To)"
        End If

        ' A blank To date likewise becomes DATE_HIGH, so two blank fields search the whole range.
        If Trim(txtTranDateTo.Text) = "" Then
            TranDateTo = DATE_HIGH
        End If

        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Exit Sub
        End If

        ' The grid is cleared only after validation passes, so a failed search keeps the previous
        ' rows and party.
        grdAcctTran.Rows.Clear()


        colTrans = objParty.GetOpenTrans(AccountMaster.eAccountType.Debit, TranDateFrom, TranDateTo)

        For Each objAcctTran In colTrans
            ' Cells are added in grid column order: tran no, xref, date, amount, pending amount.
            ' RowCount - 1 is the row just added, whose tran-no cell gets the account description
            ' as its tooltip.
            grdAcctTran.Rows.Add(objAcctTran.AcctTranNo, objAcctTran.XrefNo, displayDate(objAcctTran.TranDate), Format(objAcctTran.TranAmount, CURRENCY_FORMAT), Format(objAcctTran.PendAmount, CURRENCY_FORMAT))
            grdAcctTran.Item(colAcctTranNo.Index, grdAcctTran.RowCount - 1).ToolTipText = objAcctTran.Acct.AcctDescription
        Next

        If colTrans.Count = 0 Then
            mesgHandler("No Open Transaction found for this party", eMesgType.Informative)
        End If

        ' The party is remembered only after the grid is filled, tying gobjParty to the rows
        ' shown.
        gobjParty = objParty
        subRefreshTotals()
        Return
L0:     frmError.showForm()
    End Sub
    ''' <summary>
    ''' The pending-amount cells are read back from their formatted text with Val, summed over
    ''' marked rows and over all rows.
    ''' </summary>
    Private Sub subRefreshTotals()
        Dim dblSelected As Double = 0
        Dim dblTotalPend As Double = 0
        Dim dblPendAmount As Double

        For i As Integer = 0 To grdAcctTran.Rows.Count - 1
            dblPendAmount = Val(grdAcctTran.Item(colPendAmt.Index, i).Value)

            If CType(grdAcctTran.Item(colSelect.Index, i).Value, Boolean) = True Then
                dblSelected += dblPendAmount
            End If
            dblTotalPend += dblPendAmount
        Next
        ' With nothing marked, the due amount is the whole pending total. For example, rows of
        ' 50.00 and 30.00 give 80.00 unmarked and 50.00 with the first row marked.
        If dblSelected = 0 Then dblSelected = dblTotalPend
        txtDue.Text = Format(dblSelected, CURRENCY_FORMAT)
        ' A non-numeric received amount leaves the change field as it was.
        If IsNumeric(txtRcvdAmt.Text) Then
            ' Change is written only when the received amount exceeds the due amount. For example,
            ' 100.00 received against 80.00 due gives 20.00; otherwise no change is left.
            If Val(txtRcvdAmt.Text) > dblSelected Then
                txtChange.Text = Format(Val(txtRcvdAmt.Text) - dblSelected, CURRENCY_FORMAT)
            Else
                txtChange.Text = ""
            End If
        End If

    End Sub
    Private Sub grdAcctTran_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAcctTran.CellClick
        On Error GoTo L0

        ' A click on any cell toggles the row's select flag. CommitEdit pushes the value into the
        ' cell so subRefreshTotals reads the new state.
        grdAcctTran.CurrentRow.Cells(colSelect.Index).Value = Not grdAcctTran.CurrentRow.Cells(colSelect.Index).Value

        grdAcctTran.CommitEdit(DataGridViewDataErrorContexts.Commit)

        subRefreshTotals()

        Return
L0:     frmError.showForm()
    End Sub

    Private Sub grdAcctTran_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAcctTran.CellEndEdit
        ' Totals are refreshed after any typed cell edit as well as after clicks.
        subRefreshTotals()
    End Sub

    Private Sub cmdTender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTender.Click
        On Error GoTo L0

        subTenderLookup()

        Return
L0:     frmError.showForm()
    End Sub
    ''' <summary>
    ''' The current tenders, party name, due amount and received amount go to fnTendersGet, and its
    ''' result replaces colTenders.
    ''' </summary>
    Private Sub subTenderLookup()
        Dim objTender As clsTender
        Dim dblTotalTender As Double = 0

        Dim dblTotalReceived As Double = 0
        If IsNumeric(txtRcvdAmt.Text) Then
            dblTotalReceived = Val(txtRcvdAmt.Text)
        End If
        colTenders = fnTendersGet(colTenders, txtPartyName.Text, Val(txtDue.Text), dblTotalReceived, False)

        dblTotalReceived = 0

        ' Received is rebuilt from the tenders, with CashReturn amounts subtracted; cash 100.00
        ' plus a cash return of 20.00 gives 80.00.
        For Each objTender In colTenders
            If objTender.TenderType = clsTender.eTenderType.CashReturn Then
                dblTotalReceived -= objTender.Amount
            Else
                dblTotalReceived += objTender.Amount
            End If
        Next
        txtRcvdAmt.Text = Format(dblTotalReceived, "0.00")
        subRefreshTotals()
        txtChange.Focus()

        ' The received field stays editable only when the sole tender is cash; several tenders
        ' lock it, and an empty list leaves its state unchanged.
        If colTenders.Count = 1 Then
            objTender = colTenders.Item(1)
            If objTender.TenderType = clsTender.eTenderType.Cash Then
                txtRcvdAmt.Enabled = True
            Else
                txtRcvdAmt.Enabled = False
            End If
        ElseIf colTenders.Count > 1 Then
            txtRcvdAmt.Enabled = False
        End If

    End Sub

    Private Sub frmAcctReceivable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' The tender list must exist before any tender lookup or received-amount edit reads its
        ' Count.
        colTenders = New Collection
        enumPartyType = rv_global.getEnumerate(clsEnumList.eEnumList.PartyType)

        Return
L0:     frmError.showForm()
    End Sub

    Private Sub txtRcvdAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRcvdAmt.LostFocus
        On Error GoTo L0
        Dim strMesg As String = ""
        Dim dblPaid As Double = 0
        ' On success the formatted amount comes back through strMesg and replaces the typed text.
        If fnValidateNumeric(txtRcvdAmt.Text, strMesg, CURRENCY_FORMAT, lblRcvdAmt.Text, False, True) = "" Then
            txtRcvdAmt.Text = strMesg
            dblPaid = Val(strMesg)
            ' An edited amount is the amount of the sole cash tender (the amount is editable only
            ' then), as in frmAcctPayable.
            If colTenders.Count = 1 AndAlso colTenders.Item(1).TenderType = clsTender.eTenderType.Cash Then colTenders.Item(1).Amount = dblPaid
            subRefreshTotals()
        End If
        Return
L0:     frmError.showForm()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        On Error GoTo L0


        ' Nothing is posted unless every input passes.
        If Not fnValidateInputs() Then Exit Sub

        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        mesgHandler("Payment posted successfully.", eMesgType.Informative)
        txtRcvdAmt.Text = ""
        txtChange.Text = ""
        colTenders.Clear()
        ' After posting, the search runs again so the grid shows only what is still open.
        subSearchTrans()

        Return
' Any failure shows the error form and then rolls back the transaction started here.
L0:     frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub
    ''' <summary>
    ''' Returns True only when no message was collected, using the same first-error focus rule as
    ''' subSearchTrans.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strMesg As String = ""
        Dim strRet As String = ""
        Dim objParty As clsParty = Nothing
        Dim dblRcvdAmt As Double = 0
        Dim dblChangeAmt As Double = 0

        strRet = fnValidateParty(txtPartyId.Text, objParty, False, False, clsParty.ePartyType.Other)
        If strRet <> "" Then
            If strMesg = "" Then
                txtPartyId.Focus()
            End If
            strMesg = strMesg & vbNewLine & strRet
        Else
            ' A party that differs from the searched one, or no search at all, fails, since the
            ' grid rows belong to gobjParty.
            If gobjParty Is Nothing OrElse objParty.Party_Id <> gobjParty.Party_Id Then
                If strMesg = "" Then
                    txtPartyId.Focus()
                End If
                strMesg = strMesg & vbNewLine & "Party Id changed after last Search."
            End If
        End If

        strRet = fnValidateNumeric(txtRcvdAmt.Text, strRet, CURRENCY_FORMAT, lblRcvdAmt.Text, False, False)
        If strRet <> "" Then
            If strMesg = "" Then
                txtRcvdAmt.Focus()
            End If
            strMesg = strMesg & vbNewLine & strRet
        Else
            dblRcvdAmt = Val(txtRcvdAmt.Text)
        End If

        ' Change is validated with a different fifth argument than the received amount.
        strRet = fnValidateNumeric(txtChange.Text, strRet, CURRENCY_FORMAT, lblChange.Text, True, False)
        If strRet <> "" Then
            If strMesg = "" Then
                txtChange.Focus()
            End If
            strMesg = strMesg & vbNewLine & strRet
        Else
            dblChangeAmt = Val(txtChange.Text)
        End If

        ' The comparison runs only when every field parsed, so both amounts are real values.
        If strMesg = "" And dblRcvdAmt < dblChangeAmt Then
            strMesg = strMesg & vbNewLine & "Received Amount is less than Change amount."
            txtChange.Focus()
        End If

        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds one receipt transaction with the receivable-received account for the searched party
    ''' and saves it inside its own transaction pair.
    ''' </summary>
    Private Sub subSave()
        On Error GoTo L0

        Dim colForcedTrans As New Collection
        rv_global.StartTransaction()
        Dim i As Integer
        Dim objAcctTran = New clsAccountTran(AccountMaster.eAcctCodes.acctReceivableRcvd)

        objAcctTran.PartyId = gobjParty.Party_Id

        Dim objTender As clsTender

        ' An amount of at least one cent with no tenders chosen becomes a single cash tender;
        ' typing 25.00 without tendering gives one cash tender of 25.00.
        If Val(txtRcvdAmt.Text) > 0.00999 And colTenders.Count = 0 Then
            objTender = New clsTender(clsTender.eTenderType.Cash)
            objTender.Amount = Val(txtRcvdAmt.Text)
            colTenders.Add(objTender)
        End If


        objAcctTran.Tenders = colTenders

        ' Change is kept apart from colTenders as a CashReturn tender on TenderChange.
        If Val(txtChange.Text) > 0 Then
            objTender = New clsTender(clsTender.eTenderType.CashReturn)
            objTender.Amount = Val(txtChange.Text)
            objAcctTran.TenderChange = objTender
        End If

        ' The tran numbers of marked rows are collected; Save receives Nothing when no row is
        ' marked, otherwise that collection.
        For i = 0 To grdAcctTran.Rows.Count - 1
            If CType(grdAcctTran.Item(colSelect.Index, i).Value, Boolean) = True Then
                colForcedTrans.Add(grdAcctTran.Item(colAcctTranNo.Index, i).Value)
            End If
        Next
        If colForcedTrans.Count = 0 Then
            objAcctTran.Save(Nothing)
        Else
            objAcctTran.Save(colForcedTrans)
        End If

        rv_global.CommitTransaction()
        Return
' The error goes back to cmdOk_Click, which shows it and reports no posting.
L0:     Dim exSave As Exception = Err.GetException()
        rv_global.RollbackTransaction()
        Throw exSave
    End Sub

    Private Sub txtChange_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChange.LostFocus
        On Error GoTo L0
        Dim strMesg As String = ""
        If fnValidateNumeric(txtChange.Text, strMesg, CURRENCY_FORMAT, lblChange.Text, False, True) = "" Then
            txtChange.Text = strMesg
        End If
        Return
L0:     frmError.showForm()
    End Sub
    Private Sub grdAcctTran_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAcctTran.CellDoubleClick
        On Error GoTo L0
        Dim intAcctTranNo, intEntityNo As Integer

        ' Tran and entity numbers come from the clicked row's cells, read through Val.
        intAcctTranNo = CInt(Val(grdAcctTran.CurrentRow.Cells(colAcctTranNo.Index).Value))
        intEntityNo = CInt(Val(grdAcctTran.CurrentRow.Cells(colEntityNo.Index).Value))

        Dim objAcctTran = New clsAccountTran(intAcctTranNo, True)
        Dim objSale As clsSale
        Dim frmLine As frmPOS
        ' Account code 1 opens the row's sale in a new point-of-sale window. Entry-guide codes
        ' open the entry guide, and any other code gets a blocking message.
        Select Case objAcctTran.Acct.AcctCode

            Case 1
                objSale = New clsSale(intEntityNo)
                frmLine = New frmPOS
                frmLine.MdiParent = mdiMain
                frmLine.Show()
                frmLine.showBill(objSale)
            Case Else
                If objAcctTran.Acct.isEntryGuideCode() Then
                    frmEntryGuide.showEntryGuide(objAcctTran)
                Else
                    mesgHandler("Cannot zoom! Yet to incorporate this functionality", eMesgType.Blocking)
                End If
        End Select

        Return
L0:     frmError.showForm()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing discards any unposted tenders and amounts.
        Me.Close()
    End Sub

    Private Sub TenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TenderToolStripMenuItem.Click
        ' Runs the same tender lookup as the Tender button.
        subTenderLookup()

    End Sub

End Class
