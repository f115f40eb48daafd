''' <summary>
''' A Windows Forms MDI child screen that lists VAT transactions in a grid, filters the rows by
''' year, month and type, and posts new transactions. showForm checks access, loads the transaction
''' codes into the filter and entry combos and into a code/description map, and then fills the grid
''' through subPopulateGrid, which also sets the net due amount. Each filter combo calls
''' subRefreshGrid, which only hides or shows rows that are already loaded. Adding a transaction
''' runs fnPostVatTran inside a database transaction, then reloads the grid and reapplies the
''' filters. Tenders gathered through cmdTender stay in colTenders between clicks.
''' </summary>
Public Class frmVatTran
    ''' <summary>
    ''' Sentinel placed first in the filter combos. subRefreshGrid treats it as no filter for type,
    ''' and for year it fails IsNumeric, so the year filter stays 0.
    ''' </summary>
    Const strAll As String = "All"

    Dim gcolVatTrans As Collection
    ''' <summary>
    ''' Passed back into fnTendersGet on each tender click, so the previous set is the starting
    ''' point. cboTranType_SelectedIndexChanged clears it when a non-monitory type is chosen.
    ''' </summary>
    Dim colTenders As New Collection
    ''' <summary>
    ''' Maps the code string to the description, so that a description picked in a combo can be
    ''' turned back into a code with getKey.
    ''' </summary>
    Dim enumVatTranCode As clsEnumerate = Nothing
    ''' <summary>
    ''' Keyed by the code as a string, because subPopulateGrid and the type combo handler index it
    ''' with a string key.
    ''' </summary>
    Dim gcolVatTranCodes As Collection


    Public Sub showForm()
        ' Checked before anything is loaded. Without access the form is never shown or filled.
        If Not rv_global.isUserHasAccess(Me.Name, clsUserAccess.eAccessTypes.Any) Then
            mesgHandler("You do not have Access Permissions to view this screen.", eMesgType.Blocking)
            Exit Sub
        End If

        Me.MdiParent = mdiMain
        Me.Show()

        ' Added first, so index 0 of the type filter means every type.
        cboFilterType.Items.Add(strAll)
        'Populate Tran enum
        gcolVatTranCodes = clsVatTranMaster.getAllVatTranCodes()

        Dim objVatTranMaster As clsVatTranMaster
        For Each objVatTranMaster In gcolVatTranCodes
            cboFilterType.Items.Add(objVatTranMaster.Description)
            If enumVatTranCode Is Nothing Then
                enumVatTranCode = New clsEnumerate( _
                                    CStr(objVatTranMaster.VatTranCode), _
                                    objVatTranMaster.Description)
            Else
                enumVatTranCode.Add(CStr(objVatTranMaster.VatTranCode), _
                                    objVatTranMaster.Description)
            End If

            ' System-owned codes still reach the filter combo and the map, but are left out of the
            ' entry combo, so they can be listed but not entered by hand.
            If objVatTranMaster.isSystemOwned Then
                Continue For
            End If
            cboTranType.Items.Add(objVatTranMaster.Description)
        Next

        gcolVatTrans = New Collection

        cboFilterYear.Items.Clear()
        cboFilterYear.Items.Add(strAll)

        ' Makes sure the current year can be chosen even when no stored transaction falls in it.
        If Not cboVatYear.Items.Contains(CStr(Today.Year)) Then
            cboVatYear.Items.Add(CStr(Today.Year))
        End If

       
        ' The grid is filled while the filter combos still have no selection, so subRefreshGrid
        ' exits early. Setting cboTranType to index 0 then fires its handler, which needs at least
        ' one non-system code to exist.
        Call subPopulateGrid()
        cboTranType.SelectedIndex = 0

        ' The filter month combo holds integers while the entry month combo holds strings, so the
        ' string selection made further down matches the entry combo.
        For i As Integer = 1 To 12
            cboFilterMonth.Items.Add(i)
            cboMonth.Items.Add(CStr(i))
        Next

        ' Each assignment fires subRefreshGrid, which exits while any filter index is still -1.
        ' Only the last assignment actually filters, and it uses whatever item sits at index 0 of
        ' each combo.
        cboFilterYear.SelectedIndex = 0
        cboFilterMonth.SelectedIndex = 0
        cboFilterType.SelectedIndex = 0

        cboVatYear.SelectedItem = CStr(Today.Year)
        cboMonth.SelectedItem = CStr(Today.Month)


    End Sub
    ''' <summary>
    ''' Rebuilds every grid row from the stored transactions. Payment-type amounts are subtracted
    ''' from all other amounts. For example, dues of 500 and 200 with a payment of 300 show 400.
    ''' </summary>
    Private Sub subPopulateGrid()
        Dim dblTotalPayment As Double = 0.0
        Dim dblTotalDue As Double = 0.0

        grdVatTran.Rows.Clear()

        gcolVatTrans = clsVatTran.getAllVatTransactions()
       
        For Each objVatTran As clsVatTran In gcolVatTrans
            Dim objVatTranMaster As clsVatTranMaster
            ' Looks up the code's master record by its string key. A transaction whose code is not
            ' in the collection raises an error here.
            objVatTranMaster = gcolVatTranCodes(CStr(objVatTran.TranCode))
            If (objVatTranMaster.TranType = clsVatTranMaster.eTranType.Payment) Then
                dblTotalPayment += objVatTran.Amount
            Else
                dblTotalDue += objVatTran.Amount
            End If


            With grdVatTran
                Dim tmpIndex As Integer
                Dim currentRow As DataGridViewRow
                tmpIndex = .Rows.Add()
                currentRow = .Rows.Item(tmpIndex)

                'VatYear 
                currentRow.Cells.Item(colYear.Index).Value = objVatTran.Year
                'VatMonth
                currentRow.Cells.Item(colMonth.Index).Value = objVatTran.Month
                'VatTranCodeDesc
                currentRow.Cells.Item(colType.Index).Value = objVatTranMaster.Description
                'VatTransDate 
                currentRow.Cells.Item(colTranDate.Index).Value = objVatTran.TranDate
                'VatPartyId 
                currentRow.Cells.Item(colParty.Index).Value = objVatTran.PartyId
                'VatTransRefNo 
                currentRow.Cells.Item(colRefNo.Index).Value = objVatTran.RefNo
                'VatTransAmount 
                currentRow.Cells.Item(colAmount.Index).Value = objVatTran.Amount
                'VatTransNarration
                currentRow.Cells.Item(colNarration.Index).Value = objVatTran.Narration
                'VatTranNo
                currentRow.Cells.Item(colVatTranNo.Index).Value = objVatTran.VatTranNo

                currentRow = Nothing
            End With

            ' Only years that have data, plus "All", reach the filter combo. The entry year combo
            ' also keeps the current year added by showForm.
            If Not cboFilterYear.Items.Contains(CStr(objVatTran.Year)) Then
                cboFilterYear.Items.Add(CStr(objVatTran.Year))
            End If

            If Not cboVatYear.Items.Contains(CStr(objVatTran.Year)) Then
                cboVatYear.Items.Add(CStr(objVatTran.Year))
            End If
        Next
        ' subGetTender reads this text back with Val as the due amount passed to the tender
        ' dialog.
        txtDueAmount.Text = Format(dblTotalDue - dblTotalPayment, CURRENCY_FORMAT)
    End Sub

    Private Sub cmdTender_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdTender.Click
        Call subGetTender()
    End Sub
    ''' <summary>
    ''' Opens the tender dialog with the net due amount and any typed amount, then writes the tender
    ''' total into the amount box. For example, cash 100 plus a non-cash tender of 50 gives 150, and
    ''' the box is disabled so the total stays tied to the tenders.
    ''' </summary>
    Private Sub subGetTender()
        Dim dblCooperationAmount As Double = 0
        If IsNumeric(txtAmount.Text) Then
            ' Non-numeric or empty text leaves the typed amount at 0.
            dblCooperationAmount = Val(txtAmount.Text)
        End If
        colTenders = fnTendersGet(colTenders, _
                                  "VAT Department", _
                                  Val(txtDueAmount.Text), _
                                  dblCooperationAmount, False)
        ' STANDALONE Tender
        Dim dblTotal As Double = 0.0
        Dim tmpTender As clsTender
        ' Starts True, so an empty tender list leaves the box enabled showing zero.
        Dim blnIsCashOnly As Boolean = True

        For Each tmpTender In colTenders
            dblTotal += tmpTender.Amount
            If tmpTender.TenderType <> clsTender.eTenderType.Cash Then
                blnIsCashOnly = False
            End If
        Next

        txtAmount.Text = Format(dblTotal, CURRENCY_FORMAT)
        txtAmount.Enabled = blnIsCashOnly

    End Sub

    Private Sub frmVatTran_Load(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same party text is passed to fnTendersGet as the payee.
        txtPartyDesc.Text = "VAT Department"
    End Sub

    Private Sub subResetEditRegion()

        txtRefNo.Clear()
        txtAmount.Clear()
        txtNarration.Clear()

    End Sub

    ''' <summary>
    ''' Order is start transaction, post, reload, commit. Any error jumps to the handler, which
    ''' shows the error form and rolls back. A failed validation returns False and commits a
    ''' transaction that made no changes.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) _
                             Handles cmdAdd.Click
        On Error GoTo ErrorHandler
        rv_global.StartTransaction()

        If fnPostVatTran() Then
            subResetEditRegion()
            ' The reload brings every row back visible, so the filters must be applied again.
            subPopulateGrid()
            subRefreshGrid()
        End If

        rv_global.CommitTransaction()

        Exit Sub
