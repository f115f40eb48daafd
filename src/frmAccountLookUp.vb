Option Explicit On

Public Class frmAccountLookUp
    ''' <summary>
    ''' Grid column index of the account code, read back by getSelectedAccount.
    ''' </summary>
    Private Const colAcctCode As Integer = 0

    Public blnOkClick As Boolean = False

    Public blnEntryGuide As Boolean = False

    ''' <summary>
    ''' The filter is stored before ShowDialog because Load fills the grid with it. True lists
    ''' only the accounts that have an entry guide.
    ''' </summary>
    Public Sub showForm(ByVal v_blnEntryGuide As Boolean)
        blnEntryGuide = v_blnEntryGuide
        ShowDialog()
    End Sub

    Private Sub frmAccountLookUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnOkClick = False
        txtAcctCode.Text = ""
        txtAcctDesc.Text = ""
        grdAcctLookup.Rows.Clear()
        subShowAccounts(fnSearchAcctCode(NULL_CODE, "", NULL_CODE, blnEntryGuide))
    End Sub

    Private Sub subHideMe(ByVal v_blnOkClick As Boolean)
        blnOkClick = v_blnOkClick
        txtAcctCode.Focus()
        ' Setting the result hides the modal form, as the other lookups do; a bare Hide leaves the
        ' other forms disabled under Mono.
        DialogResult = If(v_blnOkClick, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
    End Sub

    ''' <summary>
    ''' Returns Nothing unless the dialog ended through OK, double-click or Enter.
    ''' </summary>
    Public Function getSelectedAccount() As AccountMaster
        If blnOkClick Then
            Return New AccountMaster(CInt(grdAcctLookup.SelectedRows(0).Cells(colAcctCode).Value))
        Else
            Return Nothing
        End If
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If grdAcctLookup.SelectedRows.Count > 0 Then
            subHideMe(True)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        subHideMe(False)
    End Sub

    Private Sub grdAcctLookup_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                Handles grdAcctLookup.CellDoubleClick
        If grdAcctLookup.SelectedRows.Count > 0 Then
            subHideMe(True)
        End If
    End Sub

    Private Sub grdAcctLookup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                        Handles grdAcctLookup.KeyDown
        If e.KeyCode = Keys.Enter And grdAcctLookup.SelectedRows.Count > 0 Then
            subHideMe(True)
            e.Handled = True
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        On Error GoTo LocalErr
        Dim intAcctCode As Integer = NULL_CODE
        Dim colTemp As Collection

        If IsNumeric(txtAcctCode.Text) Then
            intAcctCode = CInt(Val(txtAcctCode.Text))
        End If
        colTemp = fnSearchAcctCode(intAcctCode, Trim(txtAcctDesc.Text), NULL_CODE, blnEntryGuide)

        ' When nothing matches, the grid keeps its previous rows.
        If colTemp Is Nothing Then
            mesgHandler("No matching Account code found.", eMesgType.Informative)
            Exit Sub
        End If
        grdAcctLookup.Rows.Clear()
        subShowAccounts(colTemp)
        grdAcctLookup.Focus()
        grdAcctLookup.Rows(0).Selected = True
        Exit Sub
LocalErr:
        frmError.showForm()
    End Sub

    Private Sub subShowAccounts(ByVal colTemp As Collection)
        If colTemp Is Nothing Then Exit Sub
        For Each objAcct As AccountMaster In colTemp
            grdAcctLookup.Rows.Add(objAcct.AcctCode, objAcct.AcctDescription)
        Next
    End Sub
End Class
