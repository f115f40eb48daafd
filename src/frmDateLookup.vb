Option Explicit On

Public Class frmDateLookup

    Private blnOkClick As Boolean = False

    ''' <summary>
    ''' Shows the calendar modally on v_default_date. The range is widened to take in the default
    ''' date, because callers often pass only a default that may lie outside it.
    ''' </summary>
    Public Sub showForm(ByVal v_default_date As Date, ByVal v_min_date As Date, ByVal v_max_date As Date)
        blnOkClick = False
        If v_min_date > v_default_date Then v_min_date = v_default_date
        If v_max_date < v_default_date Then v_max_date = v_default_date
        calDate.MinDate = DateTimePicker.MinimumDateTime
        calDate.MaxDate = DateTimePicker.MaximumDateTime
        calDate.SetDate(v_default_date.Date)
        calDate.MinDate = v_min_date.Date
        calDate.MaxDate = v_max_date.Date
        ShowDialog()
    End Sub

    ''' <summary>
    ''' The picked date, or Nothing (Date.MinValue) when the dialog was cancelled.
    ''' </summary>
    Public Function getSelectedDate() As Date
        If blnOkClick Then
            Return calDate.SelectionStart.Date
        Else
            Return Nothing
        End If
    End Function

    Private Sub subHideMe(ByVal v_blnOkClick As Boolean)
        blnOkClick = v_blnOkClick
        DialogResult = If(v_blnOkClick, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        subHideMe(True)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        subHideMe(False)
    End Sub

    Private Sub calDate_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calDate.DateSelected
        subHideMe(True)
    End Sub
End Class