ErrorHandler:
        frmError.showForm()
        rv_global.RollbackTransaction()
    End Sub
    ''' <summary>
    ''' Collects every validation message into one block. Focus goes only to the first failing
    ''' field, because focus is set only while the message is still empty.
    ''' </summary>
    Private Function fnValidateEditRegion() As Boolean
        Dim strErrMesg As String = ""
        Dim strMesg As String = ""
        Dim tmpTransDate As Date
        
        tmpTransDate = Nothing
        strMesg = fnValidateDate(txtTranDate.Text, _
                                            tmpTransDate, _
                                            False, _
                                            False, _
                                            lblTranDate.Text)
        If strMesg <> "" Then
            If strErrMesg = "" Then
                txtTranDate.Focus()
            End If
            strErrMesg = strErrMesg & vbCrLf & strMesg
        End If

        Dim strAmt As String = ""
        strMesg = fnValidateNumeric(txtAmount.Text, _
                            strAmt, _
                            CURRENCY_FORMAT, _
                            lblAmount.Text, _
                            False, False)
        If strMesg <> "" Then
            If strErrMesg = "" Then
                txtAmount.Focus()
            End If
            strErrMesg = strErrMesg & vbCrLf & strMesg
        End If

        If strErrMesg = "" Then
            Return True
        Else
            mesgHandler(strErrMesg, eMesgType.Blocking)
            Return False
        End If

    End Function
    ''' <summary>
    ''' Validates the inputs, parses the date again, builds the transaction from the entry controls
    ''' and saves it. It returns True only after Save.
    ''' </summary>
    Private Function fnPostVatTran() As Boolean
        Dim tmpTransDate As Date
        tmpTransDate = Nothing
        If Not fnValidateEditRegion() Then
            Return False
        End If

        ' The parsed date from validation stays local to fnValidateEditRegion, so it is parsed
        ' again here to get its value. A failure raises a user-defined error, which cmdAdd_Click
        ' turns into a rollback.
        If fnValidateDate(txtTranDate.Text, _
                          tmpTransDate, _
                          False, _
                          False, _
                          lblTranDate.Text) <> "" Then
            rvErrorHandler(ERROR_USER_DEFINED, "Tran date invalid")
        End If

        ' The chosen description is mapped back to its code string and converted with Val. The
        ' location comes from rv_global.CurWhId.
        Dim objNewVatTran As clsVatTran = New clsVatTran(Val(enumVatTranCode.getKey( _
                                                                 cboTranType.SelectedItem)), _
                                                          rv_global.CurWhId)
        With objNewVatTran
            .PartyId = -2
            .RefNo = txtRefNo.Text
            .Narration = txtNarration.Text
            .Year = Val(cboVatYear.SelectedItem)
            .Month = Val(cboMonth.SelectedItem)
            .TranDate = tmpTransDate
            Dim cobjVatTranMaster As New clsVatTranMaster(.TranCode)
            ' Monitory codes take their amount from the tenders, fitted to the typed amount. Other
            ' codes store the typed amount directly.
            If cobjVatTranMaster.isMonitory Then
                ' A False result leaves the function with the default return of False, so
                ' cmdAdd_Click skips the reset and reload.
                If Not fnFixTender(colTenders, Val(txtAmount.Text)) Then
                    'Tag: Cancel
                    Exit Function
                End If

                .Tenders = colTenders
            Else
                .Amount = Val(txtAmount.Text)
            End If

            ' Runs inside the transaction opened by cmdAdd_Click, so a later error undoes it.
            .Save()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Hides each row that fails any active filter. Year and month 0 mean no filter. For example,
    ''' with year 2023 and type All, a 2022 row is hidden whatever its type.
    ''' </summary>
    Public Sub subRefreshGrid()
        Dim intFilterMonth As Integer
        Dim intFilterYear As Integer
        Dim strFilterType As String

        intFilterYear = 0
        intFilterMonth = 0

        ' Exits while any combo has no selection, which is the case during showForm setup.
        If cboFilterYear.SelectedIndex < 0 Then
            Exit Sub
        End If

        If cboFilterMonth.SelectedIndex < 0 Then
            Exit Sub
        End If

        If cboFilterType.SelectedIndex < 0 Then
            Exit Sub
        End If

        If IsNumeric(cboFilterYear.SelectedItem) Then
            intFilterYear = Val(cboFilterYear.SelectedItem)
        End If

        If IsNumeric(cboFilterMonth.SelectedItem) Then
            intFilterMonth = Val(cboFilterMonth.SelectedItem)
        End If

        strFilterType = cboFilterType.SelectedItem

        ' Every row is re-evaluated, so a row hidden earlier reappears when the filters widen.
        For i As Integer = 0 To grdVatTran.RowCount - 1
            Dim blnRowVisible As Boolean

            blnRowVisible = True

            'Filter out the Year
            If (intFilterYear <> grdVatTran.Item(colYear.Index, i).Value And _
                intFilterYear <> 0) Then
                blnRowVisible = False
            End If

            ' Filter out the Month
            If (intFilterMonth <> grdVatTran.Item(colMonth.Index, i).Value And _
                intFilterMonth <> 0) Then
                blnRowVisible = False
            End If

            ' Filter out the Type
            If (strFilterType <> grdVatTran.Item(colType.Index, i).Value And _
                strFilterType <> strAll) Then
                blnRowVisible = False
            End If
            grdVatTran.Rows(i).Visible = blnRowVisible
        Next
    End Sub

    ''' <summary>
    ''' A monitory type enables the tender button. Otherwise the button is disabled, a single cash
    ''' tender is kept, and any other tender set is cleared and the amount reset to zero. For
    ''' example, two tenders are always cleared.
    ''' </summary>
    Private Sub cboTranType_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                 Handles cboTranType.SelectedIndexChanged

        Dim objVatTranMaster As clsVatTranMaster = gcolVatTranCodes( _
                                                        enumVatTranCode.getKey( _
                                                        cboTranType.SelectedItem))

        If objVatTranMaster.isMonitory Then
            cmdTender.Enabled = True
            Exit Sub
        End If

        Select Case colTenders.Count
            ' With no tenders there is nothing to clear.
            Case 0

            Case 1
                Dim objTender As clsTender
                objTender = colTenders.Item(1)
                If objTender.TenderType <> clsTender.eTenderType.Cash Then
                    mesgHandler("This transaction is not monitory, clearing the tenders", eMesgType.Informative)
                    colTenders.Clear()
                    txtAmount.Text = Format(0, CURRENCY_FORMAT)
                End If
            Case Else
                mesgHandler("This transaction is not monitory, clearing the tenders", eMesgType.Informative)
                colTenders.Clear()
                txtAmount.Text = Format(0, CURRENCY_FORMAT)
        End Select
        cmdTender.Enabled = False
    End Sub

    Private Sub cboFilterYear_SelectedIndexChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles cboFilterYear.SelectedIndexChanged
        Call subRefreshGrid()
    End Sub

    Private Sub cboFilterMonth_SelectedIndexChanged(ByVal sender As System.Object, _
                                                    ByVal e As System.EventArgs) _
                                                    Handles cboFilterMonth.SelectedIndexChanged
        Call subRefreshGrid()
    End Sub
    Private Sub cboFilterType_SelectedIndexChanged(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) _
                                                   Handles cboFilterType.SelectedIndexChanged
        Call subRefreshGrid()
    End Sub

    ''' <summary>
    ''' When the date box loses focus, a valid date is rewritten in display form. Invalid text stays
    ''' as typed, for fnValidateEditRegion to report.
    ''' </summary>
    Private Sub txtTranDate_LostFocus(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles txtTranDate.LostFocus
        On Error GoTo ErrorHandler
        Dim datTransDate As Date
        datTransDate = Nothing

        If fnValidateDate(txtTranDate.Text, _
                          datTransDate, _
                          False, _
                          True, _
                          "Date") = "" Then
            txtTranDate.Text = displayDate(datTransDate)

        End If
        Exit Sub
ErrorHandler:

        frmError.showForm()
    End Sub

    ''' <summary>
    ''' The lookup starts from the typed date when it is valid, and otherwise opens without a
    ''' starting date.
    ''' </summary>
    Private Sub cmdTranDateLu_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles cmdTranDateLu.Click
        On Error GoTo ErrorHandler
        Dim datTransDate As Date = Nothing
        If fnValidateDate(txtTranDate.Text, _
                          datTransDate, _
                          False, _
                          False, _
                          "Date") = "" Then

            datTransDate = fnDateLookup(datTransDate)
        Else
            datTransDate = fnDateLookup()
        End If

        ' A Nothing date means no date was picked, so the box and focus stay as they are.
        If datTransDate <> Nothing Then
            txtTranDate.Text = displayDate(datTransDate)
            txtRefNo.Focus()
        End If

        Exit Sub
ErrorHandler:
        frmError.showForm()

    End Sub

    ''' <summary>
    ''' Closes the form without saving the entry fields.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


    
End Class
