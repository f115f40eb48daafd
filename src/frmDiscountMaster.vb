''' <summary>
''' Maintains discount records on an MDI child form: the action chosen in cboAction drives
''' subSetFormState, which clears fields, switches editability and, for a new record, fetches a
''' fresh id. A record reaches the form either through the id box's LostFocus check or the lookup
''' button, and both fill the fields through subShowDiscount and re-enable editing only in edit
''' state. Saving validates every input, builds a clsDiscount from the fields, saves or deletes it
''' inside a transaction, then reloads the global discount list. intFormState is the shared state
''' that the id, lookup and save paths read, and only subSetFormState changes it after the form is
''' built.
''' </summary>
Public Class frmDiscountMaster

#Region "Declarations"
    ''' <summary>
    ''' Maps form states to the action captions shown in cboAction; getKey turns the selected
    ''' caption back into a state number.
    ''' </summary>
    Private enumMasterActions As clsEnumerate
    ''' <summary>
    ''' Maps discount type keys to the captions in cboType; fnSave stores the numeric key,
    ''' subShowDiscount selects by caption.
    ''' </summary>
    Private enumDiscountType As clsEnumerate
    Private intFormState As eFormState = eFormState.statView
    ''' <summary>
    ''' Captured right after showForm displays the form and again after each successful save.
    ''' </summary>
    Private objPrevSnapshot As clsSnapShot = Nothing
#End Region

#Region "Show Form"
    Public Sub showForm(Optional ByVal objDiscount As clsDiscount = Nothing)

        On Error GoTo L0
        ' Users with no access of any kind are turned away before the form is attached or shown.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        Me.Show()
        ' Show raises Load first, so enumDiscountType is already filled when subShowDiscount
        ' selects the type caption.
        If objDiscount IsNot Nothing Then
            Call subShowDiscount(objDiscount)
        End If
        ' Taken after any preload, so the snapshot holds the displayed record rather than an empty
        ' form.
        objPrevSnapshot = New clsSnapShot(Me)
        Exit Sub

L0:
        frmError.showForm()
    End Sub
#End Region

#Region "Form Load"
    Private Sub frmDiscountMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        cboAction.Items.Clear()
        ' View is always added first, so index 0 below means view whatever the user's rights.
        cboAction.Items.Add(enumMasterActions.getValue(eFormState.statView))
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statNew))
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statEdit))
        End If
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Delete) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statDelete))
        End If
        ' Setting the index raises SelectedIndexChanged, which runs subSetFormState(statView)
        ' using enumMasterActions loaded above.
        cboAction.SelectedIndex = 0
        enumDiscountType = rv_global.getEnumerate(clsEnumList.eEnumList.DiscountTypes)
        cboType.Items.Clear()
        cboType.Items.AddRange(enumDiscountType.getValueList)
        cboType.SelectedIndex = 0
        Call subEnableDisableControls(False)
        Exit Sub
L0:
        frmError.showForm()
    End Sub
#End Region

#Region "Enable Disable Control"
    ''' <summary>
    ''' The id box and lookup button are not touched here, so the id stays editable in every state
    ''' and the lookup is governed by subSetFormState.
    ''' </summary>
    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)

        txtDescription.Enabled = isEnabled
        cboType.Enabled = isEnabled
        cboPriority.Enabled = isEnabled
        chkIsEnabled.Enabled = isEnabled
        txtApplRangeLow.Enabled = isEnabled
        txtApplRangeHigh.Enabled = isEnabled
        txtFixedAmount.Enabled = isEnabled
        txtDiscountPercent.Enabled = isEnabled
        cmdSave.Enabled = isEnabled
    End Sub
#End Region

#Region "Set Form State"
    Private Sub subSetFormState(ByVal v_intFormState As eFormState)
        Select Case v_intFormState
            Case eFormState.statView
                cmdDiscountLu.Enabled = True
                Call subEnableDisableControls(False)
            ' Edit starts empty and locked; the id LostFocus and lookup paths unlock the fields
            ' once an existing record is loaded.
            Case eFormState.statEdit
                Call subClearForm()
                Call subEnableDisableControls(False)
                cmdDiscountLu.Enabled = True
            Case eFormState.statNew
                Call subClearForm()
                cmdDiscountLu.Enabled = False
                Dim objDiscount As New clsDiscount
                ' A new record gets its id up front, and the lookup is disabled so an existing
                ' record cannot overwrite it.
                txtDiscountId.Text = objDiscount.GetNewId
                Call subEnableDisableControls(True)
            ' Delete leaves the displayed values in place and read-only.
            Case eFormState.statDelete
                cmdDiscountLu.Enabled = True
                Call subEnableDisableControls(False)
                ' Save stays active to confirm the delete.
                cmdSave.Enabled = True
        End Select
        intFormState = v_intFormState
    End Sub
#End Region

#Region "SetFocus - GotFocus Events"
    Private Sub txtDiscountId_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountId.GotFocus
        ' Selecting the whole id lets a typed value replace it instead of appending.
        txtDiscountId.SelectAll()
    End Sub
#End Region

#Region "Validate Discount Id"
    Private Sub txtDiscountId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountId.LostFocus

        On Error GoTo L0
        Dim objDiscount As clsDiscount = Nothing

        ' A non-numeric id only raises a notice and leaves the text as typed; fnValidateInputs
        ' blocks it again on save.
        If Not IsNumeric(txtDiscountId.Text) Then
            mesgHandler("Discount ID should be numeric.", eMesgType.Informative)
            Exit Sub
        End If

        ' In new state the id is only checked for clashes; nothing is loaded.
        If intFormState = eFormState.statNew Then
            If isDiscountExists(Val(txtDiscountId.Text)) Then
                mesgHandler("Discount ID already exists", eMesgType.Informative)
            End If
        Else
            ' An empty result means the id matched an existing discount, which comes back through
            ' objDiscount.
            If fnValidateDiscountCode(txtDiscountId.Text, objDiscount, clsDiscount.DISCOUNT_TYPE_ALL, False, True) = "" Then
                Call subShowDiscount(objDiscount)
                If intFormState = eFormState.statEdit Then
                    subEnableDisableControls(True)
                End If
                txtDescription.Focus()
            Else
                ' The typed id is put back after clearing so the user can correct it rather than
                ' retype it.
                Dim v_discountId As String = txtDiscountId.Text
                Call subClearForm()
                txtDiscountId.Text = v_discountId
            End If
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
#End Region

#Region "Show Form"
    ''' <summary>
    ''' Only the applicable bracket is shown in the range boxes; fnSave writes those same boxes to
    ''' both the qualifying range and the bracket.
    ''' </summary>
    Private Sub subShowDiscount(ByVal objDiscount As clsDiscount)

        txtDiscountId.Text = objDiscount.DiscountId
        txtDescription.Text = objDiscount.Description
        cboType.SelectedItem = enumDiscountType.getValue(objDiscount.DiscountType)
        ' Priority is matched by its string form, so cboPriority's items must be strings such as
        ' "1", "2".
        cboPriority.SelectedItem = CStr(objDiscount.Priority)
        chkIsEnabled.Checked = objDiscount.isEnabled
        txtApplRangeLow.Text = Format(objDiscount.ApplBracketStart, CURRENCY_FORMAT)
        txtApplRangeHigh.Text = Format(objDiscount.ApplBracketEnd, CURRENCY_FORMAT)
        txtFixedAmount.Text = Format(objDiscount.FixedAmount, CURRENCY_FORMAT)
        ' Percent shows two decimals, e.g. 12.5 is displayed as "12.50".
        txtDiscountPercent.Text = Format(objDiscount.DiscountPercent, "0.00")
    End Sub
#End Region

#Region "Clear Form"
    Private Sub subClearForm()
        txtDiscountId.Clear()
        txtDescription.Clear()
        ' Both combos reset to their first item, so each needs at least one item.
        cboType.SelectedIndex = 0
        cboPriority.SelectedIndex = 0
        chkIsEnabled.Checked = False
        txtApplRangeLow.Clear()
        txtApplRangeHigh.Clear()
        txtFixedAmount.Clear()
        txtDiscountPercent.Clear()
    End Sub
#End Region

#Region "Lookups"
    Private Sub cmdDiscountLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscountLu.Click
        On Error GoTo L0
        Dim objDiscount As clsDiscount = Nothing

        objDiscount = fnDiscountLookupAll()
        ' A cancelled lookup returns Nothing and leaves the form as it was.
        If objDiscount IsNot Nothing Then
            Call subShowDiscount(objDiscount)
            If intFormState = eFormState.statEdit Then
                subEnableDisableControls(True)
            End If
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
#End Region

#Region "Action ComboBox"
    Private Sub cboAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        On Error GoTo L0
        ' Caption to key to number to eFormState, so the MasterAction keys must be the numeric
        ' eFormState values, e.g. the key for the view caption must equal statView.
        Call subSetFormState(CType(Val(enumMasterActions.getKey(cboAction.SelectedItem)), eFormState))
        Exit Sub
L0:
        frmError.showForm()
    End Sub
#End Region

#Region "Validate Inputs"
    ''' <summary>
    ''' Every check runs so all problems appear in one message; focus goes to the first failing
    ''' field because strMsg is still empty only before the first error.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strMsg As String = ""
        Dim strResult As String
        Dim objDiscount As clsDiscount = Nothing

        'Discount Id
        If IsNumeric(txtDiscountId.Text) Then
            If intFormState = eFormState.statNew Then
                If isDiscountExists(Val(txtDiscountId.Text)) Then
                    If strMsg = "" Then
                        txtDiscountId.Focus()
                    End If
                    strMsg = strMsg & vbCrLf & "Discount ID already exists."
                End If
            Else
                ' Outside new state the id must name an existing discount, so edit and delete
                ' cannot create records.
                strResult = fnValidateDiscountCode(txtDiscountId.Text, objDiscount, clsDiscount.DISCOUNT_TYPE_ALL, False, False)
                If strResult <> "" Then
                    If strMsg = "" Then
                        txtDiscountId.Focus()
                    End If
                    strMsg = strMsg & vbCrLf & strResult
                End If
            End If
        Else
            If strMsg = "" Then
                txtDiscountId.Focus()
            End If
            strMsg = strMsg & vbCrLf & "Discount ID should be numeric"
        End If

        'Description 
        If txtDescription.Text.Trim = "" Then
            If strMsg = "" Then
                txtDescription.Focus()
            End If
            strMsg = strMsg & vbCrLf & "Description is mandatory."
        End If

        'Applicable Range Low
        strResult = fnValidateNumeric(txtApplRangeLow.Text, "", CURRENCY_FORMAT, "Applicable Range Start", False, False)
        If strResult <> "" Then
            If strMsg = "" Then
                txtApplRangeLow.Focus()
            End If
            strMsg = strMsg & vbCrLf & strResult
        End If

        'Applicable Range High
        strResult = fnValidateNumeric(txtApplRangeHigh.Text, "", CURRENCY_FORMAT, "Applicable Range End", False, False)
        If strResult <> "" Then
            If strMsg = "" Then
                txtApplRangeHigh.Focus()
            End If
            strMsg = strMsg & vbCrLf & strResult
        End If

        'Fixed Amount
        strResult = fnValidateNumeric(txtFixedAmount.Text, "", CURRENCY_FORMAT, lblFixedAmount.Text, False, False)
        If strResult <> "" Then
            If strMsg = "" Then
                txtFixedAmount.Focus()
            End If
            strMsg = strMsg & vbCrLf & strResult
        End If

        'Discount Percent
        strResult = fnValidateNumeric(txtDiscountPercent.Text, "", "0.00", lblDiscountPercent.Text, False, False)
        If strResult <> "" Then
            If strMsg = "" Then
                txtDiscountPercent.Focus()
            End If
            strMsg = strMsg & vbCrLf & strResult
        End If

        If strMsg = "" Then
            Return True
        Else
            ' The message starts with a line break because each error is prefixed with vbCrLf.
            mesgHandler(strMsg, eMesgType.Blocking)
            Return False
        End If
    End Function
