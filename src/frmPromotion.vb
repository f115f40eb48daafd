' Maintains promotion records in an MDI child form that switches between a threshold layout and a
' mix-match layout with Buy and Get grids. The action combo sets a form state that decides which
' controls are enabled, and whether Save creates a new promotion or loads and updates an existing
' one. Lookups and lost-focus handlers validate SKUs, dates and numbers and copy product details
' into the fields. Mix-match lines are staged in a shared edit region and pushed into the grids by
' Update. Save validates every input, builds a clsMasterProm from the fields or grid rows, and
' saves it inside a transaction that is rolled back on any runtime error.
Imports System.Windows.Forms.DataGridView

Public Class frmPromotion

    ''' <summary>
    ''' Text of the two items in cboMixMatchBuyGet; the code compares SelectedItem against these
    ''' strings to tell Buy from Get, so changing one changes both the display and that test.
    ''' </summary>
    Const PROM_BUY = "Buy"
    Const PROM_GET = "Get"
    ''' <summary>
    ''' Back colour given to a grid row whose quantity is below 0.001, marking it as removed while
    ''' it stays in the grid.
    ''' </summary>
    Dim COLOR_DELETED As Color = Color.LightGray

    ''' <summary>
    ''' Picks which mix-match grid subDeselectRows clears; MixMatchBoth clears both.
    ''' </summary>
    Private Enum eGrid
        MixMatchBuy
        MixMatchGet
        MixMatchBoth
    End Enum

    Dim enumPromotionTypes As clsEnumerate
    Dim enumAction As clsEnumerate

    ''' <summary>
    ''' Current action state, set only by subSetFormState; txtPromoId_LostFocus, fnValidateInputs
    ''' and subSave read it to choose between the new-promotion path and the existing-promotion
    ''' path.
    ''' </summary>
    Dim intFormState As eFormState = eFormState.statView

    ''' <summary>
    ''' Form heights for the two layouts and the fixed gap from the Save button to the form bottom,
    ''' all measured once in Load.
    ''' </summary>
    Dim gintFormHeightThreshold As Integer
    Dim gintFormHeightMixMatch As Integer
    Dim gintSaveButtonPosYToFormBorder As Integer

    ''' <summary>
    ''' Format used by the threshold and mix-match quantity validators; each shown product replaces
    ''' it with its QtyFormat, so it follows the last product loaded.
    ''' </summary>
    Dim strDefaultQtyFormat As String = "0.000"

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Checks access first and returns without showing the form if it is denied. Show runs before
    ''' subShowPromotion because the first Show raises Load, which fills enumPromotionTypes, and
    ''' subShowPromotion needs that to select the type.
    ''' </summary>
    Public Sub showForm(Optional ByVal objPromo As clsMasterProm = Nothing)
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            Call mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        Me.Show()

        If Not objPromo Is Nothing Then Call subShowPromotion(objPromo)
    End Sub

    Private Sub frmPromotion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Load Action ComboBox
        enumPromotionTypes = rv_global.getEnumerate(clsEnumList.eEnumList.PromoType)
        enumAction = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        ' The combo items are the enumeration's values; handlers later map the selected value back
        ' to its key with getKey.
        Me.cboAction.Items.AddRange(enumAction.getValueList())


        'Load PromoTypeCombo
        Me.cboPromoType.Items.AddRange(enumPromotionTypes.getValueList())

        ' These strings are the only two items, so every Buy/Get test compares against PROM_BUY or
        ' PROM_GET.
        Me.cboMixMatchBuyGet.Items.Add(PROM_BUY)
        Me.cboMixMatchBuyGet.Items.Add(PROM_GET)

        ' Both edit frames occupy the same spot, so only one is visible at a time; this must run
        ' before the heights below, which read the moved frame's Y.
        fraMixMatchEdit.Location = fraThresholdEdit.Location

        ' The designer height is taken as the mix-match layout height.
        gintFormHeightMixMatch = Me.Height

        ' The threshold height keeps the same gap below the frame as the mix-match layout. Because
        ' both frames now share a Y, it reduces to the form height minus the difference in frame
        ' heights. Example: form 600, mix-match frame 300, threshold frame 120 gives 600 - 180 =
        ' 420.
        gintFormHeightThreshold = fraThresholdEdit.Location.Y + fraThresholdEdit.Height + (Me.Height - (fraMixMatchEdit.Location.Y + fraMixMatchEdit.Height))
        ' Kept so the Save and Cancel buttons can be placed at the same distance from the bottom
        ' after each height change.
        gintSaveButtonPosYToFormBorder = Me.Height - cmdSave.Location.Y

        ' Select the first option in Combobox
        Me.cboPromoType.SelectedIndex = 0
        ' Like the type combo just above, these index settings raise each combo's
        ' SelectedIndexChanged. The type handler resizes the form, the action handler sets the
        ' first form state, and the Buy/Get handler toggles the percent field. They must follow
        ' the height measurements, which the type handler uses.
        Me.cboAction.SelectedIndex = 0
        Me.cboMixMatchBuyGet.SelectedIndex = 0
        Return
    End Sub


    Private Sub cboPromoType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPromoType.SelectedIndexChanged

        ' The selected type's key is looked up through the enumeration and converted with Val
        ' before it is compared with Threshold; any other type shows the mix-match layout.
        If Val(enumPromotionTypes.getKey(cboPromoType.SelectedItem)) = clsMasterProm.ePromType.Threshold Then
            Me.fraThresholdEdit.Show()
            Me.fraMixMatchEdit.Hide()
            Me.Height = gintFormHeightThreshold
        Else
            Me.fraThresholdEdit.Hide()
            Me.fraMixMatchEdit.Show()
            Me.Height = gintFormHeightMixMatch
        End If

        ' The buttons keep their X and move to the stored distance above the new bottom edge.
        cmdSave.Location = New System.Drawing.Point(cmdSave.Location.X, Me.Height - gintSaveButtonPosYToFormBorder)
        cmdCancel.Location = New System.Drawing.Point(cmdCancel.Location.X, Me.Height - gintSaveButtonPosYToFormBorder)


    End Sub

    Private Sub txtPromoId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoId.LostFocus
        Dim objPromotion As clsMasterProm = Nothing
        Dim strValue As String = ""

        ' For a new promotion the number is only normalised and checked for duplicates; the
        ' warning does not clear the field.
        If intFormState = eFormState.statNew Then
            If fnValidateNumeric(txtPromoId.Text, strValue, "0", lblPromotion.Text, False, True) = "" Then
                txtPromoId.Text = strValue
                If isPromotionExists(Val(strValue)) Then
                    Call mesgHandler("Promotion Already Exists, chose a new promotion number.", eMesgType.Informative)

                End If
            End If


        Else

            ' In the other states the text must name an existing promotion. On failure every field
            ' is cleared; otherwise the promotion is loaded into the form.
            If (fnValidatePromotion(txtPromoId.Text, objPromotion, False, True) <> "") Then
                Call subClearAllFields()
                Exit Sub
            End If

            Call subShowPromotion(objPromotion)

        End If


    End Sub

    ''' <summary>
    ''' Copies a promotion into the fields. Setting the type combo raises its handler, which
    ''' switches to the matching layout before the detail fields are filled.
    ''' </summary>
    Private Sub subShowPromotion(ByVal objPromotion As clsMasterProm)

        txtPromoId.Text = objPromotion.PromNum
        txtPromoDesc.Text = objPromotion.PromDesc
        cboPromoType.SelectedItem = enumPromotionTypes.getValue(CInt(objPromotion.PromType))
        txtStartDate.Text = displayDate(objPromotion.StartDate)
        txtEndDate.Text = displayDate(objPromotion.EndDate)

        ' All four boxes are cleared first so flags from a previously shown promotion do not
        ' remain.
        chkDiscountEmpl.Checked = False
        chkDiscountOther.Checked = False
        chkDiscountPreferred.Checked = False
        chkDiscountRange.Checked = False

        ' Each box is checked when its flag bit is set in the bitmap. For example, a bitmap
        ' holding Employee and Range checks those two boxes and leaves the others clear.
        If (objPromotion.intDiscountBitmap And clsDiscount.eDiscountType.Employee) > 0 Then chkDiscountEmpl.Checked = True
        If (objPromotion.intDiscountBitmap And clsDiscount.eDiscountType.Other) > 0 Then chkDiscountOther.Checked = True
        If (objPromotion.intDiscountBitmap And clsDiscount.eDiscountType.Preferred) > 0 Then chkDiscountPreferred.Checked = True
        If (objPromotion.intDiscountBitmap And clsDiscount.eDiscountType.Range) > 0 Then chkDiscountRange.Checked = True

        If objPromotion.PromType = clsMasterProm.ePromType.Threshold Then

            Dim objPromoThreshold As clsThresProm
            objPromoThreshold = objPromotion.getThresholdProm
            txtThreshBuySku.Text = objPromoThreshold.SKU
            Dim objProduct As New clsProduct(CStr(objPromoThreshold.SKU))
            'Populate txtThreshSkuDesc, txtPrice
            txtThreshSkuDesc.Text = objProduct.longDesc
            txtThresPrice.Text = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
            ' The product's quantity format becomes the default for the threshold quantity
            ' validators.
            strDefaultQtyFormat = objProduct.QtyFormat
            txtThreshBuyQty.Text = Format(objPromoThreshold.BuyQty, objProduct.QtyFormat)
            txtThreshGetQty.Text = Format(objPromoThreshold.GetQty, objProduct.QtyFormat)
            txtThreshGetPercent.Text = Format(objPromoThreshold.GetPercent, "0.00")

            ' The mix-match grids are left untouched when a threshold promotion is shown.
            Exit Sub
        Else
            ' Grids are emptied before reloading so rows from a previously shown promotion are not
            ' mixed in.
            grdMixMatchBuy.Rows.Clear()
            grdMixMatchGet.Rows.Clear()


            For Each objMixMatch As clsMixMatchProm In objPromotion.getMixMatchBuy
                Dim objProduct As New clsProduct(objMixMatch.Sku)
                ' Each row takes its description and price from the product, and its quantity is
                ' formatted with that product's own quantity format.
                grdMixMatchBuy.Rows.Add(objMixMatch.Sku, objProduct.longDesc, Format(objProduct.SellingPrice, CURRENCY_FORMAT), Format(objMixMatch.Qty, objProduct.QtyFormat))
            Next

            For Each objMixMatch As clsMixMatchProm In objPromotion.getMixMatchGet
                Dim objProduct As New clsProduct(objMixMatch.Sku)
                grdMixMatchGet.Rows.Add(objMixMatch.Sku, objProduct.longDesc, Format(objProduct.SellingPrice, CURRENCY_FORMAT), Format(objMixMatch.Qty, objProduct.QtyFormat), Format(objMixMatch.Percent, "0.00"))

            Next
            ' Clears any selection the refilled grids show, so no row looks picked for editing.
            subDeselectRows(eGrid.MixMatchBoth)
        End If


    End Sub

    ''' <summary>
    ''' Resets the form to an empty promotion. Selecting the Threshold type raises the type handler,
    ''' which shows the threshold layout. The action combo and strDefaultQtyFormat are left as they
    ''' are.
    ''' </summary>
    Private Sub subClearAllFields()
        txtPromoId.Text = ""
        txtPromoDesc.Text = ""
        cboPromoType.SelectedItem = enumPromotionTypes.getValue(clsMasterProm.ePromType.Threshold)
        txtStartDate.Text = ""
        txtEndDate.Text = ""

        chkDiscountEmpl.Checked = False
        chkDiscountOther.Checked = False
        chkDiscountPreferred.Checked = False
        chkDiscountRange.Checked = False

        txtThreshBuySku.Text = ""
        txtThreshSkuDesc.Text = ""
        txtThresPrice.Text = ""
        txtThreshBuyQty.Text = ""
        txtThreshGetQty.Text = ""
        txtThreshGetPercent.Text = ""

        grdMixMatchBuy.Rows.Clear()
        grdMixMatchGet.Rows.Clear()

        txtMixMatchSku.Text = ""
        txtMixMatchSkuDesc.Text = ""
        txtMixMatchQty.Text = ""
        txtMixMatchGetPercent.Text = ""
        txtMixMatchPrice.Text = ""

    End Sub
    ''' <summary>
    ''' Only a single selected row is loaded into the edit region; the SKU and quantity are read
    ''' back from the grid's formatted text with Val.
    ''' </summary>
    Private Sub grdMixMatchBuy_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMixMatchBuy.CellClick

        If grdMixMatchBuy.SelectedRows.Count <> 1 Then Exit Sub


        Dim intSku As Integer = Val(grdMixMatchBuy.SelectedRows(0).Cells(colBuySku.Index).Value)
        Dim QtyBuy As Double = Val(grdMixMatchBuy.SelectedRows(0).Cells(colBuyQty.Index).Value)

        subLoadEditRegion(clsMasterProm.ePromBuyGet.PromBuy, intSku, QtyBuy, 0)

    End Sub


    ''' <summary>
    ''' Fills the mix-match edit region from a grid row, re-reading the product by SKU for its
    ''' description, price and quantity format. Selecting Buy or Get raises the combo handler that
    ''' shows or hides the percent field. The other grid's selection is cleared so only one row
    ''' across both grids looks selected.
    ''' </summary>
    Private Sub subLoadEditRegion(ByVal v_BuyGet As clsMasterProm.ePromBuyGet,
                                    ByVal v_intSku As Integer,
                                   ByVal v_dblQty As Double,
        Optional ByVal v_dblGetPercent As Double = 0)


        Dim objProduct As New clsProduct(v_intSku)
        If v_BuyGet = clsMasterProm.ePromBuyGet.PromBuy Then
            cboMixMatchBuyGet.SelectedItem = PROM_BUY
            ' A Buy line has no percent, so the field is blanked.
            txtMixMatchGetPercent.Text = ""
            subDeselectRows(eGrid.MixMatchGet)

        Else
            cboMixMatchBuyGet.SelectedItem = PROM_GET
            txtMixMatchGetPercent.Text = Format(v_dblGetPercent, "0.00")
            subDeselectRows(eGrid.MixMatchBuy)
        End If

        txtMixMatchSku.Text = objProduct.SkuNo
        txtMixMatchSkuDesc.Text = objProduct.longDesc
        txtMixMatchQty.Text = Format(v_dblQty, objProduct.QtyFormat)
        txtMixMatchPrice.Text = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
        txtMixMatchSku.Focus()

    End Sub
    Private Sub grdMixMatchGet_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMixMatchGet.CellClick

        ' Same as the Buy grid, but the percent column is also read so it can be edited.
        If grdMixMatchGet.SelectedRows.Count <> 1 Then Exit Sub

        Dim intSku As Integer = Val(grdMixMatchGet.SelectedRows(0).Cells(colGetSku.Index).Value)
        Dim dblQty As Double = Val(grdMixMatchGet.SelectedRows(0).Cells(colGetQty.Index).Value)
        Dim dblGetPercent As Double = Val(grdMixMatchGet.SelectedRows(0).Cells(colGetPercent.Index).Value)

        subLoadEditRegion(clsMasterProm.ePromBuyGet.PromGet, intSku, dblQty, dblGetPercent)


    End Sub

    ''' <summary>
    ''' Pushes the edit region into the grid chosen by the Buy/Get combo once validation passes; a
    ''' Buy line is always stored with percent 0. Selections are then cleared so the next click
    ''' starts fresh.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click

        If fnValidateMixMatchFields() = False Then Exit Sub
        If cboMixMatchBuyGet.SelectedItem = PROM_GET Then
            subUpsertGrid(clsMasterProm.ePromBuyGet.PromGet, Val(txtMixMatchSku.Text), Val(txtMixMatchQty.Text), Val(txtMixMatchGetPercent.Text))


        Else
            subUpsertGrid(clsMasterProm.ePromBuyGet.PromBuy, Val(txtMixMatchSku.Text), Val(txtMixMatchQty.Text), 0)
        End If
        subDeselectRows(eGrid.MixMatchBoth)
        cboMixMatchBuyGet.Focus()


    End Sub

    ''' <summary>
    ''' Validates the edit region and shows every problem in one blocking message. strMesg is still
    ''' empty only at the first failure, so focus goes to the first bad field. The percent is
    ''' checked only for Get lines.
    ''' </summary>
    Private Function fnValidateMixMatchFields() As Boolean
        Dim strMesg As String = ""
        Dim strMessage As String
        Dim objProduct As clsProduct = Nothing

        fnValidateMixMatchFields = False
        Dim strBuyGet As clsMasterProm.ePromBuyGet = clsMasterProm.ePromBuyGet.PromBuy
        If (cboMixMatchBuyGet.SelectedItem = PROM_GET) Then strBuyGet = clsMasterProm.ePromBuyGet.PromGet

        strMessage = fnValidateSku(txtMixMatchSku.Text, objProduct, False, False)
        If strMessage <> "" Then
            If strMesg = "" Then txtMixMatchSku.Focus()
            strMesg = strMesg & vbNewLine & strMessage
        End If

        strMessage = fnValidateNumeric(txtMixMatchQty.Text, strMessage, "0", lblMixMatchQty.Text, False, False)
        If strMessage <> "" Then
            If strMesg = "" Then txtMixMatchQty.Focus()
            strMesg = strMesg & vbNewLine & strMessage
        End If

        If strBuyGet = clsMasterProm.ePromBuyGet.PromGet Then
            strMessage = fnValidateNumeric(txtMixMatchGetPercent.Text, strMessage, "0", lblMixMatchGetPercent.Text, False, False)

            If strMessage <> "" Then
                If strMesg = "" Then txtMixMatchGetPercent.Focus()
                strMesg = strMesg & vbNewLine & strMessage
            End If
        End If

        If strMesg = "" Then
            Return True
        Else
            Call mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        End If


    End Function

    ''' <summary>
    ''' Adds or updates one grid row keyed by SKU, then colours the whole row by its quantity: below
    ''' 0.001 gives COLOR_DELETED, otherwise white. Example: quantity 0 marks the row grey, while
    ''' 0.5 leaves it white.
    ''' </summary>
    Private Sub subUpsertGrid(ByVal v_BuyGet As clsMasterProm.ePromBuyGet,
                                    ByVal v_intSku As Integer,
                                    ByVal v_dblQty As Double,
                         Optional ByVal v_dblGetPercent As Double = 0)
        Dim intRow As Integer
        Dim colorRow As Color


        If v_dblQty < 0.001 Then
            colorRow = COLOR_DELETED
        Else
            colorRow = Color.White
        End If

        Dim strSku As String = ""
        Dim objProduct As New clsProduct(v_intSku)

        If v_BuyGet = clsMasterProm.ePromBuyGet.PromBuy Then

            ' Exit For leaves intRow at the matching row. If no row matches, strSku holds the last
            ' row's SKU, which did not match, so the test below falls through to adding a new row.
            For intRow = 0 To grdMixMatchBuy.RowCount - 1
                strSku = grdMixMatchBuy.Item(colBuySku.Index, intRow).Value
                If v_intSku = Val(strSku) Then Exit For
            Next
            If v_intSku = Val(strSku) Then
                grdMixMatchBuy.Item(colBuySku.Index, intRow).Value = objProduct.SkuNo
                grdMixMatchBuy.Item(colBuySkuDesc.Index, intRow).Value = objProduct.longDesc
                grdMixMatchBuy.Item(colBuySkuPrice.Index, intRow).Value = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
                grdMixMatchBuy.Item(colBuyQty.Index, intRow).Value = Format(v_dblQty, objProduct.QtyFormat)
            Else
                ' Rows.Add returns the new row's index, which the colouring loop below uses.
                intRow = grdMixMatchBuy.Rows.Add(objProduct.SkuNo, objProduct.longDesc, Format(objProduct.SellingPrice, CURRENCY_FORMAT), Format(v_dblQty, objProduct.QtyFormat))
            End If

        Else
            For intRow = 0 To grdMixMatchGet.RowCount - 1
                strSku = grdMixMatchGet.Item(colGetSku.Index, intRow).Value
                If v_intSku = Val(strSku) Then Exit For
            Next
            If v_intSku = Val(strSku) Then
                grdMixMatchGet.Item(colGetSku.Index, intRow).Value = objProduct.SkuNo
                grdMixMatchGet.Item(colGetSkuDesc.Index, intRow).Value = objProduct.longDesc
                grdMixMatchGet.Item(colGetSkuPrice.Index, intRow).Value = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
                grdMixMatchGet.Item(colGetQty.Index, intRow).Value = Format(v_dblQty, objProduct.QtyFormat)
                grdMixMatchGet.Item(colGetPercent.Index, intRow).Value = Format(v_dblGetPercent, "0.00")
            Else
                intRow = grdMixMatchGet.Rows.Add(objProduct.SkuNo, objProduct.longDesc, Format(objProduct.SellingPrice, CURRENCY_FORMAT), Format(v_dblQty, objProduct.QtyFormat), Format(v_dblGetPercent, "0.00"))
            End If

        End If

        ' The colour is applied cell by cell across every column of the row just written.
        If v_BuyGet = clsMasterProm.ePromBuyGet.PromBuy Then
            For intCol = 0 To grdMixMatchBuy.ColumnCount - 1
                grdMixMatchBuy.Item(intCol, intRow).Style.BackColor = colorRow
            Next
        Else
            For intCol = 0 To grdMixMatchGet.ColumnCount - 1
                grdMixMatchGet.Item(intCol, intRow).Style.BackColor = colorRow
            Next

        End If
    End Sub

    Private Sub subDeselectRows(ByVal v_intGrid As eGrid)
        Dim intRow As Integer

        If v_intGrid = eGrid.MixMatchBuy Or v_intGrid = eGrid.MixMatchBoth Then
            ' Runs backwards because unselecting a row removes it from SelectedRows; walking
            ' forward would skip rows as the indexes shift.
            For intRow = grdMixMatchBuy.SelectedRows.Count - 1 To 0 Step -1
                grdMixMatchBuy.SelectedRows(intRow).Selected = False
            Next
        End If

        If v_intGrid = eGrid.MixMatchGet Or v_intGrid = eGrid.MixMatchBoth Then
            For intRow = grdMixMatchGet.SelectedRows.Count - 1 To 0 Step -1
                grdMixMatchGet.SelectedRows(intRow).Selected = False
            Next
        End If


    End Sub

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        ' The action's enumeration key is converted with Val and used directly as the eFormState
        ' value.
        Call subSetFormState(Val(enumAction.getKey(cboAction.SelectedItem)))
    End Sub

    ''' <summary>
    ''' The state is stored only after the controls have been set for it.
    ''' </summary>
    Private Sub subSetFormState(ByVal v_intState As eFormState)
        ' Subroutine to Set Form State
        ' This routine calls the screen locking code module to enable / disable controls
        ' on the screen depending on the requirement.
        Select Case v_intState
            ' New enables input, disables the promotion lookup because the number is typed fresh,
            ' and clears the form.
            Case eFormState.statNew
                subEnableDisableControls(True)
                cmdPromoLookup.Enabled = False
                Call subClearAllFields()

            ' Delete disables input and Save but keeps the lookup so a promotion can be found and
            ' shown.
            Case eFormState.statDelete
                subEnableDisableControls(False)
                cmdPromoLookup.Enabled = True
                cmdSave.Enabled = False
            ' Edit enables input but locks the type, so an existing promotion keeps its type.
            Case eFormState.statEdit
                subEnableDisableControls(True)
                cmdPromoLookup.Enabled = True
                cboPromoType.Enabled = False

            Case eFormState.statView
                subEnableDisableControls(False)
                cmdPromoLookup.Enabled = True
        End Select
        intFormState = v_intState
    End Sub

    ''' <summary>
    ''' Applies one flag to the editable controls. cmdPromoLookup and cmdMixMatchSkuLu are not set
    ''' here; subSetFormState sets the promotion lookup itself after this call.
    ''' </summary>
    Private Sub subEnableDisableControls(ByVal v_EnableFlag As Boolean)
        txtPromoDesc.Enabled = v_EnableFlag
        cboPromoType.Enabled = v_EnableFlag
        txtStartDate.Enabled = v_EnableFlag
        txtEndDate.Enabled = v_EnableFlag

        txtThreshBuySku.Enabled = v_EnableFlag
        txtThreshBuyQty.Enabled = v_EnableFlag
        txtThreshGetQty.Enabled = v_EnableFlag
        txtThreshGetPercent.Enabled = v_EnableFlag

        chkDiscountEmpl.Enabled = v_EnableFlag
        chkDiscountOther.Enabled = v_EnableFlag
        chkDiscountPreferred.Enabled = v_EnableFlag
        chkDiscountRange.Enabled = v_EnableFlag

        grdMixMatchBuy.Enabled = v_EnableFlag
        grdMixMatchGet.Enabled = v_EnableFlag

        txtMixMatchSku.Enabled = v_EnableFlag
        txtMixMatchQty.Enabled = v_EnableFlag
        txtMixMatchGetPercent.Enabled = v_EnableFlag

        cmdUpdate.Enabled = v_EnableFlag
        cmdSave.Enabled = v_EnableFlag
        cmdStartDateLu.Enabled = v_EnableFlag
        cmdEndDateLu.Enabled = v_EnableFlag
        cmdThreshSkuLu.Enabled = v_EnableFlag

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A valid SKU fills the mix-match SKU details and moves focus past the lookup button; an
    ''' invalid one leaves the fields as typed.
    ''' </summary>
    Private Sub txtMixMatchSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMixMatchSku.LostFocus
        Dim objProduct As clsProduct = Nothing

        If fnValidateSku(txtMixMatchSku.Text, objProduct, False, True) <> "" Then
            Exit Sub
        End If

        Call subShowMixMatchSku(objProduct)
        cmdMixMatchSkuLu.SelectNextControl(cmdMixMatchSkuLu, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Opens the SKU lookup; a lookup that returns Nothing changes nothing.
    ''' </summary>
    Private Sub cmdMixMatchSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMixMatchSkuLu.Click
        Dim objProduct As clsProduct = Nothing

        objProduct = fnSkuLookup("")

        If objProduct Is Nothing Then Exit Sub

        Call subShowMixMatchSku(objProduct)
        cmdMixMatchSkuLu.SelectNextControl(cmdMixMatchSkuLu, True, True, True, True)
    End Sub

    ''' <summary>
    ''' Fills the threshold SKU details and makes the product's quantity format the default for
    ''' later quantity checks.
    ''' </summary>
    Private Sub subShowThresholdSku(ByVal objProduct As clsProduct)
        txtThreshBuySku.Text = objProduct.SkuNo
        txtThreshSkuDesc.Text = objProduct.longDesc
        txtThresPrice.Text = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
        strDefaultQtyFormat = objProduct.QtyFormat

    End Sub

    ''' <summary>
    ''' Same as the threshold version, but for the mix-match edit region.
    ''' </summary>
    Private Sub subShowMixMatchSku(ByVal objProduct As clsProduct)
        txtMixMatchSku.Text = objProduct.SkuNo
        txtMixMatchSkuDesc.Text = objProduct.longDesc
        txtMixMatchPrice.Text = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
        strDefaultQtyFormat = objProduct.QtyFormat
    End Sub


    Private Sub cmdThreshSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdThreshSkuLu.Click
        Dim objProduct As clsProduct = Nothing

        objProduct = fnSkuLookup("")
        If objProduct Is Nothing Then Exit Sub
        Call subShowThresholdSku(objProduct)
    End Sub

    Private Sub txtThreshBuySku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThreshBuySku.LostFocus
        Dim objProduct As clsProduct = Nothing

        If fnValidateSku(txtThreshBuySku.Text, objProduct, False, True) <> "" Then Exit Sub
        Call subShowThresholdSku(objProduct)

    End Sub

    ''' <summary>
    ''' Saves inside a transaction. On Error sends any runtime error after validation, from subSave
    ''' or the commit, to MySub_Err, which shows the error form and rolls back. On success the form
    ''' is cleared and focus returns to the action combo.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo MySub_Err

        'Validate Data Entry
        If fnValidateInputs() = False Then Exit Sub

        ' The transaction starts only after validation passes, so rejected input never opens one.
        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        subClearAllFields()
        cboAction.Focus()
        Exit Sub
MySub_Err:
        frmError.showForm()
        rv_global.RollbackTransaction()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Checks every input, collects all messages into one blocking message, and focuses the first
    ''' failing field. For a new promotion the number must be numeric and unused; otherwise it must
    ''' name an existing promotion.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim Message As String = ""
        Dim strValue As String = ""
        Dim strFormatted As String
        Dim dteStartDate As Date = DATE_LOW
        Dim dteEndDate As Date = DATE_LOW

        strFormatted = ""
        Dim ObjProm As clsMasterProm = Nothing
        Dim objProduct As clsProduct = Nothing

        'Validate Promotion
        If intFormState = eFormState.statNew Then
            strValue = fnValidateNumeric(txtPromoId.Text, strValue, "0", lblPromotion.Text, False, False)
            If strValue = "" Then
                If PromotionExists(Val(txtPromoId.Text)) Then strValue = "Promotion Number already exists, chose a different promotion number"
            End If
        Else
            strValue = fnValidatePromotion(txtPromoId.Text, ObjProm, False, False)
        End If

        If strValue <> "" Then
            If Message = "" Then txtPromoId.Focus()
            Message = Message & vbNewLine & strValue
        End If

        'Validate Promotion Description
        If Trim(txtPromoDesc.Text) = "" Then
            If Message = "" Then txtPromoDesc.Focus()
            Message = Message & vbNewLine & "Promotion Description is mandatory"
        End If
        strValue = fnValidateDate(txtStartDate.Text, dteStartDate, False, False, Me.lblStartDate.Text)
        If strValue <> "" Then
            If Message = "" Then txtStartDate.Focus()
            Message = Message & vbNewLine & strValue
        End If
        strValue = fnValidateDate(txtEndDate.Text, dteEndDate, False, False, Me.lblEndDate.Text)
        If strValue <> "" Then
            If Message = "" Then txtEndDate.Focus()
            Message = Message & vbNewLine & strValue
        End If
        ' Date order is compared only when no earlier check failed, so both dates have been
        ' parsed. A start date later than the end date is rejected; equal dates are allowed.
        If Message = "" Then
            If dteStartDate > dteEndDate Then
                If Message = "" Then txtEndDate.Focus()
                Message = Message & vbNewLine & "End date must be equal or later to Start Date"
            End If
        End If

        'Validate Discount Options
        If Val(enumPromotionTypes.getKey(Me.cboPromoType.SelectedItem)) = clsMasterProm.ePromType.Threshold Then
            strValue = fnValidateSku(txtThreshBuySku.Text, objProduct, False, False)
            If strValue <> "" Then
                If Message = "" Then txtThreshBuySku.Focus()
                Message = Message & vbNewLine & strValue
            End If
            ' Quantities are checked against the current product's quantity format, while the
            ' percent uses two decimals.
            strValue = fnValidateNumeric(txtThreshBuyQty.Text, strFormatted, strDefaultQtyFormat, lblThreshBuyQty.Text, False, False)
            If strValue <> "" Then
                If Message = "" Then txtThreshBuyQty.Focus()
                Message = Message & vbNewLine & strValue
            End If
            strValue = fnValidateNumeric(txtThreshGetQty.Text, strFormatted, strDefaultQtyFormat, lblThreshGetQty.Text, False, False)
            If strValue <> "" Then
                If Message = "" Then txtThreshGetQty.Focus()
                Message = Message & vbNewLine & strValue
            End If
            strValue = fnValidateNumeric(txtThreshGetPercent.Text, strFormatted, "0.00", lblThreshGetPercent.Text, False, False)
            If strValue <> "" Then
                If Message = "" Then txtThreshGetPercent.Focus()
                Message = Message & vbNewLine & strValue
            End If
        Else

            ' A mix-match promotion needs at least one Buy row with a quantity above 0.001 and one
            ' Get row with a quantity above 0.00999, so grey rows never count. Example: a Get row
            ' of 0.005 still counts as missing.
            Dim bolFoundQty As Boolean = False

            For intRow = 0 To grdMixMatchBuy.RowCount - 1
                If Val(grdMixMatchBuy.Item(colBuyQty.Index, intRow).Value) > 0.001 Then
                    bolFoundQty = True
                    Exit For
                End If
            Next
            If Not bolFoundQty Then
                If Message = "" Then
                    ' Switching the combo to Buy and focusing the SKU field leaves the user ready
                    ' to add the missing line.
                    cboMixMatchBuyGet.SelectedItem = PROM_BUY
                    txtMixMatchSku.Focus()
                End If
                Message = Message & vbNewLine & "BUY Sku is needed for the promotion"
            End If

            bolFoundQty = False
            For intRow = 0 To grdMixMatchGet.RowCount - 1
                If Val(grdMixMatchGet.Item(colGetQty.Index, intRow).Value) > 0.00999 Then
                    bolFoundQty = True
                    Exit For
                End If
            Next

            If Not bolFoundQty Then
                If Message = "" Then
                    cboMixMatchBuyGet.SelectedItem = PROM_GET
                    txtMixMatchSku.Focus()
                End If
                Message = Message & vbNewLine & "GET Sku is needed for the promotion"
            End If

        End If

        If Message = "" Then
            Return True
        Else
            Call mesgHandler(Message, eMesgType.Blocking)
            Return False
        End If

    End Function
    ''' <summary>
    ''' Builds the promotion object from the form and saves it. Validation runs again here, and the
    ''' sub returns without saving if it fails. A new promotion takes its number and type from the
    ''' fields; otherwise the existing one is loaded by number and its type is not set from the
    ''' form.
    ''' </summary>
    Private Sub subSave()
        Dim dblQty As Double
        Dim dblBuyQty As Double
        Dim dblGetQty As Double
        Dim dblGetPercent As Double
        Dim intSku As Integer
        Dim objMixMatch As clsMixMatchProm
        Dim objMaster As clsMasterProm
        Dim intRow As Integer

        If fnValidateInputs() = False Then Exit Sub

        If intFormState = eFormState.statNew Then
            objMaster = New clsMasterProm
            objMaster.PromNum = Val(txtPromoId.Text)
            objMaster.PromType = Val(enumPromotionTypes.getKey(cboPromoType.SelectedItem))

        Else
            objMaster = New clsMasterProm(Val(txtPromoId.Text))
        End If

        objMaster.PromDesc = Trim(txtPromoDesc.Text)
        ' The date text is assigned directly to the date properties.
        objMaster.StartDate = txtStartDate.Text
        objMaster.EndDate = txtEndDate.Text


        ' The bitmap is zeroed, then each checked box ORs its flag in. For example, Employee and
        ' Range checked gives Employee Or Range.
        objMaster.intDiscountBitmap = 0

        If chkDiscountEmpl.Checked Then objMaster.intDiscountBitmap = objMaster.DiscountBitmap Or clsDiscount.eDiscountType.Employee
        If chkDiscountOther.Checked Then objMaster.intDiscountBitmap = objMaster.DiscountBitmap Or clsDiscount.eDiscountType.Other
        If chkDiscountPreferred.Checked Then objMaster.intDiscountBitmap = objMaster.DiscountBitmap Or clsDiscount.eDiscountType.Preferred
        If chkDiscountRange.Checked Then objMaster.intDiscountBitmap = objMaster.DiscountBitmap Or clsDiscount.eDiscountType.Range

        If Val(enumPromotionTypes.getKey(cboPromoType.SelectedItem)) = clsMasterProm.ePromType.Threshold Then
            intSku = Val(txtThreshBuySku.Text)
            dblBuyQty = Val(txtThreshBuyQty.Text)
            dblGetQty = Val(txtThreshGetQty.Text)
            dblGetPercent = Val(txtThreshGetPercent.Text)

            objMaster.setThresholdProm(intSku, dblBuyQty, dblGetQty, dblGetPercent)
        Else

            ' Each grid row updates the quantity of the matching existing item or adds a new one;
            ' grey rows are passed on with their small or zero quantity rather than skipped.
            For intRow = 0 To grdMixMatchBuy.RowCount - 1
                intSku = Val(grdMixMatchBuy.Item(colBuySku.Index, intRow).Value)
                dblQty = Val(grdMixMatchBuy.Item(colBuyQty.Index, intRow).Value)
                objMixMatch = objMaster.getMixMatchObject(clsMasterProm.ePromBuyGet.PromBuy, intSku)
                If objMixMatch Is Nothing Then
                    objMaster.addMixMatchItem(clsMasterProm.ePromBuyGet.PromBuy, intSku, dblQty, 0)
                Else
                    objMixMatch.Qty = dblQty
                End If
            Next

            ' Get rows also carry their percent, for both new and existing items.
            For intRow = 0 To grdMixMatchGet.RowCount - 1
                intSku = Val(grdMixMatchGet.Item(colGetSku.Index, intRow).Value)
                dblQty = Val(grdMixMatchGet.Item(colGetQty.Index, intRow).Value)


                dblGetPercent = Val(grdMixMatchGet.Item(colGetPercent.Index, intRow).Value)
                objMixMatch = objMaster.getMixMatchObject(clsMasterProm.ePromBuyGet.PromGet, intSku)
                If objMixMatch Is Nothing Then
                    objMaster.addMixMatchItem(clsMasterProm.ePromBuyGet.PromGet, intSku, dblQty, dblGetPercent)
                Else
                    objMixMatch.Qty = dblQty
                    objMixMatch.Percent = dblGetPercent
                End If

            Next
        End If

        ' Runs inside the transaction opened by cmdSave_Click, so an error here leads to a
        ' rollback.
        objMaster.Save()

    End Sub

    ''' <summary>
    ''' The percent field and its label are shown only for Get lines.
    ''' </summary>
    Private Sub cboMixMatchBuyGet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMixMatchBuyGet.SelectedIndexChanged
        If cboMixMatchBuyGet.SelectedItem = PROM_BUY Then
            txtMixMatchGetPercent.Visible = False
            lblMixMatchGetPercent.Visible = False
        Else
            txtMixMatchGetPercent.Visible = True
            lblMixMatchGetPercent.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A valid date already in the box becomes the lookup's starting date. A result equal to
    ''' Nothing, the default Date, means no date was picked, and the box is left unchanged.
    ''' </summary>
    Private Sub cmdStartDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartDateLu.Click
        Dim dteDate As Date
        If IsDate(txtStartDate.Text) Then
            dteDate = fnDateLookup(txtStartDate.Text, Nothing, Nothing)
        Else
            dteDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        If dteDate <> Nothing Then
            txtStartDate.Text = displayDate(dteDate)
            cmdStartDateLu.SelectNextControl(cmdStartDateLu, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Same as the start date lookup, for the end date.
    ''' </summary>
    Private Sub cmdEndDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEndDateLu.Click
        Dim dteDate As Date

        If IsDate(txtEndDate.Text) Then
            dteDate = fnDateLookup(txtEndDate.Text, Nothing, Nothing)
        Else
            dteDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        If dteDate <> Nothing Then
            txtEndDate.Text = displayDate(dteDate)
            cmdEndDateLu.SelectNextControl(cmdEndDateLu, True, True, True, True)
        End If


    End Sub

    ''' <summary>
    ''' A valid date is rewritten in display format and focus moves past the date lookup button; an
    ''' invalid one is left for the user to correct.
    ''' </summary>
    Private Sub txtEndDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEndDate.LostFocus
        Dim dteDate As New Date
        If fnValidateDate(txtEndDate.Text, dteDate, False, True, "Date") = "" Then
            txtEndDate.Text = displayDate(dteDate)
            cmdEndDateLu.SelectNextControl(cmdEndDateLu, True, True, True, True)
        End If
    End Sub

    Private Sub txtStartDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartDate.LostFocus
        Dim dteDate As New Date
        If fnValidateDate(txtStartDate.Text, dteDate, False, True, "Date") = "" Then
            txtStartDate.Text = displayDate(dteDate)
            cmdStartDateLu.SelectNextControl(cmdStartDateLu, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Reformats the quantity using the quantity format of the product last shown.
    ''' </summary>
    Private Sub txtThreshBuyQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThreshBuyQty.LostFocus
        Dim strValue As String = ""

        If fnValidateNumeric(txtThreshBuyQty.Text, strValue, strDefaultQtyFormat, lblThreshBuyQty.Text, False, True) = "" Then
            txtThreshBuyQty.Text = strValue
        End If
    End Sub

    Private Sub txtThreshGetQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThreshGetQty.LostFocus
        Dim strValue As String = ""

        If fnValidateNumeric(txtThreshGetQty.Text, strValue, strDefaultQtyFormat, lblThreshGetQty.Text, False, True) = "" Then
            txtThreshGetQty.Text = strValue
        End If
    End Sub

    ''' <summary>
    ''' The percent is always reformatted with two decimals, whatever the product.
    ''' </summary>
    Private Sub txtThreshGetPercent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThreshGetPercent.LostFocus
        Dim strValue As String = ""

        If fnValidateNumeric(txtThreshGetPercent.Text, strValue, "0.00", lblThreshGetPercent.Text, False, True) = "" Then
            txtThreshGetPercent.Text = strValue
        End If
    End Sub

    Private Sub txtMixMatchQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMixMatchQty.LostFocus
        Dim strValue As String = ""

        If fnValidateNumeric(txtMixMatchQty.Text, strValue, strDefaultQtyFormat, lblMixMatchQty.Text, False, True) = "" Then
            txtMixMatchQty.Text = strValue
        End If
    End Sub

    ''' <summary>
    ''' Shows the promotion picked in the lookup; nothing changes if the lookup returns Nothing.
    ''' </summary>
    Private Sub cmdPromoLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPromoLookup.Click
        Dim objPromotion As clsMasterProm = Nothing

        objPromotion = fnPromoLookup()
        If objPromotion Is Nothing Then Exit Sub
        Call subShowPromotion(objPromotion)

    End Sub

End Class
