Public Class frmUserLookUp
    Inherits System.Windows.Forms.Form

#Region "Form Level Declaration"

    ''' <summary>
    ''' Set only through subHideMe. True means a row was accepted.
    ''' </summary>
    Public blnOkClick As Boolean = False

    Private objEnumUserType As clsEnumerate

#End Region

#Region "Event Implementation"

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Handles Search Click Event

        On Error GoTo SearchError

        ' Show Users
        subShowUsers(Me.txtName.Text.Trim)

        ' Done
        Exit Sub

        ' Error Trapping
SearchError:
        frmError.showForm()

    End Sub

    Private Sub subShowUsers(ByVal v_strUserName As String)
        ' This Procedure will Show Users

        ' Declare Variables
        Dim objTempParty As clsUser

        ' Fetch Users
        Dim colTemp As Collection
        ' Fetched before clearing, so a failed fetch leaves the previous rows in the grid.
        colTemp = fnFetchUsers(v_strUserName)

        ' Clear Grid
        Me.grdUserLookUp.Rows.Clear()

        ' Add Rows to the Grid
        For Each objTempParty In colTemp
            Me.grdUserLookUp.Rows.Add(New Object() {objTempParty.UserId, objTempParty.Name, objEnumUserType.getValue(objTempParty.Type)})
        Next

        ' Set Focus on the Grid
        Me.grdUserLookUp.Focus()
        ' Preselect the first row so OK and Enter work at once. With no rows they do nothing.
        If Me.grdUserLookUp.Rows.Count > 0 Then Me.grdUserLookUp.Rows.Item(0).Selected = True

    End Sub

    Private Function fnFetchUsers(Optional ByVal v_strName As String = vbNullString) As Collection
        ' This Function Will Fetch Users

        Return clsUser.getUserByPartialName(v_strName)

    End Function

    Private Sub frmUserLookUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Handles Form Load

        blnOkClick = False

    End Sub

    Public Sub ShowForm()
        ' This Procedure Will Set Being Able to Show the Form

        On Error GoTo ShowFormError

        ' Clear Name
        Me.txtName.Text = ""

        ' Must be loaded before subShowUsers, which uses it to turn each user's type into display
        ' text.
        objEnumUserType = rv_global.getEnumerate(clsEnumList.eEnumList.UserType)

        ' Show Users
        subShowUsers("")

        ' Show Form
        Me.ShowDialog()

        ' Done
        Exit Sub

        ' Error Traping
ShowFormError:
        frmError.showForm()

    End Sub

    ''' <summary>
    ''' Call once after ShowForm returns, because it closes the form. Returns Nothing unless the
    ''' user accepted a row.
    ''' </summary>
    Public Function getSelectedUser() As clsUser

        Dim objSelectedUser As clsUser

        If blnOkClick = True Then
            Dim v_strSelectedUserId As String

            v_strSelectedUserId = CStr(Me.grdUserLookUp.CurrentRow.Cells(colUserId.Index).Value)

            objSelectedUser = New clsUser(v_strSelectedUserId)
        Else
            objSelectedUser = Nothing
        End If

        ' Close the form
        Me.Close()

        Return objSelectedUser

    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Process Ok Button Here

        If grdUserLookUp.SelectedRows.Count > 0 Then subHideMe(True)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Process Cancel Button Here

        ' Hide the Form
        subHideMe(False)

    End Sub

    Private Sub grdPartyLookUp_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdUserLookUp.CellDoubleClick
        ' Process Double Click Here

        If grdUserLookUp.SelectedRows.Count > 0 Then subHideMe(True)

    End Sub

    Private Sub grdPartyLookUp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdUserLookUp.KeyDown
        ' Handles Key Down Here

        If e.KeyCode = Keys.Enter And grdUserLookUp.SelectedRows.Count > 0 Then
            subHideMe(True)
            ' Marking Enter handled keeps the grid from moving to the next row, which would change
            ' CurrentRow before it is read.
            e.Handled = True
        End If

    End Sub

    Private Sub subHideMe(ByVal v_blnOkClick As Boolean)

        Me.blnOkClick = v_blnOkClick
        Me.txtName.Focus()
        ' The result ends ShowDialog without disposing the form, so getSelectedUser can still read
        ' the grid afterwards (a bare Hide leaves the other forms disabled under Mono).
        Me.DialogResult = If(v_blnOkClick, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)

    End Sub

#End Region

End Class
