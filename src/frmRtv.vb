''' <summary>
''' Builds, edits and saves a return-to-vendor document against a goods receipt, with status codes
''' W, C and X selecting which controls and status menus are active. A receipt is chosen by typing
''' or lookup; it is held in gobjReceipt, and its lines preload the grid with received quantity and
''' cost. Lines are then added or changed through the edit region and subUpsertGrid, keyed by SKU.
''' Totals are recomputed from the grid and the misc and VAT boxes. Every save path runs through
''' fnSave, which writes the grid into a clsRtvHead inside a transaction, and then redisplays the
''' result with showRtv.
''' </summary>
Public Class frmRtv

    ''' <summary>
    ''' Translates between status codes and their display text; txtStatus shows the text, and
    ''' cmdSave maps it back to a code with getKey.
    ''' </summary>
    Private enumRtvStatus As clsEnumerate

    Private Enum eFormLoadMethod
        loadExisting
        loadCreateAdhoc
        loadCreatePORecv
    End Enum
    ''' <summary>
    ''' Only the default value is assigned here; no member of this class reads or changes this field
    ''' afterwards.
    ''' </summary>
    Private formLoadMethod As eFormLoadMethod = eFormLoadMethod.loadCreateAdhoc

    Private DELETE_COLOR As Color = Color.Gray
    ''' <summary>
    ''' Replaced by the current SKU's format in subShowSku and used by txtQty_LostFocus to format
    ''' the quantity box.
    ''' </summary>
    Private strQtyFormat As String = "0.000"

    ''' <summary>
    ''' Set by showRtv, the receipt lost-focus handler and the receipt lookup; it supplies the
    ''' received quantities and costs that are shown and checked against each line.
    ''' </summary>
    Private gobjReceipt As clsReceipt

    ''' <summary>
    ''' Stops before the form is attached to the MDI parent when the user has no access of any type
    ''' to this form's name.
    ''' </summary>
    Public Sub showForm()
        If (rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub frmVendorReturn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        enumRtvStatus = rv_global.getEnumerate(clsEnumList.eEnumList.VendorReturnStatus)
        txtRtvNo.Text = "New ID"
        LocalizeContainer(Me)
        LocalizeGrid(grdReturnItems)
        ' A new document starts with the display text of the worksheet status.
        txtStatus.Text = enumRtvStatus.getValue("W")

        fraEdit.Enabled = False
        ' Setting the label's text colour to its background colour hides its text.
        lblGrid.ForeColor = lblGrid.BackColor
    End Sub

    ''' <summary>
    ''' Fills every field from a saved document, then sets which controls and menus work according
    ''' to its status.
    ''' </summary>
    Public Sub showRtv(ByVal objRtv As clsRtvHead)
        txtRtvNo.Text = objRtv.RtvNo

        txtReceiptNo.Text = objRtv.ReceiptNo
        ' The receipt is reloaded from the document's receipt number so that later grid upserts
        ' can look up received quantities.
        gobjReceipt = New clsReceipt(CInt(objRtv.ReceiptNo), True)

        txtVendorNo.Text = objRtv.VendorId
        Dim objVendor As New clsParty(objRtv.VendorId)
        txtVendorName.Text = objVendor.Name
        txtWhId.Text = objRtv.WhId
        txtStatus.Text = enumRtvStatus.getValue(objRtv.Status)
        txtComment.Text = objRtv.Comment

        txtItemTotal.Text = Format(objRtv.SubTotal, CURRENCY_FORMAT)
        txtMiscAmt.Text = Format(objRtv.MiscAmt, CURRENCY_FORMAT)
        txtVAT.Text = Format(objRtv.VatAmt, CURRENCY_FORMAT)
        txtGrandTotal.Text = Format(objRtv.GrandTotal, CURRENCY_FORMAT)

        ' The return date is shown only for a completed document.
        Select Case objRtv.Status
            Case "C"
                txtReturnDate.Text = Format(objRtv.ReturnDate, rv_global.DateDisplayFormat)
        End Select

        grdReturnItems.Rows.Clear()
        For Each row As clsRtvDetail In objRtv.colRtvDetails

            subUpsertGrid(row.SKU, _
                          row.Qty, _
                          row.Cost)
        Next

        ' W keeps the form editable and offers Completed or Cancelled; C locks everything; X locks
        ' the form but leaves Worksheet enabled so it can be saved back as a worksheet.
        Select Case objRtv.Status
            Case "W"
                subEnableControls(True)
                WorksheetToolStripMenuItem.Enabled = False
                CompletedToolStripMenuItem.Enabled = True
                CancelledToolStripMenuItem.Enabled = True

            Case "C"
                subEnableControls(False)
                WorksheetToolStripMenuItem.Enabled = False
                CompletedToolStripMenuItem.Enabled = False
                CancelledToolStripMenuItem.Enabled = False

            Case "X"
                subEnableControls(False)
                WorksheetToolStripMenuItem.Enabled = True
                CompletedToolStripMenuItem.Enabled = False
                CancelledToolStripMenuItem.Enabled = False

        End Select

        ' Once a document is displayed its receipt cannot be retyped.
        txtReceiptNo.ReadOnly = True

        ' Subtotal first, because the grand total reads the item total text box that
        ' subRefreshSubTotals writes.
        subRefreshSubTotals()
        subRefreshGrandTotal()
    End Sub

    ''' <summary>
    ''' Finds the row whose SKU column equals v_intSku; if there is none, it appends a row. It then
    ''' overwrites every column of that row, so a repeated SKU replaces its earlier quantity and
    ''' cost instead of adding to them.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal v_intSku As Integer, _
                              ByVal v_dblQty As Double, _
                              ByVal v_dblCost As Double)

        Dim rowIndex As Integer
        Dim exists As Boolean = False
        Dim objReceiptDetail As clsReceptDetail = gobjReceipt.getReceiptDetail(v_intSku)

        For rowIndex = 0 To grdReturnItems.RowCount - 1
            If grdReturnItems(colSku.Index, rowIndex).Value = v_intSku Then
                exists = True
                Exit For
            End If
        Next

        If Not exists Then
            rowIndex = grdReturnItems.Rows.Add()
        End If
        Dim objSku As New clsProduct(v_intSku)
        objReceiptDetail = gobjReceipt.getReceiptDetail(v_intSku)

        grdReturnItems(colSku.Index, rowIndex).Value = v_intSku
        grdReturnItems(colDesc.Index, rowIndex).Value = objSku.longDesc
        ' A SKU that is not on the receipt shows a received quantity of zero.
        If (objReceiptDetail Is Nothing) Then
            grdReturnItems(colRcvdQty.Index, rowIndex).Value = 0.0
        Else
            grdReturnItems(colRcvdQty.Index, rowIndex).Value = objReceiptDetail.ReceiptQty
        End If
        grdReturnItems(colReturnQty.Index, rowIndex).Value = v_dblQty
        grdReturnItems(colCost.Index, rowIndex).Value = v_dblCost
        ' Example: quantity 2.5 at cost 4.00 gives a line total of 10.00, and with a 5 percent
        ' rate the VAT column gets 10.00 × 5 / 100 = 0.50.
        grdReturnItems(colTotal.Index, rowIndex).Value = v_dblQty * v_dblCost
        grdReturnItems(colVat.Index, rowIndex).Value = v_dblQty * v_dblCost * objSku.vatPercent / 100
    End Sub

    ''' <summary>
    ''' Validates the typed receipt number and exits quietly on any error message, leaving the edit
    ''' frame as it was.
    ''' </summary>
    Private Sub txtReceiptNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReceiptNo.LostFocus
        Dim objReceipt As clsReceipt = Nothing
        If fnValidateReceipt(txtReceiptNo.Text, objReceipt, False, True) <> "" Then Exit Sub

        fraEdit.Enabled = True

        ' The first receipt is taken without a status check here, and fnValidateInputs checks it
        ' at save time. Once a receipt is held, a non-completed one is blocked and the edit frame
        ' disabled. A different number replaces the held receipt and reloads the grid, while the
        ' same number returns early.
        If (gobjReceipt Is Nothing) Then
            gobjReceipt = objReceipt

        ElseIf objReceipt.Status <> "C" Then
            mesgHandler("RTV can be raised only against the Completed receipts.", eMesgType.Blocking)
            fraEdit.Enabled = False
            Exit Sub

        ElseIf (objReceipt.ReceiptNumber <> gobjReceipt.ReceiptNumber) Then
            gobjReceipt = objReceipt
        Else
            ' The receipt already shown keeps its lines and the quantities entered.
            Exit Sub
        End If

        subShowReceipt(objReceipt)
    End Sub

    ''' <summary>
    ''' Replaces all grid rows with the receipt's lines, filling received quantity and cost but no
    ''' return quantity, so fnSave and fnValidateInputs ignore these rows until a quantity is
    ''' entered.
    ''' </summary>
    Public Sub subShowReceipt(ByVal objReceipt As clsReceipt)
        txtReceiptNo.Text = objReceipt.ReceiptNumber

        Dim objVendor As New clsParty(objReceipt.VendorNo)

        txtVendorNo.Text = objVendor.Party_Id
        txtVendorName.Text = objVendor.Name
        txtWhId.Text = objReceipt.WhId

        fraEdit.Enabled = True

        grdReturnItems.Rows.Clear()
        For Each objReceiptDetail As clsReceptDetail In objReceipt.ReceiptDetails
            Dim rowIndex As Integer = grdReturnItems.Rows.Add()
            grdReturnItems(colSku.Index, rowIndex).Value = objReceiptDetail.RecvSKU

            Dim objSku As New clsProduct(objReceiptDetail.RecvSKU)
            grdReturnItems(colDesc.Index, rowIndex).Value = objSku.longDesc
            grdReturnItems(colRcvdQty.Index, rowIndex).Value = objReceiptDetail.ReceiptQty
            grdReturnItems(colCost.Index, rowIndex).Value = objReceiptDetail.Cost
            grdReturnItems(colTotal.Index, rowIndex).Value = 0
        Next
    End Sub

    ''' <summary>
    ''' The SKU is shown only when fnValidateSku returns an empty message.
    ''' </summary>
    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        Dim objSku As clsProduct = Nothing
        If fnValidateSku(txtSku.Text, objSku, False, True) <> "" Then Exit Sub

        subShowSku(objSku)
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        Dim objSku As clsProduct = Nothing
        objSku = fnSkuLookup("")
        If (objSku Is Nothing) Then Exit Sub

        subShowSku(objSku)
    End Sub

    ''' <summary>
    ''' Prefers the cost on the held receipt's line for this SKU, and falls back to the product's
    ''' own cost when there is no receipt or no matching line.
    ''' </summary>
    Private Sub subShowSku(ByVal objSku As clsProduct)
        Dim objReceiptDetail As clsReceptDetail = Nothing

        txtSku.Text = objSku.SkuNo
        txtDescription.Text = objSku.longDesc
        strQtyFormat = objSku.QtyFormat
        If Not (gobjReceipt Is Nothing) Then
            objReceiptDetail = gobjReceipt.getReceiptDetail(objSku.SkuNo)
        End If
        If objReceiptDetail Is Nothing Then
            txtCost.Text = Format(objSku.Cost, CURRENCY_FORMAT)
        Else
            txtCost.Text = Format(objReceiptDetail.Cost, CURRENCY_FORMAT)
        End If
        ' Focus moves to the quantity box, whose lost-focus handler then formats it with the
        ' format just stored.
        txtQty.Focus()
    End Sub

    Private Sub subClearEditRegion()
        txtSku.Text = ""
        txtDescription.Text = ""
        txtQty.Text = ""
        txtCost.Text = ""
    End Sub

    ''' <summary>
    ''' Checks the edit region, then checks the entry against the held receipt under the
    ''' RtvOverReturn setting. AllowWithWarning asks for confirmation and DontAllow blocks; any
    ''' other value adds the line without a prompt.
    ''' </summary>
    Private Sub cmdUpdateGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateGrid.Click
        If Not fnValidateEditRegion() Then Exit Sub

        Dim objReceiptDetail As clsReceptDetail = Nothing
        If Not gobjReceipt Is Nothing Then
            objReceiptDetail = gobjReceipt.getReceiptDetail(Val(txtSku.Text))

            If (objReceiptDetail Is Nothing) Then
                Select Case rv_global.RtvOverReturn
                    Case eAllowTypes.AllowWithWarning
                        If mesgHandler("The " & lblSku.Text & " isnt the part of the receipt. Do you still want to add it to RTV?", eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    Case eAllowTypes.DontAllow
                        mesgHandler("The " & lblSku.Text & " isnt the part of the receipt. It cannot be added to the RTV?", eMesgType.Blocking)
                        Exit Sub
                End Select

            ElseIf (objReceiptDetail.ReceiptQty < Val(txtQty.Text)) Then
                ' Example: with 10 received and 12 entered, the return quantity exceeds the
                ' received quantity, so this warning or block applies.
                Select Case rv_global.RtvOverReturn
                    Case eAllowTypes.AllowWithWarning
                        If mesgHandler("The Return Qty (" & txtQty.Text & ") is more than the Received Qty (" & Format(objReceiptDetail.ReceiptQty, "0.000") & "). Do you still want to add it to RTV?", eMesgType.QuestionYesNo) = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    Case eAllowTypes.DontAllow
                        mesgHandler("The Return Qty (" & txtQty.Text & ") is more than the Received Qty (" & Format(objReceiptDetail.ReceiptQty, "0.000") & "). It cannot be added to the RTV?", eMesgType.Blocking)
                        Exit Sub
                End Select

            End If
        End If

        ' Runs for every entry that passed the checks, whether or not a receipt is held.
        subUpsertGrid(Val(txtSku.Text), _
                      Val(txtQty.Text), _
                      Val(txtCost.Text))

        ' Totals are refreshed after the upsert so that they include the new line, and the edit
        ' region is cleared last.
        txtSku.Focus()
        subRefreshSubTotals()
        subRefreshGrandTotal()
        subClearEditRegion()
    End Sub

    ''' <summary>
    ''' Gathers every error instead of stopping at the first. Focus goes to the first failing field,
    ''' because strErrorMsg is still empty only then.
    ''' </summary>
    Private Function fnValidateEditRegion() As Boolean
        Dim strErrorMsg As String = ""

        Dim objSku As clsProduct = Nothing
        Dim tmpStr As String = ""
        Dim errMesg As String = ""

        errMesg = fnValidateSku(txtSku.Text, objSku, False, False)
        If (errMesg <> "") Then
            If (strErrorMsg = "") Then txtSku.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & errMesg
        End If

        ' The quantity is checked with a fixed "0.000" format rather than strQtyFormat.
        errMesg = fnValidateNumeric(txtQty.Text, tmpStr, "0.000", lblReturnQty.Text, False, False)
        If (errMesg <> "") Then
            If (strErrorMsg = "") Then txtQty.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & errMesg
        ElseIf (Val(tmpStr) <= 0.00999) Then
            ' Any value up to 0.00999 counts as zero: 0.005 is rejected, 0.01 is accepted.
            If (strErrorMsg = "") Then txtQty.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & "Quantity cannot be zero or -ve."
        End If

        errMesg = fnValidateNumeric(txtCost.Text, tmpStr, CURRENCY_FORMAT, lblCost.Text, False, False)
        If (errMesg <> "") Then
            If (strErrorMsg = "") Then txtCost.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & errMesg
        End If

        If (strErrorMsg <> "") Then
            mesgHandler(strErrorMsg, eMesgType.Blocking)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The box is rewritten with the formatted value only when validation passes; otherwise the
    ''' text is left as typed.
    ''' </summary>
    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim convValue As String = ""
        If fnValidateNumeric(txtQty.Text, convValue, strQtyFormat, lblReturnQty.Text, False, False) <> "" Then Exit Sub
        txtQty.Text = convValue
    End Sub

    Private Sub txtCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.LostFocus
        Dim convValue As String = ""
        If fnValidateNumeric(txtCost.Text, convValue, CURRENCY_FORMAT, lblCost.Text, False, False) <> "" Then Exit Sub
        txtCost.Text = convValue
    End Sub

    ''' <summary>
    ''' Sums only the line total column; per-row VAT values are not added, since the VAT box holds
    ''' its own amount.
    ''' </summary>
    Private Sub subRefreshSubTotals()
        Dim index As Integer
        Dim totalCost As Double = 0.0
        Dim totalVat As Double = 0.0

        For index = 0 To grdReturnItems.RowCount - 1
            totalCost = totalCost + Val(grdReturnItems(colTotal.Index, index).Value)
        Next

        txtItemTotal.Text = Format(totalCost, CURRENCY_FORMAT)
    End Sub

    ''' <summary>
    ''' Non-numeric boxes count as zero. Example: items 10.00, VAT 0.50 and misc 2.00 give a grand
    ''' total of 12.50.
    ''' </summary>
    Private Sub subRefreshGrandTotal()
        Dim totalMisc As Double = 0.0
        Dim totalVat As Double = 0.0
        Dim totalItem As Double = 0.0
        Dim grandTotal As Double = 0.0

        If (IsNumeric(txtItemTotal.Text)) Then _
            totalItem = Val(txtItemTotal.Text)

        If (IsNumeric(txtVAT.Text)) Then _
            totalVat = Val(txtVAT.Text)

        If (IsNumeric(txtMiscAmt.Text)) Then _
            totalMisc = Val(txtMiscAmt.Text)

        grandTotal = totalItem + totalVat + totalMisc
        txtGrandTotal.Text = Format(grandTotal, CURRENCY_FORMAT)
    End Sub

    Private Sub txtMiscAmt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiscAmt.LostFocus
        Dim strConvValue As String = ""
        If fnValidateNumeric(txtMiscAmt.Text, strConvValue, CURRENCY_FORMAT, lblMiscAmt.Text, True, True) <> "" Then Exit Sub

        ' An empty converted value leaves the box unchanged, and the grand total is recomputed
        ' from it either way.
        If (strConvValue <> "") Then txtMiscAmt.Text = strConvValue
        subRefreshGrandTotal()
    End Sub

    Private Sub txtVAT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVAT.LostFocus
        Dim strConvValue As String = ""
        If fnValidateNumeric(txtVAT.Text, strConvValue, CURRENCY_FORMAT, lblVAT.Text, True, True) <> "" Then Exit Sub

        If (strConvValue <> "") Then txtVAT.Text = strConvValue
        subRefreshGrandTotal()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not fnValidateInputs() Then Exit Sub

        Dim objResultRtv As clsRtvHead
        ' The status to save is the code for the text currently shown, so saving keeps the current
        ' status.
        objResultRtv = fnSave(enumRtvStatus.getKey(txtStatus.Text))

        If Not (objResultRtv Is Nothing) Then
            showRtv(objResultRtv)
        End If

    End Sub

    ''' <summary>
    ''' Returns the saved document, or Nothing if any step raised an error.
    ''' </summary>
    Private Function fnSave(ByVal v_strStatus As String) As clsRtvHead
        Dim objResultRtv As clsRtvHead

        On Error GoTo ErrHandler
        ' A new document still shows "New ID", which is not numeric, so its head is created from
        ' the receipt number. After a save, showRtv writes the real number, so later saves load
        ' the existing document instead.
        If (IsNumeric(txtRtvNo.Text)) Then
            objResultRtv = New clsRtvHead(CInt(Val(txtRtvNo.Text)), True)
        Else
            objResultRtv = New clsRtvHead(CInt(Val(txtReceiptNo.Text)))
        End If

        With objResultRtv
            .Comment = txtComment.Text.Trim
        End With

        objResultRtv.Status = v_strStatus
        ' Line changes are made between startUpdateAll and endUpdateAll.
        objResultRtv.startUpdateAll()
        Dim rowIndex As Integer
        For rowIndex = 0 To grdReturnItems.RowCount - 1
            Dim skuId As Integer = Val(grdReturnItems(colSku.Index, rowIndex).Value)
            Dim qty As Double = Val(grdReturnItems(colReturnQty.Index, rowIndex).Value)
            Dim cost As Double = Val(grdReturnItems(colCost.Index, rowIndex).Value)

            Dim objRtvDetail As clsRtvDetail = objResultRtv.getRtvDetail(skuId)

            ' Uses the same 0.00999 threshold as fnValidateInputs, so rows preloaded from the
            ' receipt with no return quantity are not written.
            If qty < 0.00999 Then
                Continue For
            End If

            ' A SKU already on the document is updated in place; any other SKU is added.
            If (objRtvDetail Is Nothing) Then
                objResultRtv.addDetail(skuId, cost, qty, True)
            Else
                objResultRtv.updateDetail(skuId, cost, qty)
            End If

        Next

        objResultRtv.endUpdateAll()

        ' Empty or non-numeric boxes give zero through Val.
        objResultRtv.MiscAmt = Val(txtMiscAmt.Text)
        objResultRtv.VatAmt = Val(txtVAT.Text)


        ' Only the save itself runs inside the transaction; the object is filled beforehand.
        rv_global.StartTransaction()
        objResultRtv.Save()
        rv_global.CommitTransaction()

        Return objResultRtv

' Reached by any error after On Error; the error form is shown and the transaction rolled back.
' The function then ends without a Return, so the caller gets Nothing and redisplays nothing.
ErrHandler:
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Function

    Private Function fnValidateInputs() As Boolean

        ' Messages are joined with line breaks, and focus goes to the first failing field, since
        ' strErrorMsg is empty only then. The status check on the receipt adds a message but moves
        ' no focus.
        Dim strErrorMsg As String = ""

        Dim objReceipt As clsReceipt = Nothing
        Dim tmpStr As String = ""
        Dim errMesg As String = ""

        ' A valid, completed receipt, at least one row to return and valid misc and VAT amounts are
        ' all required.
        errMesg = fnValidateReceipt(txtReceiptNo.Text, objReceipt, False, False)
        If (errMesg <> "") Then
            If (strErrorMsg = "") Then txtReceiptNo.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & errMesg
        ElseIf (objReceipt.Status <> "C") Then
            strErrorMsg = strErrorMsg & vbCrLf & "RTV can be raised only against the Completed receipts"
        End If

        ' Rows preloaded from the receipt count only once a return quantity is entered, as in fnSave.
        If Not grdReturnItems.Rows.Cast(Of DataGridViewRow).Any(Function(r) Val(r.Cells(colReturnQty.Index).Value) >= 0.00999) Then
            If (strErrorMsg = "") Then txtSku.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & "There are no Return details."
        End If

        errMesg = fnValidateNumeric(txtMiscAmt.Text, tmpStr, CURRENCY_FORMAT, lblMiscAmt.Text, True, False)
        If (errMesg <> "") Then
            If (strErrorMsg = "") Then txtMiscAmt.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & errMesg
        End If

        errMesg = fnValidateNumeric(txtVAT.Text, tmpStr, CURRENCY_FORMAT, lblVAT.Text, True, False)
        If (errMesg <> "") Then
            If (strErrorMsg = "") Then txtVAT.Focus()
            strErrorMsg = strErrorMsg & vbCrLf & errMesg
        End If


        If (strErrorMsg <> "") Then
            mesgHandler(strErrorMsg, eMesgType.Blocking)
            Return False
        End If

        Return True
    End Function

    Private Sub CompletedToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompletedToolStripMenuItem.Click
        Dim objResultRtv As clsRtvHead
        ' Completing moves stock and accounts, so it takes the checks of Save (a completed receipt).
        If Not fnValidateInputs() Then Exit Sub
        ' Saving with "C" directly, instead of the displayed status, is what moves the document to
        ' completed.
        objResultRtv = fnSave("C")

        If Not (objResultRtv Is Nothing) Then
            showRtv(objResultRtv)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling saves with "X" without calling fnValidateInputs, so it works even when the grid
    ''' or amounts would fail those checks.
    ''' </summary>
    Private Sub CancelledToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelledToolStripMenuItem.Click
        Dim objResultRtv As clsRtvHead
        objResultRtv = fnSave("X")

        If Not (objResultRtv Is Nothing) Then
            showRtv(objResultRtv)
        End If
    End Sub

    ''' <summary>
    ''' Like cancel, this saves back to worksheet status without calling fnValidateInputs; showRtv
    ''' then re-enables editing for status W.
    ''' </summary>
    Private Sub WorksheetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorksheetToolStripMenuItem.Click
        Dim objResultRtv As clsRtvHead = fnSave("W")
        If Not (objResultRtv Is Nothing) Then showRtv(objResultRtv)
    End Sub

    ''' <summary>
    ''' Covers the editable fields and the save button; the status menus are set separately in
    ''' showRtv.
    ''' </summary>
    Private Sub subEnableControls(ByVal isEnabled As Boolean)
        txtReceiptNo.Enabled = isEnabled
        txtComment.Enabled = isEnabled
        fraEdit.Enabled = isEnabled

        txtMiscAmt.Enabled = isEnabled
        txtVAT.Enabled = isEnabled
        cmdSave.Enabled = isEnabled
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps both totals in line with the grid when rows are removed.
    ''' </summary>
    Private Sub grdReturnItems_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles grdReturnItems.RowsRemoved
        subRefreshSubTotals()
        subRefreshGrandTotal()
    End Sub

    ''' <summary>
    ''' Unlike the typed path, this always reloads the grid from the chosen receipt before
    ''' gobjReceipt is updated, even when it is the same receipt, so any quantities already entered
    ''' are replaced.
    ''' </summary>
    Private Sub cmdReceiptLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReceiptLu.Click
        Dim objReceipt As clsReceipt = Nothing

        objReceipt = fnReceiptLookup("C")
        If (objReceipt Is Nothing) Then Exit Sub

        ' The status is checked again after the lookup, and a non-completed receipt disables the
        ' edit frame.
        If objReceipt.Status <> "C" Then
            mesgHandler("RTV can be raised only against the Completed receipts.", eMesgType.Blocking)
            fraEdit.Enabled = False
            Exit Sub
        End If

        subShowReceipt(objReceipt)

        If (gobjReceipt Is Nothing) Then
            gobjReceipt = objReceipt

        ElseIf (objReceipt.ReceiptNumber <> gobjReceipt.ReceiptNumber) Then
            gobjReceipt = objReceipt
        End If

    End Sub
End Class
