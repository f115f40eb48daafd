''' <summary>
''' Shows a two-dimensional string table as a modal pick list and reports the first cell of the
''' chosen row. showForm fills the grid and blocks. OK with a selected row, or a double-click, sets
''' blnOkClick and ends the dialog. The caller then reads getSelectedKey, which returns an empty
''' string unless a row was chosen.
''' </summary>
Public Class frmGeneralLookup

    Private blnOkClick As Boolean = False

    Private Sub frmGeneralLookup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L0

        grdGeneral.Focus()
        ' An empty grid makes Rows(0) fail, which jumps to L0 and shows the error dialog.
        grdGeneral.Rows(0).Selected = True

        Exit Sub

L0:

        frmError.showForm()

    End Sub

    Public Sub showForm(ByVal arrList(,) As String, ByVal v_strTitle As String)

        If v_strTitle <> "" Then
            lblTitle.Text = v_strTitle
            Me.Text = v_strTitle
        End If

        grdGeneral.Rows.Clear()
        grdGeneral.Columns.Clear()

        ' The first index is the column, and element (i, 0) is its header. An array with upper
        ' bounds 2 and 3 gives three columns and three data rows.
        For i As Integer = 0 To UBound(arrList, 1)
            grdGeneral.Columns.Add("col" & i, arrList(i, 0))
            grdGeneral.Columns("col" & i).Width = 100
            grdGeneral.Columns("col" & i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Next

        For jj As Integer = 1 To UBound(arrList, 2)
            grdGeneral.Rows.Add()
            For ii As Integer = 0 To UBound(arrList, 1)
                ' Array row jj lands in grid row jj - 1 because array index 0 holds the headers.
                grdGeneral.Rows(jj - 1).Cells(ii).Value = arrList(ii, jj)
            Next
        Next

        ' A reused form starts unchosen, so closing it without OK returns no key.
        blnOkClick = False
        Me.ShowDialog()

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If grdGeneral.SelectedRows.Count > 0 Then
            blnOkClick = True
            ' The result hides the modal form rather than closing it, so getSelectedKey can still
            ' read the grid after ShowDialog returns; a bare Hide leaves the other forms disabled
            ' under Mono.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        blnOkClick = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Public Function getSelectedKey() As String

        Dim strKey As String = ""

        ' If either check fails, for example after Cancel or after the window is closed, the key
        ' stays empty.
        If blnOkClick And grdGeneral.SelectedRows.Count > 0 Then
            strKey = CStr(grdGeneral.SelectedRows(0).Cells.Item(0).Value)
        End If

        Return strKey

    End Function

    Private Sub grdGeneral_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdGeneral.CellDoubleClick
        blnOkClick = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
