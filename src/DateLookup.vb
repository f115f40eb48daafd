''' <summary>
''' A date-entry control that pairs a label, a text box and a lookup button. It rewrites the text
''' box in the display format after a lookup or when focus leaves the box. The Value property
''' converts between the text and a Date, and uses the default Date (Nothing) for blank or
''' unparseable text. Label and Squeeze move the text box and button relative to the label.
''' </summary>
Public Class DateLookup

    Private Sub cmdDateLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDateLu.Click
        Dim ldteDate As Date

        ldteDate = Nothing

        ' When fnValidateDate returns "", the parsed date seeds the lookup; otherwise the lookup
        ' opens with no starting date.
        If fnValidateDate(txtDate.Text, ldteDate, False, False, "Date") = "" Then
            ldteDate = fnDateLookup(ldteDate, Nothing, Nothing)
        Else
            ldteDate = fnDateLookup(Nothing, Nothing, Nothing)
        End If

        ' A default Date back from the lookup leaves the typed text untouched.
        If ldteDate = Nothing Then Exit Sub

        txtDate.Text = displayDate(ldteDate)

    End Sub

    Private Sub txtDate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.LostFocus
        Dim ldteDate As Date

        ldteDate = Nothing

        fnValidateDate(txtDate.Text, ldteDate, True, True, "Date")
        If ldteDate = Nothing Then Exit Sub

        txtDate.Text = displayDate(ldteDate)
    End Sub

    '=========================================== PROPERTIES =============================================
    Public Property Value() As Date
        Get
            If IsDate(txtDate.Text) Then
                ' IsDate has already confirmed the text parses, so the implicit string-to-Date
                ' conversion here succeeds.
                Return txtDate.Text
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Date)
            If Value = Nothing Then
                txtDate.Text = ""
            Else
                txtDate.Text = Format(Value, rv_global.DateDisplayFormat)
            End If
        End Set
    End Property
    Public Property Label() As String
        Get
            Return lblDate.Text
        End Get
        Set(ByVal Value As String)
            lblDate.Text = Value
            ' The text box sits a fixed 90 units right of the label's left edge, and the button
            ' sits 6 units past the text box's right edge.
            txtDate.Left = lblDate.Left + 90
            cmdDateLu.Left = txtDate.Left + txtDate.Width + 6
        End Set
    End Property

    '========================================== PUBLIC METHODS ============================================
    Public Sub Squeeze()
        ' Unlike the Label setter, this follows the label's actual width: a label at 10 with width
        ' 50 puts the text box at 66.
        txtDate.Left = lblDate.Left + lblDate.Width + 6
        cmdDateLu.Left = txtDate.Left + txtDate.Width + 6
    End Sub

End Class
