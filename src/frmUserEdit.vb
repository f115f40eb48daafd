''' <summary>
''' Edits one user account and that user's access rights to screens and reports inside the main MDI
''' window. On load it fills the action and user-type combos according to the current user's own
''' rights, and builds two trees: screens from Admin's access list and reports from the report list,
''' with each leaf tagged by screen name or report number. A user is loaded by lookup or by leaving
''' the id box, and from then on gobjUser holds the record being edited; each tree's BeforeSelect
''' handler writes the shared checkboxes back into it and its AfterSelect handler reloads them for
''' the new node. Save flushes the current node, validates, saves or deletes inside a transaction,
''' and re-applies the current mode, which clears the screen. gobjUser is set to Nothing before tree
''' selections are reset, so the permission handlers find no user and skip the checkboxes that were
''' just cleared.
''' </summary>
Public Class frmUserEdit
    ''' <summary>
    ''' Maps each eFormState to the text shown in cboAction, and back again through getKey.
    ''' </summary>
    Dim enumMasterActions As clsEnumerate
    ''' <summary>
    ''' Maps user-type keys to the text shown in cboUserType; a type's text is also the id of its
    ''' model user, if one exists.
    ''' </summary>
    Dim enumUserTypes As clsEnumerate
    ''' <summary>
    ''' Built from the user "Admin" on load; its form access list defines the screen tree, decides
    ''' which permission checkboxes appear, and is the template when no model user matches a type.
    ''' </summary>
    Dim gobjAdmin As clsUser
    ''' <summary>
    ''' User being edited; Nothing whenever no user is loaded, and every permission read or write
    ''' exits early in that case.
    ''' </summary>
    Dim gobjUser As clsUser
    ''' <summary>
    ''' Scratch values for building the trees in Load; they are not used anywhere else.
    ''' </summary>
    Dim strHierarchy As String
    Dim arrNodes() As String
    ''' <summary>
    ''' Current mode; subSetFormState assigns it last, so code it calls still sees the previous
    ''' mode.
    ''' </summary>
    Dim intFormState As eFormState = eFormState.statView
    

    Public Sub showForm()
        ' Any right on this screen is enough to open it; finer rights are checked in Load.
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) = False Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            Me.Show()
        End If
    End Sub

    Private Sub frmUserEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//Get List of master actions
        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        cboAction.Items.Clear()
        ' View is always the first item, so the SelectedIndex = 0 below starts the form in View
        ' mode through cboAction_SelectedIndexChanged.
        cboAction.Items.Add(enumMasterActions.getValue(eFormState.statView))

        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statNew))
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statEdit))
        End If

        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Delete) Then
            cboAction.Items.Add(enumMasterActions.getValue(eFormState.statDelete))
        End If
        cboAction.SelectedIndex = 0

        '//Get a List of User Types
        enumUserTypes = rv_global.getEnumerate(clsEnumList.eEnumList.UserType)
        cboUserType.Items.AddRange(enumUserTypes.getValueList)
        cboUserType.SelectedIndex = 0


        '//FORMS
        gobjAdmin = New clsUser("Admin")
        'Build Form Tree
        For Each objAccess As clsUserAccess In gobjAdmin.getFormAccessCollection
            ' A description such as "/Masters/Stock/Item Entry/" becomes "Masters/Stock/Item
            ' Entry" and then three parts; parts 0 and 1 are found or created as folder nodes
            ' keyed by their own text, and part 2 becomes the leaf.
            strHierarchy = objAccess.Description.Trim("/").Trim
            arrNodes = Split(strHierarchy, "/")
            Dim objNode As TreeNode = Nothing

            ' The loop stops one short of the last part, so a one-part description runs no passes
            ' and its leaf is added at the root.
            For intIndex As Integer = 0 To UBound(arrNodes) - 1
                If objNode Is Nothing Then
                    If Not tvwFormList.Nodes.ContainsKey(arrNodes(intIndex)) Then
                        objNode = tvwFormList.Nodes.Add(arrNodes(intIndex), arrNodes(intIndex))
                    Else
                        objNode = tvwFormList.Nodes(arrNodes(intIndex))
                    End If
                Else
                    If Not objNode.Nodes.ContainsKey(arrNodes(intIndex)) Then
                        objNode = objNode.Nodes.Add(arrNodes(intIndex), arrNodes(intIndex))
                    Else
                        objNode = objNode.Nodes(arrNodes(intIndex))
                    End If
                End If
            Next

            '//Add Actual Node
            If objNode Is Nothing Then
                ' Leaf nodes are keyed by ScreenName but show only the last path part; folder
                ' nodes have no Tag, which is how the handlers tell them apart from screens.
                objNode = tvwFormList.Nodes.Add(objAccess.ScreenName, arrNodes(UBound(arrNodes)))
            Else
                objNode = objNode.Nodes.Add(objAccess.ScreenName, arrNodes(UBound(arrNodes)))
            End If
            objNode.Tag = objAccess.ScreenName
        Next

        '//REPORTS
        For Each objReport As clsGenReportLight In clsGenReportLight.getGenReportList
            ' Unlike a screen description, a report's hierarchy holds only folders, so every part
            ' becomes a folder and the report itself is added under the last one.
            strHierarchy = objReport.Hierarchy.Trim("/").Trim
            Dim objNode As TreeNode
            If strHierarchy = "" Then
                ' An empty hierarchy puts the report directly at the root.
                objNode = tvwReports.Nodes.Add(objReport.ReportNo, objReport.Name)
                ' The report number is stored in the Tag and converted back with Val wherever it
                ' is read.
                objNode.Tag = objReport.ReportNo
            Else
                arrNodes = Split(strHierarchy, "/")
                If tvwReports.Nodes.ContainsKey(arrNodes(0)) Then
                    objNode = tvwReports.Nodes(arrNodes(0))
                Else
                    objNode = tvwReports.Nodes.Add(arrNodes(0), arrNodes(0))
                End If
                ' Part 0 was handled above; for "Sales/Daily" this pass finds or creates "Daily"
                ' under "Sales".
                For intIndex As Integer = 1 To UBound(arrNodes)
                    If objNode.Nodes.ContainsKey(arrNodes(intIndex)) Then
                        objNode = objNode.Nodes(arrNodes(intIndex))
                    Else
                        objNode = objNode.Nodes.Add(arrNodes(intIndex), arrNodes(intIndex))
                    End If
                Next
                objNode = objNode.Nodes.Add(objReport.ReportNo, objReport.Name)
                objNode.Tag = objReport.ReportNo
            End If
        Next
        ' Sorting also decides which report subSelectFirstNode reaches first.
        tvwReports.Sort()

        subHideFormCheckBoxes()
    End Sub

    Private Sub cboAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAction.SelectedIndexChanged

        ' The selected display text is mapped back to its key and converted to a number to get the
        ' mode.
        subSetFormState(Val(enumMasterActions.getKey(cboAction.SelectedItem)))

    End Sub

    Private Sub subSetFormState(ByVal v_intState As eFormState)
        '//Enable and Disable Controls
        Select Case v_intState
            Case eFormState.statNew
                ' New starts from a blank record; the id box stays editable while lookup is
                ' disabled, and leaving the id box creates the user.
                subEnableDisableControls(True)
                subClearAllFields()
                cmdUserLu.Enabled = False   '//Disable User Lookup
                ' subClearAllFields leaves the type at -1, so a type is selected again here;
                ' gobjUser is Nothing at this point, so the type handler does nothing.
                cboUserType.SelectedIndex = 0
                txtOldPasswd.Enabled = False
            Case eFormState.statView
                subEnableDisableControls(False)
                cmdUserLu.Enabled = True    '//Enable User Lookup
                ' The old password is only used to change an existing password in Edit.
                txtOldPasswd.Enabled = False
                subClearAllFields()
            Case eFormState.statEdit
                subEnableDisableControls(True)
                cmdUserLu.Enabled = True    '//Enable User Lookup
                txtOldPasswd.Enabled = True
                subClearAllFields()
            Case eFormState.statDelete
                subEnableDisableControls(False)
                cmdUserLu.Enabled = True    '//Enable User Lookup
                ' Delete keeps the fields read-only but re-enables Save after
                ' subEnableDisableControls has turned it off, since subSave deletes instead of
                ' saving in this mode.
                cmdSave.Enabled = True      '//Enable Save Button
                txtOldPasswd.Enabled = False
                subClearAllFields()
        End Select


        intFormState = v_intState
    End Sub


    Private Sub subEnableDisableControls(ByVal isEnabled As Boolean)
        '//Enable and Disable Controls
        txtUserName.Enabled = isEnabled
        cboUserType.Enabled = isEnabled

        txtOldPasswd.Enabled = isEnabled
        txtNewPassword.Enabled = isEnabled
        txtConfirmPasswd.Enabled = isEnabled

        fraFormPermission.Enabled = isEnabled
        fraReportPermissions.Enabled = isEnabled
        cmdSave.Enabled = isEnabled

        chkPos.Enabled = isEnabled
        chkCashRegister.Enabled = isEnabled
        chkBank.Enabled = isEnabled
        chkCardProvider.Enabled = isEnabled
        chkOther.Enabled = isEnabled

    End Sub

    ''' <summary>
    ''' Resets the user fields, unloads gobjUser and hides the screen checkboxes; the report
    ''' checkboxes keep their values until the next report is shown.
    ''' </summary>
    Private Sub subClearAllFields()
        txtUserId.Text = ""
        txtUserName.Text = ""
        cboUserType.SelectedIndex = -1

        txtOldPasswd.Text = ""
        txtNewPassword.Text = ""
        txtConfirmPasswd.Text = ""

        ' Cleared before the tree selections are reset, so any BeforeSelect that runs finds no
        ' user and writes nothing.
        gobjUser = Nothing
        subHideFormCheckBoxes()
        tvwFormList.SelectedNode = Nothing
        tvwReports.SelectedNode = Nothing


        chkPos.Checked = False
        chkCashRegister.Checked = False
        chkBank.Checked = False
        chkCardProvider.Checked = False
        chkOther.Checked = False

    End Sub

    Private Sub tvwFormList_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwFormList.AfterSelect
        If tvwFormList.SelectedNode Is Nothing Then             '//If no node selected
            subHideFormCheckBoxes()                             '//Hide All Checkboxes
        ElseIf tvwFormList.SelectedNode.Tag = "" Then           '//If a node is selected but it has no Tag (that is, it's a hierarchy)
            subHideFormCheckBoxes()
        Else                                                    '//If a node with a valid tag is been selected          
            ' The boxes are hidden and unchecked first, so rights that Admin lacks on this screen
            ' stay hidden.
            subHideFormCheckBoxes()                             '//Hide all the checkboxes first
            subShowFormPermission(tvwFormList.SelectedNode.Tag) '//Show Applicable Checkboxes
        End If
    End Sub

    ''' <summary>
    ''' Unchecking here fires each box's CheckedChanged, but unchecking never adds rights through
    ''' the masks.
    ''' </summary>
    Private Sub subHideFormCheckBoxes()
        chkFrmView.Visible = False
        chkFrmEdit.Visible = False
        chkFrmDelete.Visible = False
        chkFrmApprove.Visible = False
        chkFrmCountSelf.Visible = False
        chkFrmCountAll.Visible = False
        chkFrmViewSelf.Visible = False
        chkFrmViewAll.Visible = False
        chkFrmTsfIn.Visible = False
        chkFrmTsfAll.Visible = False
        chkFrmPostVoid.Visible = False

        chkFrmView.Checked = False
        chkFrmEdit.Checked = False
        chkFrmDelete.Checked = False
        chkFrmApprove.Checked = False
        chkFrmCountSelf.Checked = False
        chkFrmCountAll.Checked = False
        chkFrmViewSelf.Checked = False
        chkFrmViewAll.Checked = False
        chkFrmTsfIn.Checked = False
        chkFrmTsfAll.Checked = False
        chkFrmPostVoid.Checked = False

    End Sub

    ''' <summary>
    ''' Shows the boxes for the rights Admin holds on the screen and sets each box from the loaded
    ''' user's record; if either record is missing, the boxes stay hidden.
    ''' </summary>
    Sub subShowFormPermission(ByVal v_strScreenName As String)
        Dim intLocY As Integer
        Dim objUserAccess As clsUserAccess
        Dim objAdminAccess As clsUserAccess
        If gobjUser Is Nothing Then
            Exit Sub
        Else
            objUserAccess = gobjUser.getFormAccess(v_strScreenName)
            objAdminAccess = gobjAdmin.getFormAccess(v_strScreenName)

            If objUserAccess Is Nothing Or objAdminAccess Is Nothing Then
                Exit Sub
            End If

            ' Visible boxes are stacked from y = 20 in steps of 30, so if Admin has View, Edit and
            ' Approve they land at 20, 50 and 80.
            intLocY = 20

            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.View) Then subFrmShowCheckbox(Me.chkFrmView, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.Edit) Then subFrmShowCheckbox(Me.chkFrmEdit, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.Delete) Then subFrmShowCheckbox(Me.chkFrmDelete, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.Approve) Then subFrmShowCheckbox(Me.chkFrmApprove, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.CountSelf) Then subFrmShowCheckbox(Me.chkFrmCountSelf, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.CountAll) Then subFrmShowCheckbox(Me.chkFrmCountAll, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.ViewAll) Then subFrmShowCheckbox(Me.chkFrmViewAll, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.ViewSelf) Then subFrmShowCheckbox(Me.chkFrmViewSelf, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.TransferIn) Then subFrmShowCheckbox(Me.chkFrmTsfIn, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.TransferAll) Then subFrmShowCheckbox(Me.chkFrmTsfAll, intLocY)
            If objAdminAccess.hasAccess(clsUserAccess.eAccessTypes.PostVoid) Then subFrmShowCheckbox(Me.chkFrmPostVoid, intLocY)

            ' All eleven boxes are set, hidden ones too, so a right the user holds survives the
            ' write-back in subFormUpdatePermission even when its box is not shown; each change to
            ' True can also check further boxes through subRefreshMasks.
            Me.chkFrmView.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.View)
            Me.chkFrmEdit.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.Edit)
            Me.chkFrmDelete.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.Delete)
            Me.chkFrmApprove.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.Approve)
            Me.chkFrmCountSelf.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.CountSelf)
            Me.chkFrmCountAll.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.CountAll)
            Me.chkFrmViewAll.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.ViewAll)
            Me.chkFrmViewSelf.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.ViewSelf)
            Me.chkFrmTsfIn.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.TransferIn)
            Me.chkFrmTsfAll.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.TransferAll)
            Me.chkFrmPostVoid.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.PostVoid)
        End If
    End Sub

    Private Sub subFrmShowCheckbox(ByVal objChkBox As CheckBox, ByRef v_intLocY As Integer)
        objChkBox.Visible = True
        objChkBox.Location = New System.Drawing.Point(objChkBox.Location.X, v_intLocY)
        ' The ByRef counter moves the next shown box down one row.
        v_intLocY += 30
    End Sub

    ''' <summary>
    ''' The checkboxes are shared by every screen, so the outgoing node's state must be written into
    ''' gobjUser before AfterSelect reloads them for the new node; otherwise any edits would be
    ''' lost.
    ''' </summary>
    Private Sub tvwFormList_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwFormList.BeforeSelect
        '//Before Selecting the Node Update Permissions for the Selected Screen
        If tvwFormList.SelectedNode Is Nothing Then Exit Sub
        If tvwFormList.SelectedNode.Tag Is Nothing Then Exit Sub
        subFormUpdatePermission(tvwFormList.SelectedNode.Tag)
    End Sub

    ''' <summary>
    ''' Rebuilds the user's rights for one screen from the eleven checkboxes; objAdminAccess holds
    ''' the loaded user's record here, not Admin's.
    ''' </summary>
    Private Sub subFormUpdatePermission(ByVal v_strScreenName As String)
        Dim objAdminAccess As clsUserAccess
        If gobjUser Is Nothing Then
            Exit Sub
        Else
            objAdminAccess = gobjUser.getFormAccess(v_strScreenName)
            If objAdminAccess Is Nothing Then
                ' A screen the user has no record for gets a new one, which the reset below
                ' empties before the checked rights are applied.
                objAdminAccess = gobjUser.addFormUserAccess(v_strScreenName, clsUserAccess.eAccessTypes.Any)
            End If

            objAdminAccess.resetAccess()

            If chkFrmView.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.View)
            If chkFrmEdit.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.Edit)
            If chkFrmDelete.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.Delete)
            If chkFrmApprove.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.Approve)
            If chkFrmCountSelf.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.CountSelf)
            If chkFrmCountAll.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.CountAll)
            If chkFrmViewSelf.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.ViewSelf)
            If chkFrmViewAll.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.ViewAll)
            If chkFrmTsfIn.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.TransferIn)
            If chkFrmTsfAll.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.TransferAll)
            If chkFrmPostVoid.Checked Then objAdminAccess.setAccess(clsUserAccess.eAccessTypes.PostVoid)
        End If
    End Sub

    Private Sub txtUserId_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserId.LostFocus
        Dim objFromUser As clsUser = Nothing
        ' A blank id unloads any user and clears the screen.
        If txtUserId.Text.Trim = "" Then
            gobjUser = Nothing
            subClearAllFields()
        Else
            If intFormState = eFormState.statNew Then
                ' In New mode an existing id is refused, and gobjUser stays Nothing so
                ' fnValidateInputs blocks the save.
                If isUserExists(txtUserId.Text.Trim) Then
                    mesgHandler("User Already Exists", eMesgType.Informative)
                    gobjUser = Nothing
                    Exit Sub
                Else
                    ' The new user is built from the model user whose id matches the selected
                    ' type's text, or from Admin when none exists.
                    If isUserExists(cboUserType.SelectedItem) Then
                        objFromUser = New clsUser(Trim(cboUserType.SelectedItem))
                    Else
                        objFromUser = gobjAdmin
                    End If

                    gobjUser = New clsUser(objFromUser)
                End If
            Else
                '//For Edit / View / Delete / Post-Void Mode
                If fnValidateUser(txtUserId.Text, objFromUser, False, True) = "" Then
                    subShowUser(objFromUser)
                End If
            End If
        End If
    End Sub

    Private Sub subShowUser(ByVal objUser As clsUser)
        '//Prohibit modification of Admin Permissions
        If objUser.UserId = "Admin" Then
            cboAction.SelectedItem = enumMasterActions.getValue(eFormState.statView)
            mesgHandler("Admin's permissions cannot be edited", eMesgType.Informative)
        ElseIf objUser.isModelUser() Then
            ' A model user's type is locked; every other user's type box is re-enabled here.
            cboUserType.Enabled = False
            mesgHandler("Model User's Type cannot be edited", eMesgType.Informative)
        Else
            cboUserType.Enabled = True
        End If

        txtUserId.Text = objUser.UserId
        txtUserName.Text = objUser.Name
        ' Setting the type raises cboUserType_SelectedIndexChanged, which acts on whatever
        ' gobjUser holds at this moment.
        cboUserType.SelectedItem = enumUserTypes.getValue(objUser.Type)

        '//Uncheck all boxes
        subHideFormCheckBoxes()
        '//Refresh Register Access 
        chkPos.Checked = objUser.hasRegisterAccess(clsRegister.eRegType.POS)
        chkCashRegister.Checked = objUser.hasRegisterAccess(clsRegister.eRegType.CashRegister)
        chkBank.Checked = objUser.hasRegisterAccess(clsRegister.eRegType.BankAccount)
        chkCardProvider.Checked = objUser.hasRegisterAccess(clsRegister.eRegType.CardProvider)
        chkOther.Checked = objUser.hasRegisterAccess(clsRegister.eRegType.Other)


        '//End of setting GUI
        gobjUser = Nothing
        tvwFormList.SelectedNode = Nothing
        tvwReports.SelectedNode = Nothing
        gobjUser = objUser

        subSelectFirstNode()

        '/Show Permissions
        If Not tvwFormList.SelectedNode.Tag Is Nothing Then subShowFormPermission(tvwFormList.SelectedNode.Tag)


        tvwFormList.Focus()
        tvwReports.Focus()

    End Sub

    ''' <summary>
    ''' Walks down first children until it reaches a tagged leaf, such as Masters → Stock → Item
    ''' Entry; folders are only ever created on the way to a leaf, so each one has a child to
    ''' descend into.
    ''' </summary>
    Private Sub subSelectFirstNode()
        Dim objNode As TreeNode = tvwFormList.TopNode
        Do While objNode.Tag Is Nothing
            objNode = objNode.Nodes(0)
        Loop
        tvwFormList.SelectedNode = objNode

        ' The report tree is sorted, so this selects the first report in alphabetical order and
        ' shows its rights explicitly.
        objNode = tvwReports.Nodes(0)

        Do While objNode.Tag Is Nothing
            objNode = objNode.Nodes(0)
        Loop
        tvwReports.SelectedNode = objNode
        subShowReportPermission(Val(tvwReports.SelectedNode.Tag))

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error GoTo ErrorHandler
        ' The selected node's checkboxes are only written back when the selection moves, so both
        ' trees are flushed into gobjUser here before validating.
        If tvwFormList.SelectedNode IsNot Nothing Then
            If tvwFormList.SelectedNode.Tag IsNot Nothing Then subFormUpdatePermission(tvwFormList.SelectedNode.Tag)
        End If
        If tvwReports.SelectedNode IsNot Nothing Then
            If tvwReports.SelectedNode.Tag IsNot Nothing Then subReportUpdatePermission(Val(tvwReports.SelectedNode.Tag))
        End If

        ' Failed validation returns before any transaction is opened, and the error handler is not
        ' involved.
        If fnValidateInputs() = False Then Exit Sub


        rv_global.StartTransaction()

        subSave()

        rv_global.CommitTransaction()

        ' subSave has already re-applied the mode and cleared gobjUser, so clearing the selections
        ' here writes nothing back.
        tvwFormList.SelectedNode = Nothing
        tvwReports.SelectedNode = Nothing
        Exit Sub

