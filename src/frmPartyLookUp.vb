''' <summary>
''' Lets the user search for a party by id, name, phone, address, credit type and party type, then
''' pick one from a grid. A caller runs ShowForm, which clears the filters, fills both combos from
''' the enumerations, optionally locks the party type, and blocks in ShowDialog. The search button
''' fills the grid from fnSearchParty. OK, a double-click or Enter on a selected row sets blnOkClick
''' and DialogResult, which ends the modal dialog. The caller then calls getSelectedParty, which
''' builds a clsParty from the current row only when blnOkClick is set, and closes the form.
''' </summary>
Public Class frmPartyLookUp
    ''' <summary>
    ''' Written only by subHideMe and read by getSelectedParty after ShowDialog returns, so it is
    ''' reset before each show to drop a previous pick.
    ''' </summary>
    Public blnOkClick As Boolean = False

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo ErrorHandler
        Dim v_colParties As Collection
        ' NULL_CODE marks a filter that was left blank. ShowForm uses the same value to mean that no
        ' party type is fixed.
        Dim v_intPartyId As Integer = NULL_CODE
        Dim v_strName As String = ""
        Dim v_strPhone As String = ""
        Dim v_intCreditType As Integer = NULL_CODE
        Dim v_intPartyType As Integer = NULL_CODE
        Dim v_strAddress As String = ""
        Dim v_objCreditEnum As clsEnumerate
        Dim v_objPartyEnum As clsEnumerate
        Dim v_objParty As clsParty
        ''Clear grid
        grdPartyLookUp.Rows.Clear()
        ' A blank or non-numeric id leaves NULL_CODE, so the id filter is dropped rather than raising
        ' an error.
        If IsNumeric(txtPartyId.Text) = True Then
            v_intPartyId = Val(txtPartyId.Text)
        End If
        v_strName = Trim(txtName.Text)
        v_strPhone = Trim(txtPhone.Text)
        v_strAddress = Trim(txtAddress.Text)

        v_objCreditEnum = rv_global.getEnumerate(clsEnumList.eEnumList.CreditType)
        v_objPartyEnum = rv_global.getEnumerate(clsEnumList.eEnumList.PartyType)
        ' An empty combo entry leaves NULL_CODE. The credit key is used as returned, while the
        ' party key below goes through Val.
        If cboCredit.SelectedItem <> "" Then v_intCreditType = v_objCreditEnum.getKey(cboCredit.SelectedItem)
        If cboPartyType.SelectedItem <> "" Then v_intPartyType = Val(v_objPartyEnum.getKey(cboPartyType.SelectedItem))

        v_colParties = fnSearchParty(v_intPartyId, v_strName, v_strPhone, v_intCreditType, v_intPartyType, v_strAddress)
        ' fnSearchParty returns Nothing when there is no match, so the grid stays empty and focus
        ' goes back to the id box.
        If v_colParties Is Nothing = True Then
            mesgHandler("No matching records for the given inputs", eMesgType.Informative)
            txtPartyId.Focus()
            Exit Sub
        End If

        For Each v_objParty In v_colParties
            ' Credit and party type codes are turned back into display text through the same
            ' enumerations that filled the combos.
            grdPartyLookUp.Rows.Add(v_objParty.Party_Id, v_objParty.Name, v_objParty.Phone, v_objParty.Address1, v_objParty.City, _
            v_objCreditEnum.getValue(v_objParty.CreditType), v_objPartyEnum.getValue(v_objParty.Type))
        Next
        grdPartyLookUp.Focus()
        grdPartyLookUp.Rows(0).Selected = True
        Exit Sub
' Any error raised during the search shows the error form, and rows added before the error stay in
' the grid.
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmPartyLookUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load runs only on the first show. ShowForm clears the flag again on every later show.
        blnOkClick = False
    End Sub

    Public Sub ShowForm(ByVal v_strPartyId As String, ByVal v_intPartyType As Integer)


        On Error GoTo ErrorHandler

        txtPartyId.Text = v_strPartyId
        txtPartyId.SelectAll()
        txtName.Text = ""
        txtPhone.Text = ""
        txtAddress.Text = ""
        cboCredit.Items.Clear()
        ' The leading blank item stands for no filter, and cmdSearch_Click maps it to NULL_CODE.
        cboCredit.Items.Add("")
        cboCredit.Items.AddRange(rv_global.getEnumerate(clsEnumList.eEnumList.CreditType).getValueList)
        cboCredit.SelectedIndex = 0

        ''cboPartyType
        Dim v_objPartyEnum As clsEnumerate
        v_objPartyEnum = rv_global.getEnumerate(clsEnumList.eEnumList.PartyType)
        cboPartyType.Items.Clear()
        cboPartyType.Items.Add("")
        cboPartyType.Items.AddRange(v_objPartyEnum.getValueList)
        If v_intPartyType <> NULL_CODE Then
            ' The item is chosen by its display text. The combo is disabled so the type fixed by
            ' the caller can't be changed.
            cboPartyType.SelectedItem = v_objPartyEnum.getValue(v_intPartyType)
            cboPartyType.Enabled = False
        Else
            cboPartyType.Enabled = True
        End If

        grdPartyLookUp.Rows.Clear()
        blnOkClick = False
        Me.ShowDialog()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Public Function getSelectedParty() As clsParty
        Dim v_intPartyId As Integer
        If blnOkClick = True Then
            ' Reads the id from CurrentRow. Every OK path first requires at least one selected
            ' row.
            v_intPartyId = grdPartyLookUp.CurrentRow.Cells(colPartyId.Index).Value
            getSelectedParty = New clsParty(v_intPartyId)
        Else
            getSelectedParty = Nothing
        End If
        Me.Close()
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' With no selected row, OK does nothing and the dialog stays open.
        If grdPartyLookUp.SelectedRows.Count > 0 Then subHideMe(True)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        subHideMe(False)
    End Sub

    Private Sub grdPartyLookUp_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdPartyLookUp.CellDoubleClick
        If grdPartyLookUp.SelectedRows.Count > 0 Then subHideMe(True)
    End Sub

    Private Sub grdPartyLookUp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdPartyLookUp.KeyDown
        If e.KeyCode = Keys.Enter And grdPartyLookUp.SelectedRows.Count > 0 Then
            subHideMe(True)
            ' Marking the key as handled stops the grid from also acting on Enter after the dialog
            ' result is set.
            e.Handled = True
        End If
    End Sub

    Private Sub subHideMe(ByVal v_blnOkClick As Boolean)
        blnOkClick = v_blnOkClick
        txtPartyId.Focus()
        ' Setting DialogResult on a modal form hides it and returns control to ShowForm after
        ' ShowDialog.
        Me.DialogResult = If(v_blnOkClick, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
    End Sub

End Class
