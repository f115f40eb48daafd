''' <summary>
''' Maintains party records through a form whose action box picks view, new or edit mode. Picking an
''' action runs subSetFormState, which stores the mode in intFormState, enables or locks the detail
''' fields and clears them. The party-id and party-type handlers read that stored mode to decide
''' what they do. A party is loaded either by typing its id, checked when the box loses focus, or
''' through the lookup button, and subShowParty copies it into the fields. Saving validates the
''' fields, then builds a clsParty from them inside a transaction and writes it with Save.
''' </summary>
Public Class frmPartyMaster

#Region "General Declarations"
    ''' <summary>
    ''' Maps action keys (the eFormState values) to the texts shown in cboAction, and back again on
    ''' selection.
    ''' </summary>
    Private enumMasterActions As clsEnumerate
    ''' <summary>
    ''' Maps party-type keys to the texts in cboPartyType; used both to fill the combo and to turn
    ''' its selected text back into a type.
    ''' </summary>
    Private enumPartyType As clsEnumerate

    ''' <summary>
    ''' Current mode, read by the party-id, party-type and save paths; set only by subSetFormState.
    ''' </summary>
    Private intFormState As eFormState = eFormState.statView
#End Region

#Region "Form Management"

    Public Sub showForm()
        On Error GoTo ErrorHandler

        ' Any access level is enough to open the form; which actions are offered is decided per
        ' access type in the Load handler.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain

        Me.Show()

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmPartyMaster_Load(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)

        cboAction.Items.Clear()

        ' Only view, new and edit are offered, so the statDelete branch of subSetFormState is
        ' never reached from this combo.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.View) Then _
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statView))

        ' New and edit both need Edit access.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then _
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statNew))

        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then _
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statEdit))

        'Populate Party Type
        enumPartyType = rv_global.getEnumerate(clsEnumList.eEnumList.PartyType)
        ' The party types are loaded before the action index is set below, because that selection
        ' runs subSetFormState, whose New branch resets cboPartyType.
        cboPartyType.Items.Clear()
        cboPartyType.Items.AddRange(enumPartyType.getValueList)

        ' Setting the index raises cboAction_SelectedIndexChanged, which applies the first offered
        ' mode to the form.
        cboAction.SelectedIndex = 0

        ' Set after the action so the first type is selected whatever mode was applied.
        cboPartyType.SelectedIndex = 0


        'Localizing the Form - changes all texts to language specified by user
        modLocalize.LocalizeContainer(Me)


        Exit Sub
ErrorHandler:
        frmError.showForm()

    End Sub

#End Region

#Region "Form State Management"

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        On Error GoTo ErrorHandler


        ' The selected text is mapped back to its key and converted with Val, giving the
        ' eFormState number to switch to.
        subSetFormState(Val(enumMasterActions.getKey(cboAction.SelectedItem)))

        Exit Sub
ErrorHandler:
        frmError.showForm()

    End Sub

    Private Sub subSetFormState(ByVal v_intState As eFormState)

        ' The state is stored first, so handlers raised while switching (for example by the party
        ' type reset) already see the new state.
        intFormState = v_intState

        Select Case v_intState

            Case eFormState.statNew

                subEnableDisableControls(True)
                ' A new party is keyed in, not looked up, so the lookup button is off in this
                ' mode.
                cmdPartyLu.Enabled = False

                cboPartyType.SelectedIndex = 0
                ' Raised here too, as the index may already be 0 and then no change event comes.
                cboPartyType_SelectedIndexChanged(cboPartyType, EventArgs.Empty)
                subClearAllFields()

            Case eFormState.statView

                subEnableDisableControls(False)
                cmdPartyLu.Enabled = True
                subClearAllFields()

            Case eFormState.statEdit

                subEnableDisableControls(True)
                cmdPartyLu.Enabled = True
                subClearAllFields()

            Case eFormState.statDelete

                subEnableDisableControls(False)
                cmdPartyLu.Enabled = True
                ' The fields stay locked, but Save is turned on for this mode.
                cmdSave.Enabled = True
                subClearAllFields()

        End Select


    End Sub

    ''' <summary>
    ''' txtPartyId is not in this list, so the id box stays usable in every mode.
    ''' </summary>
    Private Sub subEnableDisableControls(ByVal v_blnEnableFlag As Boolean)

        txtPartyName.Enabled = v_blnEnableFlag
        cboPartyType.Enabled = v_blnEnableFlag
        txtAddLine1.Enabled = v_blnEnableFlag
        txtAddLine2.Enabled = v_blnEnableFlag
        txtCity.Enabled = v_blnEnableFlag
        txtState.Enabled = v_blnEnableFlag
        txtPinNo.Enabled = v_blnEnableFlag
        txtPhoneNo.Enabled = v_blnEnableFlag
        txtMobileNo.Enabled = v_blnEnableFlag
        txtEmailId.Enabled = v_blnEnableFlag
        chkCreditFlag.Enabled = v_blnEnableFlag
        txtVatRegNo.Enabled = v_blnEnableFlag
    End Sub

