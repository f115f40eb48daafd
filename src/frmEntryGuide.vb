''' <summary>
''' Enters account transactions: an account code, a party, an amount and a date, plus extra fields
''' that clsEntryGuide builds for the chosen account. Choosing a valid account runs fnRefresh, which
''' rebuilds the extra-field controls and drops any tender split. OK validates, builds a
''' clsAccountTran carrying either tenders or a plain amount, adds the extra-field XML, saves it in
''' a database transaction, then clears the form. showEntryGuide instead loads an existing
''' transaction with its inputs and OK disabled, and sets flgLoadMethod to loadExternal, which
''' changes how OK and the tender dialog behave. gobjEntryGuide, colTenders, flgLoadMethod and
''' objAccount are the state shared by these steps.
''' </summary>
Public Class frmEntryGuide

    ' Entry Guide
    Private gobjEntryGuide As clsEntryGuide = Nothing
    ''' <summary>
    ''' loadDirect for a new entry; showEntryGuide sets loadExternal. In that mode cmdOk_Click keeps
    ''' the loaded objAccount and subGetTender does not update the amount. A save sets it back to
    ''' loadDirect.
    ''' </summary>
    Private flgLoadMethod As eLoadType = eLoadType.loadDirect
    ''' <summary>
    ''' Set by showEntryGuide, or built fresh in cmdOk_Click for a direct entry.
    ''' </summary>
    Private objAccount As clsAccountTran = Nothing
    ''' <summary>
    ''' Tender split for the current amount; created in Load and cleared when the account changes,
    ''' after a save, or when it no longer matches the amount.
    ''' </summary>
    Private colTenders As Collection

    Private Sub txtAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        ' Selecting the whole amount lets typing replace it rather than append to it.
        txtAmount.SelectAll()
    End Sub

    Private Sub frmEntryGuide_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo PROC_ERR

        Select Case e.KeyCode
            Case Keys.F2
                ' Marks F2 as handled so it is not processed further once the tender dialog has
                ' been opened.
                e.Handled = True
                subGetTender()
            Case Else
        End Select

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub frmEntryGuide_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' A new entry defaults to the system date.
        txtTranDate.Text = displayDate(rv_global.SystemDate)
        subEnableControls()
        ' colTenders must exist before fnRefresh or subGetTender clear or pass it.
        colTenders = New Collection

PROC_EXIT:
        Exit Sub

PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub frmEntryGuide_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo PROC_ERR

        ' Keeps both buttons 130 px above the bottom edge, 280 and 150 px in from the right edge.
        cmdOk.Location = New Point(Me.Width - 280, Me.Height - 130)
        cmdCancel.Location = New Point(Me.Width - 150, Me.Height - 130)

        lblTitle.Left = (Me.Width - lblTitle.Width) / 2

PROC_EXIT:
        Exit Sub

PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        On Error GoTo PROC_ERR

        Dim strErrorMesg As String = ""
        ' All validation failures come back as one message and block the save.
        If Not fnValidateData(strErrorMesg) Then
            mesgHandler(strErrorMesg, eMesgType.Blocking)
            Exit Sub
        End If

        ' In external mode objAccount is the loaded transaction; only its extra-field details are
        ' replaced below.
        If flgLoadMethod <> eLoadType.loadExternal Then
            objAccount = New clsAccountTran(CType(Val(txtAcctCode.Text), Integer))
            objAccount.PartyId = CInt(Val(txtPartyId.Text))

            Dim flgAmount As Double = Val(txtAmount.Text)

            ' Monetary accounts carry their amount as tenders; other accounts carry it as
            ' TranAmount.
            If objAccount.Acct.isMonitory Then
                ' A cash split that no longer adds up to the amount (the amount was edited after
                ' it) is dropped, so the amount shown is what is saved.
                Dim flgSplit As Double = 0
                For Each objSplit As clsTender In colTenders
                    flgSplit += objSplit.Amount
                Next
                ' The tolerance is just under one cent. A split of 100.00 against an amount of
                ' 100.50 differs by 0.5, so the split is dropped and replaced by a single cash
                ' tender of 100.50.
                If Math.Abs(flgSplit - flgAmount) > 0.00999 Then colTenders.Clear()
                ' With no split left, the whole amount becomes one cash tender; validation has
                ' already ensured the amount is positive.
                If flgAmount > 0.00999 And colTenders.Count = 0 Then
                    Dim objTender As New clsTender(clsTender.eTenderType.Cash)
                    objTender.Amount = flgAmount
                    colTenders.Add(objTender)
                End If

                objAccount.Tenders = colTenders
            Else
                objAccount.TranAmount = flgAmount
            End If
        End If

        objAccount.egDetails = gobjEntryGuide.getDataXml()

        ' The transaction is opened only around Save and Commit, so PROC_ERR can roll back a
        ' failed save.
        rv_global.StartTransaction()

        objAccount.Save(Nothing)
        rv_global.CommitTransaction()

        txtAcctCode.Text = ""
        txtAcctDesc.Text = ""
        txtPartyId.Text = ""
        txtPartyName.Text = ""
        txtAmount.Text = "0.00"

        Call fnRefresh()


        txtAcctCode.Focus()

        ' Removes the extra-field controls and drops the guide, so the next account starts with a
        ' fresh guide.
        gobjEntryGuide.RemoveAll()
        gobjEntryGuide = Nothing

        mesgHandler("Data saved successfully.", eMesgType.Informative)

        subEnableControls()

        ' Back to direct mode, so the next OK builds a new transaction.
        flgLoadMethod = eLoadType.loadDirect

        ' Stops the saved split from carrying over to the next entry.
        colTenders.Clear()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        frmError.showForm()
        ' Any error in the save path rolls back the open transaction before leaving.
        rv_global.RollbackTransaction()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Adds every failure to strErrorMesg, each on a new line, but moves focus only to the first
    ''' failing field. Returns True only when no message was collected.
    ''' </summary>
    Private Function fnValidateData(ByRef strErrorMesg As String) As Boolean
        strErrorMesg = ""

        Dim objAcct As AccountMaster = Nothing
        Dim objParty As clsParty = Nothing
        Dim flgErrorOccurred As Boolean = False
        Dim strError As String

        strError = fnValidateAcctCode(txtAcctCode.Text, objAcct, False, False, True)
        If strError <> "" Then
            strErrorMesg &= vbCrLf & strError
            txtAcctCode.Focus()
            flgErrorOccurred = True
        End If

        strError = fnValidateParty(txtPartyId.Text, objParty, False, False, clsParty.ePartyType.Other)
        If strError <> "" Then
            ' Any party error is reported with this fixed text, not with the text returned by the
            ' check.
            strErrorMesg &= vbCrLf & "Invalid Party Id"
            If Not flgErrorOccurred Then txtPartyId.Focus()
            flgErrorOccurred = True
        End If

        ' IsNumeric runs first because Val reads a leading number from bad text ("12abc" gives
        ' 12). So "12abc" is reported as an invalid amount, while "0" passes IsNumeric but fails
        ' the positive check.
        If Not IsNumeric(txtAmount.Text) Then
            strErrorMesg &= vbCrLf & "Invalid Amount"
            If Not flgErrorOccurred Then txtAmount.Focus()
            flgErrorOccurred = True
        ElseIf Val(txtAmount.Text) <= 0 Then
            strErrorMesg &= vbCrLf & "Amount must be a +ve number."
            If Not flgErrorOccurred Then txtAmount.Focus()
            flgErrorOccurred = True
        End If

        ' The extra-field check is told whether the fixed fields passed; there are no extra fields
        ' until a valid account code has been entered.
        If Not gobjEntryGuide Is Nothing Then strError = gobjEntryGuide.Validate(Not flgErrorOccurred) Else strError = ""
        If strError <> "" Then
            strErrorMesg &= vbCrLf & strError
        End If

        If Len(strErrorMesg) > 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtAcctCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctCode.LostFocus
        On Error GoTo PROC_ERR

        ' Leaving the code box updates the description and the extra fields before focus moves on.
        Call fnRefresh()
        txtPartyId.Focus()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' When the code is invalid, clears the description and selects the code for retyping. When it
    ''' is valid, enables tenders only for monetary accounts, swaps the extra-field controls for a
    ''' new guide for this account, and drops the split because it belonged to the previous account.
    ''' </summary>
    Private Function fnRefresh() As Boolean
        Dim objAcct As AccountMaster = Nothing

        If fnValidateAcctCode(txtAcctCode.Text, objAcct, False, True, True) <> "" Then
            txtAcctDesc.Text = ""
            txtAcctCode.SelectAll()
        Else
            txtAcctDesc.Text = objAcct.AcctDescription

            cmdTender.Enabled = objAcct.isMonitory

            If Not gobjEntryGuide Is Nothing Then
                gobjEntryGuide.RemoveAll()
            End If

            gobjEntryGuide = New clsEntryGuide(CInt(Val(txtAcctCode.Text)))
            gobjEntryGuide.ShowControls(Me)

            ' Repaints so that the newly added extra-field controls appear.
            Me.Refresh()

            colTenders.Clear()
        End If
    End Function

    ''' <summary>
    ''' Opens the form for new entries and needs Edit access.
    ''' </summary>
    Public Sub showForm()
        On Error GoTo PROC_ERR

        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)   'NO ACCESS'
            Exit Sub
        End If

        Me.MdiParent = mdiMain

        Me.Show()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Shows an existing transaction and needs only Any access. The form is shown first and then
    ''' filled from v_objAccount.
    ''' </summary>
    Public Sub showEntryGuide(ByVal v_objAccount As clsAccountTran)
        On Error GoTo PROC_ERR

        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)   'NO ACCESS'
            Exit Sub
        End If

        Me.MdiParent = mdiMain

        Me.Show()

        objAccount = v_objAccount

        txtAcctTranNo.Text = objAccount.AcctTranNo

        txtTranDate.Text = displayDate(objAccount.TranDate)

        txtAcctCode.Text = objAccount.Acct.AcctCode
        txtAcctDesc.Text = objAccount.Acct.AcctDescription

        Dim objParty As New clsParty(objAccount.PartyId)
        subShowParty(objParty)

        txtAmount.Text = objAccount.TranAmount

        If Not gobjEntryGuide Is Nothing Then
            gobjEntryGuide.RemoveAll()
        End If

        gobjEntryGuide = New clsEntryGuide(objAccount.Acct.AcctCode)
        gobjEntryGuide.ShowControls(Me)

        ' Must come after ShowControls, because the stored XML is written into the controls that
        ' call creates.
        gobjEntryGuide.setValueFromXml(objAccount.egDetails)

        'disable all other controls

        txtAcctCode.Enabled = False
        ' Disables the fixed inputs and OK, so the loaded transaction cannot be saved again by
        ' clicking OK.
        cmdAcctCodeLookup.Enabled = False
        txtPartyId.Enabled = False
        cmdPartyLookup.Enabled = False
        txtAmount.Enabled = False
        fraOthers.Enabled = False
        cmdOk.Enabled = False

        'set current loading type to loadExternal

        flgLoadMethod = eLoadType.loadExternal

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub cmdPartyLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPartyLookup.Click
        On Error GoTo PROC_ERR

        ' A lookup that returns nothing, as when it is cancelled, leaves the party fields
        ' unchanged.
        Dim objParty As clsParty = fnPartyLookup("", NULL_CODE)
        If objParty Is Nothing Then
            Exit Sub
        End If

        subShowParty(objParty)

        txtAmount.Focus()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub subShowParty(ByVal objParty As clsParty)

        txtPartyId.Text = objParty.Party_Id
        txtPartyName.Text = objParty.Name
    End Sub

    Private Sub cmdAcctCodeLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAcctCodeLookup.Click
        On Error GoTo PROC_ERR

        Dim objAcct As AccountMaster = fnAcctCodeLookup(True)
        If objAcct Is Nothing Then
            Exit Sub
        End If

        txtAcctCode.Text = objAcct.AcctCode
        txtAcctDesc.Text = objAcct.AcctDescription
        txtPartyId.Focus()

        ' Needed because focus was on the lookup button, so the code box's LostFocus ran before
        ' the new code was filled in.
        fnRefresh()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub


    Private Sub cmdTranDateLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTranDateLu.Click
        On Error GoTo PROC_ERR

        ' Midnight is used as the "no date" value, both to open the lookup blank and to detect
        ' that no date was picked.
        Dim strInputDate As Date = #12:00:00 AM#
        Dim strReturnDate As Date = #12:00:00 AM#
        ' The calendar opens on the typed date only when that date is valid.
        If fnValidateDate(txtTranDate.Text, strInputDate, False, False, "Date") = "" Then
            strReturnDate = fnDateLookup(strInputDate, #12:00:00 AM#, #12:00:00 AM#)
        Else
            strReturnDate = fnDateLookup(#12:00:00 AM#, #12:00:00 AM#, #12:00:00 AM#)
        End If

        If strReturnDate <> #12:00:00 AM# Then
            txtTranDate.Text = displayDate(strReturnDate)
            txtAcctCode.Focus()
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub txtPartyId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyId.LostFocus
        On Error GoTo PROC_ERR

        Dim objParty As clsParty = Nothing
        ' An invalid party leaves the name and focus unchanged; a valid one fills the name and
        ' moves on to the amount.
        If fnValidateParty(txtPartyId.Text, objParty, False, True, clsParty.ePartyType.Other) <> "" Then
            Exit Sub
        End If

        txtPartyName.Text = objParty.Name
        txtAmount.Focus()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub txtTranDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDate.LostFocus
        On Error GoTo PROC_ERR

        Dim strInputDate As Date = #12:00:00 AM#
        ' A valid date is rewritten in display format; invalid text is left as typed.
        If fnValidateDate(txtTranDate.Text, strInputDate, False, True, "Date") = "" Then
            txtTranDate.Text = displayDate(strInputDate)
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub cmdTender_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTender.Click
        On Error GoTo PROC_ERR

        subGetTender()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Passes the current split, party name and amount (a non-numeric amount counts as 0) to the
    ''' tender dialog. In external mode it only passes True for the default flag and returns.
    ''' Otherwise it sets the amount to the sum of the returned tenders and locks the amount when
    ''' any tender is not cash. For example, cash 40 plus card 60 gives 100.00 with the amount box
    ''' disabled.
    ''' </summary>
    Private Sub subGetTender()
        Dim flgAmount As Double = 0
        Dim flgNeedToLoadDefault As Boolean = False

        If IsNumeric(txtAmount.Text) Then flgAmount = Val(txtAmount.Text)

        If flgLoadMethod = eLoadType.loadExternal Then
            flgNeedToLoadDefault = True
        End If

        colTenders = fnTendersGet(colTenders, txtPartyName.Text, flgAmount, flgAmount, flgNeedToLoadDefault)

        If flgNeedToLoadDefault Then Exit Sub

        flgAmount = 0
        Dim flgEnabled As Boolean = True
        For Each objTender As clsTender In colTenders
            flgAmount += objTender.Amount

            If objTender.TenderType <> clsTender.eTenderType.Cash Then
                flgEnabled = False
            End If
        Next

        txtAmount.Text = Format(flgAmount, CURRENCY_FORMAT)
        If flgEnabled Then
            txtAmount.Enabled = True
        Else
            txtAmount.Enabled = False
        End If
    End Sub

    Private Sub subEnableControls()
        ' Re-enables the account, party and amount inputs for direct entry.
        txtAcctCode.Enabled = True
        cmdAcctCodeLookup.Enabled = True
        txtPartyId.Enabled = True
        cmdPartyLookup.Enabled = True
        txtAmount.Enabled = True
    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        On Error GoTo PROC_ERR

        Dim strDisplayData As String = ""

        ' A valid amount is replaced by its currency-formatted text; invalid text stays as typed
        ' so that fnValidateData can reject it.
        If fnValidateNumeric(txtAmount.Text, strDisplayData, CURRENCY_FORMAT, Me.lblAmount.Text, False, True) <> "" Then
            Exit Sub
        End If

        txtAmount.Text = strDisplayData

PROC_EXIT:
        Exit Sub
PROC_ERR:
        frmError.showForm()
        Resume PROC_EXIT
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes the form without saving.
        Me.Close()
    End Sub

End Class
