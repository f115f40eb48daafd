''' <summary>
''' Holds one entry-guide field: its layout, default data and validation rule, plus the label and
''' input control built for it. Renew creates the label and a TextBox, ComboBox or CheckBox from
''' ControlType, and it must run before Value or Validate touch objControl. Value turns the
''' control's state into a string and back, so fields can be saved and reloaded as text. Validate
''' takes that string through the mandatory, numeric and query checks in turn.
''' </summary>
Public Class clsEgControl

    ''' <summary>
    ''' Horizontal gap between a label and its control: a field at pos_x 200 gets its label at x
    ''' 110, on the same row.
    ''' </summary>
    Private Const LABEL_OFFSET As Integer = 90

    ' Report-column kinds of a field; only an amount (numeric) field is right-aligned.
    Public Enum eControlTypes
        Colour_Details = 6
        Remarks_Entry = 7
        Amount_Entry = enumControlType.ctlNumTextBox
    End Enum

    Public objLabel As Label
    ''' <summary>
    ''' Typed Object, so members such as Multiline, Items or Checked are resolved at run time for
    ''' whichever control Renew made.
    ''' </summary>
    Public objControl As Object
    Public ControlType As enumControlType
    Public Name As String
    Public pos_x As Integer
    Public pos_y As Integer
    Public Length As Integer
    Public DataDefault As String
    Public LongDesc As String

    Public Width As Integer
    Public Height As Integer

    ''' <summary>
    ''' Query run by Validate after the text &lt;Name&gt; in it is replaced by the entered value; a
    ''' result with no rows marks the value invalid.
    ''' </summary>
    Public ValidateSql As String
    Public Mandatory As Boolean

    Private Const STR_TRUE As String = "True"
    Private Const STR_FALSE As String = "False"

    Public Function Renew() As Boolean

        ' Add the label
        objLabel = New Label
        objLabel.Text = LongDesc
        objLabel.Left = pos_x - LABEL_OFFSET
        objLabel.Location = New Point(pos_x - LABEL_OFFSET, pos_y)
        objLabel.AutoSize = True

        ' Depending on the data type, instantiate the object
        Select Case ControlType
            Case enumControlType.ctlDateTimePicker

                ' A date-picker field is drawn as a TextBox; a positive Height also makes it
                ' multiline and lets it accept Enter, while zero keeps the default size.
                objControl = New TextBox
                objControl.Text = DataDefault

                If Height > 0 Then
                    objControl.Height = Height
                    objControl.Multiline = True
                    objControl.AcceptsReturn = True
                End If

                If Width > 0 Then
                    objControl.Width = Width
                End If


            Case enumControlType.ctlNumTextBox
                objControl = New TextBox
                objControl.Text = DataDefault
                objControl.TextAlign = HorizontalAlignment.Right
                If Height > 0 Then
                    objControl.Height = Height
                End If
                If Width > 0 Then
                    objControl.Width = Width
                End If

            Case enumControlType.ctlDropDown
                objControl = New ComboBox
                objControl.DropDownStyle = ComboBoxStyle.DropDownList

                ' Load Items into ComboBox - Delimiter is a pipe '|'
                Dim arrItems() As String, strItem As String
                ' Example: DataDefault "Cash|Cheque" yields two items; none is selected, so Value
                ' is Nothing until the user picks one.
                arrItems = Split(DataDefault, "|")
                For Each strItem In arrItems
                    objControl.Items.Add(strItem)
                Next strItem

            Case enumControlType.ctlCheckBox

                ' Blank the label - the text will apperar next to the checkbox
                objLabel.Text = ""

                ' Create the checkbox
                objControl = New CheckBox
                objControl.Text = LongDesc

                ' Set values
                If DataDefault = STR_TRUE Then
                    objControl.Checked = True
                End If

        End Select

        ' Set properties        
        objControl.location = New Point(pos_x, pos_y)

    End Function

    Property Value() As String
        Get

            Value = ""

            Select Case ControlType
                Case enumControlType.ctlDateTimePicker
                    Value = objControl.Text

                Case enumControlType.ctlNumTextBox
                    Value = objControl.Text

                Case enumControlType.ctlDropDown
                    ' An unselected list yields Nothing, which Trim in Validate treats as empty,
                    ' so a mandatory drop-down with no choice fails.
                    Value = objControl.SelectedItem

                Case enumControlType.ctlCheckBox
                    If objControl.Checked = True Then
                        Value = STR_TRUE
                    Else
                        Value = STR_FALSE

                    End If
            End Select

        End Get

        Set(ByVal v_value As String)
            Select Case ControlType
                Case enumControlType.ctlDateTimePicker
                    objControl.Text = v_value

                Case enumControlType.ctlNumTextBox
                    objControl.Text = v_value

                Case enumControlType.ctlDropDown
                    objControl.SelectedItem = v_value

                Case enumControlType.ctlCheckBox
                    If v_value = STR_TRUE Then
                        objControl.Checked = True
                    Else
                        objControl.Checked = False
                    End If
            End Select

        End Set
    End Property

    ''' <summary>
    ''' Returns the first failing check's message, or an empty string when the field passes;
    ''' v_blnSetFocus moves focus to the failing control.
    ''' </summary>
    Public Function Validate(ByVal v_blnSetFocus As Boolean) As String
        On Error GoTo ErrHandler

        ' Check if Value has been entered, if mandatory
        Dim strValue As String, strMsg As String, strSql As String, rsTemp As ADODB.Recordset
        strValue = Value

        'Check for Mandatory
        If Mandatory = True And Trim(strValue) = "" Then
            strMsg = LongDesc & " is Mandatory"
            If v_blnSetFocus = True Then
                objControl.Focus()
            End If
            Return strMsg
        End If

        ' Check for numeric
        If ControlType = enumControlType.ctlNumTextBox And Trim(strValue) <> "" And IsNumeric(strValue) = False Then
            strMsg = LongDesc & " must be numeric"
            If v_blnSetFocus = True Then
                objControl.Focus()
            End If
            Return strMsg
        End If

        ' Run ValidateSql
        If ValidateSql <> "" Then

            ' Check if valid data
            strSql = Replace(ValidateSql, "<" & Name & ">", Replace(strValue, "'", "''"))
            rsTemp = getRs(strSql, False)

            ' If not valid, throw error message
            If rsTemp.EOF = True Then
                strMsg = LongDesc & " is not valid"
                If v_blnSetFocus = True Then
                    objControl.Focus()
                End If
                rsTemp.Close()
                Return strMsg
            End If

            rsTemp.Close()

        End If

' Reached only when every check passes; the empty string tells the caller the field is valid.
ExitHandler:
        Return ""


ErrHandler:
        If v_blnSetFocus = True Then
            objControl.Focus()
        End If
        ' Any run-time error, such as a failing query, comes back as the validation message
        ' instead of being raised.
        Return Err.Description


    End Function

End Class
