''' <summary>
''' Windows form that pays a party's open credit transactions. The user picks a party and a
''' transaction date range, searches, ticks rows to pay, enters tenders and posts the payment. A
''' search validates the inputs, fills grdAcctTran with the party's open credit items and stores
''' that party in gobjParty; posting is refused if the Party Id box no longer matches it.
''' subRefreshTotals derives Due and Change from the grid's Select and pending columns and the Paid
''' box, and row edits, tender changes and Paid edits all call it. colTenders is created on load,
''' filled by the tender lookup or by typing a cash amount, and handed to the payable transaction at
''' save. Posting validates, saves inside a database transaction, clears the tender fields and
''' searches again.
''' </summary>
Public Class frmAcctPayable
    Private colTenders As Collection
    Private gobjParty As clsParty
    Private enumPartyType As clsEnumerate

    Public Sub showForm()
        ' The form opens as an MDI child only when the user has some access to it; otherwise a
        ' blocking message is shown and the form stays hidden.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            Me.Show()
        End If
    End Sub
    Private Sub txtVendorNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyId.LostFocus
        On Error GoTo L0
        Dim objParty As clsParty = Nothing

        ' An empty return from fnValidateParty means the id is valid and objParty has been filled,
        ' so only then is the party shown.
        If fnValidateParty(Trim(txtPartyId.Text), objParty) = "" Then
            subShowParty(objParty)
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub cmdPartyLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPartyLookup.Click
        On Error GoTo L0
        Dim objParty As clsParty = fnPartyLookup(Trim(txtPartyId.Text))

        If Not objParty Is Nothing Then
            subShowParty(objParty)
            ' Passing an empty informative message here follows a successful lookup.
            mesgHandler("", eMesgType.Informative)
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub subShowParty(ByVal objParty As clsParty)

        txtPartyId.Text = objParty.Party_Id
        txtPartyName.Text = objParty.Name
        ' The numeric party type is shown through enumPartyType, which is loaded in the Load
        ' handler, so this needs Load to have run first.
        txtPartyTYpe.Text = enumPartyType.getValue(CStr(objParty.Type))

    End Sub

    Private Sub cmdTranDateFromLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTranDateFromLu.Click
        On Error GoTo L0

        Dim dtDateLook As DateTime

        ' The lookup opens on the typed date when the box holds one, otherwise with no starting
        ' date.
        If IsDate(txtTranDateFrom.Text) Then
            dtDateLook = fnDateLookup(CDate(txtTranDateFrom.Text))
        Else
            dtDateLook = fnDateLookup()
        End If

        ' A MinValue result from the lookup leaves the box as it was.
        If dtDateLook <> DateTime.MinValue Then
            txtTranDateFrom.Text = displayDate(dtDateLook)
        End If

        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub txtTranDateFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDateFrom.LostFocus
        On Error GoTo L0

        Dim dtDate As New DateTime

        If fnValidateDate(txtTranDateFrom.Text, dtDate) = "" Then
            ' A blank box validates without error but is left blank rather than rewritten as a
            ' date.
            If Trim(txtTranDateFrom.Text) <> "" Then
                txtTranDateFrom.Text = displayDate(dtDate)
            End If
        End If
        Exit Sub
L0:
        frmError.showForm()

    End Sub
    Private Sub txtTranDateTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDateTo.LostFocus
        On Error GoTo L0

        Dim dtDate As New DateTime

        If fnValidateDate(txtTranDateTo.Text, dtDate) = "" Then
            If Trim(txtTranDateTo.Text) <> "" Then
                txtTranDateTo.Text = displayDate(dtDate)
            End If
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub cmdTranDateTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTranDateTo.Click
        On Error GoTo L0

        Dim dtDateLook As DateTime

        If IsDate(txtTranDateTo.Text) Then
            dtDateLook = fnDateLookup(CDate(txtTranDateTo.Text))
        Else
            dtDateLook = fnDateLookup()
        End If

        If dtDateLook <> DateTime.MinValue Then
            txtTranDateTo.Text = displayDate(dtDateLook)
        End If

        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo L0
        Call subSearchTrans()
        Exit Sub
L0:
        frmError.showForm()

    End Sub
    Private Sub subSearchTrans()
        Dim dtDateFrom As DateTime
        Dim dtDateTo As DateTime
        Dim objPartyVend As clsParty = Nothing
        Dim objAcctTran As clsAccountTran
        Dim strMesg As String = ""
        ' Validation errors are gathered into one message; focus goes to the first field that
        ' failed, because strMesg is still empty only at the first failure.
        Dim strValMesg = fnValidateParty(txtPartyId.Text, objPartyVend, False, False, clsParty.ePartyType.Other)

        If strValMesg <> "" Then
            If strMesg = "" Then
                txtPartyId.Focus()
            End If

            strMesg &= vbCrLf & strValMesg
        End If

        strValMesg = fnValidateDate(txtTranDateFrom.Text, dtDateFrom, True, False, "Date")
        If strValMesg <> "" Then
            If strMesg = "" Then txtTranDateFrom.Focus()
            strMesg &= vbCrLf & "Invalid Tran Date (From)"
        End If
        ' A blank From date widens the range to DATE_LOW, so leaving both boxes blank searches
        ' from DATE_LOW to DATE_HIGH.
        If Trim(txtTranDateFrom.Text) = "" Then
            dtDateFrom = DATE_LOW
        End If

        strValMesg = fnValidateDate(txtTranDateTo.Text, dtDateTo, True, False, "Date")
        If strValMesg <> "" Then
            If strMesg = "" Then txtTranDateTo.Focus()
            strMesg &= vbCrLf & "Invalid Tran Date (To)"
        End If
        If Trim(txtTranDateTo.Text) = "" Then
            dtDateTo = DATE_HIGH
        End If

        ' Any error stops the search before the grid is cleared, so the rows from the previous
        ' search stay visible.
        If strMesg <> "" Then
            Call mesgHandler(strMesg, eMesgType.Blocking)
            Exit Sub
        End If

        grdAcctTran.Rows.Clear()

        ' Get only the credit pending transactions
        Dim colOpenTrans As Collection = objPartyVend.GetOpenTrans(AccountMaster.eAccountType.Credit, dtDateFrom, dtDateTo)
        For Each objAcctTran In colOpenTrans
            ' Each row holds the transaction number, cross-reference, date, amount and pending
            ' amount; Select and other columns keep their defaults.
            grdAcctTran.Rows.Add(objAcctTran.AcctTranNo, objAcctTran.XrefNo, _
                    displayDate(objAcctTran.TranDate), Format(objAcctTran.TranAmount, CURRENCY_FORMAT), _
                    Format(objAcctTran.PendAmount, CURRENCY_FORMAT))

            ' RowCount - 1 is the row just added, so each row's tooltip gives its account
            ' description.
            grdAcctTran.Item(colAcctTranNo.Index, grdAcctTran.RowCount - 1).ToolTipText = objAcctTran.Acct.AcctDescription

        Next objAcctTran

        ' gobjParty is set only after a search gets this far; fnValidateInputs compares it with
        ' the Party Id box before posting.
        gobjParty = objPartyVend

        Call subRefreshTotals()

    End Sub

    Private Sub subRefreshTotals()
        Dim curDue As Double
        Dim curPend As Double
        curDue = 0
        Dim curTotPend As Double
        curTotPend = 0
        Dim intLoop As Integer


        For intLoop = 0 To (grdAcctTran.Rows.Count - 1)
            ' Every row's pending amount is added to the total, and only ticked rows are added to
            ' Due.
            curPend = CDbl(Val(grdAcctTran.Item(colPendAmt.Index, intLoop).Value))
            If CBool(grdAcctTran.Item(colSelect.Index, intLoop).Value) Then
                curDue += curPend
            End If
            curTotPend += curPend
        Next intLoop

        ' With no row ticked, Due becomes the total of all rows, e.g. rows of 20.00 and 15.50 give
        ' 35.50; subSave likewise pays every shown row when none is ticked.
        If curDue = 0 Then
            curDue = curTotPend
        End If

        txtDue.Text = Format(curDue, CURRENCY_FORMAT)

        ' Change is recomputed only when Paid holds a number; a non-numeric Paid leaves Change
        ' untouched.
        If IsNumeric(txtPaid.Text) Then
            ' Change is written only when paid exceeds due, e.g. paid 50.00 against due 35.50
            ' gives 14.50; otherwise no change is left.
            If (CDbl(Val(txtPaid.Text)) > curDue) Then
                txtChange.Text = Format((CDbl(Val(txtPaid.Text)) - curDue), CURRENCY_FORMAT)
            Else
                txtChange.Text = ""
            End If
        End If
    End Sub

    Private Sub grdAcctTran_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAcctTran.CellClick
        On Error GoTo L0
        ' With no selected row the click is ignored.
        If grdAcctTran.SelectedRows.Count <= 0 Then
            Exit Sub
        End If

        ' A click anywhere in the current row toggles its Select tick, and CommitEdit stores the
        ' new value in the grid before the totals read it.
        grdAcctTran.CurrentRow.Cells(colSelect.Index).Value = Not (grdAcctTran.CurrentRow.Cells(colSelect.Index).Value)

        grdAcctTran.CommitEdit(DataGridViewDataErrorContexts.Commit)

        Call subRefreshTotals()

        Exit Sub
L0:
        frmError.showForm()

    End Sub

    Private Sub grdAcctTran_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAcctTran.CellEndEdit
        On Error GoTo L0
        Call subRefreshTotals()
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub cmdTender_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTender.Click
        On Error GoTo L0
        Call subTenderLookup()
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub subTenderLookup()
        Dim objTender As clsTender
        Dim curPaid As Double = 0

        ' The current tenders and the Due amount go to the tender lookup, and its result replaces
        ' colTenders.
        colTenders = fnTendersGet(colTenders, txtPartyName.Text, CDbl(Val(txtDue.Text)), 0, False)
        curPaid = 0
        For Each objTender In colTenders
            ' A cash-return tender counts against Paid, e.g. cash 100.00 with a cash return of
            ' 20.00 gives Paid 80.00.
            If (objTender.TenderType = clsTender.eTenderType.CashReturn) Then
                curPaid = curPaid - objTender.Amount
            Else
                curPaid = curPaid + objTender.Amount
            End If

        Next objTender

        txtPaid.Text = Format(curPaid, CURRENCY_FORMAT)
        Call subRefreshTotals()
        txtChange.Focus()
        ' Paid can be typed only when the only tender is cash; with several tenders it is locked,
        ' and with none its state is left as it was.
        If colTenders.Count = 1 Then
            objTender = colTenders.Item(1)
            If objTender.TenderType = clsTender.eTenderType.Cash Then
                txtPaid.Enabled = True
            Else
                txtPaid.Enabled = False
            End If
        ElseIf colTenders.Count > 1 Then
            txtPaid.Enabled = False
        End If

    End Sub

    Private Sub frmAcctPayable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo L0
        ' colTenders must exist before the tender lookup or a Paid edit runs, since both read its
        ' Count.
        colTenders = New Collection

        enumPartyType = rv_global.getEnumerate(clsEnumList.eEnumList.PartyType)
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub txtPaid_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPaid.LostFocus
        On Error GoTo L0
        Dim strMesg As String = ""
        Dim dblPaid As Double = 0
        Dim objTender As clsTender

        ' On success fnValidateNumeric returns an empty string and puts the formatted amount in
        ' strMesg, which is written back to the box.
        If fnValidateNumeric(txtPaid.Text, strMesg, CURRENCY_FORMAT, lblPaid.Text) = "" Then
            txtPaid.Text = strMesg
            dblPaid = CDbl(Val(strMesg))

            ' A default cash tender is added when the list is empty; an edited Paid is the amount of a
            ' single cash tender (Paid is editable only then). Other tenders from the lookup stay.
            If dblPaid > 0 And colTenders.Count = 0 Then
                objTender = New clsTender(clsTender.eTenderType.Cash)
                objTender.Amount = dblPaid
                colTenders.Add(objTender)  ' Create a default Cash Tender object
            ElseIf colTenders.Count = 1 AndAlso colTenders.Item(1).TenderType = clsTender.eTenderType.Cash Then
                colTenders.Item(1).Amount = dblPaid
            End If

            subRefreshTotals()
        End If
        Exit Sub
L0:
        frmError.showForm()

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        On Error GoTo L0
        ' Nothing is written unless every input passes; the save runs between StartTransaction and
        ' CommitTransaction.
        If fnValidateInputs() = False Then Exit Sub
        Call rv_global.StartTransaction()
        Call subSave()
        Call rv_global.CommitTransaction()
        Call mesgHandler("Payment posted successfully.", eMesgType.Informative)
        ' After posting, Paid, Change and the tenders are cleared and the search runs again, so
        ' the grid shows only what is still open.
        txtPaid.Text = ""
        txtChange.Text = ""
        colTenders.Clear()
        Call subSearchTrans()
        Exit Sub

L0:
        frmError.showForm()
        ' Any error in validation, save or commit is shown and the transaction is rolled back.
        rv_global.RollbackTransaction()

    End Sub

    Private Function fnValidateInputs() As Boolean

        Dim objParty As clsParty
        Dim strMesg As String = ""
        Dim strValMesg As String = ""
        Dim curPend As Double
        Dim curChange As Double

        objParty = Nothing
        curPend = 0
        curChange = 0

        ' Make sure the Party Id are parties are not changed after the Transaxtions have been Searched
        ' for payment.
        strValMesg = fnValidateParty(txtPartyId.Text, objParty, False, False, clsParty.ePartyType.Other)
        If strValMesg <> "" Then
            If strMesg = "" Then
                txtPartyId.Focus()
            End If
            strMesg &= vbCrLf & strValMesg
        ElseIf gobjParty Is Nothing OrElse objParty.Party_Id <> gobjParty.Party_Id Then
            If strMesg = "" Then
                txtPartyId.Focus()
            End If
            strMesg &= vbCrLf & "Party Id changed after last Search."
        End If

        strValMesg = fnValidateNumeric(txtPaid.Text, strValMesg, "0.00", "Paid Amount", False, False)
        If strValMesg <> "" Then
            If strMesg = "" Then
                txtPaid.Focus()
            End If
            strMesg &= vbCrLf & strValMesg
        Else
            ' The Paid amount is kept in curPend for the check against Change below.
            curPend = CDbl(Val(txtPaid.Text))
        End If

        strValMesg = fnValidateNumeric(txtChange.Text, strValMesg, "0.00", "Change Amount", True, False)
        If strValMesg <> "" Then
            If strMesg = "" Then
                txtChange.Focus()
            End If
            strMesg &= vbCrLf & strValMesg
        Else
            curChange = CDbl(Val(txtChange.Text))
        End If

        ' The Paid-versus-Change check runs only when every field passed, e.g. Paid 10.00 with
        ' Change 12.00 is refused.
        If strMesg = "" And curPend < curChange Then
            strMesg &= vbCrLf & "Paid Amount is less than Change amount."
            txtChange.Focus()
        End If

        If strMesg <> "" Then
            Call mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        End If

        Return True
    End Function

    Private Sub subSave()
        On Error GoTo L0

        Dim lineCtr As Integer
        Dim colAcctTrans As New Collection
        Dim objAcctPayable As clsAccountTran
        Dim objTender As clsTender

        Call rv_global.StartTransaction()

        ' The posting is built as an acctPayablePaid account transaction for the searched party,
        ' with the form's tender collection attached.
        objAcctPayable = New clsAccountTran(AccountMaster.eAcctCodes.acctPayablePaid)
        objAcctPayable.PartyId = gobjParty.Party_Id
        objAcctPayable.Tenders = colTenders

        ' Build the Tender Change accordingly
        If CDbl(Val(txtChange.Text)) > 0 Then
            objTender = New clsTender(clsTender.eTenderType.CashReturn)
            objTender.Amount = CDbl(Val(txtChange.Text))
            objAcctPayable.TenderChange = objTender
        End If

        ' Build the Collection of Credit Transactions to be payed off from the Transaction Grid
        ' based on the "Select" column to indicate whether the transaction is to be paid off or not.

        For lineCtr = 0 To (grdAcctTran.Rows.Count - 1)
            ' The transaction numbers of ticked rows are collected for a partial payment.
            If grdAcctTran.Item(colSelect.Index, lineCtr).Value Then
                colAcctTrans.Add(grdAcctTran.Item(colAcctTranNo.Index, lineCtr).Value)
            End If
        Next lineCtr

        If colAcctTrans.Count = 0 Then
            ' if none of the lines are selected, then pay off all the transactions displayed
            ' in the grid.
            objAcctPayable.Save()
        Else
            objAcctPayable.Save(colAcctTrans)
        End If

        Call rv_global.CommitTransaction()
        Exit Sub

L0:
        ' The error goes back to cmdOk_Click, which shows it and reports no posting.
        Dim exSave As Exception = Err.GetException()
        rv_global.RollbackTransaction()
        Throw exSave

    End Sub

    Private Sub txtChange_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtChange.LostFocus
        On Error GoTo L0
        Dim strChange As String = ""

        If fnValidateNumeric(txtChange.Text, strChange, "0.00", _
            lblChange.Text, True) = "" Then
            txtChange.Text = strChange
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub grdAcctTran_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAcctTran.CellDoubleClick
        On Error GoTo L0
        ' The clicked row's transaction number and entity number select what to open.
        Dim intAcctTranNo As Integer = Val(grdAcctTran.CurrentRow.Cells(colAcctTranNo.Index).Value)
        Dim intEntityNo As Integer = Val(grdAcctTran.CurrentRow.Cells(colEntityNo.Index).Value)
        Dim objAcctTran As clsAccountTran = New clsAccountTran(intAcctTranNo, True)

        Select Case objAcctTran.Acct.AcctCode
            ' Account code 5 opens the receipt for the row's entity number in the receiving form;
            ' other codes open the entry guide when their account is flagged for it.
            Case Is = 5
                frmPoRecv.showFormEditExistingRcpt(New clsReceipt(intEntityNo, True))
            Case Else
                If objAcctTran.Acct.isEntryGuideCode Then
                    frmEntryGuide.showEntryGuide(objAcctTran)
                Else
                    mesgHandler("Cannot zoom! Yet to incorporate this functionality", eMesgType.Blocking)
                End If
        End Select

        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub TenderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TenderToolStripMenuItem.Click
        ' The menu item runs the same tender lookup as the Tender button.
        Call subTenderLookup()
    End Sub
End Class
