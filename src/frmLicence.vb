''' <summary>
''' Lets the user enter a customer ID and product key, and checks the key. If the key is valid, it
''' stores the key for this computer and saves the customer ID within one transaction. showForm
''' records why the form was opened, fills the fields and shows the form. OK_Click and the closing
''' handler read that mode to decide whether to open the login form.
''' </summary>
Public Class frmLicence
    Private intLoadMethod As eLoadMethod
    Enum eLoadMethod
        invalidLicence
        updateLicence
    End Enum
    Public Sub showForm(ByVal v_intLoadMethod As eLoadMethod)
        intLoadMethod = v_intLoadMethod
        ' For invalidLicence the designer's texts stay unchanged.
        Select Case intLoadMethod
            Case eLoadMethod.invalidLicence
            Case eLoadMethod.updateLicence
                txtError.Text = "Update Licence"
                Me.Text = "Update Licence"
                lblIntro.Text = ""
        End Select

        txtPasscode.Text = clsUserLic.getProdKeyBase
        'read customer ID
        Dim v_sysParam As clsSysParam = rv_global.getSysParam("custId")
        If Not (v_sysParam Is Nothing) Then txtCustId.Text = v_sysParam.ParamValue

        'read licence key of this computer
        txtProductKey.Text = "X" & getLicenceKey(My.Computer.Name).ToUpper

        Me.Show()
        txtCustId.Focus()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        On Error GoTo errHandler
        Dim v_sysParam As clsSysParam = rv_global.getSysParam("custId")
        v_sysParam.ParamValue = txtCustId.Text.Trim
        Dim v_prodkey As String = txtProductKey.Text.Trim.ToLower.Substring(1)
        rv_global.StartTransaction()
        ' On an invalid key nothing is saved, and the commit below still ends the transaction.
        If clsUserLic.isLicenceValid(v_prodkey) = clsUserLic.eLicenceStatus.Valid Then
            setLicenceKey(My.Computer.Name(), v_prodkey)
            v_sysParam.Save()
            If Me.intLoadMethod = eLoadMethod.invalidLicence Then
                frmLogin.showForm()
            End If
            Me.Close()
        Else
            mesgHandler("Invalid Product key. Please re-enter", eMesgType.Blocking)
            txtProductKey.Focus()

        End If
        rv_global.CommitTransaction()
        Exit Sub
' Any runtime error in OK_Click shows the error form and rolls back the key and customer ID
' writes.
errHandler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub

    Private Sub frmLicence_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An expired licence shows a blocking message instead of reopening login.
        If rv_global.LicenceStatus <> clsUserLic.eLicenceStatus.Expired And Me.intLoadMethod = eLoadMethod.invalidLicence Then frmLogin.showForm()
        If rv_global.LicenceStatus = clsUserLic.eLicenceStatus.Expired Then mesgHandler("Your licence has been expired. Please get the product key to continue.", eMesgType.Blocking)

    End Sub
End Class