#End Region

#Region "Save Discount Master"
    Private Function fnSave() As Boolean
        On Error GoTo L0
        Dim blnStatus As Boolean = False
        Dim objDiscount As clsDiscount
        ' Validation runs before the transaction starts, so a rejected form never opens one.
        If fnValidateInputs() = False Then
            Return blnStatus
        End If

        rv_global.StartTransaction()
        ' New builds a blank object and assigns the typed id; other states construct it from the
        ' existing id.
        If intFormState = eFormState.statNew Then
            objDiscount = New clsDiscount
            objDiscount.DiscountId = Val(txtDiscountId.Text)
        Else
            objDiscount = New clsDiscount(Val(txtDiscountId.Text))
        End If

        ' The fields are copied in every state, delete included.
        With objDiscount
            .Description = txtDescription.Text.Trim
            .DiscountType = Val(enumDiscountType.getKey(cboType.SelectedItem))
            .Priority = Val(cboPriority.SelectedItem)
            .isEnabled = chkIsEnabled.Checked
            ' The low and high boxes feed both the qualifying range and the applicable bracket, so
            ' the two ranges are always saved equal.
            .QualRangeStart = Val(txtApplRangeLow.Text)
            .QualRangeEnd = Val(txtApplRangeHigh.Text)
            .ApplBracketStart = Val(txtApplRangeLow.Text)
            .ApplBracketEnd = Val(txtApplRangeHigh.Text)
            .FixedAmount = Val(txtFixedAmount.Text)
            .DiscountPercent = Val(txtDiscountPercent.Text)
        End With

        ' Delete removes the record; every other state, new or edit, saves it.
        Select Case intFormState
            Case eFormState.statDelete
                objDiscount.Delete()
            Case Else
                objDiscount.Save()
        End Select
        rv_global.CommitTransaction()
        ' The POS applies the cached discounts, so the cache is reloaded, as frmSysParam does.
        rv_global.RefreshAvailableDiscounts()
        Return True

