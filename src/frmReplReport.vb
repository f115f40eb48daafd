' Lists the stock items of a warehouse, optionally limited to one department, whose available plus
' on-order quantity is below their minimum, and turns the ticked rows into a draft order. Fetch
' validates both boxes, loads the inventory list and fills the grid. Ticks are toggled by clicking
' a row or pressing Space on the current row. Convert reads back every row, adds an order line for
' each ticked one, passes the order to the order editor and closes this form.
Option Explicit On

Public Class frmReplReport
    ''' <summary>
    ''' Set on each fetch, but convert rebuilds the warehouse number from the text box instead of
    ''' using this.
    ''' </summary>
    Dim objWh As clsWarehouse

    Public Sub showForm()
        ' Without access, a blocking message is shown and the form is never attached or displayed.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        Me.Show()
    End Sub

    Private Sub frmReplenishmentReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtWh.Text = rv_global.CurWhId

        LocalizeContainer(Me)
        LocalizeGrid(grdReplenish)
    End Sub

    Private Sub cmdFetch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFetch.Click
        On Error GoTo ErrHnd

        Dim clsList As Collection, objInv As clsInventory, dblOnOrderQty As Double, strDept As String = ""
        grdReplenish.Rows.Clear()

        If Not fnValidateFields() Then Exit Sub
        objWh = New clsWarehouse(Val(txtWh.Text))
        ' A blank or non-numeric department passes -1 to the list call instead of a department
        ' number.
        If IsNumeric(txtDept.Text) Then
            clsList = objWh.getInventoryList(Val(txtDept.Text))
        Else
            clsList = objWh.getInventoryList(-1)
        End If

        For Each objInv In clsList
            dblOnOrderQty = objInv.onOrderQty
            ' With available 3, on order 2 and minimum 10, the sum 5 is below 10 and the row is
            ' listed; a sum equal to the minimum is not listed.
            If objInv.AvailableQty + objInv.onOrderQty < objInv.MinimumQty Then
                ' Values must follow the grid's column order; the select column starts as False,
                ' so no row is ticked after a fetch.
                grdReplenish.Rows.Add(objInv.SkuNo, objInv.SkuDescription, objInv.MinimumQty, objInv.onOrderQty(), objInv.AvailableQty, False, objInv.MaxQty)
            End If
        Next
        ' This counts the rows listed, so a fetch where no item is short shows the message.
        If grdReplenish.Rows.Count = 0 Then
            mesgHandler("No SKU found for replenishment", eMesgType.Informative)
            txtWh.Focus()
            txtWh.SelectAll()
        Else
            grdReplenish.Focus()
            If grdReplenish.Rows.Count > 0 Then grdReplenish.Rows(0).Selected = True
        End If

        Exit Sub

ErrHnd:
        frmError.showForm()
    End Sub

    Private Sub cmdConvertToOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertToOrder.Click
        On Error GoTo ErrHnd
        Dim objOrd As New clsOrder, objPro As clsProduct, intRowIdx As Integer, intSKU As Integer
        Dim dblOnOrderQty As Double, dblAvailableQty As Double, dblMaxQty As Double, strSelect As String

        objOrd.WH = Val(txtWh.Text)
        objOrd.Comment = "Replenishment Order"
        objOrd.Status = "W"

        ' Every row is read, and only those whose select cell is ticked become order lines.
        For intRowIdx = 0 To grdReplenish.Rows.Count - 1
            intSKU = Val(grdReplenish.Item(colSku.Index, intRowIdx).Value)
            dblOnOrderQty = Val(grdReplenish.Item(colOnOrderQty.Index, intRowIdx).Value)
            dblMaxQty = Val(grdReplenish.Item(colMaxQty.Index, intRowIdx).Value)
            ' CStr of a Boolean cell gives "True" or "False", which is why the tick is compared as
            ' text.
            strSelect = CStr(grdReplenish.Item(colSelect.Index, intRowIdx).Value)
            dblAvailableQty = Val(grdReplenish.Item(colAvailQty.Index, intRowIdx).Value)
            If strSelect = "True" Then
                objPro = New clsProduct(intSKU)
                ' The line quantity tops stock up to the maximum: with maximum 20, on order 2 and
                ' available 3, it orders 15 at the product's cost.
                objOrd.AddDetail(intSKU, CDec(dblMaxQty - dblOnOrderQty - dblAvailableQty), 0, 0, CDec(objPro.Cost))
            End If
        Next

        ' The order goes to the editor even when no row was ticked, so it can have no lines.
        frmPoEdit.showForm(objOrd)
        Me.Close()
        Exit Sub
ErrHnd:
        frmError.showForm()
    End Sub


    Private Sub txtWh_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtWh.LostFocus
        Dim objWh As clsWarehouse = Nothing
        Dim strErrMsg As String
        ' On an invalid warehouse the text is only selected; focus is not forced back.
        strErrMsg = fnValidateWh(txtWh.Text, objWh, False, True)
        If strErrMsg <> "" Then
            txtWh.SelectAll()
            Exit Sub
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub txtDept_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDept.LostFocus
        Dim strErrMsg As String, objDep As clsDepartment = Nothing
        ' On error the department description is cleared so it never shows a stale name.
        strErrMsg = fnValidateDept(txtDept.Text, objDep, True, True)
        If strErrMsg <> "" Then
            txtDept.SelectAll()
            txtDeptDesc.Text = ""
            Exit Sub
        End If
        If Not objDep Is Nothing Then txtDeptDesc.Text = objDep.DeptName

    End Sub
    Private Function fnValidateFields() As Boolean
        Dim strErr As String = "", strTmp As String
        Dim objDep As clsDepartment = Nothing, objWh As clsWarehouse = Nothing
        ' validate Warehouse
        strTmp = fnValidateWh(Me.txtWh.Text, objWh, False, False)
        If strTmp <> "" Then strErr &= vbNewLine & strTmp

        'Validate Dept
        strTmp = fnValidateDept(Me.txtDept.Text, objDep, True, False)
        If strTmp <> "" Then strErr &= vbNewLine & strTmp


        If strErr <> "" Then
            mesgHandler(strErr, eMesgType.Blocking)
            Return False
        End If
        Return True
    End Function

    Private Sub grdReplenish_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdReplenish.CellClick
        ' Clicks that leave no row selected change no tick.
        If grdReplenish.SelectedRows.Count = 0 Then Exit Sub
        ' The grid is read-only, so ticks are toggled here. Mono raises CellClick before it moves
        ' the selection to the clicked row, but after it moves the current row.
        grdReplenish.CurrentRow.Cells(colSelect.Index).Value = Not grdReplenish.CurrentRow.Cells(colSelect.Index).Value
    End Sub


    Private Sub grdReplenish_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdReplenish.KeyDown
        If e.KeyCode = Keys.Space Then
            If grdReplenish.CurrentRow IsNot Nothing Then
                grdReplenish.CurrentRow.Cells(colSelect.Index).Value = Not grdReplenish.CurrentRow.Cells(colSelect.Index).Value
            End If
            ' Marking Space handled keeps the grid's own key handling from also acting on it.
            e.Handled = True
        End If
    End Sub

    Private Sub cmdDeptLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeptLu.Click
        ' A lookup that returns no department leaves both department boxes unchanged.
        Dim objDept As clsDepartment = fnDepartmentLookup()
        If objDept Is Nothing Then Exit Sub

        txtDept.Text = objDept.DeptId
        txtDeptDesc.Text = objDept.DeptName

    End Sub
End Class
