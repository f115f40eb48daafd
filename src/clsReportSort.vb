''' <summary>
''' Builds one sort-key row in the parent form's fraSortKeys frame and later reads back the chosen
''' column and direction. The row holds a label, a combo of the report's columns and an Asc/Desc
''' combo. objParentForm must be assigned before showSortField runs. getColumn and SortOrder read
''' the combos that showSortField creates, so they need it to have run first.
''' </summary>
Public Class clsReportSort
    Private objParent As clsGenReport
    Private objLabel As Label
    Private objKeyCombo, objDirectionCombo As ComboBox
    Public objParentForm As frmGenReport

    'Order by ID
    Private intId As Integer
    Private Const NUM_OF_CONTROLS As Integer = 3

    Private Const SORT_ASCENDING As String = "Asc"
    Private Const SORT_DESCENDING As String = "Desc"

    Enum eSortDirection
        Ascending = 0
        Descending = 1
    End Enum

    Public Sub New(ByVal v_objParent As clsGenReport, ByVal v_intId As Integer)
        objParent = v_objParent
        intId = v_intId
    End Sub

    Public Sub showSortField(ByVal objLocation As Point)
        objLabel = New Label
        objLabel.Location = objLocation
        objLabel.Text = "Sort " & intId + 1
        objLabel.AutoSize = True

        objKeyCombo = New ComboBox
        objKeyCombo.Location = New Point(objLocation.X + 50, objLocation.Y)
        ' The blank first entry, selected by default, stands for no sort key, and getColumn then
        ' returns an empty string.
        objKeyCombo.Items.Add("")
        For Each key As String In objParent.getColumnList
            objKeyCombo.Items.Add(key)
        Next
        objKeyCombo.DropDownStyle = ComboBoxStyle.DropDownList
        objKeyCombo.SelectedIndex = 0

        objDirectionCombo = New ComboBox
        objDirectionCombo.Location = New Point(objLocation.X + 50 + objKeyCombo.Width + 20, objLocation.Y)
        objDirectionCombo.Items.Add(SORT_ASCENDING)
        objDirectionCombo.Items.Add(SORT_DESCENDING)
        objDirectionCombo.DropDownStyle = ComboBoxStyle.DropDownList
        objDirectionCombo.Width = objDirectionCombo.Width / 2
        objDirectionCombo.SelectedIndex = 0

        ' Each row takes three tab stops so that rows tab in order; for example, intId 2 gives 6,
        ' 7 and 8.
        objLabel.TabIndex = intId * NUM_OF_CONTROLS
        objKeyCombo.TabIndex = intId * NUM_OF_CONTROLS + 1
        objDirectionCombo.TabIndex = intId * NUM_OF_CONTROLS + 2

        objParentForm.fraSortKeys.Controls.Add(objLabel)
        objParentForm.fraSortKeys.Controls.Add(objKeyCombo)
        objParentForm.fraSortKeys.Controls.Add(objDirectionCombo)
    End Sub

    Public Function getColumn() As String
        Return Trim(objKeyCombo.SelectedItem)
    End Function


    Public Function SortOrder() As eSortDirection
        Select Case objDirectionCombo.SelectedItem
            Case SORT_ASCENDING
                Return eSortDirection.Ascending
            ' Anything other than Asc, including no selection, counts as descending.
            Case Else
                Return eSortDirection.Descending
        End Select

    End Function
End Class