L0:
        frmError.showForm()
        ' Any error after the transaction starts lands here, so the save or delete is rolled back
        ' and False is returned.
        rv_global.RollbackTransaction()
        Return blnStatus
    End Function
#End Region

    Private Sub txtDescription_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.LostFocus
        ' Only a notice; focus is not held, and the save-time check is what blocks an empty
        ' description.
        If txtDescription.Text.Trim = "" Then
            mesgHandler("Description is mandatory.", eMesgType.Informative)
        End If
    End Sub

    Private Sub txtApplRangeLow_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApplRangeLow.GotFocus
        txtApplRangeLow.SelectAll()
    End Sub
    Private Sub txtApplRangeLow_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApplRangeLow.LostFocus
        On Error GoTo L0
        Dim strResult As String = ""

        ' With the output argument, a valid entry is rewritten in currency format; invalid text is
        ' left for fnValidateInputs to report.
        If fnValidateNumeric(txtApplRangeLow.Text, strResult, CURRENCY_FORMAT, "Applicable Range Start", False, True) = "" Then
            txtApplRangeLow.Text = strResult
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub txtApplRangeHigh_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApplRangeHigh.GotFocus
        txtApplRangeHigh.SelectAll()
    End Sub
    Private Sub txtApplRangeHigh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApplRangeHigh.LostFocus
        On Error GoTo L0
        Dim strResult As String = ""

        If fnValidateNumeric(txtApplRangeHigh.Text, strResult, CURRENCY_FORMAT, "Applicable Range End", False, True) = "" Then
            txtApplRangeHigh.Text = strResult
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub txtFixedAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFixedAmount.GotFocus
        txtFixedAmount.SelectAll()
    End Sub
    Private Sub txtFixedAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFixedAmount.LostFocus
        On Error GoTo L0
        Dim strResult As String = ""

        If fnValidateNumeric(txtFixedAmount.Text, strResult, CURRENCY_FORMAT, lblFixedAmount.Text, False, True) = "" Then
            txtFixedAmount.Text = strResult
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub txtDiscountPercent_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountPercent.GotFocus
        txtDiscountPercent.SelectAll()
    End Sub
    Private Sub txtDiscountPercent_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountPercent.LostFocus
        On Error GoTo L0
        Dim strResult As String = ""

        ' Same as the range boxes, but formatted to two decimals.
        If fnValidateNumeric(txtDiscountPercent.Text, strResult, "0.00", lblDiscountPercent.Text, False, True) = "" Then
            txtDiscountPercent.Text = strResult
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo L0
        If fnSave() = True Then

            ' The form is cleared and the snapshot taken before the state is reapplied, so in new
            ' state the next id is filled after the snapshot.
            Call subClearForm()
            txtDiscountId.Focus()
            objPrevSnapshot = New clsSnapShot(Me)

            ' Reapplying the current state keeps the action: new fetches the next id, edit stays
            ' locked until another record is loaded, delete keeps Save enabled.
            subSetFormState(intFormState)
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes without saving any pending changes.
        Me.Close()
    End Sub

End Class