ErrorHandler:

        ' Any runtime error in the steps above shows the error form and rolls back.
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Sub

    ''' <summary>
    ''' Collects every problem into one message, but moves focus only to the first failing field;
    ''' each message begins with a line break.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strMesg As String = ""
        Dim strMesg2 As String = ""

        If gobjUser Is Nothing Then
            ' gobjUser is Nothing when no user was loaded, or when a New id was refused as a
            ' duplicate.
            If strMesg = "" Then txtUserId.Focus()
            strMesg &= vbCrLf & "User Id is mandatory"

        End If

        If txtUserName.Text.Trim = "" Then
            If strMesg = "" Then txtUserName.Focus()
            strMesg &= vbCrLf & "User Name is mandatory"
        End If


        If gobjUser IsNot Nothing Then
            ' Filling in the old password asks for a password change; it must match before the new
            ' and confirm boxes are checked.
            If txtOldPasswd.Text.Trim <> "" Then
                '//Compare Old Password with Old Password if anything is entered
                If gobjUser.isPasswordCorrect(txtOldPasswd.Text.Trim) = False Then
                    If strMesg = "" Then txtOldPasswd.Focus()
                    strMesg &= vbCrLf & "Old Password is incorrect"
                Else
                    '//Check if the New Password is Entered
                    If txtNewPassword.Text.Trim = "" Then
                        If strMesg = "" Then txtNewPassword.Focus()
                        strMesg &= vbCrLf & "New Password is mandatory"
                    Else
                        If txtNewPassword.Text.Trim <> txtConfirmPasswd.Text.Trim Then
                            If strMesg = "" Then txtConfirmPasswd.Focus()
                            strMesg &= vbCrLf & "New Password and Confirm Password are different."
                        End If
                    End If
                End If
            End If
        End If

        ' In New mode the old password is disabled and blank, so only this block applies and a
        ' password is required.
        If intFormState = eFormState.statNew Then
            '//First Time Password Set - New User
            If txtNewPassword.Text.Trim = "" Then
                If strMesg = "" Then txtNewPassword.Focus()
                strMesg &= vbCrLf & "New Password is mandatory"
            Else
                If txtNewPassword.Text.Trim <> txtConfirmPasswd.Text.Trim Then
                    If strMesg = "" Then txtConfirmPasswd.Focus()
                    strMesg &= vbCrLf & "New Password and Confirm Password are different."
                End If
            End If
        End If

        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub subSave()

        ' The id is only written for a new user; in other modes it comes from the loaded record.
        If intFormState = eFormState.statNew Then gobjUser.UserId = txtUserId.Text.Trim

        gobjUser.Name = txtUserName.Text.Trim

        ' The selected display text is mapped back to its type key.
        gobjUser.Type = enumUserTypes.getKey(cboUserType.SelectedItem)

        ' A new password is applied for a new user, or when the old password was entered and
        ' already checked by fnValidateInputs; a new password typed alone in Edit is ignored.
        If txtNewPassword.Text.Trim <> "" AndAlso (intFormState = eFormState.statNew OrElse txtOldPasswd.Text.Trim <> "") Then
            gobjUser.setPassword(txtNewPassword.Text)
        End If


        ' Register access is cleared and rebuilt from the five checkboxes, so an unchecked box
        ' removes that access.
        gobjUser.ResetRegisterAccess()

        If Me.chkPos.Checked Then gobjUser.setRegisterAccess(clsRegister.eRegType.POS)
        If Me.chkCashRegister.Checked Then gobjUser.setRegisterAccess(clsRegister.eRegType.CashRegister)
        If Me.chkBank.Checked Then gobjUser.setRegisterAccess(clsRegister.eRegType.BankAccount)
        If Me.chkCardProvider.Checked Then gobjUser.setRegisterAccess(clsRegister.eRegType.CardProvider)
        If Me.chkOther.Checked Then gobjUser.setRegisterAccess(clsRegister.eRegType.Other)

        rv_global.StartTransaction()
        ' Delete mode removes the user; every other mode saves it.
        If intFormState = eFormState.statDelete Then gobjUser.Delete() Else gobjUser.Save()
        rv_global.CommitTransaction()

        ' Re-applying the state clears the screen and, in New, reselects a type for the next user.
        subSetFormState(intFormState)
        cboAction.Focus()
    End Sub

    ''' <summary>
    ''' Changing the type re-applies permissions from the matching model user, or from Admin.
    ''' Nothing happens while no user is loaded, or when the type is cleared with the screen.
    ''' </summary>
    Private Sub cboUserType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUserType.SelectedIndexChanged
        If gobjUser Is Nothing Or cboUserType.SelectedItem Is Nothing Then Exit Sub
        Dim objFromUser As clsUser
        ' Same template choice as when a new user is created in txtUserId_LostFocus.
        If isUserExists(cboUserType.SelectedItem) Then
            objFromUser = New clsUser(Trim(cboUserType.SelectedItem))
        Else
            objFromUser = gobjAdmin
        End If
        gobjUser.setUserPermissionsAs(objFromUser)
    End Sub


    ''' <summary>
    ''' Folder nodes have no Tag and are skipped.
    ''' </summary>
    Private Sub tvwReports_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwReports.AfterSelect
        If tvwReports.SelectedNode IsNot Nothing Then
            If tvwReports.SelectedNode.Tag IsNot Nothing Then
                subShowReportPermission(Val(tvwReports.SelectedNode.Tag))
            End If
        End If
    End Sub

    Private Sub subShowReportPermission(ByVal v_intReportNo As Integer)
        Dim objUserAccess As clsUserAccess

        If gobjUser Is Nothing Then
            Exit Sub
        Else
            objUserAccess = gobjUser.getReportAccess(v_intReportNo)

            ' A report with no record for this user shows all three boxes unchecked.
            If objUserAccess Is Nothing Then
                chkRptView.Checked = False
                chkRptSave.Checked = False
                chkRptPrint.Checked = False

            Else
                chkRptView.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.View)
                chkRptSave.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.SaveToExcel)
                chkRptPrint.Checked = objUserAccess.hasAccess(clsUserAccess.eAccessTypes.Print)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same write-before-move rule as the screen tree, applied to the three report checkboxes.
    ''' </summary>
    Private Sub tvwReports_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwReports.BeforeSelect
        '//Before Selecting the Node Update Permissions for the Selected Report
        If tvwReports.SelectedNode Is Nothing Then Exit Sub
        If tvwReports.SelectedNode.Tag Is Nothing Then Exit Sub
        subReportUpdatePermission(Val(tvwReports.SelectedNode.Tag))
    End Sub

    Private Sub subReportUpdatePermission(ByVal v_intReportNo As Integer)
        Dim objUserAccess As clsUserAccess

        If gobjUser Is Nothing Then
            Exit Sub
        Else
            objUserAccess = gobjUser.getReportAccess(v_intReportNo)

            If objUserAccess Is Nothing Then
                ' A new record is emptied by the reset below before the checked rights are set.
                objUserAccess = gobjUser.addReportUserAccess(v_intReportNo, clsUserAccess.eAccessTypes.Any)
            End If

            objUserAccess.resetAccess()

            If chkRptView.Checked Then objUserAccess.setAccess(clsUserAccess.eAccessTypes.View)
            If chkRptSave.Checked Then objUserAccess.setAccess(clsUserAccess.eAccessTypes.SaveToExcel)
            If chkRptPrint.Checked Then objUserAccess.setAccess(clsUserAccess.eAccessTypes.Print)
        End If
    End Sub

    ''' <summary>
    ''' Each checked box applies a mask that checks the boxes it implies; masks only check boxes and
    ''' never uncheck them, so unchecking a box leaves the rights it implied in place.
    ''' </summary>
    Private Sub subRefreshMasks()
        If chkFrmApprove.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.EditMask)
        If chkFrmCountAll.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.CountAllMask)
        If chkFrmCountSelf.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.CountSelfMask)
        If chkFrmDelete.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.EditMask)
        If chkFrmEdit.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.EditMask)
        If chkFrmTsfAll.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.TransferAllMask)
        If chkFrmTsfIn.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.ViewMask)
        If chkFrmView.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.ViewMask)
        If chkFrmViewAll.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.CountSelfMask)
        If chkFrmViewSelf.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.ViewMask)
        If chkFrmPostVoid.Checked Then subApplyMaskPermissions(clsUserAccess.eAccessMask.EditMask)
    End Sub

    ''' <summary>
    ''' Tests each bit of the mask and checks the matching box; for a mask value of 3, bits 1 and 2
    ''' check View and Edit. A box that changes from unchecked to checked fires CheckedChanged and
    ''' calls subRefreshMasks again, and this stops once no new box gets checked.
    ''' </summary>
    Private Sub subApplyMaskPermissions(ByVal v_intAccessMask As clsUserAccess.eAccessMask)

        If (v_intAccessMask And 1) > 0 Then Me.chkFrmView.Checked = True
        If (v_intAccessMask And 2) > 0 Then Me.chkFrmEdit.Checked = True
        If (v_intAccessMask And 4) > 0 Then Me.chkFrmDelete.Checked = True
        If (v_intAccessMask And 8) > 0 Then Me.chkFrmApprove.Checked = True
        If (v_intAccessMask And 16) > 0 Then Me.chkFrmCountSelf.Checked = True
        If (v_intAccessMask And 32) > 0 Then Me.chkFrmCountAll.Checked = True
        If (v_intAccessMask And 64) > 0 Then Me.chkFrmViewSelf.Checked = True
        If (v_intAccessMask And 128) > 0 Then Me.chkFrmViewAll.Checked = True
        If (v_intAccessMask And 512) > 0 Then Me.chkFrmTsfIn.Checked = True
        If (v_intAccessMask And 1024) > 0 Then Me.chkFrmTsfAll.Checked = True
    End Sub

    ''' <summary>
    ''' Each of the form permission boxes below routes its change to subRefreshMasks.
    ''' </summary>
    Private Sub chkFrmView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmView.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmEdit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmEdit.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmDelete.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmApprove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmApprove.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmCountSelf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmCountSelf.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmCountAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmCountAll.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmViewSelf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmViewSelf.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmViewAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmViewAll.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub chkFrmTsfIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmTsfIn.CheckedChanged
        subRefreshMasks()
    End Sub

    ''' <summary>
    ''' Handles chkFrmTsfAll despite its name.
    ''' </summary>
    Private Sub chkFrmTsfOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFrmTsfAll.CheckedChanged
        subRefreshMasks()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing discards any unsaved changes held in gobjUser.
        Me.Close()
    End Sub

    Private Sub cmdUserLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUserLu.Click
        Dim objUser As clsUser = fnUserLookup()
        ' A lookup that returns Nothing leaves the screen as it was.
        If objUser Is Nothing Then Exit Sub

        subShowUser(objUser)
    End Sub
End Class
