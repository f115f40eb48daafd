''' <summary>
''' Runs program start-up as a splash form driven by a timer whose Static counter goes up by one on
''' each tick. showSplash shows the form and starts or stops that timer. Tick 1 makes sure setup is
''' complete, tick 2 opens the database connection and runs rv_init, tick 9 checks this machine's
''' licence, and tick 13 opens the login form and closes the splash. Failed setup, connection or
''' rv_init exits the application, while an expired licence shows the licence form instead of login.
''' A click or key press closes the splash at once.
''' </summary>
Public NotInheritable Class frmSplash

    Private Sub frmSplash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

    Private Sub frmSplash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Close()
        e.Handled = True
    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub tmrInitialize_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInitialize.Tick
        ' Static keeps the count between ticks, and no code resets it. Ticks 3–8 and 10–12 match
        ' no case and only delay the next step, so login opens on tick 13.
        Static l_intCounter As Integer = 0


        l_intCounter += 1
        rvDebug("Counter is : " & l_intCounter, eDebugLevel.Exhaustive)
        Select Case l_intCounter
            Case 1
                If clsSetup.isSetupComplete() = False Then
                    ' Stopping the timer before the modal wizard keeps further ticks from running
                    ' this step again while the dialog is open.
                    tmrInitialize.Enabled = False
                    Me.Visible = False
                    frmSetup.ShowDialog()
                    If clsSetup.getObject().isDsnSetup = False Then
                        ' Leaving the wizard ends the program: the hidden splash would keep it
                        ' running.
                        Application.Exit()
                        Return
                    Else
                        Me.Visible = True
                        tmrInitialize.Enabled = True
                    End If
                End If
                ' Setup is checked again after the wizard, so a configured DSN alone is not enough
                ' to go on.
                If clsSetup.isSetupComplete() = False Then
                    Application.Exit()
                End If
            Case 2
                tmrInitialize.Enabled = False
                ' The splash stops being topmost while getDbConnection runs and is made topmost
                ' again once rv_init succeeds.
                Me.TopMost = False
                Dim l_objCon As ADODB.Connection

                l_objCon = frmDbConnection.getDbConnection
                rvDebug("Connection returned.", eDebugLevel.Exhaustive)

                If l_objCon Is Nothing Then
                    Application.Exit()
                    Return
                End If

                rvDebug("Calling RV Init", eDebugLevel.Exhaustive)

                If rv_init(l_objCon) = False Then
                    Application.Exit()
                    Return
                End If

                rvDebug("Initialization successful.", eDebugLevel.Exhaustive)

                'Initialization successful
                'Allow user to login
                tmrInitialize.Enabled = True
                Me.TopMost = True

            Case 9
                tmrInitialize.Enabled = False
                '---- Check the licence

                If (clsUserLic.isLicenceValid(rvDbFunct.getLicenceKey(My.Computer.Name.ToLower))) = clsUserLic.eLicenceStatus.Expired Then
                    frmLicence.showForm(frmLicence.eLoadMethod.invalidLicence)
                    Me.Close()
                    Return
                Else
                    tmrInitialize.Enabled = True
                End If




            Case Is > 12
                frmLogin.showForm()
                tmrInitialize.Enabled = False
                Me.Close()

                Return

        End Select
    End Sub
    Public Sub showSplash(ByVal v_blnAutoClose As Boolean)
        Me.Show()
        ' With false the timer stays off, so no start-up step runs and the splash stays until it
        ' is clicked or a key is pressed.
        If v_blnAutoClose = True Then
            tmrInitialize.Enabled = True
        Else
            tmrInitialize.Enabled = False
        End If
    End Sub

    Private Sub pctLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pctLogo.Click
        Me.Close()
    End Sub

    Private Sub MainLayoutPanel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainLayoutPanel.Click
        Me.Close()
    End Sub

    Private Sub MainLayoutPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MainLayoutPanel.Paint

    End Sub
End Class
