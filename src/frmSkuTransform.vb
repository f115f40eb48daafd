''' <summary>
''' A stock-transform entry screen that turns one SKU into several (one-to-many) or several into one
''' (many-to-one) within a warehouse. The single-SKU side always lives in the From text boxes and
''' the multi-SKU side in grdToSku; the two radio buttons only swap the frames' positions, titles
''' and tab order, so the meaning of each area follows the selected type. Lines are built in the
''' edit region, pushed into the grid through subUpsertGrid, and on Transform the inputs are
''' validated, saved as a clsSkuTransform inside a transaction, and the screen is cleared. Calling
''' showForm with an existing transform fills the same controls and then locks them for viewing.
''' </summary>
Public Class frmSkuTransform
    ''' <summary>
    ''' Quantity format of whichever SKU was shown last, from either side; both quantity boxes and
    ''' the edit-region check validate against it, starting at three decimals before any SKU is
    ''' chosen.
    ''' </summary>
    Dim strQtyFormat As String = "0.000"
    Dim intLoadMethod As eLoadMethod

    Enum eLoadMethod
        LoadNew = 0
        LoadExisting
    End Enum
    Dim objPrevSnapshot As clsSnapShot = Nothing

    'View only form for now - Do not allow to load existing for modification.
    Public Sub showForm()
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking) : Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub rdoManyToOne_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoManyToOne.CheckedChanged
        If rdoManyToOne.Checked Then subSwapFrames()
    End Sub

    ''' <summary>
    ''' Called from both radio buttons only when one becomes checked; checking one unchecks the
    ''' other, so each change of type swaps the frames exactly once and the layout keeps alternating
    ''' in step with the selection.
    ''' </summary>
    Private Sub subSwapFrames()
        Dim v_intTemp As Integer
        Dim v_ptLoc As Point = fraFromSku.Location
        Dim v_strTitle As String

        'Swap location
        fraFromSku.Location = fraToSku.Location
        fraToSku.Location = v_ptLoc
        'Swap title
        v_strTitle = fraFromSku.Text
        fraFromSku.Text = fraToSku.Text
        fraToSku.Text = v_strTitle
        'Swap tab index
        v_intTemp = fraFromSku.TabIndex : fraFromSku.TabIndex = fraToSku.TabIndex : fraToSku.TabIndex = v_intTemp
    End Sub

    Private Sub rdoOneToMany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoOneToMany.CheckedChanged
        If rdoOneToMany.Checked Then subSwapFrames()
    End Sub

    Private Sub txtFromSku_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromSku.GotFocus
        txtFromSku.SelectAll()
    End Sub
    Private Sub txtFromSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromSku.LostFocus
        Dim objSku As clsProduct = Nothing
        ' Nothing is filled in unless validation returns an empty string, so an unknown SKU leaves
        ' the typed text as is.
        If fnValidateSku(Trim(txtFromSku.Text), objSku, False, True) <> "" Then Exit Sub
        subShowFromSku(objSku)
    End Sub
    Private Sub subShowFromSku(ByVal objSku As clsProduct)
        txtFromSku.Text = objSku.SkuNo
        txtFromSkuDesc.Text = objSku.longDesc
        ' Shared with subShowToSku, so the quantity format follows the most recently shown SKU.
        strQtyFormat = objSku.QtyFormat
        txtFromQty.Focus()
    End Sub
    Private Sub subShowToSku(ByVal objSku As clsProduct)
        txtToSku.Text = objSku.SkuNo
        txtToSkuDesc.Text = objSku.longDesc
        strQtyFormat = objSku.QtyFormat
        txtToQty.Focus()
    End Sub
    Private Sub txtReason_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReason.GotFocus
        txtReason.SelectAll()
    End Sub
    Private Sub txtReason_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReason.LostFocus
        Dim v_objReason As clsReason = Nothing

        If fnValidateReasonCode(txtReason.Text, v_objReason, False, True) <> "" Then Exit Sub
        ' A valid code is still rejected when it does not belong to the inventory reason group;
        ' the description is then left unfilled.
        If v_objReason.MatchFilter(clsReason.eReasonFilters.InventoryReasons) = False Then
            mesgHandler("This reason can not be used for Inventory Transactions", eMesgType.Informative) : Exit Sub
        End If
        subShowReason(v_objReason)
    End Sub
    Private Sub subShowReason(ByVal objReason As clsReason)
        txtReason.Text = objReason.ReasonCode
        txtReasonDesc.Text = objReason.ReasonDescription
        ' Focus moves to whichever SKU box comes next in the current layout, the From box in
        ' one-to-many and the To box otherwise.
        If rdoOneToMany.Checked Then txtFromSku.Focus() Else txtToSku.Focus()
    End Sub
    Private Sub cmdReasonLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReasonLu.Click
        Dim objReason As clsReason = fnReasonLookup(1)
        If objReason Is Nothing Then Exit Sub
        subShowReason(objReason)
    End Sub
    Private Sub cmdFromSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFromSkuLu.Click
        Dim objSku As clsProduct = fnSkuLookup("")
        If objSku Is Nothing Then Exit Sub
        subShowFromSku(objSku)
    End Sub

    Private Sub txtToSku_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToSku.LostFocus
        Dim objSku As clsProduct = Nothing
        If fnValidateSku(Trim(txtToSku.Text), objSku, False, True) <> "" Then Exit Sub
        subShowToSku(objSku)
    End Sub
    Private Sub cmdToSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToSkuLu.Click
        Dim objSku As clsProduct = fnSkuLookup("")
        If objSku Is Nothing Then Exit Sub
        subShowToSku(objSku)
    End Sub

    Private Sub txtFromQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromQty.GotFocus
        txtFromQty.SelectAll()
    End Sub
    Private Sub txtFromQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromQty.LostFocus
        Dim v_strValue As String = ""
        ' Validation messages are shown by the validator itself; on success the text is replaced
        ' by the value handed back through v_strValue.
        If fnValidateNumeric(txtFromQty.Text, v_strValue, strQtyFormat, "From Sku Qty", False, True) <> "" Then Exit Sub
        txtFromQty.Text = v_strValue
    End Sub
    Private Sub txtToQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToQty.GotFocus
        txtToQty.SelectAll()
    End Sub
    Private Sub txtToQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToQty.LostFocus
        Dim v_strValue As String = ""
        If fnValidateNumeric(txtToQty.Text, v_strValue, strQtyFormat, "To Sku Qty", False, True) <> "" Then Exit Sub
        txtToQty.Text = v_strValue
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If fnValidateEditRegion() = False Then Exit Sub
        ' Because subUpsertGrid matches on SKU, updating a SKU already in the grid overwrites its
        ' row instead of adding a second one.
        subUpsertGrid(New clsProduct(Trim(txtToSku.Text)), Val(txtToQty.Text))
        txtToSku.Focus() : subClearEditRegion()
    End Sub
    ''' <summary>
    ''' Collects every error into one message, separated by line breaks, and focuses the first
    ''' failing field, since focus is set only while v_strError is still empty.
    ''' </summary>
    Private Function fnValidateEditRegion() As Boolean
        Const v_eZero As String = "Sku Qty must be +ve"
        Dim v_strError As String = ""
        Dim v_objSku As clsProduct = Nothing
        Dim v_strResult As String = ""
        Dim tmpStr As String = ""
        tmpStr = fnValidateSku(txtToSku.Text, v_objSku, False, False)
        If tmpStr <> "" Then
            If v_strError = "" Then txtToSku.Focus()
            v_strError = v_strError & vbCrLf & tmpStr
        End If
        tmpStr = fnValidateNumeric(txtToQty.Text, v_strResult, strQtyFormat, "Sku Qty", False, False)
        If tmpStr <> "" Then
            If v_strError = "" Then txtToQty.Focus()
            v_strError = v_strError & vbCrLf & tmpStr
        ElseIf Val(v_strResult) < 0 Then
            If v_strError = "" Then txtToQty.Focus()
            v_strError = v_strError & vbCrLf & v_eZero
        End If

        If v_strError <> "" Then mesgHandler(v_strError, eMesgType.Blocking) : Return False
        Return True
    End Function
    ''' <summary>
    ''' Finds the grid row whose SKU matches, or appends a new one, then writes SKU, description and
    ''' the quantity formatted with that SKU's own format.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal objSku As clsProduct, ByVal v_dblQty As Double)
        Dim v_intAdded As Boolean = False, v_intRow As Integer
        For v_intRow = 0 To grdToSku.RowCount - 1
            If Val(grdToSku(colSku.Index, v_intRow).Value) = objSku.SkuNo Then v_intAdded = True : Exit For
        Next
        If v_intAdded = False Then v_intRow = grdToSku.Rows.Add
        grdToSku(colSku.Index, v_intRow).Value = objSku.SkuNo
        grdToSku(colSkuDesc.Index, v_intRow).Value = objSku.longDesc
        grdToSku(colQty.Index, v_intRow).Value = Format(v_dblQty, objSku.QtyFormat)
        ' Near-zero quantities delete the row just written, so entering 0 or 0.005 for a listed
        ' SKU removes it from the list, while 0.01 keeps it.
        If v_dblQty < 0.00999 Then grdToSku.Rows.Remove(grdToSku.Rows(v_intRow))
    End Sub
    Private Sub subClearEditRegion()
        txtToSku.Text = "" : txtToSkuDesc.Text = "" : txtToQty.Text = ""
    End Sub

    Private Sub frmSkuTransform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults for a new transform; a showForm call with an existing transform overwrites
        ' these after Show has raised this event.
        intLoadMethod = eLoadMethod.LoadNew
        txtTransformNo.Text = "New ID"
        txtWarehouse.Text = rv_global.CurWhId
    End Sub

    Public Sub showForm(ByVal objSkuXfm As clsSkuTransform)
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking) : Exit Sub
        End If
        Me.MdiParent = mdiMain
        ' Show raises Load on first display, so the saved values must be assigned after this call
        ' or Load would reset the warehouse and transform number.
        Me.Show()

        intLoadMethod = eLoadMethod.LoadExisting
        txtWarehouse.Text = objSkuXfm.Wh
        txtTransformNo.Text = objSkuXfm.TransformNo
        txtReason.Text = objSkuXfm.Reason
        txtReasonDesc.Text = objSkuXfm.ReasonDesc
        Select Case objSkuXfm.TransformType
            Case clsSkuTransform.eXfmType.OneToMany
                ' Setting Checked raises the same CheckedChanged handling as a user click, so the
                ' frame layout is swapped whenever the state actually changes.
                rdoOneToMany.Checked = True
                ' The single source SKU is the From detail at index 1; its quantity is formatted
                ' with that SKU's own format.
                With CType(objSkuXfm.colFromXfmDetl.Item(1), clsSkuXfmDetail)
                    Dim v_objSku As New clsProduct(.SKU) : subShowFromSku(v_objSku)
                    txtFromQty.Text = Format(.Qty, v_objSku.QtyFormat)
                End With
                For Each objSkuXfmDetl As clsSkuXfmDetail In objSkuXfm.colToXfmDetl
                    subUpsertGrid(New clsProduct(objSkuXfmDetl.SKU), objSkuXfmDetl.Qty)
                Next
            Case clsSkuTransform.eXfmType.ManyToOne
                rdoManyToOne.Checked = True
                ' For many-to-one the single SKU is the target, yet it is still shown in the From
                ' boxes, matching the layout that subSave reads back.
                With CType(objSkuXfm.colToXfmDetl.Item(1), clsSkuXfmDetail)
                    Dim v_objSku As New clsProduct(.SKU) : subShowFromSku(v_objSku)
                    txtFromQty.Text = Format(.Qty, v_objSku.QtyFormat)
                End With
                For Each objSkuXfmDetl As clsSkuXfmDetail In objSkuXfm.colFromXfmDetl
                    subUpsertGrid(New clsProduct(objSkuXfmDetl.SKU), objSkuXfmDetl.Qty)
                Next
        End Select
        ' The loaded transform is view-only, so every input and the Update and Transform buttons
        ' are switched off.
        subDisableControls()
        cmdCancel.Focus()
    End Sub
    Private Sub subDisableControls()
        fraXfmType.Enabled = False
        txtWarehouse.Enabled = False
        txtReason.Enabled = False
        cmdReasonLu.Enabled = False
        txtFromSku.Enabled = False
        txtFromQty.Enabled = False
        grdToSku.Enabled = False
        txtToSku.Enabled = False
        txtToQty.Enabled = False
        cmdUpdate.Enabled = False
        cmdTransform.Enabled = False
    End Sub
    Private Sub cmdTransform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTransform.Click
        ' Any runtime error jumps to L0, which shows the error screen and rolls back; the screen
        ' is cleared only after a successful commit.
        On Error GoTo L0
        If fnValidateInputs() = False Then Exit Sub
        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        subClearScreen()
        Exit Sub
