''' <summary>
''' Lets the user search products by SKU number, description text and department number, list the
''' matches in a grid and accept one row. cmdSearch_Click fills the grid from modLookUp.fnSearchSku.
''' OK, a double-click and Enter each set blnOkClick and close the dialog with OK, while Cancel
''' clears the flag. A caller shows the form modally and then calls getSelectedSku, which builds a
''' product only when blnOkClick is set.
''' </summary>
Public Class frmSkuLookUp

    ''' <summary>
    ''' Public flag read by getSelectedSku; it is cleared on load, on every show and on cancel, and
    ''' set only by the three accept paths.
    ''' </summary>
    Public blnOkClick As Boolean = False

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo errHandler

        Dim colSkus As Collection ' collection of sku objects

        Dim itemSku As clsProduct
        Dim objDept As clsDepartment
        Dim strDesc As String = ""
        Dim iSkuNo, iDept As Integer

        ' A blank or non-numeric field is passed to the search as 0, so "abc" in the SKU box gives
        ' iSkuNo = 0.
        iSkuNo = 0
        iDept = 0

        If IsNumeric(txtSku.Text) Then
            ' Val returns a Double that is rounded into the Integer, so "12.7" becomes 13; a value
            ' too large for Integer raises an error that goes to errHandler.
            iSkuNo = Val(txtSku.Text)
        End If
        strDesc = Trim(txtDescription.Text)

        If IsNumeric(txtDeptNo.Text) Then
            iDept = Val(txtDeptNo.Text)
        End If
        colSkus = modLookUp.fnSearchSku(iSkuNo, strDesc, iDept)
        ' The grid is not cleared on this path, so rows from an earlier search stay visible while
        ' OK is disabled.
        If colSkus Is Nothing Then
            cmdOk.Enabled = False
            Exit Sub
        End If
        Me.grdSkuLookup.Rows.Clear()
        For Each itemSku In colSkus
            ' Each row builds its own clsDepartment from the product's department number to fill
            ' the department-name column.
            objDept = New clsDepartment(itemSku.dept)
            grdSkuLookup.Rows.Add(itemSku.SkuNo, itemSku.longDesc, itemSku.dept, objDept.DeptName, itemSku.Cost, _
                                 itemSku.RetailPrice, itemSku.SellingPrice, itemSku.UOM)

        Next itemSku
        ' An empty result leaves the grid empty with OK disabled.
        If grdSkuLookup.Rows.Count = 0 Then
            cmdOk.Enabled = False
            Exit Sub
        End If
        ' The first row is preselected so that Enter or OK accepts it without a click.
        grdSkuLookup.Rows(0).Selected = True
        grdSkuLookup.Focus()
        cmdOk.Enabled = True

        Exit Sub
errHandler:
        frmError.showForm()
    End Sub

    Private Sub frmSkuLookUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initialize
        blnOkClick = False
        txtSku.Text = ""
        txtDescription.Text = ""
        txtDeptNo.Text = ""
        txtDeptName.Text = ""
        grdSkuLookup.Rows.Clear()
        cmdOk.Enabled = False
        LocalizeContainer(Me)
        LocalizeGrid(grdSkuLookup)
    End Sub

    Private Sub frmSkuLookUp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' Each new show starts with no accepted row.
        If Me.Visible Then
            blnOkClick = False
        End If
    End Sub
    Public Function getSelectedSku() As clsProduct
        Dim iSku As Integer
        If blnOkClick = True Then
            ' The SKU is read from CurrentRow, not SelectedRows, and a fresh clsProduct is built
            ' from that number.
            iSku = grdSkuLookup.CurrentRow.Cells(colSku.Index).Value
            Return New clsProduct(iSku)
        Else
            getSelectedSku = Nothing
        End If

    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If grdSkuLookup.SelectedRows.Count > 0 Then
            blnOkClick = True
            ' Setting the result hides the modal form (without disposing it), so getSelectedSku can
            ' read its rows afterward; a bare Hide leaves the other forms disabled under Mono.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        blnOkClick = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub grdSkuLookup_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSkuLookup.CellDoubleClick
        If grdSkuLookup.SelectedRows.Count > 0 Then
            blnOkClick = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub grdSkuLookup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSkuLookup.KeyDown
        If (e.KeyCode = System.Windows.Forms.Keys.Enter And grdSkuLookup.SelectedRows.Count > 0) Then
            blnOkClick = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' Marking the key handled stops the grid from treating Enter as its own key, so the
            ' accepted row stays current.
            e.Handled = True
        End If
    End Sub
End Class
