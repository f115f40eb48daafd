''' <summary>
''' Lets a user view and edit the non-read-only system parameters as a tree, then save them all
''' inside one database transaction. On load, each non-read-only parameter in rv_global.colSysParams
''' is cloned into colSysParams, keyed by ParamId, and shown as a child of a single root node.
''' Selecting a node shows that clone in txtValue or cboValue, depending on its type, and
''' objCurParam tracks it. subUpdateParam writes edits back to objCurParam on focus loss, on a combo
''' change, or before the selection moves. Saving calls Save on each clone, commits, then refreshes
''' the global parameters.
''' </summary>
Public Class frmSysParam

    ''' <summary>
    ''' Holds what Clone returns for each editable parameter, keyed by ParamId; these objects, not
    ''' those in rv_global.colSysParams, receive edits and are saved.
    ''' </summary>
    Dim colSysParams As New Collection
    Dim enumYesNo As clsEnumerate

    Dim objRootNode As TreeNode
    ''' <summary>
    ''' The parameter the controls currently show; it is Nothing while the fields are being filled
    ''' or the root is selected, and then subUpdateParam does nothing.
    ''' </summary>
    Dim objCurParam As clsSysParam = Nothing

    Public Sub showForm()
        ' Users with no access at all get a blocking message and the form is not shown; users
        ' without Edit access can still view values, but the editing frame and Save are disabled.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            fraParameter.Enabled = False
            cmdSave.Enabled = False
        End If

        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub frmSysParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        subShowParamList()
        ' The Yes/No list is loaded once and reused for every YesNo parameter; setting
        ' SelectedIndex raises SelectedIndexChanged, which changes nothing because objCurParam is
        ' still Nothing.
        enumYesNo = rv_global.getEnumerate(clsEnumList.eEnumList.YesNo)
        Me.cboValue.Items.AddRange(enumYesNo.getValueList)
        Me.cboValue.SelectedIndex = 0
    End Sub

    Private Sub subShowParamList()
        Dim objSysParam As clsSysParam

        colSysParams.Clear()
        objRootNode = tvParameters.Nodes.Add("root", rv_global.ProductName)
        ' An empty Tag marks the root, which AfterSelect treats as no parameter and answers by
        ' clearing the fields.
        objRootNode.Tag = ""
        Dim objNode As TreeNode

        For Each objSysParam In rv_global.colSysParams
            ' Read-only parameters get no node and no clone, so they cannot be edited or saved
            ' here.
            If objSysParam.isReadOnly Then
                Continue For
            Else
                objNode = objRootNode.Nodes.Add(objSysParam.ParamId, objSysParam.Description)
            End If

            objNode.Tag = objSysParam.ParamId
            ' A duplicate ParamId would make Collection.Add throw, since keys must be unique.
            colSysParams.Add(objSysParam.Clone, objSysParam.ParamId)
        Next
        tvParameters.ExpandAll()
    End Sub

    Private Sub tvParameters_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvParameters.AfterSelect
        If tvParameters.SelectedNode.Tag = "" Then
            objCurParam = Nothing
            subClearFields()
        Else
            subShowParam(colSysParams.Item(tvParameters.SelectedNode.Tag))
        End If
    End Sub

    Private Sub tvParameters_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvParameters.BeforeSelect
        ' This runs while the old node is still selected, so a pending edit is stored into the
        ' parameter being left before the new one is shown.
        Call subUpdateParam()
    End Sub

    Private Sub subShowParam(ByVal objSysParam As clsSysParam)
        ' Cleared first so that the SelectedIndexChanged events raised by Items.Clear and the
        ' SelectedItem assignment cannot write a combo value into any parameter; it is set again
        ' at the end.
        objCurParam = Nothing
        Me.txtParameter.Text = objSysParam.Description

        Select Case objSysParam.ParamType

            Case clsSysParam.eParamType.eString
                Me.txtValue.Visible = True
                Me.cboValue.Visible = False
                Me.txtValue.TextAlign = HorizontalAlignment.Left
                Me.txtValue.Text = objSysParam.ParamValue
                If fraParameter.Enabled Then Me.txtValue.Focus()

            Case clsSysParam.eParamType.eNumber
                Me.txtValue.Visible = True
                Me.cboValue.Visible = False
                Me.txtValue.TextAlign = HorizontalAlignment.Right
                Me.txtValue.Text = objSysParam.ParamValue
                If fraParameter.Enabled Then Me.txtValue.Focus()

            Case clsSysParam.eParamType.eYesNo
                Me.txtValue.Visible = False
                Me.cboValue.Visible = True
                Me.cboValue.Items.Clear()
                Me.cboValue.Items.AddRange(enumYesNo.getValueList)
                ' Stored values are keys; getValue maps the key to the display text, and
                ' subUpdateParam maps it back with getKey.
                Me.cboValue.SelectedItem = enumYesNo.getValue(objSysParam.ParamValue)
                If fraParameter.Enabled Then Me.cboValue.Focus()

            Case clsSysParam.eParamType.eDropDownList
                Dim objEnum As clsEnumerate
                Me.txtValue.Visible = False
                Me.cboValue.Visible = True
                objEnum = rv_global.getEnumerate(objSysParam.DbEnumKey)
                Me.cboValue.Items.Clear()
                Me.cboValue.Items.AddRange(objEnum.getValueList)
                Me.cboValue.SelectedItem = objEnum.getValue(objSysParam.ParamValue)
                If fraParameter.Enabled Then Me.cboValue.Focus()


        End Select

        objCurParam = objSysParam
    End Sub

    Private Sub subClearFields()
        Me.txtParameter.Clear()
        Me.txtValue.Clear()
        Me.txtValue.Visible = True
        Me.cboValue.Visible = False
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        txtValue.SelectAll()
    End Sub

    Private Sub subUpdateParam()
        Dim strValue As String = ""
        Dim strMesg As String = ""
        Dim objSysParam As clsSysParam
        If objCurParam Is Nothing Then Exit Sub
        Select Case objCurParam.ParamType
            Case clsSysParam.eParamType.eNumber
                ' Non-numeric input such as "abc" restores the stored value and shows a message,
                ' leaving the parameter unchanged; a valid number is stored with surrounding
                ' spaces trimmed.
                If Not IsNumeric(txtValue.Text) Then
                    strMesg = "Parameter Value must be numeric. So, Original Value will be retained."
                    strValue = objCurParam.ParamValue
                    txtValue.Text = strValue
                Else
                    strValue = txtValue.Text.Trim
                End If

            Case clsSysParam.eParamType.eString
                strValue = txtValue.Text
            Case clsSysParam.eParamType.eYesNo
                strValue = enumYesNo.getKey(cboValue.SelectedItem)
            Case clsSysParam.eParamType.eDropDownList
                ' During BeforeSelect the tree still points at the node being left, so this Tag
                ' names the same parameter as objCurParam.
                objSysParam = colSysParams(tvParameters.SelectedNode.Tag)
                Dim objEnum As clsEnumerate = rv_global.getEnumerate(objSysParam.DbEnumKey)
                strValue = objEnum.getKey(cboValue.SelectedItem)
        End Select
        ' A non-empty message means the numeric check failed, so the parameter keeps its old
        ' value.
        If strMesg <> "" Then
            mesgHandler(strMesg, eMesgType.Blocking)
        Else
            objCurParam.ParamValue = strValue
        End If

    End Sub

    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        Call subUpdateParam()
    End Sub


    Private Sub cboValue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboValue.SelectedIndexChanged
        Call subUpdateParam()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any error in a Save or in the commit jumps to errHandler, which shows the error form and
        ' then rolls back the transaction opened here.
        On Error GoTo errHandler
        rv_global.StartTransaction()
        Dim objSysParam As clsSysParam

        For Each objSysParam In colSysParams
            objSysParam.Save()
        Next
        rv_global.CommitTransaction()
        objRootNode.Checked = True
        ' This is reached only after a successful commit.
        rv_global.RefreshSysParams()

        mesgHandler("System Parameters Saved.", eMesgType.Informative)
        Exit Sub
errHandler:
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' The form closes without calling Save on any parameter.
        Me.Close()
    End Sub
End Class
