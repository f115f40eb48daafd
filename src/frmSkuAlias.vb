''' <summary>
''' Edits the aliases of a product. The user picks a SKU through the lookup or by typing it, and the
''' form loads the product's non-original aliases into a grid. The edit frame adds a grid row, or
''' overwrites the row whose alias text matches. Save validates the grid and writes every row back
''' to the product inside a transaction. gobjSku holds the loaded product and must be set before the
''' edit frame or save validation run, because both call methods on it. objPrevSnapshot records the
''' form state after each load or save, so closing can detect unsaved edits.
''' </summary>
Public Class frmSkuAlias
    ''' <summary>
    ''' The product currently shown; Nothing when no SKU is loaded, and the editing controls are
    ''' then disabled.
    ''' </summary>
    Private gobjSku As clsProduct = Nothing
    Const strYes As String = "Yes"
    Const strNo As String = "No"
    ''' <summary>
    ''' Form state at the last load or save; it stays Nothing until a SKU is first shown, and then
    ''' closing skips the unsaved-data prompt.
    ''' </summary>
    Private objPrevSnapshot As clsSnapShot = Nothing

    Private Sub cmdSkuLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLookup.Click
        Dim objSku As clsProduct = fnSkuLookup("")
        If Not objSku Is Nothing Then
            txtSku.Text = objSku.SkuNo
            cmdSkuLookup.SelectNextControl(cmdSkuLookup, True, True, True, True) 'Control is shifting to the next control, preventing data load into form.
            subShowSku(objSku)
            txtAlias.Focus()
        End If
    End Sub

    Private Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        Dim objSku As clsProduct = Nothing
        Dim strErr As String = ""

        ' A non-empty message means validation failed, so the form is cleared and locked; on
        ' success objSku is filled ByRef.
        If fnValidateSku(txtSku.Text, objSku, False, True) <> "" Then
            subClearForm()
            gobjSku = Nothing
            subEnableDisableControls(False)
        ElseIf gobjSku Is Nothing OrElse gobjSku.SkuNo <> objSku.SkuNo Then
            subShowSku(objSku)
            txtAlias.Focus()
        End If
    End Sub

    Private Sub subShowSku(ByVal objSku As clsProduct)
        'May or may not have an Sku
        gobjSku = objSku
        txtSku.Text = objSku.SkuNo
        txtDescription.Text = objSku.longDesc
        grdSkuAlias.Columns(colDefaultQty.Index).DefaultCellStyle.Format = objSku.QtyFormat
        grdSkuAlias.Rows.Clear()
        For Each obj As clsSkuAlias In objSku.SkuAliases
            ' The original-name alias is left out, so the grid and therefore fnSave deal only with
            ' the extra aliases.
            If obj.isOriginalName Then
            Else
                subUpsertGrid(obj.SkuAlias, obj.isBarcode, obj.DefaultQty)
            End If
        Next

        ' The snapshot is taken after the grid is filled, so the load itself does not count as an
        ' unsaved change.
        objPrevSnapshot = New clsSnapShot(Me)
        If rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Edit) Then
            subEnableDisableControls(True)
        End If
    End Sub

    Private Sub subUpsertGrid(ByVal v_strSkuAlias As String, ByVal v_isBarcode As Boolean, ByVal v_dblDefaultQty As Double)
        ' The alias text is the key: if the text is already in the grid, that row is overwritten
        ' rather than duplicated. For example, updating "ABC" with quantity 2 and then 5 leaves
        ' one row holding 5.
        Dim rowNum As Integer = getRowNum(v_strSkuAlias)
        If rowNum < 0 Then
            rowNum = grdSkuAlias.Rows.Add()
        End If
        grdSkuAlias.Item(colSkuAlias.Index, rowNum).Value = v_strSkuAlias
        Dim strIsBarcode As String = strNo
        If v_isBarcode Then
            strIsBarcode = strYes
        End If
        grdSkuAlias.Item(colIsBarcode.Index, rowNum).Value = strIsBarcode
        grdSkuAlias.Item(colDefaultQty.Index, rowNum).Value = v_dblDefaultQty
    End Sub

    Private Function getRowNum(ByVal v_strSkuAlias As String) As Integer
        ' This is a linear scan of the alias column; it returns the first matching row, or -1 when
        ' none matches.
        For i As Integer = 0 To grdSkuAlias.RowCount - 1
            If grdSkuAlias.Item(colSkuAlias.Index, i).Value = v_strSkuAlias Then
                Return i
            End If
        Next
        Return -1
    End Function

    Private Sub subEnableDisableControls(ByVal v_isEnabled As Boolean)
        grdSkuAlias.Enabled = v_isEnabled
        txtAlias.Enabled = v_isEnabled
        cboBarcode.Enabled = v_isEnabled
        txtDefaultQty.Enabled = v_isEnabled
        cmdUpdate.Enabled = v_isEnabled
        cmdSave.Enabled = v_isEnabled
    End Sub

    Private Sub subClearForm()
        txtDescription.Text = ""
        grdSkuAlias.Rows.Clear()
        txtAlias.Text = ""
        txtDefaultQty.Text = ""
    End Sub

    Private Sub frmSkuAlias_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If objPrevSnapshot Is Nothing Then Exit Sub

        If Not objPrevSnapshot.isIdentical(Me) Then
            ' Yes saves and keeps the form open if the save fails, No closes and discards the
            ' edits, and Cancel keeps the form open.
            Select Case mesgHandler("Do you want to save the unsaved data?", eMesgType.QuestionYesNoCancel)
                Case Windows.Forms.DialogResult.Yes
                    If Not fnSave() Then
                        e.Cancel = True
                    End If
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmSkuAlias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboBarcode.Items.Add(strYes)
        cboBarcode.Items.Add(strNo)
        ' The default selection is Yes, so new aliases are marked as barcodes unless the user
        ' changes it.
        cboBarcode.SelectedIndex = 0

    End Sub

    Public Sub showForm()
        ' Any access type is enough to open the screen; edit rights are checked separately when a
        ' SKU is shown.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have access to view this screen", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()

        ' The controls start disabled until a SKU is loaded, even for users with edit access.
        subEnableDisableControls(False)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Any error, including one inside fnSave, jumps to L0, which shows the error form and
        ' rolls back the partial alias writes.
        On Error GoTo L0

        rv_global.StartTransaction()

        If fnSave() Then
            'Clear form
            subClearForm()
            txtSku.Clear()
            txtSku.Focus()
            gobjSku = Nothing
            subEnableDisableControls(False)

            objPrevSnapshot = New clsSnapShot(Me)

        End If

        ' The commit also runs when fnSave returns False; validation failure exits before anything
        ' is written.
        rv_global.CommitTransaction()

        Exit Sub

