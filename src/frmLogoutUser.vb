Option Explicit On

''' <summary>
''' Frees the POS registers that users are logged into. Its Name is also the screen whose Edit
''' right allows a forced login.
''' </summary>
Public Class frmLogoutUser

    Public Sub showForm()
        ' Access is checked against this form's Name with any access type; without it, the form is
        ' never shown.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If
        Me.MdiParent = mdiMain
        Me.Show()
        ' The grid is filled only after Show, from getLoggedInRegisters.
        subRefreshList()
    End Sub

    Private Sub subRefreshList()
        grdRegisters.Rows.Clear()
        For Each objRegister As clsRegister In getLoggedInRegisters()
            ' The first column is the tick box, so every row starts unticked.
            grdRegisters.Rows.Add(False, objRegister.RegisterId, objRegister.Description, _
                                  objRegister.CurrentUser, objRegister.LoginTime)
        Next
    End Sub

    Private Sub cmdLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogout.Click
        On Error GoTo errhandler
        Dim intCount As Integer = 0

        ' EndEdit commits a tick box still being edited, so a box clicked just before Logout is
        ' counted.
        grdRegisters.EndEdit()
        ' Each ticked register is reset inside one transaction, and an error on any row goes to
        ' errhandler, which rolls back.
        rv_global.StartTransaction()
        For Each objRow As DataGridViewRow In grdRegisters.Rows
            If CBool(objRow.Cells(colSelect.Index).Value) Then
                Dim objRegister As New clsRegister(CInt(objRow.Cells(colRegister.Index).Value))
                objRegister.resetCurrentUser()
                intCount += 1
            End If
        Next
        rv_global.CommitTransaction()

        ' After the commit the list is reloaded, and the message gives the number of ticked rows.
        subRefreshList()
        mesgHandler(intCount & " user(s) logged out.", eMesgType.Informative)
        Exit Sub
errhandler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        subRefreshList()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
