''' <summary>
''' A form that shows a profit and loss statement for the warehouse in txtWh, with one amount column
''' for a current month and one for a previous month. showForm sets both amount columns to currency
''' format and builds the grid rows from the account list. Negative pseudo codes mark headings,
''' spacers, stock, VAT and total rows. A month number comes from a lookup button or from typing and
''' leaving the box. The matching show routine checks that the month-end account exists, loads it,
''' fills the period fields, and calls subUpdateAmounts. subUpdateAmounts fills the chosen column
''' row by row, picking each value by the code stored in colAcctCode.
''' </summary>
Public Class rptProfitLossAccount
    ' Pseudo account codes
    Private Const ACCT_CODE_VAT_OWE As Integer = -256
    ''' <summary>
    ''' subUpdateAmounts matches these codes before its Case Else, so a real account code equal to
    ''' one of them would be filled as that pseudo row, not looked up.
    ''' </summary>
    Private Const ACCT_CODE_VAT_PAID As Integer = -257
    Private Const ACCT_CODE_TOTAL As Integer = -258
    ''' <summary>
    ''' Headings and blank spacer rows use this code, and subUpdateAmounts never writes an amount
    ''' into them.
    ''' </summary>
    Private Const ACCT_CODE_LABEL As Integer = -259
    Private Const ACCT_CODE_OPEN_INVENTORY As Integer = -260
    Private Const ACCT_CODE_CLOSE_INVENTORY As Integer = -261

    ''' <summary>
    ''' Put before item descriptions so that items sit indented under their section heading.
    ''' </summary>
    Private Const ITEM_INDENT_FILLER As String = "      "

    ' Collections
    Private colAccountCodes As Collection

    ' Event Handlers *************************************************
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Public Sub showForm()
        Me.Show()

        ' Amounts are written as Double values, and this format is what makes them display as
        ' currency.
        grdProfitLoss.Columns.Item(Me.colPresent.Index).DefaultCellStyle.Format = CURRENCY_FORMAT
        grdProfitLoss.Columns.Item(Me.colPrev.Index).DefaultCellStyle.Format = CURRENCY_FORMAT
        subInitializeForm()

        txtWh.Text = rv_global.CurWhId
    End Sub

    Private Sub subInitializeForm()
        Dim objAcctMaster1 As AccountMaster

        ' The collection is walked three times. An account whose flag sets more than one of the
        ' Income, Costs and Expenses bits gets a row under each matching heading.
        colAccountCodes = AccountMaster.getAllAccounts

        fnAddRow(ACCT_CODE_LABEL, "INCOME")
        For Each objAcctMaster1 In colAccountCodes
            ' This is a bitwise test. Any flag value containing the Income bit gives a nonzero
            ' result, whatever other bits it also holds.
            If (objAcctMaster1.ProfitLossFlag And AccountMaster.eProfitLossFlag.Income) > 0 Then
                fnAddRow(objAcctMaster1.AcctCode, ITEM_INDENT_FILLER & objAcctMaster1.AcctDescription)
            End If
        Next
        ' Closing stock sits under income because the total row adds it.
        fnAddRow(ACCT_CODE_CLOSE_INVENTORY, ITEM_INDENT_FILLER & "Closing Stock")

        fnAddRow(ACCT_CODE_LABEL, "")

        fnAddRow(ACCT_CODE_LABEL, "COST")
        For Each objAcctMaster1 In colAccountCodes
            If (objAcctMaster1.ProfitLossFlag And AccountMaster.eProfitLossFlag.Costs) > 0 Then
                fnAddRow(objAcctMaster1.AcctCode, ITEM_INDENT_FILLER & objAcctMaster1.AcctDescription)
            End If
        Next
        ' Opening stock sits under cost because the total row subtracts it.
        fnAddRow(ACCT_CODE_OPEN_INVENTORY, ITEM_INDENT_FILLER & "Opening Stock")

        fnAddRow(ACCT_CODE_LABEL, "")

        fnAddRow(ACCT_CODE_LABEL, "EXPENSES")
        For Each objAcctMaster1 In colAccountCodes
            If (objAcctMaster1.ProfitLossFlag And AccountMaster.eProfitLossFlag.Expenses) > 0 Then
                fnAddRow(objAcctMaster1.AcctCode, ITEM_INDENT_FILLER & objAcctMaster1.AcctDescription)
            End If
        Next

        fnAddRow(ACCT_CODE_LABEL, "")
        fnAddRow(ACCT_CODE_LABEL, "VAT")
        fnAddRow(ACCT_CODE_VAT_PAID, ITEM_INDENT_FILLER & "VAT Paid")
        fnAddRow(ACCT_CODE_VAT_OWE, ITEM_INDENT_FILLER & "VAT Owe")


        fnAddRow(ACCT_CODE_LABEL, "")
        fnAddRow(ACCT_CODE_LABEL, "NET PROFIT / LOSS")
        fnAddRow(ACCT_CODE_TOTAL, ITEM_INDENT_FILLER & "Before Tax")
    End Sub

    Private Function fnAddRow(ByVal intAcctCode As Integer, _
                               ByVal strDescription As String) As Integer
        ' The two values fill the grid's columns in order, so the code must land in the column
        ' that subUpdateAmounts reads back through colAcctCode. Callers ignore the returned row
        ' index.
        Return grdProfitLoss.Rows.Add(intAcctCode, strDescription)
    End Function

    ' v_intColIndex is the column of the Present or the Previous
    Private Sub subUpdateAmounts(ByVal objPLAccount As clsProfitLossAccount, _
                                 ByVal v_intColIndex As Integer)

        Dim intAcctCode As Integer, intI As Integer, dblResult As Double = 0
        Dim dblOpening As Double = 0, dblClosing As Double = 0

        dblOpening = objPLAccount.getOpeningStock
        dblClosing = objPLAccount.getClosingStock

        ' If opening or closing Stock is zero then they are fake ... 
        If dblOpening * dblClosing = 0 Then
            dblOpening = 0
            dblClosing = 0
        End If

        ' Every row is visited, and its stored code decides what is written into column
        ' v_intColIndex.
        For intI = 0 To grdProfitLoss.RowCount - 1
            intAcctCode = grdProfitLoss.Item(colAcctCode.Index, intI).Value

            Select Case intAcctCode
                Case ACCT_CODE_VAT_OWE
                    dblResult = objPLAccount.getTotal(AccountMaster.eProfitLossFlag.TaxOwe)
                Case ACCT_CODE_VAT_PAID
                    dblResult = objPLAccount.getTotal(AccountMaster.eProfitLossFlag.TaxPaid)
                Case ACCT_CODE_TOTAL
                    ' For example, with income 1000, costs 400, expenses 200, tax owed 50, tax
                    ' paid 30, opening 100 and closing 150, the result is
                    ' 1000-400-200-50+30-100+150 = 430.
                    dblResult = objPLAccount.getTotal(AccountMaster.eProfitLossFlag.Income) - _
                                objPLAccount.getTotal(AccountMaster.eProfitLossFlag.Costs) - _
                                objPLAccount.getTotal(AccountMaster.eProfitLossFlag.Expenses) - _
                                objPLAccount.getTotal(AccountMaster.eProfitLossFlag.TaxOwe) + _
                                objPLAccount.getTotal(AccountMaster.eProfitLossFlag.TaxPaid) - _
                                dblOpening + dblClosing
                ' This case is empty, so dblResult keeps its previous value, but the test below
                ' stops it from being written.
                Case ACCT_CODE_LABEL
                Case ACCT_CODE_OPEN_INVENTORY
                    dblResult = dblOpening
                Case ACCT_CODE_CLOSE_INVENTORY
                    dblResult = dblClosing
                Case Else
                    ' Real account rows get their own amount from the loaded account.
                    dblResult = objPLAccount.getAmount(intAcctCode)
            End Select
            If intAcctCode <> ACCT_CODE_LABEL Then grdProfitLoss.Item(v_intColIndex, intI).Value = dblResult
        Next
    End Sub

    Private Sub cmdCurMthNoLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCurMthNoLu.Click
        Dim intMonthNo As Integer, objWh As clsWarehouse = Nothing

        ' A non-empty result counts as failure. Otherwise objWh is used for the lookup.
        If fnValidateWh(txtWh.Text, objWh, False, False) <> "" Then
            mesgHandler("Warehouse number is invalid, cannot look up the Profit & Loss list. Enter the correct Warehouse and then try again.", eMesgType.Blocking)
            Exit Sub
        End If

        intMonthNo = fnProfitLossReportLookup(objWh.Wh)
        ' A result of 0 leaves the month box and the column unchanged.
        If intMonthNo = 0 Then Exit Sub

        ' The box is filled in code, so the display is refreshed here directly rather than by
        ' waiting for a LostFocus.
        txtCurMonthNo.Text = intMonthNo
        showCurDetails()
    End Sub

    Private Sub cmdPrevMthNoLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevMthNoLu.Click
        Dim intMonthNo As Integer, objWh As clsWarehouse = Nothing

        If fnValidateWh(txtWh.Text, objWh, False, False) <> "" Then
            mesgHandler("Warehouse number is invalid, cannot look up the Profit & Loss list. Enter the correct Warehouse and then try again.", eMesgType.Blocking)
            Exit Sub
        End If

        intMonthNo = fnProfitLossReportLookup(objWh.Wh)
        If intMonthNo = 0 Then Exit Sub

        txtPrevMonthNo.Text = intMonthNo
        showPrevDetails()
    End Sub

    Private Sub txtCurMonthNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurMonthNo.LostFocus
        showCurDetails()
    End Sub

    Private Sub txtPrevMonthNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrevMonthNo.LostFocus
        showPrevDetails()
    End Sub

    Private Sub txtWh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWh.LostFocus
        Dim objWh As clsWarehouse = Nothing

        ' Only the validation call matters here. Its result merely ends the handler early and
        ' nothing else happens after it.
        If fnValidateWh(txtWh.Text, objWh, False, True) <> "" Then Exit Sub
    End Sub

    Private Sub showCurDetails()
        On Error GoTo ErrHandler
        Dim intCurMonthNo As Integer, intWh As Integer, objCurPLAccount As clsProfitLossAccount

        intWh = 0 : intCurMonthNo = 0
        ' A non-numeric warehouse falls back to 0 and the lookup still goes ahead with it.
        If IsNumeric(txtWh.Text) Then intWh = Val(txtWh.Text)

        If Not IsNumeric(txtCurMonthNo.Text) Then
            mesgHandler("Current Month number should be a number.", eMesgType.Informative)
            Exit Sub
        End If
        intCurMonthNo = Val(txtCurMonthNo.Text)

        ' Check to see if AVDV is completed here ... 
        If Not clsProfitLossAccount.isMonthEndProfitLossAccountCompleted(intCurMonthNo, intWh) Then
            mesgHandler("Profit and Loss account doesn't exist for this month (Current)", eMesgType.Informative)
            Exit Sub
        End If

        objCurPLAccount = New clsProfitLossAccount(intCurMonthNo, intWh)
        txtCurMonthDesc.Text = objCurPLAccount.Description
        txtCurPeriodFrom.Text = displayDate(objCurPLAccount.StartDate)
        txtCurPeriodTo.Text = displayDate(objCurPLAccount.EndDate)

        ' Only the Present column is rewritten. The Previous column keeps whatever it last showed.
        subUpdateAmounts(objCurPLAccount, Me.colPresent.Index)
        Exit Sub
