''' <summary>
''' Describes one result-grid column of a generic report and adds it to the parent form's grdResult
''' grid with its width, alignment, visibility and display format. The format may name a system
''' parameter as param(NAME), which is looked up through rv_global each time DataFormat is read.
''' </summary>
Public Class clsReportColumn
    Private Const COLUMN_PREFIX As String = "col"
    Enum eAlignment
        Left = 0
        Middle = 1
        Right = 2
    End Enum
    Public objParentForm As frmGenReport = Nothing

    Public Derivation, TagName, ColumnName As String
    Public Width As Integer
    Public Alignment As eAlignment
    Public Visible As Boolean
    Private strDataFormat As String

    Public isDrillDownKey As Boolean
    Public DrillDownTag As String

    'added on 12.4.10 -- begin
    Public isLookupKey As Boolean
    'added on 12.4.10 -- end


    Public Sub ShowColumn()
        'Add a column in the datagrid and set its properties
        Dim intCol As Integer

        ' objParentForm must be set before this call; the grid column is named col plus TagName,
        ' e.g. colBillNo, and headed with ColumnName.
        intCol = objParentForm.grdResult.Columns.Add( _
        GridColumnName(), ColumnName)
        objParentForm.grdResult.Columns(intCol).Width = Width

        Select Case Alignment
            Case eAlignment.Left
                ' Every alignment is centred vertically and only the horizontal position follows
                ' Alignment; a value outside the enum leaves the grid's default.
                objParentForm.grdResult.Columns(intCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Case eAlignment.Middle
                objParentForm.grdResult.Columns(intCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Case eAlignment.Right
                objParentForm.grdResult.Columns(intCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End Select

        objParentForm.grdResult.Columns(intCol).Visible = Visible

        objParentForm.grdResult.Columns(intCol).DefaultCellStyle.Format = DataFormat
    End Sub

    Public Function GridColumnName() As String
        Return COLUMN_PREFIX & TagName
    End Function
    Public Property DataFormat() As String
        Get
            Dim arrTmp() As String
            Dim objSysParam As clsSysParam
            If strDataFormat Is Nothing Then
                Return ""
            End If
            ' For "param(QtyFormat)" the first split gives "param" and "QtyFormat)", and the
            ' second split cuts the name down to QtyFormat; the prefix test ignores case.
            arrTmp = strDataFormat.Split("("c)
            Select Case arrTmp(0).ToLower
                Case "param"
                    'handled differently
                    Dim strSysParamName As String
                    strSysParamName = arrTmp(1).Split(")"c)(0)

                    objSysParam = rv_global.getSysParam(strSysParamName)
                    ' An unknown parameter gives an empty format rather than an error.
                    If objSysParam Is Nothing Then
                        Return ""
                    End If
                    Return objSysParam.ParamValue
                Case Else
                    'return the typed string
                    'for other operations
                    Return strDataFormat
            End Select
        End Get
        Set(ByVal Value As String)
            strDataFormat = Value
        End Set
    End Property

End Class
