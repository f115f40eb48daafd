''' <summary>
''' Runs the month-end profit and loss job for one warehouse and month. Load prefills the current
''' warehouse and the month holding the date two weeks back, and the calendar lookups can change the
''' dates. Start checks the fields through fnValidate, which returns the parsed dates. It then
''' confirms before overwriting a completed month and calls
''' clsProfitLossAccount.runMonthEndProfitLossAccount with the month, warehouse, dates and trimmed
''' description. Runtime errors go to frmError.
''' </summary>
Public Class frmProfitLossAccount

    Private Sub frmMonthendJob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dtMonthStart As Date = Today.AddDays(-14) ' Two weeks back
        ' Subtracting the day number less one lands on the 1st; a date on the 24th moves back 23
        ' days.
        Dim dtLastMonth As Date = dtMonthStart.Date.AddDays(-dtMonthStart.Day + 1) ' First day of that month
        ' The last day of that month (on or before the 14th, the previous month's last day).
        Dim dtMonthEnd As Date = dtLastMonth.AddMonths(1).AddDays(-1)

        txtWarehouse.Text = rv_global.CurWhId
        ' Four-digit year then zero-padded month, so March gives the year followed by "03".
        txtMonthNo.Text = CStr(dtMonthStart.Year) & Format(dtMonthStart.Month, "00")
        txtMonthStartDt.Text = displayDate(dtLastMonth)      ' First day of month
        txtMonthEndDt.Text = displayDate(dtMonthEnd)         ' Last day of month 

    End Sub


    Public Sub showForm()
        Me.Show()
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click


        Dim dtMonthStart As Date
        Dim dtMonthEnd As Date
        Dim iWhId As Integer
        Dim iMthNo As Integer

        On Error GoTo Err_

        ' fnValidate fills both dates through ByRef and has already shown its message when it
        ' fails.
        If Not fnValidate(dtMonthStart, dtMonthEnd) Then Exit Sub

        ' Implicit conversion from text; a value that cannot convert raises an error handled at
        ' Err_.
        iWhId = txtWarehouse.Text
        iMthNo = txtMonthNo.Text

        ' A completed month is rerun only after an explicit Yes; No exits before the run starts.
        If clsProfitLossAccount.isMonthEndProfitLossAccountCompleted(iMthNo, iWhId) Then
            Dim iResponse As Integer
            iResponse = mesgHandler("Monthend run for month " & iMthNo & " is already completed." & _
               vbCrLf & "Do you want to overwrite the previous data?", eMesgType.QuestionYesNo)
            If iResponse = vbNo Then
                Exit Sub
            End If
        End If

        lblWarning.Visible = True

        clsProfitLossAccount.runMonthEndProfitLossAccount(iMthNo, iWhId, dtMonthStart, dtMonthEnd, txtDescription.Text.Trim)

        lblWarning.Visible = False

        mesgHandler("Month end job is successful.", eMesgType.Blocking)
        Exit Sub
Err_:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Collects every message so all problems show at once; focus goes to the first failing field
    ''' only, since it is set while aMesg is still empty.
    ''' </summary>
    Private Function fnValidate(ByRef dtStartMth As Date, ByRef dtEndMth As Date) As Boolean

        Dim aMesg As String = ""
        Dim sMesg As String
        Dim sTmp As String = ""
        Dim curWarehouse As clsWarehouse = Nothing

        sMesg = fnValidateNumeric(txtMonthNo.Text, sTmp, "0", "Month No", False, False)
        If sMesg <> "" Then
            If aMesg = "" Then
                txtMonthNo.Focus()
            End If
            ' Each message is prefixed with a line break, so the combined text starts with an
            ' empty line.
            aMesg = aMesg & vbCrLf & sMesg
        End If

        sMesg = fnValidateWh(txtWarehouse.Text, curWarehouse, False, False)
        If sMesg <> "" Then
            If aMesg = "" Then
                txtWarehouse.Focus()
            End If
            aMesg = aMesg & vbCrLf & sMesg
        End If

        sMesg = fnValidateDate(txtMonthStartDt.Text, dtStartMth, False, False, lblMonthStartDt.Text)
        If sMesg <> "" Then
            If aMesg = "" Then
                txtMonthStartDt.Focus()
            End If
            aMesg = aMesg & vbCrLf & sMesg
        End If

        sMesg = fnValidateDate(txtMonthEndDt.Text, dtEndMth, False, False, lblMonthEndDate.Text)
        If sMesg <> "" Then
            If aMesg = "" Then
                txtMonthEndDt.Focus()
            End If
            aMesg = aMesg & vbCrLf & sMesg
        End If

        If aMesg <> "" Then
            mesgHandler(aMesg, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub cmdMonthStartLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonthStartLu.Click

        'display the calendar and get a Date. While in Lookup, check the current value in the text box.
        'Set default value to Today date.

        Dim dtTmp As Date = Today ' default value
        ' The calendar opens at the box's date when it parses, otherwise at today.
        If (IsDate(txtMonthStartDt.Text)) Then dtTmp = CDate(txtMonthStartDt.Text)

        dtTmp = fnDateLookup(dtTmp, Nothing, Nothing)
        ' A result equal to the default Date, which is what Nothing means for Date, counts as no
        ' selection and leaves the box unchanged.
        If dtTmp = Nothing Then Exit Sub

        txtMonthStartDt.Text = displayDate(dtTmp)
    End Sub

    Private Sub cmdMonthEndLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonthEndLu.Click
        Dim dtTmp As Date = Today ' default value

        If (IsDate(txtMonthEndDt.Text)) Then dtTmp = CDate(txtMonthEndDt.Text)
        dtTmp = fnDateLookup(dtTmp, Nothing, Nothing)
        If dtTmp = Nothing Then Exit Sub

        txtMonthEndDt.Text = displayDate(dtTmp)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


End Class
