''' <summary>
''' Provides a generic report and lookup screen whose filters, columns, sort keys, fetching,
''' exporting and drill-down are all carried out by the attached clsGenReport object, while the form
''' routes its events to that object. showReport or showLookup must attach that object first, and
''' they set intInvokeMethod, which decides whether a grid double-click drills down or ends the
''' dialog. In lookup mode the caller reads getSelectedKey after ShowDialog returns; it yields a key
''' only after a double-click has set isLookupSelected and a row is still selected. Each lookup
''' button and each id textbox's LostFocus handler fills that id box and its description box through
''' a subShow helper, which blanks both boxes when given Nothing.
''' </summary>
Public Class frmGenReport
    ''' <summary>
    ''' Assigned only by showReport or showLookup; every fetch, export, filter and drill-down member
    ''' calls through it, so those members fail (usually landing in their ErrorHandler) if neither
    ''' show method has run.
    ''' </summary>
    Dim objGenReport As clsGenReport
    ''' <summary>
    ''' Starts as Report; showLookup switches it to Lookup and showReport sets it back, so one
    ''' instance can serve both modes.
    ''' </summary>
    Dim intInvokeMethod As eInvokeMethod = eInvokeMethod.Report
    Public Enum eInvokeMethod
        Lookup
        Report
    End Enum

    ''' <summary>
    ''' Prepares the report mode: it builds filters, columns and sort keys but does not display the
    ''' form, which is left to the caller, and it does not reset isLookupSelected.
    ''' </summary>
    Public Sub showReport(ByVal v_objGenReport As clsGenReport)
        On Error GoTo ErrorHandler
        objGenReport = v_objGenReport
        Call objGenReport.ShowFilters()
        Call objGenReport.ShowColumns()
        Call objGenReport.ShowSortKeys()
        intInvokeMethod = eInvokeMethod.Report
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' isLookupSelected is cleared before anything else so a stale selection from an earlier lookup
    ''' cannot leak into getSelectedKey. If the report has no lookup key, the error goes to
    ''' rvErrorHandler and the form is never shown.
    ''' </summary>
    Public Sub showLookup(ByVal v_objGenReport As clsGenReport, Optional ByVal xmlFilter As String = "")
        On Error GoTo ErrorHandler
        objGenReport = v_objGenReport
        isLookupSelected = False
        If objGenReport.isLookupAlso = False Then
            rvErrorHandler(ERROR_USER_DEFINED, "This report cannot be invoked as a lookup as we dont have any lookup key")
            Exit Sub
        End If
        Call objGenReport.ShowFilters()
        Call objGenReport.ShowColumns()
        Call objGenReport.ShowSortKeys()
        ' An empty xmlFilter skips pre-filling, and the filters stay as ShowFilters left them; a
        ' non-empty one is applied only after the filter, column and sort-key setup has run.
        If xmlFilter <> "" Then
            objGenReport.PopulateFilters(xmlFilter)
        End If
        ' Must be set before ShowDialog, because the double-click handler reads it while the
        ' dialog is open to decide between ending the lookup and drilling down.
        intInvokeMethod = eInvokeMethod.Lookup
        ' Hiding msAction removes its menu from the lookup dialog.
        msAction.Visible = False
        ' Blocks here until a double-click sets DialogResult or the form is closed; getSelectedKey
        ' is meant to be called after this returns.
        Me.ShowDialog()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmGenReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrorHandler
        ' Keeps both buttons a fixed distance from the bottom-right corner: at 800 by 600, Fetch
        ' goes to (520, 480) and Cancel to (650, 480), 130 pixels apart.
        cmdFetch.Location = New Point(Me.Width - 280, Me.Height - 120)
        cmdCancel.Location = New Point(Me.Width - 150, Me.Height - 120)
        ' Centres the title horizontally: a form 800 wide and a label 200 wide give Left = (800 -
        ' 200) / 2 = 300.
        lblTitle.Left = CInt((Me.Width - lblTitle.Width) / 2)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdPartyLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPartyLookup.Click
        On Error GoTo ErrorHandler
        Dim objParty As clsParty
        ' If the lookup returns Nothing, subShowParty clears both party boxes instead of keeping
        ' the old values.
        objParty = fnPartyLookup("", NULL_CODE)
        Call subShowParty(objParty)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' A Nothing party blanks both boxes; otherwise the id is written as text with its name beside
    ''' it.
    ''' </summary>
    Private Sub subShowParty(ByVal objParty As clsParty)
        On Error GoTo ErrorHandler
        If objParty Is Nothing Then
            txtPartyId.Text = ""
            txtPartyName.Text = ""
        Else
            txtPartyId.Text = CStr(objParty.Party_Id)
            txtPartyName.Text = objParty.Name
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Public Sub txtPartyId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyId.LostFocus
        On Error GoTo ErrorHandler
        Dim objParty As clsParty = Nothing
        Dim strTmpVar As String

        ' A non-empty return means the entry failed validation; the handler then exits without
        ' touching either box, so the typed text stays for the user to correct.
        strTmpVar = fnValidateParty(txtPartyId.Text, objParty, True, True, clsParty.ePartyType.Other)
        If strTmpVar <> "" Then Exit Sub

        Call subShowParty(objParty)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Public Sub txtSku_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        On Error GoTo ErrorHandler
        Dim objSku As clsProduct = Nothing
        Dim strTmpVar As String

        ' Called with a different first flag (False) from the party, account and reason
        ' validators; a non-empty message again leaves the boxes unchanged.
        strTmpVar = fnValidateSku(txtSku.Text, objSku, False, True)
        If strTmpVar <> "" Then Exit Sub


        Call subShowSku(objSku)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Has no error handler of its own, so any error here is caught by the calling handler's
    ''' ErrorHandler.
    ''' </summary>
    Private Sub subShowSku(ByVal objSku As clsProduct)
        If objSku Is Nothing Then
            txtSku.Text = ""
            txtSkuDesc.Text = ""
        Else
            txtSku.Text = CStr(objSku.SkuNo)
            txtSkuDesc.Text = objSku.longDesc
        End If
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        On Error GoTo ErrorHandler
        Dim objSku As clsProduct
        objSku = fnSkuLookup("")
        Call subShowSku(objSku)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdAcctCodeLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAcctCodeLookup.Click
        On Error GoTo ErrorHandler
        Dim objAcctMaster As AccountMaster
        objAcctMaster = fnAcctCodeLookup(False)
        Call subShowAcct(objAcctMaster)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub subShowAcct(ByVal objAcctMaster As AccountMaster)
        If objAcctMaster Is Nothing Then
            txtAcctCode.Text = ""
            txtAcctDesc.Text = ""
        Else
            txtAcctCode.Text = CStr(objAcctMaster.AcctCode)
            txtAcctDesc.Text = objAcctMaster.AcctDescription
        End If
    End Sub

    Public Sub txtAcctCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctCode.LostFocus
        On Error GoTo ErrorHandler
        Dim objAcctMaster As AccountMaster = Nothing
        Dim strTmpVar As String

        ' Same pattern as the party check: only an empty message lets the account code and
        ' description be rewritten.
        strTmpVar = fnValidateAcctCode(txtAcctCode.Text, objAcctMaster, True, True, False)
        If strTmpVar <> "" Then Exit Sub


        Call subShowAcct(objAcctMaster)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdReasonLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReasonLu.Click
        On Error GoTo ErrorHandler
        Dim objReason As clsReason
        ' The two filter flags are combined with Or, so the lookup is asked for both inventory and
        ' financial reasons at once.
        objReason = fnReasonLookup(clsReason.eReasonFilters.InventoryReasons Or clsReason.eReasonFilters.FinancialReason)
        Call subShowReaon(objReason)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub subShowReaon(ByVal objReason As clsReason)
        If objReason Is Nothing Then
            txtReason.Text = ""
            txtReasonDesc.Text = ""
        Else
            txtReason.Text = CStr(objReason.ReasonCode)
            txtReasonDesc.Text = objReason.ReasonDescription
        End If
    End Sub

    Public Sub txtReason_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReason.LostFocus
        On Error GoTo ErrorHandler
        Dim objReason As clsReason = Nothing
        Dim strTmpVar As String

        ' A non-empty message exits early, leaving the typed reason code in place.
        strTmpVar = fnValidateReasonCode(txtReason.Text, objReason, True, True)
        If strTmpVar <> "" Then Exit Sub

        Call subShowReaon(objReason)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Public Sub cmdDeptLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeptLu.Click
        On Error GoTo ErrorHandler
        Dim objDept As clsDepartment
        objDept = fnDepartmentLookup()
        Call subShowDept(objDept)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub subShowDept(ByVal objDept As clsDepartment)
        If objDept Is Nothing Then
            txtDept.Text = ""
            txtDeptDesc.Text = ""
        Else
            txtDept.Text = CStr(objDept.DeptId)
            txtDeptDesc.Text = objDept.DeptName
        End If
    End Sub

    Public Sub txtDept_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDept.LostFocus
        On Error GoTo ErrorHandler
        Dim objDept As clsDepartment = Nothing
        ' The return value is ignored here, so subShowDept always runs and writes whatever objDept
        ' holds afterwards, clearing both boxes if it is still Nothing.
        Call fnValidateDept(txtDept.Text, objDept, True, True)
        Call subShowDept(objDept)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdDiscountLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiscountLu.Click
        On Error GoTo ErrorHandler
        Dim objDiscount As clsDiscount
        objDiscount = fnDiscountLookup()
        Call subShowDiscount(objDiscount)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub subShowDiscount(ByVal objDiscount As clsDiscount)
        If objDiscount Is Nothing Then
            txtDiscountId.Text = ""
            txtDiscountDesc.Text = ""
        Else
            txtDiscountId.Text = CStr(objDiscount.DiscountId)
            txtDiscountDesc.Text = objDiscount.Description
        End If
    End Sub

    Public Sub txtDiscountId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscountId.LostFocus
        On Error GoTo ErrorHandler
        Dim objDiscount As clsDiscount = Nothing

        ' The message is ignored as with departments; the discount boxes are always rewritten from
        ' objDiscount after the call.
        Call fnValidateDiscountCode(txtDiscountId.Text, objDiscount, -1, True, True)

        Call subShowDiscount(objDiscount)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdPromoLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPromoLookup.Click
        On Error GoTo ErrorHandler
        Dim objPromotion As clsMasterProm
        objPromotion = fnPromoLookup()
        Call subShowPromotion(objPromotion)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub subShowPromotion(ByVal objPromotion As clsMasterProm)
        If objPromotion Is Nothing Then
            txtPromoId.Text = ""
            txtPromoDesc.Text = ""
        Else
            txtPromoId.Text = CStr(objPromotion.PromNum)
            txtPromoDesc.Text = objPromotion.PromDesc
        End If
    End Sub

    Public Sub txtPromoId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPromoId.LostFocus
        On Error GoTo ErrorHandler
        Dim objPromotion As clsMasterProm = Nothing

        ' Return value ignored; the promotion boxes always follow objPromotion, blank when it
        ' stays Nothing.
        Call fnValidatePromotion(txtPromoId.Text, objPromotion, True, True)

        subShowPromotion(objPromotion)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub
    Public Sub txtRegisterId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegisterId.LostFocus
        On Error GoTo ErrorHandler
        Dim objRegister As clsRegister = Nothing

        ' Return value ignored; the register boxes are rewritten from objRegister whether
        ' validation passed or not.
        Call fnValidateRegister(txtRegisterId.Text, objRegister, True, True)

        Call subShowRegister(objRegister)

        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub


    Private Sub subShowRegister(ByVal objRegister As clsRegister)
        If objRegister Is Nothing Then
            txtRegisterId.Text = ""
            txtRegisterDesc.Text = ""
        Else
            txtRegisterId.Text = CStr(objRegister.RegisterId)
            txtRegisterDesc.Text = objRegister.Description
        End If
    End Sub

    Private Sub cmdRegLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegLu.Click
        On Error GoTo ErrorHandler
        Dim objRegister As clsRegister = Nothing

        objRegister = fnRegisterLookup()
        Call subShowRegister(objRegister)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub frmGenReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Hides all nine lookup frames; it runs from the constructor, so every frame starts hidden,
    ''' and nothing in this form makes any of them visible again.
    ''' </summary>
    Private Sub subResetToOriginal()
        fraAcctCodeLu.Visible = False
        fraDeptLu.Visible = False
        fraDiscountLu.Visible = False
        fraPartyLookup.Visible = False
        fraPromotionLu.Visible = False
        fraRegisterLookup.Visible = False
        fraReasonLu.Visible = False
        fraSkuLookup.Visible = False
        fraInvTran.Visible = False
    End Sub
    Private Sub cmdFetch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFetch.Click
        On Error GoTo ErrorHandler
        FetchResults()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub
    ''' <summary>
    ''' Shared by the Fetch button and the Fetch menu item. Invalid filters stop it before any
    ''' query, and afterwards it leaves exactly the first row selected so drill-down and lookup
    ''' selection have a row to work on.
    ''' </summary>
    Public Sub FetchResults()
        If fnValidateInputs() = False Then
            Exit Sub
        End If
        objGenReport.ShowResults()
        ' Always deselects index 0 because each deselection removes that row from SelectedRows;
        ' the loop ends when the collection is empty.
        While grdResult.SelectedRows.Count > 0
            grdResult.SelectedRows(0).Selected = False
        End While
        ' An empty result leaves nothing selected, so a later getSelectedKey returns "" and
        ' subDrillDown returns at once.
        If grdResult.Rows.Count > 0 Then
            grdResult.Rows(0).Selected = True
        End If
        grdResult.Focus()
    End Sub
    ''' <summary>
    ''' ValidateFilters returns an empty string when the filters are acceptable; any other text is
    ''' shown as a blocking message and the fetch is refused.
    ''' </summary>
    Private Function fnValidateInputs() As Boolean
        Dim strTmpVar As String = ""
        strTmpVar = objGenReport.ValidateFilters()
        If strTmpVar <> "" Then
            mesgHandler(strTmpVar, eMesgType.Blocking)
            Return False
        End If
        Return True
    End Function
    Private Sub SaveToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        ' Exports only data that matches the current filters; if the filters changed since the
        ' last fetch, the user must fetch again first.
        If objGenReport.isDataChangedAfterLastFetch Then
            mesgHandler("Filter Criteria Changed after last fetch. Please click FETCH again.", eMesgType.Blocking)
            Exit Sub
        Else
            Call objGenReport.SaveToExcel()
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub PrintFormattedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintFormattedToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        If objGenReport.isDataChangedAfterLastFetch Then
            mesgHandler("Filter Criteria Changed after last fetch. Please click FETCH again.", eMesgType.Blocking)
            Exit Sub
        Else
            ' ExportToXML returns the path of the file it wrote, which is shown to the user.
            MsgBox("Data Saved to File : " & objGenReport.ExportToXML())
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        On Error GoTo ErrorHandler
        If objGenReport.isDataChangedAfterLastFetch Then
            mesgHandler("Filter Criteria Changed after last fetch. Please click FETCH again.", eMesgType.Blocking)
            Exit Sub
        Else
            Dim strFileName As String = objGenReport.ExportToText()
            ' The path is wrapped in double quotes so a file name containing spaces reaches
            ' Notepad as one argument.
            Dim processStarter As Process = Process.Start("notepad.exe", """" & strFileName & """")
        End If
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub
#Region "sku Trasaction Funtions"
    Public Sub txtInvTran_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvTran.LostFocus
        On Error GoTo ErrorHandler
        Dim objSkuTran As clsSkuTransaction = Nothing
        ' Like the department handler, the result is ignored and the boxes always follow
        ' objSkuTran.
        Call fnValidateSkuTran(txtInvTran.Text, objSkuTran, True, True)
        Call subShowSkuTran(objSkuTran)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' A Nothing transaction blanks both boxes; otherwise the code and description are copied in.
    ''' </summary>
    Private Sub subShowSkuTran(ByVal objSkuTran As clsSkuTransaction)
        If objSkuTran Is Nothing Then
            txtInvTran.Text = ""
            txtInvTranDesc.Text = ""
        Else
            txtInvTran.Text = CStr(objSkuTran.TranCode)
            txtInvTranDesc.Text = objSkuTran.Description
        End If
    End Sub

    Private Sub cmdInvtranLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvtranLu.Click
        On Error GoTo ErrorHandler
        Dim objSkuTran As clsSkuTransaction = Nothing
        objSkuTran = fnSkuTranLookup()
        subShowSkuTran(objSkuTran)
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub
#End Region
    ''' <summary>
    ''' A public pass-through with no error handler, so errors reach the caller; objGenReport must
    ''' already be attached.
    ''' </summary>
    Public Sub PopulateFilters(ByVal v_strFilterXml As String)
        objGenReport.PopulateFilters(v_strFilterXml)
    End Sub
    Private Sub grdResult_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdResult.CellDoubleClick
        ' In lookup mode a double-click ends the ShowDialog opened by showLookup. Setting
        ' DialogResult keeps the form and grid alive, so the caller can still read getSelectedKey
        ' afterwards. (Under Mono, Hide ended it without enabling the other windows again.)
        On Error GoTo ErrorHandler
        Select Case intInvokeMethod
            Case eInvokeMethod.Lookup
                ' The flag is set before the dialog ends; closing through Cancel leaves it False,
                ' and getSelectedKey then returns an empty string.
                isLookupSelected = True
                Me.DialogResult = DialogResult.OK

            Case eInvokeMethod.Report
                subDrillDown()
        End Select
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Needs a selected row; a drill-down report number of 0 means none is defined for that row,
    ''' and the user is told so. Otherwise the report number and the row's filter are handed to a
    ''' new clsDrillDown.
    ''' </summary>
    Private Sub subDrillDown()
        If grdResult.SelectedRows.Count <= 0 Then
            Exit Sub
        End If
        Dim intReportNo As Integer = objGenReport.getDrillDownReportNo()
        If intReportNo = 0 Then
            mesgHandler("No Drill-Down report available for this record", eMesgType.Informative)
            Exit Sub
        End If
        Dim strFilter As String = objGenReport.getDrillDownFilter()
        Dim objDrillDownRpt As clsDrillDown
        objDrillDownRpt = New clsDrillDown(intReportNo, strFilter)
    End Sub

    ''' <summary>
    ''' Cleared by showLookup and set only by a double-click in lookup mode; getSelectedKey uses it
    ''' to tell a real pick from a cancelled dialog.
    ''' </summary>
    Dim isLookupSelected As Boolean = False
    Public Function getSelectedKey() As String
        Dim strTmpVar As String = ""
        ' Outside lookup mode the error goes to rvErrorHandler before any key is read.
        If intInvokeMethod <> eInvokeMethod.Lookup Then rvErrorHandler(ERROR_USER_DEFINED, "This function can be invoked only when this screen is invoked as Lookup")
        ' A key is read only when a double-click chose a row and a row is still selected; in every
        ' other case the empty string is returned.
        If isLookupSelected = True And grdResult.SelectedRows.Count > 0 Then
            strTmpVar = objGenReport.getSelectedKey
        End If
        Return strTmpVar
    End Function

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Runs after InitializeComponent, because the frames it hides are created there.
        subResetToOriginal()
    End Sub


    Private Sub tsmiStartAfresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiStartAfresh.Click
        On Error GoTo ErrorHandler
        ' Hands resetting the report to objGenReport; the form itself changes nothing here.
        objGenReport.startAfresh()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub tsmiFetch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiFetch.Click
        On Error GoTo ErrorHandler
        ' Same path as the Fetch button, so validation and row selection behave identically.
        FetchResults()
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub

    Private Sub tsmiZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiZoomIn.Click
        On Error GoTo ErrorHandler
        ' Zoom only drills down in report mode; in lookup mode it does nothing, since a
        ' double-click there is used to pick a row.
        Select Case intInvokeMethod
            Case eInvokeMethod.Report
                subDrillDown()
        End Select
        Exit Sub
ErrorHandler:
        frmError.showForm()
    End Sub
End Class
