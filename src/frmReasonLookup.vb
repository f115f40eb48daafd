' A modal lookup dialog for reason codes. When it loads, it clears its inputs and fills the grid
' with every reason that fnSearchReasonCode returns for the filter given to showForm. The search
' button refills the grid from the code and description typed in. OK, a double-click or Enter on a
' selected row closes the dialog as OK, and Cancel closes it as Cancel. Callers use showForm and
' then getSelectedReason.
Option Explicit On

Public Class frmReasonLookUp
    ''' <summary>
    ''' Rows are added with ReasonCode first, so column 0 holds the code that getSelectedReason
    ''' reads back.
    ''' </summary>
    Private Const colAcctCode As Integer = 0

    ''' <summary>
    ''' Set only by subHideMe. getSelectedReason returns Nothing unless this is True.
    ''' </summary>
    Public blnOkClick As Boolean = False

    Public intFilter As Integer = 1

    Public Sub showForm(ByVal v_intFilter As clsReason.eReasonFilters)
        ' This must be assigned before ShowDialog, because the Load handler that runs inside it
        ' searches with intFilter.
        intFilter = v_intFilter
        ShowDialog()
    End Sub

    Private Sub frmReasonLookUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnOkClick = False
        txtReasonCode.Text = ""
        txtReasonDesc.Text = ""
        grdReasonLookup.Rows.Clear()

        '-- Populate the grid with all reasons
        Call subShowAllReason()
    End Sub

    Private Sub subHideMe(ByVal v_blnOkClick As Boolean)
        blnOkClick = v_blnOkClick
        txtReasonCode.Focus()
        ' Assigning DialogResult on a modal form closes it, and ShowDialog returns this value to
        ' the caller.
        DialogResult = If(v_blnOkClick, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
    End Sub


    Public Function getSelectedReason() As clsReason
        If blnOkClick Then
            ' This assumes a selected row exists. Every path that sets blnOkClick to True first
            ' checks that SelectedRows.Count is greater than 0.
            Return New clsReason(CInt(grdReasonLookup.SelectedRows(0).Cells(colAcctCode).Value))
        Else
            Return Nothing
        End If

    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles cmdOk.Click
        If grdReasonLookup.SelectedRows.Count > 0 Then
            subHideMe(True)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles cmdCancel.Click
        subHideMe(False)
    End Sub

    Private Sub grdReasonLookup_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                                Handles grdReasonLookup.CellDoubleClick
        If grdReasonLookup.SelectedRows.Count > 0 Then
            subHideMe(True)
        End If
    End Sub


    Private Sub grdReasonLookup_KeyDown(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                                        Handles grdReasonLookup.KeyDown
        ' Both operands are evaluated because And does not short-circuit, which is harmless here.
        If e.KeyCode = Keys.Enter And grdReasonLookup.SelectedRows.Count > 0 Then
            subHideMe(True)
            ' Marking the key handled stops the grid's own Enter handling from running.
            e.Handled = True
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                Handles cmdSearch.Click
        On Error GoTo LocalErr

        '-- Declare variables
        Dim intReasonCode As Integer = NULL_CODE
        Dim strReasonDesc As String = ""
        Dim objReason As clsReason
        Dim colTemp As Collection

        '-- Get the filter data
        If IsNumeric(txtReasonCode.Text) Then
            ' Non-numeric input keeps NULL_CODE, the value subShowAllReason passes when listing all
            ' reasons.
            intReasonCode = CInt(Val(txtReasonCode.Text))
        End If
        strReasonDesc = Trim(txtReasonDesc.Text)

        colTemp = fnSearchReasonCode(intReasonCode, strReasonDesc, intFilter)

        ' If there is no match, the grid keeps its previous rows and only the message is shown.
        If colTemp Is Nothing Then
            mesgHandler("No matching Reason code found.", eMesgType.Informative)
            Exit Sub
        End If

        '-- Display the RecordSet
        With grdReasonLookup
            ' Old rows are removed first, so results from earlier searches are not mixed in.
            .Rows.Clear()
            For Each objReason In colTemp
                .Rows.Add(objReason.ReasonCode, objReason.ReasonDescription)
            Next

            '-- Set focus on the grid
            .Focus()
            '-- set the first row in grid as selected
            .Rows(0).Selected = True
        End With

        ' Without this exit, the normal path would fall into the error handler.
        Exit Sub
' Any runtime error in the search or grid fill jumps here.
LocalErr:
        '-- Run the default error handler
        frmError.showForm()
    End Sub

    '**************************************************************
    'Purpose: to show all the active reason 
    '
    'Inputs: none 
    'Retns: None
    'Date : Oct 7, 2006
    'Pre-req: Frm_load
    '**************************************************************
    Private Sub subShowAllReason()
        '-- Declare variables
        Dim colTemp As Collection = fnSearchReasonCode(NULL_CODE, "", intFilter)
        ' If the search returns Nothing, the grid stays empty, since Load has already cleared it.
        Dim objReason As clsReason

        '-- Check if recordset is valid
        If colTemp Is Nothing Then Exit Sub


        '-- Display the RecordSet
        For Each objReason In colTemp
            With grdReasonLookup
                .Rows.Add(objReason.ReasonCode, objReason.ReasonDescription)
            End With
        Next objReason


    End Sub




End Class