L0:
        frmError.showForm()
        rv_global.RollbackTransaction()

    End Sub

    Private Function fnSave() As Boolean
        ' The function returns False when validation fails, and in that case nothing has been
        ' written yet.
        fnSave = False

        Dim objSku As clsProduct = Nothing
        If Not fnValidateInputs(objSku) Then Exit Function

        'Save Sku Alias
        '--------------
        objSku.SkuAliasUpdateAllStart()
        Dim strSkuAlias As String
        Dim isBarcode As Boolean
        For i As Integer = 0 To grdSkuAlias.RowCount - 1
            strSkuAlias = grdSkuAlias.Item(colSkuAlias.Index, i).Value
            ' The barcode column holds the text Yes or No, and any other value is saved as not a
            ' barcode.
            If grdSkuAlias.Item(colIsBarcode.Index, i).Value = strYes Then
                isBarcode = True
            Else
                isBarcode = False
            End If
            ' Each grid row is applied between SkuAliasUpdateAllStart and SkuAliasUpdateAllEnd,
            ' and SaveSkuAliases runs only after the whole grid has been passed in.
            objSku.UpdateSkuAlias(strSkuAlias, isBarcode, grdSkuAlias.Item(colDefaultQty.Index, i).Value)
        Next
        objSku.SkuAliasUpdateAllEnd()
        objSku.SaveSkuAliases()
        objPrevSnapshot = New clsSnapShot(Me)   'Refresh the snapshot with correct values.
        fnSave = True
    End Function

    Private Function fnValidateInputs(ByRef objSku As clsProduct) As Boolean
        Dim strErr As String = ""

        ' The product to save comes back ByRef from this call, while the alias checks below use
        ' gobjSku.
        Dim strMesg As String = fnValidateSku(txtSku.Text, objSku, False, False)
        If strMesg <> "" Then
            ' Errors accumulate in strErr, and focus goes only to the first control that failed.
            If strErr = "" Then txtSku.Focus()
            strErr &= vbCrLf & strMesg
        End If

        For i As Integer = 0 To grdSkuAlias.RowCount - 1
            Dim strAlias As String = grdSkuAlias.Item(colSkuAlias.Index, i).Value
            ' Every grid alias is checked again at save time, not only when it was added through
            ' the edit frame.
            If Not gobjSku.isValidAlias(strAlias) Then
                If strErr = "" Then
                    grdSkuAlias.Focus()
                    grdSkuAlias.Rows(i).Selected = True
                End If
                strErr &= vbCrLf & "Alias " & strAlias & " is already being used by some other Sku"
            End If
        Next
        If strErr = "" Then
            Return True
        Else
            mesgHandler(strErr, eMesgType.Blocking)
            Return False
        End If
    End Function

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If Not fnValidateEditFrame() Then Exit Sub

        Dim isBarcode As Boolean
        If cboBarcode.SelectedItem = strYes Then
            isBarcode = True
        Else
            isBarcode = False
        End If
        ' Val takes the numeric value of the text, which fnValidateNumeric has already checked.
        subUpsertGrid(txtAlias.Text, isBarcode, Val(txtDefaultQty.Text))
        subClearEditRegion()
        txtAlias.Focus()
    End Sub

    Private Function fnValidateEditFrame() As Boolean
        Dim strErr As String = ""
        Dim strDefaultQty As String = ""

        If txtAlias.Text.Trim = "" Then
            If strErr = "" Then txtAlias.Focus()
            strErr &= vbCrLf & "Sku Alias is needed."
        ElseIf Not gobjSku.isValidAlias(txtAlias.Text) Then
            If strErr = "" Then txtAlias.Focus()
            strErr &= vbCrLf & "Sku Alias is not not valid (it may be used by some other product)."
        End If
        ' The default quantity is checked against the product's quantity format, and the label
        ' caption is passed along with it.
        Dim strMesg As String = fnValidateNumeric(txtDefaultQty.Text, strDefaultQty, gobjSku.QtyFormat, lblDefaultQty.Text, False, False)
        If strMesg <> "" Then
            If strErr = "" Then txtDefaultQty.Focus()
            strErr &= vbCrLf & strMesg
        End If

        'Now check what validations are being violated.
        If strErr <> "" Then
            mesgHandler(strErr, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub subClearEditRegion()
        txtAlias.Text = ""
        txtDefaultQty.Text = ""
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtAlias_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlias.GotFocus
        ' Selecting all the text on focus lets typing replace the previous value.
        txtAlias.SelectAll()

    End Sub

    Private Sub txtDefaultQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultQty.GotFocus
        txtDefaultQty.SelectAll()
    End Sub
End Class
