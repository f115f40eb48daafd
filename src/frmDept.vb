''' <summary>
''' Maintains department records in an MDI child form: the user picks an action, enters or looks up
''' a department ID, edits its fields and saves. The action combo drives subSetFormState, which
''' records the current mode in intFormState and sets which controls are enabled; validation,
''' loading and saving all branch on that mode. Dropdown contents come from enumerates fetched in
''' the Load handler, so controls are populated before a department is shown. Saving validates
''' first, then writes the department inside a transaction and optionally pushes VAT, discount and
''' food flags down to its products.
''' </summary>
Public Class frmDept
    Inherits System.Windows.Forms.Form

    'enumerates
    Private enumQtyFormat As clsEnumerate
    Private enumUOM As clsEnumerate
    Private enumVatPercent As clsEnumerate
    Private enumAction As clsEnumerate

    'form level variables
    Private intFormState As eFormState = eFormState.statView

    ''' <summary>
    ''' The access check runs before the form is attached or shown, so a user without rights never
    ''' sees it.
    ''' </summary>
    Public Sub showForm(Optional ByVal objDept As clsDepartment = Nothing)
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        ' Show raises Load, which fills the dropdowns; the optional department is displayed only
        ' afterwards so its values can be matched against those lists.
        Me.Show()

        If Not objDept Is Nothing Then
            subShowDept(objDept)
        End If

    End Sub

    Private Sub frmDept_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        enumQtyFormat = rv_global.getEnumerate(clsEnumList.eEnumList.QtyFormat)
        enumUOM = rv_global.getEnumerate(clsEnumList.eEnumList.UomList)
        enumVatPercent = rv_global.getEnumerate(clsEnumList.eEnumList.VatPercents)
        'loading enums
        enumAction = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)

        'loading combo boxes
        cboAction.Items.Add(enumAction.getValue(eFormState.statView))
        ' Items are added in view, new, edit order, so index 0 is the view action that the handler
        ' below selects by default.
        cboAction.Items.Add(enumAction.getValue(eFormState.statNew))
        cboAction.Items.Add(enumAction.getValue(eFormState.statEdit))

        ' QtyFormat, UOM and VAT lists hold each enumerate's keys, so the keys are the values
        ' shown, selected and saved.
        cboQtyFormat.Items.AddRange(enumQtyFormat.getKeyList)
        cboUOM.Items.AddRange(enumUOM.getKeyList)
        cboVatPercent.Items.AddRange(enumVatPercent.getKeyList)
        ' Selecting index 0 raises SelectedIndexChanged, which puts the form into view mode
        ' through subSetFormState.
        cboAction.SelectedIndex = 0
        cboQtyFormat.SelectedIndex = 0
        cboUOM.SelectedIndex = 0
        cboVatPercent.SelectedIndex = 0
    End Sub

    Private Sub subShowDept(ByVal objDept As clsDepartment)
        txtDeptId.Text = objDept.DeptId
        txtDescription.Text = objDept.DeptName
        cboQtyFormat.SelectedItem = objDept.QtyFormat
        cboUOM.SelectedItem = objDept.UOM
        ' The rate is formatted to one decimal place so it compares equal to the text in the VAT
        ' list; for example 5 becomes "5.0", and the item is selected only if the list holds that
        ' exact string.
        cboVatPercent.SelectedItem = Format(objDept.vatPercent, "0.0")

        ' DiscountBitmap packs four flags: 8 employee, 4 preferred, 2 range, 1 other. A value of
        ' 12 ticks employee and preferred and clears the other two.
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

    ''' <summary>
    ''' Enables controls for the requested mode and stores it in intFormState, which the lost-focus
    ''' handler, validation and save read later. Entering new mode also clears the ID and
    ''' description and disables the lookup button.
    ''' </summary>
    Private Sub subSetFormState(ByVal v_intState As eFormState)

        Select Case v_intState
            Case eFormState.statNew  'new
                subEnableDisableControls(True)
                subClearAllFields()
                cmdDeptLu.Enabled = False
            Case eFormState.statView 'view 
                subEnableDisableControls(False)
                cmdDeptLu.Enabled = True

            Case eFormState.statEdit ' edit
                subEnableDisableControls(True)
                ' Save is enabled again here, although the preceding call already sets it to the
                ' same value.
                cmdSave.Enabled = True
                cmdDeptLu.Enabled = True
            Case eFormState.statDelete ' delete
                subEnableDisableControls(True)
                cmdSave.Enabled = True
                cmdDeptLu.Enabled = True
        End Select

        intFormState = v_intState

    End Sub

    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)
        txtDescription.Enabled = isEnabled
        cboQtyFormat.Enabled = isEnabled
        cboUOM.Enabled = isEnabled
        cboVatPercent.Enabled = isEnabled
        fraDiscount.Enabled = isEnabled
        chkFoodItem.Enabled = isEnabled
        ' Save follows the same flag, so view mode leaves nothing to save.
        cmdSave.Enabled = isEnabled
    End Sub

    Public Sub subClearAllFields()
        txtDeptId.Clear()
        txtDescription.Clear()
    End Sub

    Private Sub txtDeptId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeptId.LostFocus
        Dim objDept As clsDepartment = Nothing
        'If not new then .. show the PK after verifying 
        If txtDeptId.Text.Trim = "" Then
            mesgHandler("Department ID is necessary.", eMesgType.Informative)
            Exit Sub
        End If

        If Not IsNumeric(txtDeptId.Text) Then
            mesgHandler("Department ID should be numeric.", eMesgType.Informative)
            Exit Sub
        End If

        ' New mode only warns that the ID is taken. Other modes load the department; an empty
        ' result from fnValidateDept counts as success, and objDept is then displayed.
        If intFormState = eFormState.statNew Then
            If rvDbFunct.DeptExists(Val(txtDeptId.Text)) Then
                mesgHandler("Department already exists.", eMesgType.Informative)
            End If
        Else
            If fnValidateDept(txtDeptId.Text, objDept, False, True) = "" Then
                subShowDept(objDept) 'show the department
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works in two stages. A missing or non-numeric ID gives a blocking message and an immediate
    ''' return. Otherwise every remaining problem is added to one message on its own line, and focus
    ''' goes to the first failing field, because focus is set only while the message is still empty.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim objDept As clsDepartment = Nothing
        Dim strRetValue As String = ""
        Dim strTempValue As String = ""
        If txtDeptId.Text.Trim = "" Then
            strTempValue = "Department ID is necessary."
        ElseIf Not IsNumeric(txtDeptId.Text) Then
            strTempValue = "Department ID should be numeric."
        End If

        If Not strTempValue = "" Then
            txtDeptId.Focus()
            fnValidateInputs = False
            mesgHandler(strTempValue, eMesgType.Blocking)
            Exit Function
        End If

        If intFormState = eFormState.statNew Then
            If rvDbFunct.DeptExists(Val(txtDeptId.Text)) Then
                strTempValue = "Department ID already exists."
                If strRetValue = "" Then txtDeptId.Focus()
                ' Each message is preceded by vbCrLf, so the combined text begins with a blank
                ' line.
                strRetValue = strRetValue & vbCrLf & strTempValue
            End If
        Else
            strTempValue = fnValidateDept(txtDeptId.Text, objDept, False, True)
            If Not strTempValue = "" Then
                If strRetValue = "" Then txtDeptId.Focus()
                strRetValue = strRetValue & vbCrLf & strTempValue
            End If
        End If

        If txtDescription.Text.Trim = "" Then
            If strRetValue = "" Then txtDescription.Focus()
            strRetValue &= vbCrLf & "Department Description is needed."
        End If


        If Not strRetValue = "" Then
            mesgHandler(strRetValue, eMesgType.Blocking)
            fnValidateInputs = False
        Else
            fnValidateInputs = True
        End If
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any runtime error, whether in validation, subSave or the commit, jumps to L0. There the
        ' error form is shown and the transaction is rolled back.
        On Error GoTo L0
        ' Validation runs before the transaction starts, so a rejected entry is neither committed
        ' nor reported as saved.
        If Not fnValidateInputs() Then Exit Sub
        rv_global.StartTransaction()
        subSave()
        rv_global.CommitTransaction()
        mesgHandler("Department Saved Successfully", eMesgType.Informative)
        If intFormState = eFormState.statDelete Then
            subClearAllFields()
        End If
        ' Returning to index 0 sets view mode again after a successful save.
        cboAction.SelectedIndex = 0
        Exit Sub
