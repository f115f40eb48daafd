' Lists the transactions for one account code, optionally narrowed by party and a transaction date
' range, and adds a grid column for each entry-guide field. Lookup buttons and LostFocus handlers
' fill the text boxes through subShowParty and subShowAcctCode, and they reformat typed dates.
' cmdFetch_Click checks every input with fnValidateInputs and rebuilds the dynamic columns from
' the account's entry guide. It then loads the matching records and copies each record's XML
' element text into the columns of the same name. Double-clicking a row opens that transaction in
' frmEntryGuide inside the same MDI parent.
Imports System.Xml


Public Class rptGenExpenses

    ''' <summary>
    ''' Callers use this instead of Show so the report opens as a child window of mdiMain.
    ''' </summary>
    Public Sub showForm()

        Me.MdiParent = mdiMain
        Me.Show()

    End Sub

    Private Sub cmdPartyLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPartyLookup.Click

        Dim objParty As clsParty

        On Error GoTo Err_Hdlr

        ' A Nothing result means the lookup was dismissed, so the boxes keep their current
        ' contents. A chosen party moves focus on to the start date.
        objParty = fnPartyLookup("", NULL_CODE)
        If objParty Is Nothing Then Exit Sub

        Call subShowParty(objParty)
        txtTranDateFrom.Focus()

        Exit Sub

Err_Hdlr:
        ' Any runtime error in the handler jumps here and is reported through frmError; nothing is
        ' retried.
        frmError.showForm()

    End Sub

    Private Sub subShowParty(ByVal objParty As clsParty)

        txtPartyId.Text = objParty.Party_Id
        txtPartyName.Text = objParty.Name

    End Sub

    Private Sub cmdAcctCodeLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAcctCodeLookup.Click

        Dim objAcctMaster As AccountMaster

        On Error GoTo Err_Hdlr

        ' When a code is picked, focus moves to the party box, following the on-screen order
        ' account, party, dates.
        objAcctMaster = fnAcctCodeLookup(True)
        If objAcctMaster Is Nothing Then Exit Sub

        Call subShowAcctCode(objAcctMaster)
        txtPartyId.Focus()

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub txtAcctCode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcctCode.LostFocus

        Dim objAcctMaster As AccountMaster

        On Error GoTo Err_Hdlr

        objAcctMaster = Nothing
        ' A non-empty return is an error message, so the box keeps what the user typed and focus
        ' stays put. Only an empty return lets objAcctMaster, which starts as Nothing and is
        ' filled by the call, be shown.
        If fnValidateAcctCode(txtAcctCode.Text, objAcctMaster, False, True, True) <> "" Then Exit Sub

        Call subShowAcctCode(objAcctMaster)
        txtPartyId.Focus()

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub subShowAcctCode(ByVal objAcctMaster As AccountMaster)

        txtAcctCode.Text = objAcctMaster.AcctCode
        txtAcctDesc.Text = objAcctMaster.AcctDescription

    End Sub

    Private Sub cmdTranDateFromLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTranDateFromLu.Click

        Dim datTemp As Date

        On Error GoTo Err_Hdlr

        datTemp = Nothing
        ' If the box already holds a valid date, the picker opens on it; otherwise it opens with
        ' no starting date.
        If fnValidateDate(txtTranDateFrom.Text, datTemp, False, False, "Date") = "" Then
            datTemp = fnDateLookup(datTemp, Nothing, Nothing)
        Else
            datTemp = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        ' Nothing for a Date is its default value, which here marks a cancelled picker, so the box
        ' is left unchanged.
        If datTemp = Nothing Then
        Else
            txtTranDateFrom.Text = displayDate(datTemp)
            txtAcctCode.Focus()
        End If

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub cmdTranDateToLu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTranDateToLu.Click

        Dim datTemp As Date

        On Error GoTo Err_Hdlr

        datTemp = Nothing
        If fnValidateDate(txtTranDateTo.Text, datTemp, False, False, "Date") = "" Then
            datTemp = fnDateLookup(datTemp, Nothing, Nothing)
        Else
            datTemp = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        If datTemp = Nothing Then
        Else
            txtTranDateTo.Text = displayDate(datTemp)
            ' Like the start date picker, this sends focus back to the account code.
            txtAcctCode.Focus()
        End If

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub txtPartyId_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartyId.LostFocus

        Dim objParty As clsParty

        On Error GoTo Err_Hdlr

        objParty = Nothing
        ' Unlike the account code handler, a valid party does not move focus.
        If fnValidateParty(txtPartyId.Text, objParty, False, True, clsParty.ePartyType.Other) <> "" Then Exit Sub

        Call subShowParty(objParty)

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub txtTranDateFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDateFrom.LostFocus

        Dim datTranDate As Date

        On Error GoTo Err_Hdlr

        datTranDate = Nothing
        ' On a valid date the text is rewritten through displayDate, so every typed form ends up
        ' in one display format.
        If fnValidateDate(txtTranDateFrom.Text, datTranDate, False, True, "Start Tran Date") = "" Then
            txtTranDateFrom.Text = displayDate(datTranDate)
        End If

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub txtTranDateTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranDateTo.LostFocus

        Dim datTranDate As Date

        On Error GoTo Err_Hdlr

        datTranDate = Nothing
        If fnValidateDate(txtTranDateTo.Text, datTranDate, False, True, "End Tran Date") = "" Then
            txtTranDateTo.Text = displayDate(datTranDate)
        End If

        Exit Sub

Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Sub cmdFetch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFetch.Click

        Dim inxCol As Integer
        Dim intPartyId As Integer = 0
        Dim datTranDateFrom As New Date()
        Dim datTranDateTo As New Date()
        Dim intRow As Integer
        Dim objXmlNameTable As NameTable
        Dim objNsmgr As XmlNamespaceManager
        Dim objXmlParserContext As XmlParserContext
        Dim objEgControl As clsEgControl
        Dim objEgReport As clsEgReport
        Dim objEntryGuide As clsEntryGuide
        Dim objEgCol As DataGridViewColumn
        Dim objXmlTextReader As XmlTextReader
        Dim strXmlNodeName As String = ""
        Dim strValue As String = ""

        On Error GoTo Err_Hdlr

        ' The namespace manager maps the entryGuide prefix so each record's XML fragment can use
        ' that prefix without declaring it.
        objXmlNameTable = New NameTable
        objNsmgr = New XmlNamespaceManager(objXmlNameTable)
        objNsmgr.AddNamespace("entryGuide", "urn:sample")
        objXmlParserContext = New XmlParserContext(Nothing, objNsmgr, Nothing, XmlSpace.None)

        ' Validation runs before the grid is touched, so a failed check leaves the previous
        ' results on screen.
        If fnValidateInputs() = False Then
            Exit Sub
        End If

        'Clear rows and remove dynamically added columns
        grdEgDetails.Rows.Clear()
        ' The loop runs backwards because each removal shifts the later indexes. Only columns
        ' named with the egCol prefix go; the fixed columns such as colTranNo stay.
        For inxCol = grdEgDetails.ColumnCount - 1 To 0 Step -1
            objEgCol = grdEgDetails.Columns(inxCol)
            If objEgCol.Name.StartsWith("egCol") Then
                grdEgDetails.Columns.Remove(objEgCol)
            End If
        Next

        'Load new columns
        objEntryGuide = New clsEntryGuide(Val(txtAcctCode.Text))
        ' Each entry-guide control gets one column named egCol plus its Name, headed by its
        ' LongDesc. Colour details and remarks get no column, so their XML values are dropped
        ' later by the Contains check.
        For Each objEgControl In objEntryGuide.colControls
            Select Case objEgControl.ControlType
                Case clsEgControl.eControlTypes.Colour_Details : GoTo Skip
                Case clsEgControl.eControlTypes.Remarks_Entry : GoTo Skip
                Case clsEgControl.eControlTypes.Amount_Entry
                    grdEgDetails.Columns.Add("egCol" & objEgControl.Name, objEgControl.LongDesc)
                    grdEgDetails.Columns("egCol" & objEgControl.Name).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case Else
                    grdEgDetails.Columns.Add("egCol" & objEgControl.Name, objEgControl.LongDesc)
            End Select
Skip:
        Next

        'Get records and populate rows
        If IsNumeric(txtPartyId.Text) = True Then
            ' Party and dates are optional. A blank or non-numeric party id stays 0, and a blank
            ' or invalid date stays at the Date default; these values go to getEgRecords as they
            ' are.
            intPartyId = Val(txtPartyId.Text)
        End If
        If IsDate(txtTranDateFrom.Text) = True Then
            datTranDateFrom = CDate(txtTranDateFrom.Text)
        End If
        If IsDate(txtTranDateTo.Text) = True Then
            datTranDateTo = CDate(txtTranDateTo.Text)
        End If
        For Each objEgReport In clsEgReport.getEgRecords(Val(txtAcctCode.Text), intPartyId, datTranDateFrom, datTranDateTo)
            intRow = grdEgDetails.Rows.Add()
            With grdEgDetails.Rows(intRow)
                .Cells(colTranNo.Index).Value = objEgReport.TranNo
                .Cells(colTranDate.Index).Value = objEgReport.TranDate
                .Cells(colPartyId.Index).Value = objEgReport.PartyId
                .Cells(colPartyName.Index).Value = objEgReport.PartyName
                .Cells(colAmount.Index).Value = objEgReport.Amount
                ' Each record's xmlData is parsed as an element fragment using the shared parser
                ' context.
                objXmlTextReader = New XmlTextReader(objEgReport.xmlData, XmlNodeType.Element, objXmlParserContext)
                ' Clearing the resolver stops the reader from resolving any external resource
                ' named in the data.
                objXmlTextReader.XmlResolver = Nothing
                While objXmlTextReader.Read()
                    ' The name of the latest start element is remembered, and the next node that
                    ' has a value is written to the column of that name. For example, an element
                    ' Qty with text 5 puts "5" in column egColQty, if that column exists.
                    If objXmlTextReader.IsStartElement() = True Then
                        strXmlNodeName = objXmlTextReader.Name
                    Else
                        If objXmlTextReader.HasValue = True Then
                            If grdEgDetails.Columns.Contains("egCol" & strXmlNodeName) = True Then
                                .Cells("egCol" & strXmlNodeName).Value = objXmlTextReader.Value
                            End If
                        End If
                    End If
                End While
            End With
        Next

        Exit Sub
Err_Hdlr:
        frmError.showForm()

    End Sub

    Private Function fnValidateInputs() As Boolean

        Dim strTemp As String = ""
        Dim strError As String
        Dim objAcctMaster As AccountMaster = Nothing
        Dim objParty As clsParty = Nothing
        Dim datTranDate As Date = Nothing

        'Validate Account Code
        strError = fnValidateAcctCode(txtAcctCode.Text, objAcctMaster, False, False, False)
        If strError <> "" Then
            If strTemp = "" Then
                txtAcctCode.Focus()
            End If
            ' Each message is prefixed with a line break, so the combined text begins with one.
            strTemp = strTemp & vbCrLf & strError
        End If

        'Validate Party Id
        strError = fnValidateParty(txtPartyId.Text, objParty, True, False, clsParty.ePartyType.Other)
        If strError <> "" Then
            If strTemp = "" Then
                txtPartyId.Focus()
            End If
            strTemp = strTemp & vbCrLf & strError
        End If

        'From Tran Date
        strError = fnValidateDate(txtTranDateFrom.Text, datTranDate, True, False, "Tran Date - Start")
        If strError <> "" Then
            If strTemp = "" Then
                txtTranDateFrom.Focus()
            End If
            strTemp = strTemp & vbCrLf & strError
        End If

        'To Tran Date
        strError = fnValidateDate(txtTranDateTo.Text, datTranDate, True, False, "Tran Date - End")
        If strError <> "" Then
            If strTemp = "" Then
                txtTranDateTo.Focus()
            End If
            strTemp = strTemp & vbCrLf & strError
        End If

        'Notify user of errors (if any)
        If strTemp <> "" Then
            Call mesgHandler(strTemp, eMesgType.Blocking)
            Return False
        End If

        Return True

    End Function

    Private Sub grdEgDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEgDetails.CellDoubleClick

        Dim intTranNo As Integer
        Dim objAcctTran As clsAccountTran
        Dim objEntryGuide As frmEntryGuide

        ' The transaction comes from the first selected row, not from the clicked cell's row
        ' index; with no row selected nothing happens.
        If grdEgDetails.SelectedRows.Count = 0 Then Exit Sub

        intTranNo = CInt(grdEgDetails.SelectedRows(0).Cells(colTranNo.Index).Value)
        ' The transaction number in the first fixed column identifies the record loaded for the
        ' entry guide form.
        objAcctTran = New clsAccountTran(intTranNo, True)

        objEntryGuide = New frmEntryGuide
        ' The entry guide form is opened as another child of mdiMain.
        objEntryGuide.MdiParent = mdiMain
        objEntryGuide.showEntryGuide(objAcctTran)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