#End Region

#Region "Party Lookup & validation"

    ''' <summary>
    ''' Runs whenever the id box loses focus, including when it is left empty.
    ''' </summary>
    Private Sub txtPartyId_LostFocus(ByVal sender As Object, _
                                     ByVal e As System.EventArgs) Handles txtPartyId.LostFocus
        On Error GoTo ErrorHandler

        'If form is in New state, validate that Party doesn't exist
        'If form is in other state, do a Party Lookup
        Dim objParty As clsParty = Nothing
        Dim strValResult As String = ""

        ' In view and edit, the typed id must name an existing party, and objParty is passed so
        ' the validation can hand back the found party for display.
        If intFormState <> eFormState.statNew Then
            'Perform normal validation
            strValResult = fnValidateParty(txtPartyId.Text, objParty, False, True, clsParty.ePartyType.Other)

            If strValResult <> "" Then
                'Invalid Entry..
                subClearAllFields()
            Else
                'ValidatedParty
                subShowParty(objParty)
            End If

        Else

            'Perform special validation for New state
            strValResult = fnValidateNumeric(txtPartyId.Text, strValResult, "0", lblPartyId.Text, False, True)
            ' In new mode a non-numeric id is dropped here without clearing or messaging;
            ' fnValidateFields repeats the check on save.
            If strValResult <> "" Then Exit Sub

            ' An id already in use is only reported here; the same check in fnValidateFields stops
            ' the save.
            If rvDbFunct.PartyExists(Val(txtPartyId.Text)) Then
                objParty = New clsParty(Val(txtPartyId.Text))
                mesgHandler("Party Already Exists.", eMesgType.Informative)
                Exit Sub

            End If

        End If

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdPartyLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPartyLu.Click
        On Error GoTo ErrorHandler

        Dim objParty As clsParty

        ' Nothing comes back when no party is chosen, and the form is then left as it was.
        objParty = fnPartyLookup("", NULL_CODE)

        If Not (objParty Is Nothing) Then

            txtPartyId.Text = objParty.Party_Id
            txtPartyName.Text = objParty.Name

            ' Moves focus past the button to the next control in tab order.
            cmdPartyLu.SelectNextControl(cmdPartyLu, True, True, True, True)

            subShowParty(objParty)

        End If

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

#End Region

#Region "Display Party"

    ''' <summary>
    ''' Shows a loaded party in every field; the type is matched by display text, so a type missing
    ''' from enumPartyType leaves the combo selection unresolved.
    ''' </summary>
    Private Sub subShowParty(ByVal objParty As clsParty)

        txtPartyId.Text = objParty.Party_Id
        txtPartyName.Text = objParty.Name
        cboPartyType.SelectedItem = enumPartyType.getValue(objParty.Type)
        txtAddLine1.Text = objParty.Address1
        txtAddLine2.Text = objParty.Address2
        txtCity.Text = objParty.City
        txtState.Text = objParty.State
        txtPinNo.Text = objParty.Pin
        txtPhoneNo.Text = objParty.Phone
        txtMobileNo.Text = objParty.Mobile
        txtEmailId.Text = objParty.eMailId

        ' The check box reflects only the Credit type; any other credit type shows unticked.
        If objParty.CreditType = clsParty.eCreditType.Credit Then
            chkCreditFlag.Checked = True
        Else
            chkCreditFlag.Checked = False
        End If

        txtVatRegNo.Text = objParty.VatRegistrationNo

    End Sub

    ''' <summary>
    ''' Party type is not reset here; only text boxes and the credit box are emptied.
    ''' </summary>
    Private Sub subClearAllFields()

        txtPartyId.Text = ""
        txtPartyName.Text = ""
        txtAddLine1.Text = ""
        txtAddLine2.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtPinNo.Text = ""
        txtPhoneNo.Text = ""
        txtMobileNo.Text = ""
        txtEmailId.Text = ""
        chkCreditFlag.Checked = False
        txtVatRegNo.Text = ""

    End Sub

#End Region

#Region "Save"

    Private Sub cmdSave_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler

        If fnValidateFields() = False Then Exit Sub

        'No Errors.. now save info


        rv_global.StartTransaction()

        ' subSave opens and commits its own transaction inside this one; how the two nest is up to
        ' rv_global.
        Call subSave()

        ' Reached only when subSave finished without raising, since subSave rethrows its errors
        ' here.
        rv_global.CommitTransaction()

        Call subClearAllFields()
        cboAction.Focus()

        Exit Sub
