''' <summary>
''' Maintains product (SKU) master records in an MDI child form. The user picks an action (new,
''' view, edit, delete) from a combo, which sets the form state and enables or disables the editing
''' controls to match. Existing records are loaded into the controls through a lookup or by leaving
''' the SKU box, and choosing a department copies its defaults in. Saving validates the input,
''' builds a clsProduct from the controls, and saves or deletes it inside a transaction. A barcode
''' item for a unit-measured SKU is made by opening a second instance of this form prefilled from
''' the parent, whose quantity per unit then scales the parent's descriptions and prices.
''' </summary>
Public Class frmSkuMaster
    ''' <summary>
    ''' Filled on load. It maps the action captions shown in cboAction to keys, and those keys are
    ''' converted to eFormState values.
    ''' </summary>
    Dim enumMasterActions As clsEnumerate
    ''' <summary>
    ''' The current mode, read by subSave, fnValidateInput and txtSku_LostFocus to decide whether
    ''' the SKU must be new or must already exist. The first selection in the action combo during
    ''' Load replaces the view default.
    ''' </summary>
    Dim intFormState As eFormState = eFormState.statView

    Dim enumQtyFormat As clsEnumerate
    Dim enumUOM As clsEnumerate
    Dim enumVatPercent As clsEnumerate

    ''' <summary>
    ''' Only this UOM enables the barcode frame, and it is forced for a new barcode item.
    ''' </summary>
    Const UOM_UNIT As String = "UN"
    Const BARCODE_SKU_OFFSET As Integer = 10000

    ''' <summary>
    ''' Set only by showNewBarcode. When it is not Nothing, txtQtyPerUnit_LostFocus derives
    ''' descriptions and prices from this parent.
    ''' </summary>
    Dim objParentSku As clsProduct


    ''' <summary>
    ''' The access check runs before the form is attached to the MDI parent, so a user without
    ''' access gets a blocking message and the form is never shown.
    ''' </summary>
    Public Sub showForm()
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    ''' <summary>
    ''' Show runs before subShowSku, so the Load handler has already filled the combos that
    ''' subShowSku selects values into.
    ''' </summary>
    Public Sub showForm(ByVal objSku As clsProduct)
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
        subShowSku(objSku)
    End Sub

    ''' <summary>
    ''' Order matters here. Selecting the New action first switches the state to new and sets
    ''' new-record defaults. subShowSku then copies the parent's fields, and the SKU box is
    ''' overwritten with the parent's next barcode number. UOM is forced to unit and the parent is
    ''' remembered for quantity scaling.
    ''' </summary>
    Public Sub showNewBarcode(ByVal objSku As clsProduct)
        Me.MdiParent = mdiMain
        Me.Show()
        cboAction.SelectedItem = "New"
        subShowSku(objSku)
        txtSku.Text = objSku.getNextBarcode()
        cboUOM.SelectedItem = UOM_UNIT
        txtParentSku.Text = objSku.SkuNo
        objParentSku = objSku

    End Sub

    ''' <summary>
    ''' Load fires on the first Show, so the combos are filled before either showForm overload
    ''' populates fields. Setting SelectedIndex to 0 raises SelectedIndexChanged, which puts the
    ''' form in whichever mode the first action denotes.
    ''' </summary>
    Private Sub frmSkuMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        cboAction.Items.Clear()
        cboAction.Items.AddRange(enumMasterActions.getValueList)
        cboAction.SelectedIndex = 0

        LocalizeContainer(Me)

        enumQtyFormat = rv_global.getEnumerate(clsEnumList.eEnumList.QtyFormat)
        enumUOM = rv_global.getEnumerate(clsEnumList.eEnumList.UomList)
        enumVatPercent = rv_global.getEnumerate(clsEnumList.eEnumList.VatPercents)

        ' The combos hold keys, so SelectedItem is the key text that subSave stores and that
        ' subShowSku selects back. VAT keys are matched as text formatted "0.0".
        cboQtyFormat.Items.AddRange(enumQtyFormat.getKeyList)
        cboUOM.Items.AddRange(enumUOM.getKeyList)
        cboVatPercent.Items.AddRange(enumVatPercent.getKeyList)

        cboQtyFormat.SelectedIndex = 0
        cboUOM.SelectedIndex = 0
        cboVatPercent.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Any runtime error inside subSave jumps to L0, which shows the error form and rolls back, so
    ''' a partly written product is not committed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo L0
        rv_global.StartTransaction()

        subSave()

        rv_global.CommitTransaction()
        Exit Sub

L0:
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Sub

    ''' <summary>
    ''' Nothing is written when validation fails. New builds a blank product, while edit loads the
    ''' stored one so that fields not on the form keep their values. Delete finishes inside its own
    ''' case, because the copy-and-save block below runs only for new or edit.
    ''' </summary>
    Private Sub subSave()
        Dim objMaster As clsProduct = Nothing

        If Not fnValidateInput() Then Exit Sub

        Select Case intFormState
            Case eFormState.statNew
                objMaster = New clsProduct
                ' Val reads the numeric text, e.g. "123" gives 123. Validation has already
                ' required a numeric SKU.
                objMaster.SkuNo = Val(txtSku.Text)

            Case eFormState.statEdit
                objMaster = New clsProduct(Trim(txtSku.Text))

            Case eFormState.statDelete
                objMaster = New clsProduct(Trim(txtSku.Text))
                objMaster.Delete()

                mesgHandler("Deleted Successfully.", eMesgType.Informative)
                subResetAll()
                cboAction.Focus()

            Case Else
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid Save Click")
        End Select

        If intFormState = eFormState.statNew Or _
            intFormState = eFormState.statEdit Then
            With objMaster
                .longDesc = Trim(txtLongDesc.Text)
                .shortDesc = Trim(txtShortDesc.Text)
                .dept = Val(txtDeptNo.Text)
                .QtyFormat = Trim(CStr(cboQtyFormat.SelectedItem))
                .UOM = Trim(CStr(cboUOM.SelectedItem))

                .Cost = Val(txtCost.Text)
                .RetailPrice = Val(txtRetailPrice.Text)
                .SellingPrice = Val(txtSellingPrice.Text)
                ' Val turns the selected VAT key into a number, e.g. "5.0" gives 5.
                .vatPercent = Val(cboVatPercent.SelectedItem)

                .StorageCost = Val(txtStorageCost.Text)
                .HandlingCost = Val(txtHandlingCost.Text)

                .FoodItem = chkFoodItem.Checked
                .VatIncluded = chkVatIncluded.Checked
                .SellingPriceEditable = chkSellPriceEditable.Checked

                ' The bitmap starts from zero, so an unticked box clears its bit on an edit, and
                ' each ticked box ORs its bit in. For example, employee plus range gives 8 Or 2 =
                ' 10, and all four give 15.
                .DiscountBitmap = 0
                If chkDiscountEmpl.Checked Then .DiscountBitmap = .DiscountBitmap Or 8
                If chkDiscountPreferred.Checked Then .DiscountBitmap = .DiscountBitmap Or 4
                If chkDiscountRange.Checked Then .DiscountBitmap = .DiscountBitmap Or 2
                If chkOtherDiscount.Checked Then .DiscountBitmap = .DiscountBitmap Or 1

                ' Barcode, quantity per unit and parent are copied only when a barcode is typed;
                ' otherwise they keep their constructed or stored values. A blank parent becomes
                ' 0, which subShowSku reads as no parent.
                If txtBarcode.Text.Trim <> "" Then
                    .Barcode = txtBarcode.Text.Trim
                    .QtyPerUnit = Val(txtQtyPerUnit.Text)
                    If txtParentSku.Text.Trim = "" Then
                        .ParentSku = 0
                    Else
                        .ParentSku = CInt(txtParentSku.Text)
                    End If
                End If

                ' After saving, the text boxes are cleared but the form state stays, so the next
                ' record can be entered in the same mode.
                .Save()

                mesgHandler("Saved Successfully.", eMesgType.Informative)
                subResetAll()
                cboAction.Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' When the user picks a product, it fills the SKU box, moves focus past the button and loads
    ''' the record. A cancelled lookup leaves the form as it was.
    ''' </summary>
    Private Sub cmdSkuLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLookup.Click
        Dim objSku As clsProduct = fnSkuLookup("")

        If objSku IsNot Nothing Then
            txtSku.Text = objSku.SkuNo
            cmdSkuLookup.SelectNextControl(cmdSkuLookup, True, True, True, True)
            subShowSku(objSku)
        End If

    End Sub

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        ' The caption is mapped to its key and Val makes it a number used as the state, e.g. key
        ' "2" gives state 2.
        subSetFormState(Val(enumMasterActions.getKey(CStr(cboAction.SelectedItem))))
    End Sub

    ''' <summary>
    ''' The state is recorded only after the controls are set up, so a handler raised while the
    ''' controls change still sees the previous mode.
    ''' </summary>
    Private Sub subSetFormState(ByVal v_intState As eFormState)
        Select Case v_intState
            Case eFormState.statNew
                subEnableDisableControls(True)

                ' The lookup is disabled in new mode, because it only fetches existing products.
                cmdSkuLookup.Enabled = False

                cboQtyFormat.SelectedIndex = 0
                cboUOM.SelectedIndex = 0

                ' New records default to an editable selling price with all four discounts
                ' allowed, which saves as bitmap 15.
                chkSellPriceEditable.Checked = True

                chkDiscountEmpl.Checked = True
                chkDiscountPreferred.Checked = True
                chkDiscountRange.Checked = True
                chkOtherDiscount.Checked = True

            Case eFormState.statView
                subEnableDisableControls(False)

            Case eFormState.statEdit
                subEnableDisableControls(True)

            Case eFormState.statDelete
                subEnableDisableControls(False)
                ' Delete keeps the fields read-only but re-enables Save, because Save is the
                ' button that performs the delete.
                cmdSave.Enabled = True
        End Select

        intFormState = v_intState
    End Sub

    ''' <summary>
    ''' Every problem is gathered into one message, one per line, so the user sees all of them at
    ''' once. If any exist, a blocking message is shown and False is returned.
    ''' </summary>
    Private Function fnValidateInput() As Boolean
        Dim strValid As String
        Dim mesg As String = ""
        Dim errMesg As String = ""
        Dim strOut As String = ""

        Dim v_sku As Integer
        Dim v_dept As clsDepartment = Nothing
        Dim objMaster As clsProduct = Nothing

        On Error Resume Next

        ' The SKU must be numeric with format "0". When it is, its existence is checked against
        ' the mode: new needs it absent, and the other modes need it present. Delete also asks the
        ' product whether it can be deleted and appends the reason.
        strValid = fnValidateNumeric(txtSku.Text, v_sku, "0", lblSku.Text, False, False)
        errMesg = strValid

        If errMesg <> "" Then
            mesg = mesg + vbNewLine + errMesg
        Else
            objMaster = New clsProduct(Trim(txtSku.Text))
            If intFormState = eFormState.statNew And Not objMaster Is Nothing Then
                mesg = mesg + vbNewLine + lblSku.Text + " already exists"
            ElseIf intFormState <> eFormState.statNew And objMaster Is Nothing Then
                mesg = mesg + vbNewLine + lblSku.Text + " doesnt exists"
            End If

            If intFormState = eFormState.statDelete And Not objMaster Is Nothing Then
                If Not objMaster.CanBeDeleted(errMesg) Then
                    mesg = mesg + vbNewLine + lblSku.Text + " can not be deleted : " + errMesg
                End If
            End If
        End If

        If Trim(txtLongDesc.Text) = "" Then
            mesg = mesg + vbNewLine & "Long description is required"
        End If

        If Trim(txtShortDesc.Text) = "" Then
            mesg = mesg + vbNewLine & "Short description is required"
        End If

        ' The department number must resolve to a department, and the unit text must be non-empty.
        errMesg = fnValidateDept(txtDeptNo.Text, v_dept, False, False)
        If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg
        If Trim$(cboUOM.Text) = "" Then
            mesg = mesg + vbNewLine + "Unit is mandatory"
        End If

        ' The money fields use CURRENCY_FORMAT. The fifth argument is True only for storage and
        ' handling cost, matching what their LostFocus handlers pass.
        errMesg = fnValidateNumeric(txtCost.Text, strOut, CURRENCY_FORMAT, lblCost.Text, False, False)
        If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg

        errMesg = fnValidateNumeric(txtRetailPrice.Text, strOut, CURRENCY_FORMAT, lblRetailPrice.Text, False, False)
        If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg

        errMesg = fnValidateNumeric(txtSellingPrice.Text, strOut, CURRENCY_FORMAT, lblSellingPrice.Text, False, False)
        If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg

        errMesg = fnValidateNumeric(txtStorageCost.Text, strOut, CURRENCY_FORMAT, lblStorageCost.Text, True, False)
        If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg

        errMesg = fnValidateNumeric(txtHandlingCost.Text, strOut, CURRENCY_FORMAT, lblHandlingCost.Text, True, False)
        If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg


        ' Quantity per unit and parent SKU are checked only when a barcode is typed, the same
        ' condition subSave uses when copying them.
        If txtBarcode.Text.Trim <> "" Then
            errMesg = fnValidateNumeric(txtQtyPerUnit.Text, strOut, "0.000", lblQtyPerUnit.Text, False, False)
            If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg

            errMesg = fnValidateNumeric(txtParentSku.Text, strOut, 0, lblParentSku.Text, True, False)
            If errMesg <> "" Then mesg = mesg + vbNewLine + errMesg
        End If

        If mesg <> "" Then
            mesgHandler(mesg, eMesgType.Blocking)
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' One flag drives every editable control, with the discount boxes reached through their frame.
    ''' The SKU box and action combo are not touched, so they stay usable in every mode. The barcode
    ''' frame follows the UOM instead.
    ''' </summary>
    Private Sub subEnableDisableControls(ByVal v_EnableFlag As Boolean)
        cmdSkuLookup.Enabled = v_EnableFlag

        txtLongDesc.Enabled = v_EnableFlag
        txtShortDesc.Enabled = v_EnableFlag
        txtDeptNo.Enabled = v_EnableFlag
        cmdDeptLu.Enabled = v_EnableFlag

        cboQtyFormat.Enabled = v_EnableFlag
        cboUOM.Enabled = v_EnableFlag

        txtCost.Enabled = v_EnableFlag
        txtRetailPrice.Enabled = v_EnableFlag
        txtSellingPrice.Enabled = v_EnableFlag
        cboVatPercent.Enabled = v_EnableFlag
        txtStorageCost.Enabled = v_EnableFlag
        txtHandlingCost.Enabled = v_EnableFlag

        fraDiscount.Enabled = v_EnableFlag

        cmdSave.Enabled = v_EnableFlag

        chkFoodItem.Enabled = v_EnableFlag

        chkSellPriceEditable.Enabled = v_EnableFlag
        chkVatIncluded.Enabled = v_EnableFlag

        txtBarcode.Enabled = v_EnableFlag
        txtQtyPerUnit.Enabled = v_EnableFlag
        txtParentSku.Enabled = v_EnableFlag

    End Sub

    ''' <summary>
    ''' The department is shown first, and subShowDept sets format, UOM, VAT, discounts and food
    ''' flag from it. The product's own values then overwrite those, so the product wins over its
    ''' department.
    ''' </summary>
    Private Sub subShowSku(ByVal objProduct As clsProduct)
        Dim objDept As clsDepartment

        txtSku.Text = objProduct.SkuNo
        txtLongDesc.Text = objProduct.longDesc
        txtShortDesc.Text = objProduct.shortDesc

        objDept = New clsDepartment(objProduct.dept)
        subShowDept(objDept)

        cboQtyFormat.SelectedItem = objProduct.QtyFormat
        cboUOM.SelectedItem = objProduct.UOM

        txtCost.Text = Format(objProduct.Cost, CURRENCY_FORMAT)
        txtRetailPrice.Text = Format(objProduct.RetailPrice, CURRENCY_FORMAT)
        txtSellingPrice.Text = Format(objProduct.SellingPrice, CURRENCY_FORMAT)
        ' The value is formatted to match the combo's key text, e.g. 5 becomes "5.0".
        cboVatPercent.SelectedItem = Format(objProduct.vatPercent, "0.0")

        txtStorageCost.Text = Format(objProduct.StorageCost, CURRENCY_FORMAT)
        txtHandlingCost.Text = Format(objProduct.HandlingCost, CURRENCY_FORMAT)

        ' Each box mirrors one bit: 8 employee, 4 preferred, 2 range, 1 other. For example, bitmap
        ' 10 ticks employee and range.
        If (objProduct.DiscountBitmap And 8) > 0 Then
            chkDiscountEmpl.Checked = True
        Else
            chkDiscountEmpl.Checked = False
        End If

        If (objProduct.DiscountBitmap And 1) > 0 Then
            chkOtherDiscount.Checked = True
        Else
            chkOtherDiscount.Checked = False
        End If

        If (objProduct.DiscountBitmap And 4) > 0 Then
            chkDiscountPreferred.Checked = True
        Else
            chkDiscountPreferred.Checked = False
        End If

        If (objProduct.DiscountBitmap And 2) > 0 Then
            chkDiscountRange.Checked = True
        Else
            chkDiscountRange.Checked = False
        End If

        chkFoodItem.Checked = objProduct.FoodItem

        chkVatIncluded.Checked = objProduct.VatIncluded
        chkSellPriceEditable.Checked = objProduct.SellingPriceEditable

        ' A product without a barcode or parent leaves these boxes blank, not those of the last one shown.
        txtBarcode.Clear()
        txtQtyPerUnit.Clear()
        txtParentSku.Clear()
        If objProduct.Barcode <> "" Then
            txtBarcode.Text = objProduct.Barcode
            ' Quantity per unit is shown in the product's own quantity format.
            txtQtyPerUnit.Text = Format(objProduct.QtyPerUnit, objProduct.QtyFormat)

            ' A parent of 0 means none, so the box stays blank.
            If objProduct.ParentSku <> 0 Then
                txtParentSku.Text = objProduct.ParentSku
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only text boxes are cleared. Combos, checkboxes, form state and objParentSku keep their
    ''' values.
    ''' </summary>
    Private Sub subResetAll()
        txtSku.Text = ""
        txtLongDesc.Text = ""
        txtShortDesc.Text = ""
        txtDeptNo.Text = ""
        txtDeptName.Text = ""
        txtCost.Text = ""
        txtRetailPrice.Text = ""
        txtSellingPrice.Text = ""
        txtStorageCost.Text = ""
        txtHandlingCost.Text = ""

        txtBarcode.Clear()
        txtQtyPerUnit.Clear()
        txtParentSku.Clear()


    End Sub

    Private Sub txtSku_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.GotFocus
        ' Selecting all lets a typed SKU replace the old one in one go.
        txtSku.SelectAll()
    End Sub

    'Different processing for Modify and New forms :
    ' For New the text is validated to be numeric and checked for uniqueness
    ' For Modify only existing SKUs are allowed
    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        On Error Resume Next

        Dim objSku As clsProduct = Nothing
        Dim strNum As String = ""

        If intFormState <> eFormState.statNew Then
            'Form is Modify or Delete :
            '   Simply validate that the SKU exists and is valid
            '   AutoPopulate the information for the given SKU
            If fnValidateSku(txtSku.Text, objSku, False, True) <> "" Then Exit Sub

            subShowSku(objSku)
        Else
            'Form is New :
            '   Simply validate that the SKU is numeric and we are not overwriting an existing SKU
            '   Do not populate any fields, the user may copy in existing information
            If fnValidateNumeric(txtSku.Text, strNum, "0", lblSku.Text, False, True) <> "" Then Exit Sub

            objSku = New clsProduct(Trim(txtSku.Text))
            If Not objSku Is Nothing Then mesgHandler(lblSku.Text + " already exists.", eMesgType.Informative)
        End If
    End Sub

    ''' <summary>
    ''' The pattern for each money box: when valid, the box takes the formatted text returned by
    ''' fnValidateNumeric, e.g. "2.5" may become "2.50". When invalid, the typed text is left for
    ''' the user to correct.
    ''' </summary>
    Private Sub txtCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCost.LostFocus
        Dim v_cost As String = ""

        If fnValidateNumeric(txtCost.Text, v_cost, CURRENCY_FORMAT, lblCost.Text, False, True) <> "" Then
        Else
            txtCost.Text = v_cost
        End If
    End Sub

    Private Sub txtRetailPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRetailPrice.LostFocus
        Dim strRetailPrice As String = ""

        If fnValidateNumeric(txtRetailPrice.Text, strRetailPrice, CURRENCY_FORMAT, lblRetailPrice.Text, False, True) <> "" Then
        Else
            txtRetailPrice.Text = strRetailPrice
        End If
    End Sub

    Private Sub txtSellingPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSellingPrice.LostFocus
        Dim strSellingPrice As String = ""

        If fnValidateNumeric(txtSellingPrice.Text, strSellingPrice, CURRENCY_FORMAT, lblSellingPrice.Text, False, True) <> "" Then
        Else
            txtSellingPrice.Text = strSellingPrice
        End If
    End Sub

    Private Sub txtStorageCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStorageCost.LostFocus
        Dim v_StorageCost As String = ""

        ' Storage and handling cost pass True as the fifth argument, as fnValidateInput does for
        ' these fields.
        If fnValidateNumeric(txtStorageCost.Text, v_StorageCost, CURRENCY_FORMAT, lblStorageCost.Text, True, True) <> "" Then
        Else
            txtStorageCost.Text = v_StorageCost
        End If
    End Sub

    Private Sub txtHandlingCost_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHandlingCost.LostFocus
        Dim v_HandlingCost As String = ""

        If fnValidateNumeric(txtHandlingCost.Text, v_HandlingCost, CURRENCY_FORMAT, lblHandlingCost.Text, True, True) <> "" Then
        Else
            txtHandlingCost.Text = v_HandlingCost
        End If
    End Sub

    Private Sub txtLongDesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLongDesc.LostFocus
        ' This is only an informative hint; the blocking check happens in fnValidateInput on save.
        If Trim(txtLongDesc.Text) = "" Then mesgHandler("Long Description is mandatory.", eMesgType.Informative)
    End Sub

    Private Sub txtShortDesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShortDesc.LostFocus
        If Trim(txtShortDesc.Text) = "" Then mesgHandler("Short Description is mandatory.", eMesgType.Informative)
    End Sub

    ''' <summary>
    ''' A valid department loads its details and defaults, then moves focus past the lookup button.
    ''' </summary>
    Private Sub txtDeptNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeptNo.LostFocus
        Dim objDept As clsDepartment = Nothing

        If fnValidateDept(txtDeptNo.Text, objDept, False, True) <> "" Then
        Else
            subShowDept(objDept)
            cmdDeptLu.SelectNextControl(cmdDeptLu, True, True, True, True)
        End If
    End Sub

    Private Sub cmdDeptLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeptLu.Click
        Dim objDept As clsDepartment = Nothing

        ' Nothing means the lookup was cancelled, so the controls stay as they are.
        objDept = fnDepartmentLookup()

        If objDept Is Nothing Then
        Else
            subShowDept(objDept)
        End If
    End Sub

    ''' <summary>
    ''' Copies department defaults onto the controls, replacing whatever the user set for quantity
    ''' format, UOM, VAT, discounts and food flag. Setting cboUOM raises its SelectedIndexChanged
    ''' handler, so the barcode frame may toggle.
    ''' </summary>
    Private Sub subShowDept(ByVal objDept As clsDepartment)

        Static intLastDept As Integer = -1

        'Do not refresh the department information if it was already displayed
        If objDept.DeptId = intLastDept Then
            Exit Sub
        End If

        txtDeptNo.Text = objDept.DeptId
        txtDeptName.Text = objDept.DeptName
        cboQtyFormat.SelectedItem = objDept.QtyFormat
        cboUOM.SelectedItem = objDept.UOM

        cboVatPercent.SelectedItem = Format(objDept.vatPercent, "0.0")

        If (objDept.DiscountBitmap And 8) > 0 Then
            chkDiscountEmpl.Checked = True
        Else
            chkDiscountEmpl.Checked = False
        End If

        If (objDept.DiscountBitmap And 1) > 0 Then
            chkOtherDiscount.Checked = True
        Else
            chkOtherDiscount.Checked = False
        End If

        If (objDept.DiscountBitmap And 4) > 0 Then
            chkDiscountPreferred.Checked = True
        Else
            chkDiscountPreferred.Checked = False
        End If

        If (objDept.DiscountBitmap And 2) > 0 Then
            chkDiscountRange.Checked = True
        Else
            chkDiscountRange.Checked = False
        End If

        chkFoodItem.Checked = objDept.isFoodItem

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cboUOM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUOM.SelectedIndexChanged
        ' Any UOM other than "UN" disables barcode entry; for example, a weight-based unit turns
        ' the frame off.
        If cboUOM.SelectedItem <> UOM_UNIT Then
            fraBarcode.Enabled = False
        Else
            fraBarcode.Enabled = True
        End If
    End Sub

    'Open a new form to create a barcode item for the current SKU, if the SKU exists
    Private Sub subCreateNewBarcode()
        Dim v_strSku As String = txtSku.Text

        ' A blank or non-numeric SKU, or one that is not stored, exits silently.
        If v_strSku.Trim = "" Or Not IsNumeric(v_strSku) Then
            Exit Sub
        End If

        If Not SkuExists(CInt(v_strSku)) Then
            Exit Sub
        End If

        Dim sku As New clsProduct(CInt(v_strSku))

        ' A separate instance keeps the current record on this form, and the new one is set up
        ' through showNewBarcode.
        Dim newBarcodeForm As New frmSkuMaster()
        newBarcodeForm.showNewBarcode(sku)

    End Sub

    'Launch the new barcode item form

    Private Sub lblCreateBarcode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCreateBarcode.LinkClicked
        subCreateNewBarcode()
    End Sub

    ''' <summary>
    ''' The quantity is validated to three decimals and written back formatted. Only on a barcode
    ''' form with quantity above zero, fields still equal to the parent's are derived: e.g. parent
    ''' cost 2.50 with quantity 6 gives 15.00. Re-entering 12 leaves 15.00, since it no longer
    ''' matches the parent.
    ''' </summary>
    Private Sub txtQtyPerUnit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyPerUnit.LostFocus
        Dim v_qty As String = ""
        Dim fValue As Double

        If fnValidateNumeric(txtQtyPerUnit.Text, v_qty, "0.000", lblQtyPerUnit.Text, False, True) <> "" Then
            Exit Sub
        End If

        txtQtyPerUnit.Text = v_qty
        fValue = v_qty

        If Not objParentSku Is Nothing And CDbl(v_qty) > 0 Then
            ' The description becomes the parent's text, " - ", the quantity in the parent's
            ' format, then the parent's UOM.
            If txtLongDesc.Text = objParentSku.longDesc Then txtLongDesc.Text = objParentSku.longDesc + " - " + Format$(fValue, objParentSku.QtyFormat) + objParentSku.UOM
            If txtShortDesc.Text = objParentSku.shortDesc Then txtShortDesc.Text = objParentSku.shortDesc + " - " + Format$(fValue, objParentSku.QtyFormat) + objParentSku.UOM

            ' A difference under 0.00999 counts as unchanged, so a price within a cent of the
            ' parent's is still scaled.
            If Math.Abs(Val(txtCost.Text) - objParentSku.Cost) < 0.00999 Then txtCost.Text = Format(objParentSku.Cost * fValue, CURRENCY_FORMAT)
            If Math.Abs(Val(txtRetailPrice.Text) - objParentSku.RetailPrice) < 0.00999 Then txtRetailPrice.Text = Format(objParentSku.RetailPrice * fValue, CURRENCY_FORMAT)
            If Math.Abs(Val(txtSellingPrice.Text) - objParentSku.SellingPrice) < 0.00999 Then txtSellingPrice.Text = Format(objParentSku.SellingPrice * fValue, CURRENCY_FORMAT)
        End If

    End Sub

End Class
