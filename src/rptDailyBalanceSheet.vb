' Shows one warehouse's daily balance sheet for a chosen date, and opens only as a child of the
' main MDI window once the user's access is confirmed. On load it starts at the warehouse's next
' balance-sheet run date, or today if none is returned. The previous, next and lookup buttons each
' write the new date into the date text box and then call the shared display routine. That routine
' builds a clsDailyBalanceSheet for the warehouse and date, formats its totals into text boxes and
' refills three grids from its entity collections. The date text box is the only place the current
' date is held, so the navigation buttons parse it back before stepping.
Option Strict Off
Option Explicit On
Public Class rptDailyBalanceSheet

    Public Sub showForm()

        ' Any access type is enough; without it the form is never attached or shown.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = My.Forms.mdiMain
        Me.Show()
    End Sub


    Private Sub rptBalanceSheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim v_datCurrDate As Date

        txtWhId.Text = rv_global.CurWhId

        ' Val turns the warehouse text into a number, and non-numeric text gives 0.
        v_datCurrDate = clsDailyBalanceSheet.NextBalanceSheetRunDate(Val(txtWhId.Text))
        ' A Date equals Nothing when it holds its default value, so a missing run date falls back
        ' to today.
        If v_datCurrDate = Nothing Then v_datCurrDate = Today

        txtTranDate.Text = displayDate(v_datCurrDate)

        Call subShowBalanceSheet(Val(txtWhId.Text), v_datCurrDate)

    End Sub

    Private Sub subShowBalanceSheet(ByVal v_intWh As Integer, ByVal v_TranDate As Date)

        ' Any error while building or displaying the sheet jumps to L0 and shows the error form,
        ' and the grids may already be partly filled by then.
        On Error GoTo L0
        Dim v_Balance As New clsDailyBalanceSheet(v_intWh, v_TranDate)

        With v_Balance

            txtAccountPayable.Text = Format(.AccountPayable, CURRENCY_FORMAT)
            txtOwnersEquity.Text = Format(.OwnersEquity, CURRENCY_FORMAT)
            txtTotalLiabilities.Text = Format(.TotalAssets, CURRENCY_FORMAT)

            txtAcctReceivable.Text = Format(.AccountReceivable, CURRENCY_FORMAT)
            txtCash.Text = Format(.CashLiquid, CURRENCY_FORMAT)
            txtInventory.Text = Format(.Inventory, CURRENCY_FORMAT)
            txtTotalAssets.Text = Format(.TotalAssets, CURRENCY_FORMAT)

            'clear out Grid
            grdAcctPay.Rows.Clear()
            grdAcctRecv.Rows.Clear()
            grdCash.Rows.Clear()

            Dim v_clsEntity As clsDBSEntity
            ' Each entity becomes one grid row of id, name, type and amount, in collection order.
            For Each v_clsEntity In .colAcctPay
                With v_clsEntity
                    grdAcctPay.Rows.Add(.EntityId, .EntityName, .Type, .Amount)
                End With

            Next


            For Each v_clsEntity In .colAcctRecv
                With v_clsEntity
                    grdAcctRecv.Rows.Add(.EntityId, .EntityName, .Type, .Amount)
                End With

            Next


            For Each v_clsEntity In .colCashBal
                With v_clsEntity
                    grdCash.Rows.Add(.EntityId, .EntityName, .Type, .Amount)
                End With

            Next

        End With

        Exit Sub

L0:
        frmError.showForm()

    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        Dim v_datTranDate As Date

        ' CDate parses the displayed text, so the displayDate output must parse back; for example,
        ' stepping back from the 1st lands on the last day of the previous month.
        v_datTranDate = CDate(txtTranDate.Text).AddDays(-1)

        txtTranDate.Text = displayDate(v_datTranDate)

        Call subShowBalanceSheet(Val(txtWhId.Text), v_datTranDate)

    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        Dim v_datTranDate As Date

        v_datTranDate = CDate(txtTranDate.Text).AddDays(1)

        txtTranDate.Text = displayDate(v_datTranDate)

        Call subShowBalanceSheet(Val(txtWhId.Text), v_datTranDate)

    End Sub

    Private Sub cmdDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDateLu.Click

        Dim v_datCurrDate As Date
        Dim v_datSelected As Date

        v_datCurrDate = CDate(txtTranDate.Text)

        ' When the lookup returns Nothing, the date and the sheet stay unchanged.
        v_datSelected = fnDateLookup(v_datCurrDate, Nothing, Nothing)
        If v_datSelected = Nothing Then Exit Sub

        txtTranDate.Text = displayDate(v_datSelected)

        Call subShowBalanceSheet(Val(txtWhId.Text), v_datSelected)

    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