L0:     frmError.showForm() : rv_global.RollbackTransaction()
    End Sub

    ''' <summary>
    ''' Collects all field errors into one blocking message like fnValidateEditRegion, with the From
    ''' quantity required to be strictly positive here.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim tmpStr As String = "", v_objXfmWh As clsWarehouse = Nothing
        Dim v_strError As String = "", v_strResult As String = ""
        Dim v_objFromSku As clsProduct = Nothing, v_objInv As clsInventory = Nothing
        Dim v_intRow As Integer, v_objReason As clsReason = Nothing

        tmpStr = fnValidateWh(txtWarehouse.Text, v_objXfmWh, False, False)
        If tmpStr <> "" Then
            If v_strError = "" Then txtWarehouse.Focus()
            v_strError = v_strError & vbCrLf & tmpStr
        End If
        tmpStr = fnValidateReasonCode(txtReason.Text, v_objReason, False, False)
        If tmpStr <> "" Then
            If v_strError = "" Then txtReason.Focus()
            v_strError = v_strError & vbCrLf & tmpStr
        End If
        tmpStr = fnValidateSku(txtFromSku.Text, v_objFromSku, False, False)
        If tmpStr <> "" Then
            If v_strError = "" Then txtFromSku.Focus()
            v_strError = v_strError & vbCrLf & tmpStr
        End If
        tmpStr = fnValidateNumeric(txtFromQty.Text, v_strResult, strQtyFormat, lblFromQty.Text, False, False)
        If tmpStr <> "" Then
            If v_strError = "" Then txtFromQty.Focus()
            v_strError = v_strError & vbCrLf & tmpStr
        ElseIf Val(v_strResult) <= 0 Then
            If v_strError = "" Then txtFromQty.Focus()
            v_strError = v_strError & vbCrLf & lblFromQty.Text & " must be +ve"
        End If
        ' With an empty grid and no earlier error, focus goes to the SKU box used to add lines.
        If grdToSku.RowCount <= 0 Then If v_strError = "" Then txtToSku.Focus()
        If grdToSku.RowCount <= 0 Then
            If rdoOneToMany.Checked Then v_strError = v_strError & vbCrLf & "There should be atlease one SKU in the 'To Sku' List."
            If rdoOneToMany.Checked = False Then v_strError = v_strError & vbCrLf & "There should be atlease one SKU in the 'From Sku' List."
        End If
        ' Stock checks run only when every earlier check passed, since they need the warehouse and
        ' From SKU objects that validation fills in.
        If v_strError = "" Then
            ' Stock is checked on the consumed side: every grid row in many-to-one, the single
            ' From SKU in one-to-many.
            If rdoOneToMany.Checked = False Then
                For v_intRow = 0 To grdToSku.RowCount - 1
                    tmpStr = fnValidateInventory(grdToSku(colSku.Index, v_intRow).Value, v_objXfmWh.Wh, grdToSku(colQty.Index, v_intRow).Value, v_objInv, False)
                    If tmpStr <> "" Then
                        If v_strError = "" Then txtToSku.Focus()
                        v_strError = v_strError & vbCrLf & tmpStr
                    End If
                Next
            Else
                If True Then
                    tmpStr = fnValidateInventory(v_objFromSku.SkuNo, v_objXfmWh.Wh, txtFromQty.Text, v_objInv, False)
                    If tmpStr <> "" Then
                        If v_strError = "" Then txtFromSku.Focus()
                        v_strError = v_strError & vbCrLf & tmpStr
                    End If
                End If
            End If
        End If
        If v_strError <> "" Then mesgHandler(v_strError, eMesgType.Blocking) : Return False
        Return True
    End Function

    ''' <summary>
    ''' Builds the transform from the screen, mapping the From boxes and the grid to the From or To
    ''' details according to the selected type, then saves it; it runs inside the transaction opened
    ''' by cmdTransform_Click.
    ''' </summary>
    Private Sub subSave()
        Dim v_dblQty As Double, v_intSku As Integer, v_intRow As Integer
        Dim v_objSkuXfm As New clsSkuTransform()
        With v_objSkuXfm
            ' Val reads the leading number of the text, so the warehouse and reason are stored as
            ' numeric codes.
            .Wh = Val(txtWarehouse.Text)
            .Reason = Val(txtReason.Text)
            If rdoOneToMany.Checked = True Then
                .TransformType = clsSkuTransform.eXfmType.OneToMany
                v_intSku = Val(txtFromSku.Text) : v_dblQty = Val(txtFromQty.Text) : .AddFromSkuDetail(v_intSku, v_dblQty)
                For v_intRow = 0 To grdToSku.RowCount - 1
                    v_intSku = Val(grdToSku(colSku.Index, v_intRow).Value)
                    v_dblQty = Val(grdToSku(colQty.Index, v_intRow).Value)
                    .AddToSkuDetail(v_intSku, v_dblQty)
                Next
            Else
                .TransformType = clsSkuTransform.eXfmType.ManyToOne
                For v_intRow = 0 To grdToSku.RowCount - 1
                    v_intSku = Val(grdToSku(colSku.Index, v_intRow).Value)
                    v_dblQty = Val(grdToSku(colQty.Index, v_intRow).Value)
                    .AddFromSkuDetail(v_intSku, v_dblQty)
                Next
                ' In many-to-one the From text boxes hold the target SKU, so they become the
                ' single To detail.
                v_intSku = Val(txtFromSku.Text) : v_dblQty = Val(txtFromQty.Text) : .AddToSkuDetail(v_intSku, v_dblQty)
            End If
            .Save()
        End With
    End Sub

    Private Sub subClearScreen()
        txtReason.Text = "" : txtReasonDesc.Text = ""
        txtFromSku.Text = "" : txtFromSkuDesc.Text = "" : txtFromQty.Text = ""
        ' Clears the entered lines but keeps the warehouse and the selected type for the next
        ' transform.
        grdToSku.Rows.Clear() : subClearEditRegion()
    End Sub

    Private Sub grdToSku_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdToSku.CellClick
        If grdToSku.SelectedRows.Count <= 0 Then Exit Sub
        ' Copies the selected row into the edit region so that Update can overwrite it, or remove
        ' it with a zero quantity.
        txtToSku.Text = grdToSku.SelectedRows(0).Cells(colSku.Index).Value
        txtToSkuDesc.Text = grdToSku.SelectedRows(0).Cells(colSkuDesc.Index).Value
        txtToQty.Text = grdToSku.SelectedRows(0).Cells(colQty.Index).Value
        txtToQty.Focus()
    End Sub

    Private Sub txtWarehouse_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.GotFocus
        txtWarehouse.SelectAll()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
