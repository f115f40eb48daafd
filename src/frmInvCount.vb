''' <summary>
''' Records a physical inventory count for one item in the current warehouse. Entering or looking up
''' a SKU runs subShowSku, which loads the available quantity, stores the item's quantity format in
''' strQtyFmt and enables the count controls only when an inventory record exists. Editing the
''' actual level reformats it and recomputes the difference. Save runs fnValidateInputs, then
''' subSave inside a transaction, and clears the fields only after the commit.
''' </summary>
Public Class frmInvCount
    ''' <summary>
    ''' Starts as "0" and is replaced with the item's format each time subShowSku finds inventory,
    ''' so the actual and difference values follow the last loaded item's pattern.
    ''' </summary>
    Dim strQtyFmt As String = "0"

    Public Sub showForm()
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub txtSkuNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSkuNo.LostFocus
        Dim objSku As clsProduct = Nothing
        ' A non-empty result means the SKU failed validation, so the typed text is kept and
        ' nothing is loaded.
        If fnValidateSku(txtSkuNo.Text, objSku, False, True) <> "" Then
            Exit Sub
        End If
        subShowSku(objSku)
    End Sub


    Private Sub subClearAllFields()
        txtSkuNo.Text = ""
        txtSkuDesc.Text = ""
        txtCurLevel.Text = ""
        txtActualLevel.Text = ""
        txtDifference.Text = ""
        txtReasonCode.Text = ""
        txtReasonDesc.Text = ""
    End Sub

    Private Sub frmInvCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWh.Text = rv_global.CurWhId
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        Dim objSku As clsProduct
        objSku = fnSkuLookup("")
        If objSku Is Nothing Then
            Exit Sub
        End If

        subShowSku(objSku)
        ' Moves focus to the next control in tab order after a successful lookup, wrapping around
        ' if needed.
        cmdSkuLu.SelectNextControl(cmdSkuLu, True, True, True, True)
    End Sub


    Private Sub subShowSku(ByVal objSku As clsProduct)
        txtSkuNo.Text = objSku.SkuNo
        txtSkuDesc.Text = objSku.longDesc
        lblUnitCur.Text = objSku.UOM
        lblUnitActual.Text = objSku.UOM
        lblUnitDiff.Text = objSku.UOM

        ' The warehouse text goes through Val then CInt, so "12" becomes 12 and non-numeric text
        ' becomes 0.
        If rvDbFunct.isInventoryExist(objSku.SkuNo, CInt(Val(txtWh.Text))) Then
            Dim objInv As New clsInventory(objSku.SkuNo, CInt(Val(txtWh.Text)))
            txtCurLevel.Text = Format(objInv.AvailableQty, objSku.QtyFormat)
            ' The actual level starts equal to the system level, so the difference shows zero
            ' until the user edits it.
            txtActualLevel.Text = Format(objInv.AvailableQty, objSku.QtyFormat)
            txtDifference.Text = Format(0, objSku.QtyFormat)
            strQtyFmt = objSku.QtyFormat
            subEnableDisableControls(True)
        Else
            mesgHandler("Initial Inventory not setup for item : " & objSku.SkuNo & ", Use Initial Inventory screen.", eMesgType.Informative)
            ' With no inventory record the actual level, reason and save controls stay disabled,
            ' so no count can be saved for the item.
            subEnableDisableControls(False)
        End If
    End Sub

    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)
        txtActualLevel.Enabled = isEnabled
        txtReasonCode.Enabled = isEnabled
        cmdReasonLu.Enabled = isEnabled
        cmdSave.Enabled = isEnabled
    End Sub

    Private Sub txtActualLevel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtActualLevel.LostFocus
        Dim strMesg As String = ""
        ' On failure this exits before reformatting, leaving the text as typed and the difference
        ' unchanged.
        If fnValidateNumeric(txtActualLevel.Text, strMesg, strQtyFmt, txtActualLevel.Text, False, True) <> "" Then
            Exit Sub
        End If

        ' Val reads the leading number; with a format of "0.00", typing "7.5" becomes "7.50".
        txtActualLevel.Text = Format(Val(txtActualLevel.Text), strQtyFmt)
        subRefreshTotal()
    End Sub

    Private Sub subRefreshTotal()
        If Not IsNumeric(txtActualLevel.Text) Then
            Exit Sub
        End If
        Dim currentQuantity As Double = Val(txtCurLevel.Text)
        Dim actualQuantity As Double = Val(txtActualLevel.Text)
        ' The difference is the system level minus the actual level: a system level of 10 and an
        ' actual count of 7 gives 3, and a count above the system level gives a negative value.
        Dim differenceQuantity As Double = currentQuantity - actualQuantity
        txtDifference.Text = Format(differenceQuantity, strQtyFmt)
    End Sub

    Private Sub cmdReasonLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReasonLu.Click
        Dim objReason As clsReason = fnReasonLookup(clsReason.eReasonFilters.InventoryReasons)
        If objReason Is Nothing Then
            Exit Sub
        End If
        txtReasonCode.Text = objReason.ReasonCode
        txtReasonDesc.Text = objReason.ReasonDescription
    End Sub

    Private Sub txtReasonCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReasonCode.LostFocus
        Dim objReason As clsReason = Nothing
        If fnValidateReasonCode(txtReasonCode.Text, objReason, False, True) <> "" Then
            Exit Sub
        End If
        ' The description is filled in even when the reason fails the inventory filter; here the
        ' message is only informative, and fnValidateInputs blocks the save later.
        txtReasonDesc.Text = objReason.ReasonDescription
        If Not objReason.MatchFilter(clsReason.eReasonFilters.InventoryReasons) Then
            mesgHandler("This reason can not be used for Inventory Transactions", eMesgType.Informative)
            Exit Sub
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any runtime error jumps to L0, which shows the error form and rolls back.
        On Error GoTo L0
        If Not fnValidateInputs() Then Exit Sub

        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        subClearAllFields()
        txtSkuNo.Focus()
        Exit Sub
L0:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    ''' <summary>
    ''' Every check runs, and each failure is appended to one message with line breaks. Focus is set
    ''' only while strMesg is still empty, so it lands on the first field that failed.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strMesg As String = ""
        Dim objSku As clsProduct = Nothing
        Dim objReason As clsReason = Nothing
        Dim mesg As String

        mesg = fnValidateSku(txtSkuNo.Text, objSku, False, False)
        If mesg <> "" Then
            If strMesg = "" Then
                txtSkuNo.Focus()
            End If
            strMesg = strMesg & vbCrLf & mesg
        ElseIf Not rvDbFunct.isInventoryExist(objSku.SkuNo, CInt(Val(txtWh.Text))) Then
            strMesg = strMesg & vbCrLf & "Initial Inventory not setup for item : " & objSku.SkuNo & ", Use Initial Inventory screen."
        End If

        mesg = fnValidateNumeric(txtActualLevel.Text, mesg, strQtyFmt, lblActualLevel.Text, False, False)
        If mesg <> "" Then
            If strMesg = "" Then
                txtActualLevel.Focus()
            End If
            strMesg = strMesg & vbCrLf & mesg
        ElseIf Val(txtCurLevel.Text) = Val(txtActualLevel.Text) Then
            If strMesg = "" Then
                txtActualLevel.Focus()
            End If
            strMesg = strMesg & vbCrLf & "There is no need to count the inventory when the Actual and System levels are equal"
        End If

        mesg = fnValidateReasonCode(txtReasonCode.Text, objReason, False, False)
        If mesg <> "" Then
            If strMesg = "" Then
                txtReasonCode.Focus()
            End If
            strMesg = strMesg & vbCrLf & mesg
        ElseIf Not objReason.MatchFilter(clsReason.eReasonFilters.InventoryReasons) Then
            If strMesg = "" Then
                txtReasonCode.Focus()
            End If
            strMesg = strMesg & vbCrLf & "This reason cannot be used for Inventory Transactions"
        End If

        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        End If
        Return True
    End Function

    Private Sub subSave()
        ' The SKU and the warehouse are converted through Val and CInt before the inventory object
        ' is built.
        Dim objInv As New clsInventory(CInt(Val(txtSkuNo.Text)), CInt(Val(txtWh.Text)))
        ' The actual quantity is passed as a number, and the reason code text is passed as an
        ' integer through CInt(Val(...)).
        objInv.InventoryCount(Val(txtActualLevel.Text), CInt(Val(txtReasonCode.Text)))
    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