' Any runtime error in this routine, including one raised inside subUpdateAmounts, ends up here,
' and the column may be left partly filled.
ErrHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' This mirrors showCurDetails but reads txtPrevMonthNo and fills the Previous fields and
    ''' column.
    ''' </summary>
    Private Sub showPrevDetails()
        On Error GoTo ErrHandler
        Dim intPrevMonthNo As Integer, intWh As Integer, objPrevPLAccount As clsProfitLossAccount

        intWh = 0 : intPrevMonthNo = 0
        If IsNumeric(txtWh.Text) Then intWh = Val(txtWh.Text)

        If Not IsNumeric(txtPrevMonthNo.Text) Then
            mesgHandler("Previous Month number should be a number.", eMesgType.Informative)
            Exit Sub
        End If
        intPrevMonthNo = Val(txtPrevMonthNo.Text)

        ' Check to see if AVDV is completed here ... 
        If Not clsProfitLossAccount.isMonthEndProfitLossAccountCompleted(intPrevMonthNo, intWh) Then
            mesgHandler("Profit and Loss account doesn't exist for this month (Previous)", eMesgType.Informative)
            Exit Sub
        End If

        objPrevPLAccount = New clsProfitLossAccount(intPrevMonthNo, intWh)
        txtPrevMonthDesc.Text = objPrevPLAccount.Description
        txtPrevPeriodFrom.Text = displayDate(objPrevPLAccount.StartDate)
        txtPrevPeriodTo.Text = displayDate(objPrevPLAccount.EndDate)

        ' Only the Previous column is rewritten. The Present column keeps its last values, so the
        ' two columns can come from different loads.
        subUpdateAmounts(objPrevPLAccount, Me.colPrev.Index)
        Exit Sub
ErrHandler:
        frmError.showForm()
    End Sub

End Class