ErrorHandler:
        frmError.showForm()
        ' The error form is shown before the outer transaction is rolled back.
        rv_global.RollbackTransaction()
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; all failures are collected into one message, so
    ''' the user sees them together.
    ''' </summary>
    Private Function fnValidateFields() As Boolean
        On Error GoTo ErrorHandler

        Dim strMesg As String = ""
        Dim strValResult As String = ""
        Dim objParty As clsParty = Nothing
        Dim objDept As clsDepartment = Nothing

        ' View and edit need an existing party; new needs a numeric id that is not already in use.
        If intFormState <> eFormState.statNew Then
            strValResult = fnValidateParty(txtPartyId.Text, objParty, False, False, clsParty.ePartyType.Other)
        Else
            strValResult = fnValidateNumeric(txtPartyId.Text, strValResult, "0", lblPartyId.Text, False, True)
            If strValResult = "" Then
                If rvDbFunct.PartyExists(Val(txtPartyId.Text)) Then
                    strValResult = lblPartyId.Text & " Already Exists."
                End If
            End If

        End If
        'Process Party Id..
        If strValResult <> "" Then
            ' Each failing field takes focus in turn, so focus ends on the last failure: with id
            ' and name both blank it lands on the name box.
            txtPartyId.Focus()
            strMesg = strMesg & vbCrLf & strValResult
        End If

        'Process Party Name..
        If Trim(txtPartyName.Text) = "" Then
            txtPartyName.Focus()
            strMesg = strMesg & vbCrLf & "Party name is needed"
        End If

        If Trim(txtAddLine1.Text) = "" Then
            txtAddLine1.Focus()
            strMesg = strMesg & vbCrLf & "Address Line 1 is needed"
        End If

        ' Every part is added with a leading line break, so the message starts with an empty line.
        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If

        Exit Function
ErrorHandler:
        frmError.showForm()
        Return False
    End Function

    ''' <summary>
    ''' Writes the form's fields to a party; any error rolls back this transaction and is raised
    ''' again to cmdSave_Click.
    ''' </summary>
    Private Sub subSave()
        On Error GoTo ErrorHandler

        'Start Transaction here..
        rv_global.StartTransaction()


        Dim objParty As clsParty


        ' A new party gets its id from the box; otherwise the party object is built from the typed
        ' id before the fields are copied over it.
        If intFormState = eFormState.statNew Then
            objParty = New clsParty
            'New record insert...
            objParty.Party_Id = Val(txtPartyId.Text)

        Else
            objParty = New clsParty(Val(txtPartyId.Text))

        End If

        With objParty

            .Name = Trim(txtPartyName.Text)
            ' The type is the key behind the selected combo text, for example the Customer text
            ' maps back to clsParty.ePartyType.Customer.
            .Type = Val(enumPartyType.getKey(cboPartyType.SelectedItem))
            .Address1 = Trim(txtAddLine1.Text)
            .Address2 = Trim(txtAddLine2.Text)
            .City = Trim(txtCity.Text)
            .State = Trim(txtState.Text)
            .Pin = Trim(txtPinNo.Text)
            .Phone = Trim(txtPhoneNo.Text)
            .Mobile = Trim(txtMobileNo.Text)
            .eMailId = Trim(txtEmailId.Text)

            ' Credit is set only for a customer with the box ticked; otherwise a credit party becomes
            ' non-credit (the general customer keeps its own type).
            If objParty.Type = clsParty.ePartyType.Customer And chkCreditFlag.Checked Then
                objParty.CreditType = clsParty.eCreditType.Credit
            ElseIf objParty.CreditType = clsParty.eCreditType.Credit Then
                objParty.CreditType = clsParty.eCreditType.NonCredit
            End If

            .VatRegistrationNo = Trim(txtVatRegNo.Text)

            .Save()

        End With


        rv_global.CommitTransaction()


        Exit Sub
ErrorHandler:
        ' The exception is taken before rolling back so the rollback cannot replace the Err state
        ' that is rethrown.
        Dim exSave As Exception = Err.GetException()
        rv_global.RollbackTransaction()
        Throw exSave
    End Sub

    ''' <summary>
    ''' Adjusts credit and VAT fields to the chosen type, but only in modes where fields are
    ''' editable; in view mode it changes nothing.
    ''' </summary>
    Private Sub cboPartyType_SelectedIndexChanged(ByVal sender As Object, _
                                                  ByVal e As System.EventArgs) Handles cboPartyType.SelectedIndexChanged
        On Error GoTo ErrorHandler

        If intFormState = eFormState.statNew Or intFormState = eFormState.statEdit Then

            'Manage Available fields
            Select Case Val(enumPartyType.getKey(cboPartyType.SelectedItem))

                ' A customer may have credit but no VAT number, so any typed VAT number is
                ' cleared.
                Case clsParty.ePartyType.Customer
                    chkCreditFlag.Enabled = True
                    txtVatRegNo.Enabled = False
                    txtVatRegNo.Text = ""
                ' A vendor may have a VAT number but not credit; other types fall through and
                ' leave both fields as they were.
                Case clsParty.ePartyType.Vendor
                    chkCreditFlag.Enabled = False
                    chkCreditFlag.Checked = False
                    txtVatRegNo.Enabled = True

            End Select


        End If

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

#End Region


    ''' <summary>
    ''' Closes without saving; unsaved edits are dropped.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
