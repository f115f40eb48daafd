''' <summary>
''' Logs an error text through rvDebug at minimal level, then shows it in this modal dialog, which
''' localizes its controls on load. The parameterless overload takes the text from the current Err
''' state instead of an argument.
''' </summary>
Public Class frmError

    Public Sub showForm(ByVal errDesc As String)
        txtDescription.Text = errDesc
        rvDebug(txtDescription.Text, eDebugLevel.Minimal)
        Me.ShowDialog()

    End Sub

    Public Sub showForm()

        If Err.Number = 0 Then Exit Sub 'Just exit!
        Select Case Err.Number
            ' User-defined errors carry their text in sys_last_error rather than in
            ' Err.Description.
            Case ERROR_USER_DEFINED
                txtDescription.Text = sys_last_error
            Case Else
                txtDescription.Text = Err.Description
        End Select

        rvDebug(txtDescription.Text, eDebugLevel.Minimal)
        Me.ShowDialog()

    End Sub

    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call LocalizeContainer(Me)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub
End Class