L0:
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Sub


    Private Sub subSave()
        Dim objDept As clsDepartment
        ' A new department starts as an empty object with only the ID assigned. Other modes
        ' construct it from the ID. The fields below then overwrite its values with the form's.
        If intFormState = eFormState.statNew Then
            objDept = New clsDepartment
            objDept.DeptId = Val(txtDeptId.Text)
        Else
            objDept = New clsDepartment(Val(txtDeptId.Text))
        End If

        With objDept
            .DeptName = txtDescription.Text.Trim
            .UOM = CStr(cboUOM.SelectedItem)
            ' Val parses the selected VAT text, so "5.0" is stored as 5.
            .vatPercent = Val(cboVatPercent.SelectedItem)
            .QtyFormat = cboQtyFormat.SelectedItem
            ' The bitmap starts from zero, so an unticked discount clears its bit on an edit, and
            ' each ticked discount ORs its bit in, e.g. preferred and other give 4 Or 1 = 5.
            .DiscountBitmap = 0
            If chkDiscountEmpl.Checked Then
                .DiscountBitmap = .DiscountBitmap Or 8
            End If
            If chkDiscountPreferred.Checked Then
                .DiscountBitmap = .DiscountBitmap Or 4
            End If
            If chkDiscountRange.Checked Then
                .DiscountBitmap = .DiscountBitmap Or 2
            End If
            If chkOtherDiscount.Checked Then
                .DiscountBitmap = .DiscountBitmap Or 1
            End If
            objDept.isFoodItem = chkFoodItem.Checked
        End With

        ' In delete mode the object is deleted instead of saved, and no product updates run.
        If intFormState = eFormState.statDelete Then
            objDept.Delete()
        Else
            objDept.Save()
            ' These product updates run inside the transaction opened by cmdSave_Click, so they
            ' are committed or rolled back together with the department.
            If chkApplyVAT.Checked Then clsProduct.UpdateVatPercent(objDept.DeptId, objDept.vatPercent)
            If chkApplyDiscount.Checked Then clsProduct.UpdatedisountBitmap(objDept.DeptId, objDept.DiscountBitmap)
            If chkApplyFoodItem.Checked Then clsProduct.UpdateFoodItemFlag(objDept.DeptId, objDept.isFoodItem)
        End If
    End Sub

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        ' The displayed action text is mapped back to its key through the MasterAction enumerate,
        ' and Val turns that key into the eFormState passed on.
        subSetFormState(Val(enumAction.getKey(cboAction.SelectedItem)))
    End Sub

    Private Sub cmdDeptLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeptLu.Click
        ' Nothing changes when the lookup returns Nothing, so the form keeps whatever it was
        ' showing.
        Dim objDept As clsDepartment = fnDepartmentLookup()
        If Not objDept Is Nothing Then
            subShowDept(objDept)
        End If
    End Sub

End Class
