''' <summary>
''' Maintains register master records in a child form of the main MDI window. The action combo picks
''' a form state: view, new, edit or delete. That state enables the controls and clears the fields,
''' and a register ID or a lookup then loads a register into them. Load fills the action, register
''' type, printer and layout combos; setting a combo's index raises its change handler, so each
''' enumeration is loaded before its index is set. intFormState is read by every handler: it decides
''' whether an ID is checked as new or loaded, whether the printing pane is enabled, and whether
''' Save inserts, updates or deletes. Saving validates all inputs, then writes the register, its
''' tenders and, for POS registers, its printers inside one transaction that is rolled back on
''' error.
''' </summary>
Public Class frmRegisterMaster

    Private enumMasterActions As clsEnumerate ' action types like view, new ,edit
    ''' <summary>
    ''' Register type enumeration; it fills cboRegisterType and converts between the shown value and
    ''' the stored key in both directions.
    ''' </summary>
    Private enumRegisterType As clsEnumerate
    Private intFormState As eFormState = eFormState.statView ' default mode of the screen

    ''' <summary>
    ''' The access check uses the form's Name, so renaming the form changes which permission is
    ''' looked up; without access the form is never shown.
    ''' </summary>
    Public Sub showForm()
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
        Else
            Me.MdiParent = mdiMain
            Me.Show()
        End If

    End Sub

    Private Sub frmRegisterMaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Must be loaded before the index is set below, because setting SelectedIndex raises
        ' cboAction_SelectedIndexChanged, which reads this enumeration.
        enumMasterActions = rv_global.getEnumerate(clsEnumList.eEnumList.MasterAction)
        '------------Master Action
        cboAction.Items.Clear()
        cboAction.Items.AddRange(enumMasterActions.getValueList)
        cboAction.SelectedIndex = 0 ' Setting default as View

        ' Get Register Types & Set Default
        enumRegisterType = rv_global.getEnumerate(clsEnumList.eEnumList.RegisterType)
        cboRegisterType.Items.Clear()
        cboRegisterType.Items.AddRange(enumRegisterType.getValueList)
        ' Raises cboRegisterType_SelectedIndexChanged, so the printing pane is set from the
        ' default type and the state already chosen.
        cboRegisterType.SelectedIndex = 0

        ' Set Printer List' Get Printer List
        Dim strPrinter As String
        ' Each installed printer goes into all five printer combos, so they start with the same
        ' list; names added later for a loaded register are added only to the combo that needs
        ' them.
        For Each strPrinter In Drawing.Printing.PrinterSettings.InstalledPrinters
            cboBillPrinter.Items.Add(strPrinter)
            cboPOPrinter.Items.Add(strPrinter)
            cboRcptPrinter.Items.Add(strPrinter)
            cboRTVPrinter.Items.Add(strPrinter)
            cboGeneralPrinter.Items.Add(strPrinter)
        Next

        ' Get Bill Printing Layouts
        Dim strLayout As String
        ' Layouts go only to the four template combos; the general printer has no template.
        For Each strLayout In clsPrintEngine.getLayouts
            cboBillTemplate.Items.Add(strLayout)
            cboPOTemplate.Items.Add(strLayout)
            cboRcptTemplate.Items.Add(strLayout)
            cboRTVTemplate.Items.Add(strLayout)
        Next


    End Sub

    Private Sub cboAction_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAction.SelectedIndexChanged
        ' The selected display text is mapped back to its enumeration key, and Val turns that key
        ' into the numeric eFormState.
        subSetFormState(Val(enumMasterActions.getKey((cboAction.SelectedItem))))
    End Sub

    Private Sub subSetFormState(ByVal v_intState As eFormState)
        Dim intOldState As eFormState = intFormState
        ' The state is stored first, so the register type change and the printing pane see the
        ' new state.
        intFormState = v_intState

        Select Case v_intState
            ' new mode
            Case eFormState.statNew
                ' subEnableDisableControls always disables txtCurBal, so new mode re-enables it
                ' afterwards; only a new register takes an opening current balance.
                subEnableDisableControls(True)
                cmdRegisterLu.Enabled = False
                txtCurBal.Enabled = True

                cboRegisterType.SelectedIndex = 0
                ' A type already at POS raises no change, so the pane is set here.
                subSetPrintingPane()

                subClearAllFields()

                ' view mode
            Case eFormState.statView
                subEnableDisableControls(False)
                cmdRegisterLu.Enabled = True

                subClearAllFields()

                ' edit mode
            Case eFormState.statEdit

                subEnableDisableControls(True)
                cmdRegisterLu.Enabled = True

                subClearAllFields()

            Case eFormState.statDelete
                ' delete mode

                subEnableDisableControls(False)
                cmdRegisterLu.Enabled = True
                ' Delete mode keeps the inputs read-only but enables Save, which then deletes the
                ' loaded register in subSave.
                cmdSave.Enabled = True

                subClearAllFields()

        End Select
    End Sub

    Private Sub subEnableDisableControls(ByVal v_blnEnableFlag As Boolean)
        txtRegisterDesc.Enabled = v_blnEnableFlag
        cboRegisterType.Enabled = v_blnEnableFlag

        ' The current user and both balances stay disabled whatever the flag is; only new mode
        ' turns the current balance back on.
        txtCurUser.Enabled = False
        txtCurBal.Enabled = False
        txtOpenBal.Enabled = False

        txtStoreNo.Enabled = v_blnEnableFlag
        cmdStoreLu.Enabled = v_blnEnableFlag

        fraTenders.Enabled = v_blnEnableFlag

        cmdSave.Enabled = v_blnEnableFlag

    End Sub

    Private Sub subClearAllFields()
        txtRegisterId.Text = ""
        txtRegisterDesc.Text = ""
        cboRegisterType.Text = ""
        txtCurUser.Text = ""
        txtCurBal.Text = ""
        txtOpenBal.Text = ""


        txtStoreNo.Text = ""
        txtStoreName.Text = ""

        chkTendCash.Checked = False
        chkTendCard.Checked = False
        chkTendCheque.Checked = False
        chkTendOther.Checked = False

    End Sub

    Private Sub subShowRegister(ByVal objRegister As clsRegister)
        txtRegisterId.Text = objRegister.RegisterId
        txtRegisterDesc.Text = objRegister.Description
        ' The stored type key is mapped to its shown value; selecting it raises the type change
        ' handler.
        cboRegisterType.SelectedItem = enumRegisterType.getValue(objRegister.RegisterType)
        txtCurUser.Text = objRegister.CurrentUser
        txtCurBal.Text = Format(objRegister.CurrentBalance, CURRENCY_FORMAT)
        txtOpenBal.Text = Format(objRegister.OpeningBalance, CURRENCY_FORMAT)

        ' Store and Store Name
        If objRegister.HasAssociatedStore Then
            txtStoreNo.Text = objRegister.Store
            Dim objStore As New clsStore(objRegister.Store)
            txtStoreName.Text = objStore.StoreName
        Else
            txtStoreNo.Text = ""
            txtStoreName.Text = ""
        End If

        ' Tender Bitmap
        chkTendCash.Checked = objRegister.AcceptsTenderCash
        chkTendCard.Checked = objRegister.AcceptsTenderCard
        chkTendCheque.Checked = objRegister.AcceptsTenderCheque
        chkTendOther.Checked = objRegister.AcceptsTenderOther

        ' Printing Options
        cboBillPrinter.SelectedIndex = Math.Min(0, cboBillPrinter.Items.Count - 1)
        cboBillTemplate.SelectedIndex = 0
        cboPOPrinter.SelectedIndex = Math.Min(0, cboPOPrinter.Items.Count - 1)
        cboPOTemplate.SelectedIndex = 0
        cboRcptPrinter.SelectedIndex = Math.Min(0, cboRcptPrinter.Items.Count - 1)
        cboRcptTemplate.SelectedIndex = 0
        cboRTVPrinter.SelectedIndex = Math.Min(0, cboRTVPrinter.Items.Count - 1)
        cboRTVTemplate.SelectedIndex = 0
        cboGeneralPrinter.SelectedIndex = Math.Min(0, cboGeneralPrinter.Items.Count - 1)
        ' Printer settings are read only for POS registers; other types keep the first-item
        ' defaults set just above.
        If objRegister.RegisterType = clsRegister.eRegType.POS Then
            Dim objPrinter As clsPrinter

            ' Bill Printer
            objPrinter = objRegister.getPrinter(clsPrinter.ePrinterType.BillPrinter)
            If Not objPrinter Is Nothing Then
                If Not cboBillPrinter.Items.Contains(objPrinter.PrinterName) Then cboBillPrinter.Items.Add(objPrinter.PrinterName) ' might not exist in printer list, like network printers 
                cboBillPrinter.SelectedItem = objPrinter.PrinterName
                ' The template is matched by the layout ID as a string, so it is selected only if
                ' that text is among the loaded layouts.
                cboBillTemplate.SelectedItem = CStr(objPrinter.LayoutId)
            End If

            ' PO Printer
            objPrinter = objRegister.getPrinter(clsPrinter.ePrinterType.PoPrinter)
            If Not objPrinter Is Nothing Then
                If Not cboPOPrinter.Items.Contains(objPrinter.PrinterName) Then cboPOPrinter.Items.Add(objPrinter.PrinterName) ' might not exist in printer list, like network printers 
                cboPOPrinter.SelectedItem = objPrinter.PrinterName
                cboPOTemplate.SelectedItem = CStr(objPrinter.LayoutId)
            End If

            ' Rcpt Printer
            objPrinter = objRegister.getPrinter(clsPrinter.ePrinterType.RcptPrinter)
            If Not objPrinter Is Nothing Then
                If Not cboRcptPrinter.Items.Contains(objPrinter.PrinterName) Then cboRcptPrinter.Items.Add(objPrinter.PrinterName) ' might not exist in printer list, like network printers 
                cboRcptPrinter.SelectedItem = objPrinter.PrinterName
                cboRcptTemplate.SelectedItem = CStr(objPrinter.LayoutId)
            End If

            ' RTV Printer
            objPrinter = objRegister.getPrinter(clsPrinter.ePrinterType.RtvPrinter)
            If Not objPrinter Is Nothing Then
                If Not cboRTVPrinter.Items.Contains(objPrinter.PrinterName) Then cboRTVPrinter.Items.Add(objPrinter.PrinterName) ' might not exist in printer list, like network printers 
                cboRTVPrinter.SelectedItem = objPrinter.PrinterName
                cboRTVTemplate.SelectedItem = CStr(objPrinter.LayoutId)
            End If

            ' General Printer
            objPrinter = objRegister.getPrinter(clsPrinter.ePrinterType.GeneralPrinter)
            If Not objPrinter Is Nothing Then
                ' The general printer has only a printer name and no template to select.
                If Not cboGeneralPrinter.Items.Contains(objPrinter.PrinterName) Then cboGeneralPrinter.Items.Add(objPrinter.PrinterName)
                cboGeneralPrinter.SelectedItem = objPrinter.PrinterName
            End If

        End If
        ' Called directly because, when the loaded type equals the current one, no change event
        ' fires to refresh the pane.
        subSetPrintingPane()
    End Sub


    Private Sub txtRegisterId_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegisterId.LostFocus
        ' Any runtime error in this handler is ignored and execution continues with the next
        ' statement.
        On Error Resume Next
        Dim objRegister As clsRegister = Nothing
        Dim strErrMsg As String = ""
        ' New mode only checks that the ID is numeric and unused; the other modes load the
        ' register and show it.
        If intFormState = eFormState.statNew Then
            If fnValidateNumeric(txtRegisterId.Text, strErrMsg, "0", lblRegiserId.Text, False, True) <> "" Then
                Exit Sub
            End If
            objRegister = New clsRegister(Val(txtRegisterId.Text))
            If Not objRegister Is Nothing Then
                mesgHandler("Register ID exists, enter a new ID", eMesgType.Informative)
            End If

        Else
            ' A non-empty message means the ID is not valid; the fields are then cleared so no
            ' earlier register stays on screen.
            If fnValidateRegister(txtRegisterId.Text, objRegister, False, True) <> "" Then
                subClearAllFields()
                Exit Sub
            End If
            subShowRegister(objRegister)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Any error jumps to L0, which shows the error form and rolls back the transaction.
        On Error GoTo L0
        If fnValidateInputs() Then

            ' The register, its tenders and its printers are written inside one transaction, so
            ' they are committed or rolled back together.
            rv_global.StartTransaction() ' begin transaction 
            subSave()

            rv_global.CommitTransaction()
            mesgHandler("Register saved successfully", eMesgType.Informative)
            subClearAllFields() ' focus is first field so user can scan next id
            cboAction.Focus()
        End If

        ' Keeps the success path from falling into the error handler.
        Exit Sub
L0:
        frmError.showForm()

        rv_global.RollbackTransaction()

    End Sub

    ''' <summary>
    ''' Collects every problem into one message, puts focus on the first failing field and shows a
    ''' single blocking message; for example, an empty description and a balance of "abc" focus the
    ''' description and list both errors.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        On Error Resume Next

        Dim strErrMsg As String = ""
        Dim strMesg As String = ""
        Dim objRegi As clsRegister
        Dim objStore As clsStore = Nothing
        strMesg = fnValidateNumeric(txtRegisterId.Text, strMesg, "0", lblRegiserId.Text, False, False)
        If strMesg <> "" Then
            strErrMsg &= ControlChars.NewLine & strMesg
        Else
            objRegi = New clsRegister(Val(txtRegisterId.Text))
            If intFormState = eFormState.statNew And Not objRegi Is Nothing Then
                strErrMsg &= ControlChars.NewLine & lblRegiserId.Text & " already exists"
            Else
                If Not intFormState = eFormState.statNew And objRegi Is Nothing Then
                    strErrMsg &= ControlChars.NewLine & lblRegiserId.Text & " doesnt exists"
                End If
            End If

        End If
        ' ID errors are checked first, so the ID field gets focus whenever it fails.
        If strErrMsg <> "" Then txtRegisterId.Focus()

        If Trim(txtRegisterDesc.Text) = "" Then
            ' Focus moves here only if no earlier check failed, so the earliest failing field
            ' keeps it.
            If strErrMsg = "" Then txtRegisterDesc.Focus()
            strErrMsg &= ControlChars.NewLine & "Register Description is required"
        End If

        ' IsNumeric returns False for empty text, so a blank current balance also fails, even in
        ' modes where the field is disabled.
        If Not IsNumeric(txtCurBal.Text) Then
            If strErrMsg = "" Then txtCurBal.Focus()
            strErrMsg &= ControlChars.NewLine & "Current Balance of the register should be numeric."
        End If

        strMesg = fnValidateStore(txtStoreNo.Text, objStore, False, True)
        If strMesg <> "" Then
            If strErrMsg = "" Then txtStoreNo.Focus()
            strErrMsg &= ControlChars.NewLine & strMesg
        End If

        If strErrMsg <> "" Then
            mesgHandler(strErrMsg, eMesgType.Blocking)
            Return (False)
        Else
            Return (True)
        End If
    End Function

    ''' <summary>
    ''' New mode builds a fresh register from the ID, an empty user and the typed balance; other
    ''' modes load the saved register, so its balance and user are kept.
    ''' </summary>
    Private Sub subSave()
        Dim intTenderBitmap As Integer
        Dim objRegister As clsRegister

        If intFormState = eFormState.statNew Then
            objRegister = New clsRegister()
            objRegister.RegisterId = Val(txtRegisterId.Text)
            objRegister.CurrentUser = ""  ' new register so no user
            objRegister.CurrentBalance = Val(txtCurBal.Text)
        Else
            objRegister = New clsRegister(Val(txtRegisterId.Text))
        End If

        objRegister.Description = Trim(txtRegisterDesc.Text)
        objRegister.RegisterType = enumRegisterType.getKey(cboRegisterType.SelectedItem)
        If intFormState = eFormState.statNew Then
            ' The store is written only for new registers; in other modes the loaded register's
            ' store stays as it was.
            objRegister.Store = Val(txtStoreNo.Text)
        End If

        ' Set Tender Bitmap
        intTenderBitmap = 0
        If chkTendCash.Checked Then intTenderBitmap = intTenderBitmap Or 1
        If chkTendCard.Checked Then intTenderBitmap = intTenderBitmap Or 2
        If chkTendCheque.Checked Then intTenderBitmap = intTenderBitmap Or 4
        If chkTendOther.Checked Then intTenderBitmap = intTenderBitmap Or 8
        objRegister.TenderBitmap = intTenderBitmap

        ' Save Printer Information
        If objRegister.RegisterType = clsRegister.eRegType.POS Then
            objRegister.UpsertPrinter(clsPrinter.ePrinterType.BillPrinter, cboBillPrinter.SelectedItem, cboBillTemplate.SelectedItem)
            objRegister.UpsertPrinter(clsPrinter.ePrinterType.PoPrinter, cboPOPrinter.SelectedItem, cboPOTemplate.SelectedItem)
            objRegister.UpsertPrinter(clsPrinter.ePrinterType.RtvPrinter, cboRTVPrinter.SelectedItem, cboRTVTemplate.SelectedItem)
            objRegister.UpsertPrinter(clsPrinter.ePrinterType.RcptPrinter, cboRcptPrinter.SelectedItem, cboRcptTemplate.SelectedItem)
            ' The general printer is stored with layout 0 because it has no template combo.
            objRegister.UpsertPrinter(clsPrinter.ePrinterType.GeneralPrinter, cboGeneralPrinter.SelectedItem, 0)
        End If

        If intFormState = eFormState.statDelete Then objRegister.Delete() Else objRegister.Save()
        ' If the saved register is the one this workstation runs as, the global current POS is
        ' replaced so later code sees the new settings.
        If objRegister.RegisterId = rv_global.CurPosId Then rv_global.CurPOS = objRegister
    End Sub

    Private Sub txtStoreNo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStoreNo.LostFocus
        Dim objStore As clsStore = Nothing
        ' An invalid store number leaves the typed text in place; only a valid store fills in its
        ' number and name.
        If fnValidateStore(txtStoreNo.Text, objStore, False, True) <> "" Then
            Exit Sub
        End If
        subShowStore(objStore)
    End Sub

    Private Sub subShowStore(ByVal objStore As clsStore)
        txtStoreNo.Text = objStore.Store
        txtStoreName.Text = objStore.StoreName
    End Sub

    Private Sub cmdRegisterLu_Click(sender As Object, e As EventArgs) Handles cmdRegisterLu.Click
        ' The lookup returns Nothing when no register is chosen, and the form is then left
        ' unchanged.
        Dim objReg As clsRegister = fnRegisterLookup()
        If objReg Is Nothing Then
            Exit Sub
        End If
        subShowRegister(objReg)
    End Sub

    Private Sub cboRegisterType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRegisterType.SelectedIndexChanged
        subSetPrintingPane()
    End Sub

    ''' <summary>
    ''' The printing pane is enabled only for a POS type in new or edit mode; for example, a POS
    ''' register in view mode, or a non-POS register in edit mode, gets a disabled pane.
    ''' </summary>
    Private Sub subSetPrintingPane()
        Dim intRegType As clsRegister.eRegType
        ' The selected display value is turned into its key, and Val makes it numeric for the
        ' comparison with eRegType.
        intRegType = Val(enumRegisterType.getKey(cboRegisterType.SelectedItem))
        If intRegType = clsRegister.eRegType.POS And (intFormState = eFormState.statEdit Or intFormState = eFormState.statNew) Then
            fraPrinting.Enabled = True
        Else
            fraPrinting.Enabled = False
        End If

    End Sub

    Private Sub cmdStoreLu_Click(sender As Object, e As EventArgs) Handles cmdStoreLu.Click
        Dim objStore As clsStore = fnStoreLookup()
        If objStore Is Nothing Then
            Exit Sub
        End If
        subShowStore(objStore)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
