''' <summary>
''' Lets the user build a list of payment tenders against a due amount, and returns the edited list
''' to the caller. ShowForm loads the tender-type combo and any existing tenders into the grid,
''' keeps the incoming collection, then blocks in ShowDialog. Entries from the edit frame go through
''' subUpsertGrid, which merges a tender into a matching row. The Delete key removes rows, and each
''' change recomputes totals with subRefreshTotal. After the dialog returns, the caller reads
''' getTenders, which rebuilds clsTender objects from the grid only if OK was pressed.
''' </summary>
Public Class frmTender

    ''' <summary>
    ''' Reset to False by ShowForm and cmdCancel and set True only by cmdOk, so getTenders returns
    ''' the edited list only after a validated OK in the current showing.
    ''' </summary>
    Dim blnOkClick As Boolean = False
    Dim objEnumTenderType As clsEnumerate


    Public Sub ShowForm(ByVal v_colTenders As Collection, ByVal v_strParty As String, ByVal v_dblDueAmount As Double, ByVal isReadonly As Boolean)

        blnOkClick = False

        ' Kept in a field because getTenders and the type combo handler use getKey to turn the
        ' display text in the combo and grid back into an eTenderType.
        objEnumTenderType = rv_global.getEnumerate(clsEnumList.eEnumList.TenderType)

        'load Combobox
        cboTenderType.Items.Clear()

        ' Cash is added first, so cmdUpdate's reset to SelectedIndex 0 returns the combo to Cash.
        cboTenderType.Items.Add(objEnumTenderType.getValue(clsTender.eTenderType.Cash))
        cboTenderType.Items.Add(objEnumTenderType.getValue(clsTender.eTenderType.Card))
        cboTenderType.Items.Add(objEnumTenderType.getValue(clsTender.eTenderType.Other))
        cboTenderType.Items.Add(objEnumTenderType.getValue(clsTender.eTenderType.CashReturn))

        'Set Controls Value
        txtPartyName.Text = v_strParty

        txtDueAmount.Text = Format(v_dblDueAmount, CURRENCY_FORMAT)

        'Load Existing Tenders
        grdTender.Rows.Clear()
        ' Loading through subUpsertGrid means two incoming tenders with the same type, register
        ' text and instrument end up as one row holding the summed amount.
        For Each objTender As clsTender In v_colTenders
            With objTender
                subUpsertGrid(objEnumTenderType.getValue(.TenderType), fnFormatRegister(.Register, .RegisterName), .InstrumentNo, .Amount)
            End With
        Next

        grdTender.Columns(colAmount.Index).DefaultCellStyle.Format = CURRENCY_FORMAT

        'Total Updation
        colTendersOriginal = v_colTenders
        ' subRefreshTotal reads txtDueAmount, so the due amount must be set before this call.
        subRefreshTotal()

        'SetReadOnly
        subEnableDisableControls(Not isReadonly)

        'Dialog
        Me.ShowDialog()

    End Sub

    ''' <summary>
    ''' The caller's collection, handed back as is by getTenders when OK was not pressed.
    ''' </summary>
    Private colTendersOriginal As Collection

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        'Validate
        If Not fnValidate() Then Exit Sub

        blnOkClick = True
        ' Hide, rather than Close, ends ShowDialog without disposing the form, so getTenders can
        ' still read the grid rows afterwards. Mono re-enables the other forms after a dialog only
        ' when its DialogResult is set, so OK sets it as the Cancel button does.
        Me.DialogResult = DialogResult.OK
        Me.Hide()

    End Sub

    Private Function fnValidate() As Boolean


        Return True
    End Function

    Public Function getTenders() As Collection

        ' Closing through Cancel or any path other than OK leaves the caller's original tenders in
        ' place.
        If Not blnOkClick Then
            getTenders = colTendersOriginal
        Else

            getTenders = New Collection

            For irow As Integer = 0 To grdTender.Rows.Count - 1


                'all tenders

                Dim objTender As New clsTender(objEnumTenderType.getKey(grdTender.Rows(irow).Cells(colTenderType.Index).Value))

                ' Cash and CashReturn rows keep the Register and InstrumentNo that the clsTender
                ' constructor gives them. Their register text is shown in the grid but not read
                ' back.
                If objTender.TenderType <> clsTender.eTenderType.Cash And objTender.TenderType <> clsTender.eTenderType.CashReturn Then
                    ' Recovers the id from the fnFormatRegister text by taking the part before the
                    ' first "-". For example, "   7 - Main" gives Val("   7 ") = 7.
                    objTender.Register = Val(Split(grdTender.Rows(irow).Cells(colRegister.Index).Value, "-")(0))
                    objTender.InstrumentNo = grdTender.Rows(irow).Cells(colInstrument.Index).Value
                End If

                objTender.Amount = Val(grdTender.Rows(irow).Cells(colAmount.Index).Value)

                getTenders.Add(objTender)

            Next

        End If

    End Function

    Private Sub cboTenderType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTenderType.SelectedIndexChanged

        'comboRegsiter
        Dim tendertype As New clsTender(objEnumTenderType.getKey(cboTenderType.SelectedItem))

        Dim objRegisters As Collection = tendertype.getRegisterList

        cboRegister.Items.Clear()

        ' Cash offers only the current POS register and disables the instrument box. Other types
        ' list the registers from getRegisterList, although that list is built for every type.
        If objEnumTenderType.getKey(cboTenderType.SelectedItem) = clsTender.eTenderType.Cash Then
            cboRegister.Items.Add(fnFormatRegister(rv_global.CurPosId, rv_global.CurPosName))
            cboRegister.TabStop = False
            txtInstrument.Enabled = False
        Else
            cboRegister.TabStop = True
            txtInstrument.Enabled = True

            For Each objRegister As clsRegister In objRegisters
                cboRegister.Items.Add(fnFormatRegister(objRegister.RegisterId, objRegister.Description))
            Next
        End If

        'select first
        If cboRegister.Items.Count > 0 Then cboRegister.SelectedIndex = 0


    End Sub

    Private Sub txtInstrument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInstrument.GotFocus
        txtInstrument.SelectAll()
    End Sub

    Private Sub txtAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        txtAmount.SelectAll()
    End Sub

#Region "Keydowns"
    ''' <summary>
    ''' Insert moves focus to the edit frame. Delete removes the current row and recomputes totals,
    ''' because the grid's own delete handling is switched off in frmTender_Load.
    ''' </summary>
    Private Sub grdTender_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdTender.KeyDown

        Select Case e.KeyCode
            Case Keys.Insert
                'insert data in Edit Window
                cboTenderType.Focus()
            Case Keys.Delete
                If grdTender.CurrentRow Is Nothing Then Exit Sub
                grdTender.Rows.Remove(grdTender.CurrentRow)
                grdTender.CommitEdit(DataGridViewDataErrorContexts.Commit)
                grdTender.Refresh()

                subRefreshTotal()

        End Select

    End Sub
#End Region

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        'validate
        Dim strErrorMesg As String = ""

        ' Errors are collected so that every problem is shown in one blocking message before focus
        ' returns to the type combo.
        If cboTenderType.SelectedIndex < 0 Then strErrorMesg &= vbCrLf & "Select a valid " & lblTenderType.Text
        If cboRegister.SelectedIndex < 0 Then strErrorMesg &= vbCrLf & "Select a valid " & lblRegister.Text

        If Not IsNumeric(txtAmount.Text) Then strErrorMesg &= vbCrLf & "Enter a valid Amount"
        If Not strErrorMesg = "" Then mesgHandler(strErrorMesg, eMesgType.Blocking) : cboTenderType.Focus() : Exit Sub

        ' Adding a tender that matches an existing row increases that row's amount instead of
        ' adding a new row.
        subUpsertGrid(cboTenderType.SelectedItem, cboRegister.SelectedItem, Trim(txtInstrument.Text), Val(txtAmount.Text))

        'refresh total and clear textboxes
        cboTenderType.SelectedIndex = 0

        'combo_register
        cboRegister.SelectedIndex = -1
        ' Passing through -1 makes sure index 0 is applied as a fresh selection even when it was
        ' already selected.
        cboRegister.SelectedIndex = 0

        'refresh other controls
        txtInstrument.Text = ""
        txtAmount.Text = ""

        subRefreshTotal()

        cboTenderType.Focus()

    End Sub

    ''' <summary>
    ''' A row matches only when its type, register and instrument texts are all equal. For example,
    ''' a Card row for "   2 - Desk" with instrument "123" and amount 50 becomes 75 when 25 more is
    ''' added. With no match, a new row is appended.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal v_strTenderType As String, ByVal v_strRegister As String, ByVal v_strIntrument As String, ByVal v_dblAmount As Double)

        For iRow As Integer = 0 To grdTender.RowCount - 1
            'Upserted or not
            If grdTender(colTenderType.Index, iRow).Value = v_strTenderType And _
                grdTender(colRegister.Index, iRow).Value = v_strRegister And _
                grdTender(colInstrument.Index, iRow).Value = v_strIntrument Then

                ' The cell value is converted implicitly to Double before the new amount is added.
                Dim dbl As Double = grdTender(colAmount.Index, iRow).Value
                dbl += v_dblAmount
                grdTender(colAmount.Index, iRow).Value = dbl
                Exit Sub

            End If
        Next

        grdTender.Rows.Add(v_strTenderType, v_strRegister, v_strIntrument, v_dblAmount)

    End Sub

    ''' <summary>
    ''' The difference is the due amount minus the tendered total. For example, a due of 100 with
    ''' 120 tendered gives -20, which is shown in red with a beep.
    ''' </summary>
    Private Sub subRefreshTotal()

        Dim dblTenderAmount As Double = 0

        For iRow As Integer = 0 To grdTender.Rows.Count - 1
            dblTenderAmount += grdTender.Rows(iRow).Cells(colAmount.Index).Value
        Next

        txtTotalAmount.Text = Format(dblTenderAmount, CURRENCY_FORMAT)
        txtDiffAmount.Text = Format(Val(txtDueAmount.Text) - dblTenderAmount, CURRENCY_FORMAT)

        If Val(txtDiffAmount.Text) < 0 Then
            txtDiffAmount.ForeColor = Color.Red
            Beep()
        Else
            txtDiffAmount.ForeColor = Color.Black
        End If

    End Sub

    Private Sub grdTender_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdTender.UserDeletedRow
        subRefreshTotal()
    End Sub

    ''' <summary>
    ''' Right-aligns the id in four characters, so 7 and "Main" give "   7 - Main". getTenders
    ''' relies on the id standing before the first "-".
    ''' </summary>
    Private Function fnFormatRegister(ByVal v_intRegisterId As Integer, ByVal v_strDescription As String)
        Return Format(v_intRegisterId, "0").PadLeft(4) & " - " & v_strDescription
    End Function

    Private Sub frmTender_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Delete is handled in grdTender_KeyDown. With the grid's own Delete handling left on,
        ' one key press would remove the next row as well.
        grdTender.AllowUserToDeleteRows = False
        cboTenderType.Focus()
    End Sub

    ''' <summary>
    ''' Read-only mode disables the edit frame, grid editing and OK, but leaves Cancel available so
    ''' the dialog can still be closed.
    ''' </summary>
    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)

        'frame Tender Edit

        fraTenderEdit.Enabled = isEnabled

        'Grid
        grdTender.ReadOnly = Not isEnabled

        'OK Button
        cmdOk.Enabled = isEnabled

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        blnOkClick = False
        Me.Hide()
    End Sub

End Class
