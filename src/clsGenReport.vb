' Builds a configurable report screen from an embedded XML definition, then queries the database
' and exports the results. The constructor reads one report_head entry from the embedded XML
' resource and creates filter, column and sort objects that draw themselves on the parent form.
' getSelectQuery joins the column derivations, the filter clauses and the chosen sort keys into
' one SQL string. ShowResults runs that SQL and fills the grid, and it stores the SQL so the
' export routines can tell when the filters have changed since the last fetch. The Excel, XML and
' text exports, and the drill-down helpers, all read the filled grid rather than querying the
' database again. The drill-down helpers pass filter values to another report as an XML fragment
' that PopulateFilters reads back.
Imports System.Xml.Linq
Imports System.Linq
Imports System.Text

Public Class clsGenReport

    ''' <summary>
    ''' Several members are aliases that share a number with an earlier member, so PoFind and
    ''' OrderList both equal 1 and compare as equal.
    ''' </summary>
    Public Enum eReportTypes
        ' These constants correspond to report_no in the report_head table
        OrderList = 1
        InvTranList = 3
        RtvList = 5
        SaleList = 6
        RegisterTranListSelf = 9
        ReceiptList = 10
        TransferList = 11
        SkuTransformList = 12
        CycleCountList = 13
        CycleCountWorksheet = 14
        AccountTranList = 15
        PromotionList = 20
        ''' <summary>
        ''' An alias takes the value of the member it names, so a report can be referred to by
        ''' either name.
        ''' </summary>
        PoFind = OrderList
        StockLedger = InvTranList
        SalesHistory = SaleList
        PosSaleList = RegisterTranListSelf
        RecvFind = ReceiptList
        InvCountList = CycleCountList
        Ledger = AccountTranList

        ' This enumeration is incomplete, valid values are there in the  report_head table
    End Enum

    ' ####################################################################################################################
    '   Filter Display in excel
    ' ####################################################################################################################
    Enum excelConstant
        ''' <summary>
        ''' Numeric values of Excel enumerations, used because the workbook is driven through
        ''' late-bound Object variables with no interop types available.
        ''' </summary>
        Excel_XlLineStyle_xlContinuous = 1
        Excel_XlBorderWeight_xlMedium = -4138
        Excel_XlHAlign_xlHAlignLeft = -4131
        Excel_XlHAlign_xlHAlignRight = -4152
        Excel_XlHAlign_xlHAlignCenter = -4108
        Excel_XlPattern_xlPatternSolid = 1
        Excel_XlBorderWeight_xlThin = 2
        Excel_XlBordersIndex_xlInsideVertical = 11
        Excel_XlLineStyle_xlLineStyleNone = -4142
    End Enum

    ''' <summary>
    ''' FILTER_GAP_LARGE and FILTER_GAP_SMALL are column steps in the sheet, while
    ''' FILTER_DISTANCE_LARGE and FILTER_NEXT_ROW_HEIGHT are thresholds on the filters' on-screen
    ''' coordinates, used by subComputeOffset.
    ''' </summary>
    Public Const FILTER_GAP_LARGE As Integer = 5
    Public Const FILTER_GAP_SMALL As Integer = 2
    Public Const FILTER_DISTANCE_LARGE As Integer = 300
    Public Const FILTER_NEXT_ROW_HEIGHT As Integer = 30
    Public Const FILTER_START As String = "A4"

    ''' <summary>
    ''' Converts a report column width into an Excel column width, so a width of 120 becomes 12.
    ''' </summary>
    Public Const EXCEL_COLUMN_MULTIPLIER As Double = 0.1

    ' ####################################################################################################################
    '   Export to XML parameters
    ' ####################################################################################################################
    Public Const XML_EXPORT_PATH As String = "C:\RetailVision\ReportOut\"

    ' ####################################################################################################################
    '   Export to Text parameters
    ' ####################################################################################################################
    Public Const TEXT_EXPORT_PATH As String = "C:\RetailVision\ReportOut\"
    ''' <summary>
    ''' Page width in characters, used to center the title in the text export.
    ''' </summary>
    Public Const TEXT_PAGE_WIDTH As Integer = 132

    Private intReportNo As Integer
    Private strName As String
    Private strFromClause As String
    Private strWhereClause As String
    Private strOtherClauses As String
    ''' <summary>
    ''' Filled from the report definition. strTagName also prefixes the export file names.
    ''' </summary>
    Public XsltPath As String
    Public XltPath As String
    Public strTagName As String

    ''' <summary>
    ''' Number of sort key controls to build. It is read from sort_key_count.
    ''' </summary>
    Private intSortKeyCount As Integer
    Private strOrderByClause As String

    '   Collection of filter object from report_filter
    Private colReportFilters As Collection

    '   Collection of columns object from report_column
    Private colReportColumns As Collection

    '   Collection of sort field object
    Private colSortFields As Collection

    '   Parent winform object, as the objects are located in this form
    Private objParentForm As frmGenReport
    ''' <summary>
    ''' Holds the SQL of the last fetch, so a later comparison can detect filter changes made after
    ''' it.
    ''' </summary>
    Private strLastSql As String
    ''' <summary>
    ''' Loads the definition whose report_no matches. If several report_head entries match, the last
    ''' one wins and the collections are rebuilt. If none match, the collections stay Nothing.
    ''' </summary>
    Public Sub New(ByVal v_intReportNo As Integer, ByVal v_objGenReport As frmGenReport)
        strLastSql = ""
        objParentForm = v_objGenReport

        Dim xml As XElement = XElement.Parse(My.Resources.report)
        ' The XML text is compared with the integer under loose typing, so a report_no of "3"
        ' matches 3.
        Dim headerLines = From h In xml.Elements("report_head") Where h.Elements("report_no").Value = v_intReportNo

        '   Outer loop for report summary
        For Each xe As XElement In headerLines
            intReportNo = v_intReportNo
            strName = xe.Elements("report_name").Value

            strFromClause = xe.Elements("from_clause").Value
            strWhereClause = xe.Elements("where_clause").Value
            strOtherClauses = xe.Elements("other_clauses").Value
            XsltPath = xe.Elements("xslt_path").Value

            XltPath = xe.Elements("xls_path").Value
            strTagName = xe.Elements("tag_name").Value

            strOrderByClause = xe.Elements("orderby_clause").Value
            ' Numeric fields are converted implicitly from element text, so text that is not
            ' numeric raises a conversion error here.
            intSortKeyCount = xe.Elements("sort_key_count").Value

            '   get all the report filters
            colReportFilters = New Collection
            For Each xeFilter As XElement In xe.Elements("report_filter")
                Dim objFilter As New clsReportFilter
                objFilter.objParentForm = objParentForm
                objFilter.strFieldName = xeFilter.Elements("field_name").Value
                objFilter.strFilterClause = xeFilter.Elements("filter_clause").Value
                objFilter.intFilterType = xeFilter.Elements("field_type").Value
                objFilter.intPosX = xeFilter.Elements("pos_x").Value
                objFilter.intPosY = xeFilter.Elements("pos_y").Value
                objFilter.intWidth = xeFilter.Elements("width").Value
                objFilter.intHeight = xeFilter.Elements("height").Value
                objFilter.strDefaultData = xeFilter.Elements("default_data").Value
                objFilter.intLookup = xeFilter.Elements("lookup").Value
                objFilter.isMandatory = DbToBool(CInt(xeFilter.Elements("mandatory").Value))
                objFilter.TagName = xeFilter.Elements("tag_name").Value
                objFilter.DrillDownTag = xeFilter.Elements("drilldown_tag").Value
                ' Filters are keyed by TagName, which lets PopulateFilters find them by element
                ' name. Collection.Add raises on a duplicate key, so tag names must be unique
                ' within a report.
                colReportFilters.Add(objFilter, objFilter.TagName)
            Next

            '   get all the display columns
            colReportColumns = New Collection
            For Each xeFiedl As XElement In xe.Elements("report_column")
                Dim objColumn As New clsReportColumn
                objColumn.objParentForm = objParentForm
                objColumn.Derivation = xeFiedl.Elements("derivation").Value
                objColumn.TagName = xeFiedl.Elements("tag_name").Value
                objColumn.ColumnName = xeFiedl.Elements("column_name").Value
                objColumn.Width = xeFiedl.Elements("width").Value
                objColumn.Alignment = xeFiedl.Elements("alignment").Value
                objColumn.Visible = DbToBool(CInt(xeFiedl.Elements("visible").Value))
                objColumn.DataFormat = xeFiedl.Elements("data_format").Value
                objColumn.isDrillDownKey = DbToBool(CInt(xeFiedl.Elements("drilldown_key").Value))
                objColumn.DrillDownTag = xeFiedl.Elements("drilldown_tag").Value
                objColumn.isLookupKey = DbToBool(CInt(xeFiedl.Elements("lookup_key").Value))
                ' Columns are keyed by TagName, and their order here fixes both the SELECT column
                ' order and the grid column index that every export method relies on.
                colReportColumns.Add(objColumn, objColumn.TagName)
            Next

            '  sort keys selected
            colSortFields = New Collection
            ' Creates one sort control for each sort key count and passes each its zero-based
            ' index.
            For tmpCtr As Integer = 0 To intSortKeyCount - 1
                Dim objSort As clsReportSort = New clsReportSort(Me, tmpCtr)
                objSort.objParentForm = objParentForm
                colSortFields.Add(objSort)
            Next
        Next

        '   change the title of the form
        objParentForm.lblTitle.Text = strName
        ' The title appears in the label, the window caption and the status strip. The exports
        ' later read it back from the label.
        objParentForm.Text = strName
        objParentForm.tssInfo.Text = strName
        ' Changing Width raises the form's resize handling, so the layout is recalculated after
        ' the title change.
        objParentForm.Width = objParentForm.Width - 1

    End Sub

    '   Set the Tab Order of the filter's fields on Form Load
    Private Sub setTabOrder()
        ' Asks each filter, in collection order, to apply its tab position from the shared
        ' counter.
        Dim intTabOrder As Integer = 1
        For Each tmpFilter As clsReportFilter In colReportFilters
            tmpFilter.setTabOrder(intTabOrder)
        Next
    End Sub

    '   Focus on first screen field
    Public Sub startAfresh()
        ' Focuses the first filter that is not a date range or one of the selection kinds. Those
        ' types fall into the empty cases and are skipped.
        Dim tmpCtr As Integer = 1
        For Each tmpFilter As clsReportFilter In colReportFilters
            Select Case tmpFilter.intFilterType
                Case clsReportFilter.eFilterType.DateRange
                Case clsReportFilter.eFilterType.SelectNto1
                Case clsReportFilter.eFilterType.SelectOne
                Case clsReportFilter.eFilterType.SelectSet
                Case Else
                    tmpFilter.setFocus()
                    Exit For
            End Select
        Next
    End Sub

    '   Draw labels and fields at designated location
    Public Sub ShowFilters()
        ' Filters are drawn before tab order and focus are set, because both act on controls that
        ' ShowFilter creates.
        For Each tmpFilter As clsReportFilter In colReportFilters
            tmpFilter.ShowFilter()
        Next
        setTabOrder()
        startAfresh()
    End Sub

    '   Draw labels and fields at designated location
    Public Sub ShowColumns()
        For Each tmpColumn As clsReportColumn In colReportColumns
            tmpColumn.ShowColumn()
        Next
    End Sub

    ''' <summary>
    ''' Lays the sort key controls out in a grid inside the sort frame, one cell of about 350 units
    ''' per column.
    ''' </summary>
    Public Sub ShowSortKeys()
        Dim intColumnCount As Integer = 0
        Dim intWinLeft As Integer
        Dim intWinTop As Integer

        If intSortKeyCount <= 0 Then
            objParentForm.fraSortKeys.Visible = False
            Exit Sub
        End If
        objParentForm.fraSortKeys.Visible = True

        ' The Integer assignment rounds the quotient, so a frame 1000 wide gives 2.857, which
        ' rounds to 3 columns. The next checks keep the count between 1 and the number of sort
        ' keys.
        Dim intNumColumns As Integer = objParentForm.fraSortKeys.Width / 350
        If intNumColumns = 0 Then
            intNumColumns = 1
        End If
        If intSortKeyCount < intNumColumns Then
            intNumColumns = intSortKeyCount
        End If

        For Each tmpSort As clsReportSort In colSortFields
            ' With 3 columns and a width of 1000, the fifth control (index 4) lands at left 4 Mod
            ' 3 = 1 times 333.3 plus 20, about 353, and top Floor(4/3) times 40 plus 16 = 56.
            intWinLeft = (intColumnCount Mod intNumColumns) * (objParentForm.fraSortKeys.Width / intNumColumns) + 20
            intWinTop = Math.Floor(intColumnCount / intNumColumns) * 40 + 16
            tmpSort.showSortField(New Point(intWinLeft, intWinTop))
            intColumnCount += 1
        Next
    End Sub

    '   Ask filter objects to check themselves
    Public Function ValidateFilters() As String
        ' Returns an empty string when every filter passes. Otherwise it returns each error
        ' message preceded by a new line, and focus goes to the first failing filter only.
        Dim strError As String
        ValidateFilters = ""
        For Each tmpFilter As clsReportFilter In colReportFilters
            strError = tmpFilter.getError()
            If strError <> "" Then
                If ValidateFilters = "" Then
                    tmpFilter.setFocus()
                End If

                ' Two failures give vbNewLine followed by the first error, then vbNewLine followed
                ' by the second.
                ValidateFilters = ValidateFilters & vbNewLine & strError
            End If
        Next

        Return ValidateFilters
    End Function

    '   Compose a select query with all the joins and where, based on user selected criteria
    Public Function getSelectQuery() As String
        ' Column derivations are emitted in collection order, so field N of the recordset maps to
        ' grid column N.
        Dim strColumnList As String = ""
        For Each tmpColumn As clsReportColumn In colReportColumns
            strColumnList = strColumnList & ", " & tmpColumn.Derivation
        Next
        ' Drops the leading comma, so ", a, b" becomes " a, b".
        strColumnList = Mid(strColumnList, 2)

        Dim strFilterList As String = ""
        Dim strFilter As String
        For Each tmpFilter As clsReportFilter In colReportFilters
            strFilter = tmpFilter.getFilterClause()
            If strFilter <> "" Then
                ' Each non-empty filter clause is prefixed with " and ", so it can be appended
                ' directly after a where clause.
                strFilterList = strFilterList & " and " & strFilter
            End If
        Next

        '   Construct the sql
        Dim strSql As String = "select " & strColumnList & " from " & strFromClause
        ' The configured where clause takes the filters after it. When there is none, "1 = 1"
        ' supplies a condition for the leading " and " to follow.
        If strWhereClause <> "" Then
            strSql = strSql & " where " & strWhereClause & " " & strFilterList
        ElseIf strFilterList <> "" Then
            strSql = strSql & " where 1 = 1 " & strFilterList
        End If
        ' The ORDER BY clause always comes last, after any other configured clauses.
        strSql = strSql & " " & strOtherClauses & " " & fnGetOrderByClause()

        Return strSql
    End Function

    '   For setting the order by as double click on header
    Private Function fnGetOrderByClause() As String
        ' Builds the ORDER BY from column positions, not names. Each sort key's chosen column is
        ' matched against ColumnName, and its 1-based position in the column list is used.
        Dim strOrderBy As String = ""
        Dim strColumn As String
        Dim intCount As Integer

        intCount = 0
        For Each objSortField As clsReportSort In colSortFields
            ' The position counter restarts for each sort key. A name that matches several columns
            ' adds each of their positions.
            intCount = 0
            strColumn = objSortField.getColumn
            For Each tmpColumn As clsReportColumn In colReportColumns
                intCount = intCount + 1

                If tmpColumn.ColumnName = strColumn Then
                    ' Keys on columns 3 (descending) and 1 give ", 3 desc, 1 ", which becomes
                    ' "order by  3 desc, 1 ".
                    strOrderBy = strOrderBy & ", " & intCount & " "
                    If objSortField.SortOrder = clsReportSort.eSortDirection.Descending Then
                        strOrderBy = strOrderBy & "desc"
                    End If
                End If
            Next
        Next
        ' When no sort key matches a column, the configured default orderby clause is used
        ' instead.
        If strOrderBy = "" Then
            strOrderBy = "order by " & strOrderByClause
        Else
            strOrderBy = "order by " & Mid(strOrderBy, 2)
        End If
        Return strOrderBy
    End Function

    '   Populate the data grid view with data from cursor
    Public Sub ShowResults()
        ' Clears the grid first, so a fetch that finds no rows leaves the grid empty.
        objParentForm.grdResult.Rows.Clear()


        Dim strSql As String = getSelectQuery()
        ' Saved before the query runs, so the export methods compare against the SQL of this
        ' fetch.
        strLastSql = strSql

        Dim rsTmp As ADODB.Recordset

        rsTmp = getRs(strSql, False)

        ' An empty result shows an informative message and closes the recordset without adding any
        ' rows.
        If rsTmp.EOF Then
            mesgHandler("No matching data found.", eMesgType.Informative)
            rsTmp.Close()
            Exit Sub
        End If

        Dim intRowCount As Integer
        While rsTmp.EOF = False
            intRowCount = objParentForm.grdResult.Rows.Add()
            ' Recordset field N is written to grid column N, which works because the SELECT list
            ' follows colReportColumns. DBNull values leave the cell empty.
            For intLine = 0 To rsTmp.Fields.Count - 1
                If IsDBNull(rsTmp.Fields(intLine).Value) = False Then
                    objParentForm.grdResult.Item(intLine, intRowCount).Value = rsTmp.Fields(intLine).Value
                End If
            Next

            rsTmp.MoveNext()
        End While

        rsTmp.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the SQL from the current filter and sort state and compares its text with the last
    ''' fetched SQL. Any difference counts as a change.
    ''' </summary>
    Public Function isDataChangedAfterLastFetch() As Boolean
        If getSelectQuery() <> strLastSql Then
            isDataChangedAfterLastFetch = True
        Else
            isDataChangedAfterLastFetch = False
        End If
    End Function

    '   Create an instance of excel object
    Private Function getExcelObject() As Object
        ' Returns Nothing when the Excel automation object cannot be created, which SaveToExcel
        ' reports as Excel not being installed.
        On Error GoTo L0
        Dim objExcel = CreateObject("Excel.Application")

        Return objExcel

L0:
        Return Nothing
    End Function

    ''' <summary>
    ''' Exports the title, the filters and the grid contents to a new visible workbook. It returns
    ''' False only when Excel is unavailable.
    ''' </summary>
    Public Function SaveToExcel() As Boolean
        if isDataChangedAfterLastFetch() = true Then
            rvErrorHandler(ERROR_USER_DEFINED, "Filter criteria changed after last fetch, refresh screen again")
        end if

        Dim objExcel As Object = getExcelObject()
        If objExcel Is Nothing Then
            mesgHandler("Excel Not Installed in this computer", eMesgType.Blocking)
            Return False
        End If

        '   create a instance of workbook and a worksheet
        Dim objWorkBook As Object = objExcel.Workbooks.Add
        ' Screen updating is switched off for the bulk writes and switched back on once they
        ' finish.
        objExcel.Visible = True
        Dim objWorkSheet = objWorkBook.Sheets(1)

        objExcel.ScreenUpdating = False

        Dim intExcelRow As Integer

        intExcelRow = fnWriteHeaderToExcel(objWorkSheet)
        ' The data starts two rows below the last filter row. With FILTER_START at row 4 and two
        ' extra filter rows returned, the column headers go on row 8.
        subWriteDataToExcel(objWorkSheet, objWorkSheet.Range(FILTER_START).Row + intExcelRow + 2)
        objExcel.ScreenUpdating = True
        objExcel = Nothing
        Return True
    End Function

    '   Show the report heading (titile and filters) on excel spreadsheet
    Private Function fnWriteHeaderToExcel(ByVal objWorksheet As Object) As Integer
        ' Returns the last filter row offset used below FILTER_START, which the caller needs to
        ' place the data.
        Dim intNextColumn As Integer = 0
        Dim intRow As Integer = 0

        ' The title goes in row 2 near the middle column. With 10 report columns, CInt(5) - 1 = 4
        ' gives D2. With 3 columns, CInt(1.5) rounds to 2, giving A2.
        Dim strTitleColumn As String = objWorksheet.Cells(2, Math.Max(CInt(colReportColumns.Count / 2) - 1, 1)).Address

        '   fromat the title
        With objWorksheet.Range(objWorksheet.Range(strTitleColumn), objWorksheet.Range(strTitleColumn).Offset(0, 3))
            ' The title cell is merged with the three cells to its right, so D2 spans D2:G2.
            .MergeCells = True
            .Borders.LineStyle = excelConstant.Excel_XlLineStyle_xlContinuous
            .Borders.Weight = excelConstant.Excel_XlBorderWeight_xlMedium
        End With
        objWorksheet.Range(strTitleColumn).Value = objParentForm.lblTitle.Text
        objWorksheet.Range(strTitleColumn).Font.Size = 14
        objWorksheet.Range(strTitleColumn).Font.Bold = True
        objWorksheet.Range(strTitleColumn).HorizontalAlignment = excelConstant.Excel_XlHAlign_xlHAlignCenter

        Dim intPrevX As Integer = 0
        Dim intPrevY As Integer = 0
        ' Button and text filters are not written. Every other filter is placed relative to the
        ' one before it, based on screen coordinates.
        For Each tmpFilter As clsReportFilter In colReportFilters
            '   Keep firest row for filters only
            Select Case tmpFilter.intFilterType
                Case clsReportFilter.eFilterType.Button
                Case clsReportFilter.eFilterType.Text
                Case Else
                    subComputeOffset(intPrevX, intPrevY, tmpFilter.intPosX, tmpFilter.intPosY, intRow, intNextColumn)
                    tmpFilter.WriteToExcel(objWorksheet, intRow, intNextColumn)
                    intPrevX = tmpFilter.intPosX
                    intPrevY = tmpFilter.intPosY
            End Select
        Next

        ' Auto-fits the first three filter column positions: the start column, 5 columns to its
        ' right and 10 columns to its right.
        objWorksheet.Columns(objWorksheet.Range(FILTER_START).Column).EntireColumn.AutoFit()
        objWorksheet.Columns(objWorksheet.Range(FILTER_START).Offset(0, FILTER_GAP_LARGE).Column).EntireColumn.AutoFit()
        objWorksheet.Columns(objWorksheet.Range(FILTER_START).Offset(0, 10).Column).EntireColumn.AutoFit()

        Return intRow
    End Function

    '   calculate the row and col no for writing thr filters in excel
    '       uses distance and sequence of database entries (retrieved by 'order by' clause)
    Private Sub subComputeOffset(ByVal intPrevX As Integer, ByVal intPrevY As Integer, ByVal intCurX As Integer, ByVal intCurY As Integer, ByRef intRow As Integer, ByRef intCol As Integer)
        ' A vertical gap over 30 starts a new sheet row at column 0. Otherwise a horizontal gap
        ' over 300 advances 5 columns, and anything closer advances 2. For example, previous (0,0)
        ' and current (350,10) advance 5 columns on the same row.
        If Math.Abs(intCurY - intPrevY) > FILTER_NEXT_ROW_HEIGHT Then
            '   if the current and last filter's y coordinate are too far apart, go to next row
            '   keep a minimum gap of 1 column
            intRow += 1
            intCol = 0
        ElseIf Math.Abs(intCurX - intPrevX) > FILTER_DISTANCE_LARGE Then
            '   if in the same row itself, distance between labels (column forms) is too high
            intCol += FILTER_GAP_LARGE
        Else
            intCol += FILTER_GAP_SMALL
        End If

    End Sub

    '   Show the report results in excel sheet
    Private Sub subWriteDataToExcel(ByVal objWorksheet As Object, ByVal v_intExcelRow As Integer)
        ' Column headers come from the visible grid columns, while the data loop walks
        ' colReportColumns. The grid index and the report column position are assumed to match.
        Dim dgResults As DataGridView = objParentForm.grdResult
        Dim arrDisplayData(dgResults.RowCount - 1, 1) As String

        '   Write the headers i.e. column description (used in grid header and without any format)
        Dim intLastExcelColumn As Integer = 1
        ' Hidden grid columns are skipped, so Excel columns stay contiguous starting from column
        ' 1.
        For tmpGridColumn As Integer = 0 To objParentForm.grdResult.ColumnCount - 1
            If objParentForm.grdResult.Columns(tmpGridColumn).Visible = True Then
                objWorksheet.Cells(v_intExcelRow, intLastExcelColumn).Value = objParentForm.grdResult.Columns(tmpGridColumn).HeaderText
                intLastExcelColumn += 1
            End If
        Next

        '   Draw a box around the header
        With objWorksheet.Range(objWorksheet.Cells(v_intExcelRow, 1), objWorksheet.Cells(v_intExcelRow, intLastExcelColumn - 1))
            .Font.Bold = True
            .Interior.ColorIndex = 15
            .Interior.Pattern = excelConstant.Excel_XlPattern_xlPatternSolid
            .Borders.LineStyle = excelConstant.Excel_XlLineStyle_xlContinuous
            .Borders.Weight = excelConstant.Excel_XlBorderWeight_xlThin
            .Borders(excelConstant.Excel_XlBordersIndex_xlInsideVertical).LineStyle = excelConstant.Excel_XlLineStyle_xlLineStyleNone
        End With

        v_intExcelRow = v_intExcelRow + 1

        '   Write the data
        ' LOOP BY COLUMN
        Dim intExcelCol As Integer = 0
        ' intColumnCount tracks the grid index of every report column, including hidden ones,
        ' while intExcelCol counts only the visible columns written.
        Dim intColumnCount As Integer = -1
        For Each tmpReportColumn As clsReportColumn In colReportColumns
            intColumnCount += 1
            If tmpReportColumn.Visible = False Then Continue For
            intExcelCol += 1

            '   Write the data below the header
            ' LOOP BY DATA ROW 
            Dim objColumn = objWorksheet.Range(objWorksheet.Cells(v_intExcelRow, intExcelCol), objWorksheet.Cells(v_intExcelRow + dgResults.RowCount - 1, intExcelCol))
            ' Cells are written one at a time, down the column.
            For intCounter As Integer = 0 To dgResults.RowCount - 1
                objWorksheet.Cells(v_intExcelRow + intCounter, intExcelCol).Value = dgResults.Item(intColumnCount, intCounter).Value
            Next
            If tmpReportColumn.DataFormat.Length > 0 Then
                objColumn.NumberFormat = tmpReportColumn.DataFormat
            End If
            ' Widens a column to the report width times 0.1 and never narrows it. A width of 120
            ' gives at least 12.
            If objColumn.EntireColumn.ColumnWidth < (tmpReportColumn.Width * EXCEL_COLUMN_MULTIPLIER) Then
                objColumn.EntireColumn.ColumnWidth = tmpReportColumn.Width * EXCEL_COLUMN_MULTIPLIER
            End If

            Select Case tmpReportColumn.Alignment
                Case clsReportColumn.eAlignment.Left
                    objColumn.HorizontalAlignment = excelConstant.Excel_XlHAlign_xlHAlignLeft
                Case clsReportColumn.eAlignment.Middle
                    objColumn.HorizontalAlignment = excelConstant.Excel_XlHAlign_xlHAlignCenter
                Case clsReportColumn.eAlignment.Right
                    objColumn.HorizontalAlignment = excelConstant.Excel_XlHAlign_xlHAlignRight
            End Select

            objColumn = Nothing
        Next

    End Sub

    '   Create an XML file with the filters as header and column header with data in another section
    ' ####################################################################################################################
    '   Export to XML file
    ' ####################################################################################################################
    Public Function ExportToXML() As String
        ' Writes the title, the filters and the visible grid rows to an XML file and returns the
        ' file's path.
        ExportToXML = ""
        Dim objTraceCache As New System.Diagnostics.TraceEventCache

        If isDataChangedAfterLastFetch() = True Then
            rvErrorHandler(ERROR_USER_DEFINED, "Please refresh screen (Press Fetch button)")
        End If

        ' The name is strTagName plus the process id, so a second export of the same report in the
        ' same process overwrites the first.
        ExportToXML = XML_EXPORT_PATH & strTagName & objTraceCache.ProcessId & ".xml"

        ' The writer is closed in Finally, so the file handle is released even when writing fails.
        Dim objXmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(ExportToXML)
        Try
            '   start of the xml
            objXmlWriter.WriteStartElement("ReportData")

            '   write the header
            subWriteHeaderXML(objXmlWriter)

            '   write the data
            subWriteDataXML(objXmlWriter)

            objXmlWriter.WriteEndElement()
            objXmlWriter.Flush()
        Finally
            objXmlWriter.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the Title element and then a ReportFilter element holding one child per filter, named
    ''' by the filter's TagName and containing its name, value and description.
    ''' </summary>
    Private Sub subWriteHeaderXML(ByVal objXmlWriter As System.Xml.XmlWriter)
        '   write the header. Contains title and filters
        objXmlWriter.WriteElementString("Title", objParentForm.lblTitle.Text)

        '   start header element
        objXmlWriter.WriteStartElement("ReportFilter")

        '   write all the filters
        For Each tmpFilter As clsReportFilter In colReportFilters
            objXmlWriter.WriteStartElement(tmpFilter.TagName)
            objXmlWriter.WriteElementString("FilterName", tmpFilter.strFieldName)
            objXmlWriter.WriteElementString("FilterValue", tmpFilter.getValue)
            objXmlWriter.WriteElementString("FilterDesc", tmpFilter.getValueDesc)
            objXmlWriter.WriteEndElement()
        Next

        '   end header element
        objXmlWriter.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Writes an inner ReportData element with one ReportRow per grid row and one child per visible
    ''' column, named by the column's TagName.
    ''' </summary>
    Private Sub subWriteDataXML(ByVal objXmlWriter As System.Xml.XmlWriter)
        objXmlWriter.WriteStartElement("ReportData")

        Dim intCol As Integer
        With objParentForm.grdResult
            For intRow As Integer = 0 To .RowCount - 1
                intCol = 0
                objXmlWriter.WriteStartElement("ReportRow")
                For Each tmpColumn As clsReportColumn In colReportColumns
                    ' intCol is advanced for hidden columns too, so it keeps matching the grid
                    ' column index.
                    If tmpColumn.Visible Then objXmlWriter.WriteElementString(tmpColumn.TagName, .Item(intCol, intRow).Value)
                    intCol += 1
                Next
                objXmlWriter.WriteEndElement()
            Next
        End With

        objXmlWriter.WriteEndElement()

    End Sub

    ' ####################################################################################################################
    '   Export to Text file
    ' ####################################################################################################################
    '   Create a text file with header and columns in 132 col format
    Public Function ExportToText() As String
        ' Writes a fixed-width text report and returns its path. The name is built the same way as
        ' the XML export, so one process overwrites its previous file.
        Dim strFilename As String = ""
        Dim objTraceCache As New System.Diagnostics.TraceEventCache

        If isDataChangedAfterLastFetch() = True Then
            rvErrorHandler(ERROR_USER_DEFINED, "Please refresh screen (Press Fetch button)")
        End If

        ' The result sections are written in a set order: header, table header lines, detail
        ' lines, then the bottom border.
        strFilename = TEXT_EXPORT_PATH & strTagName & objTraceCache.ProcessId & ".txt"

        Dim objWriter As IO.StreamWriter = New IO.StreamWriter(strFilename)
        Try
            '   Show the header
            Dim intLineNo As Integer = fnWriteHeaderText(objWriter)

            '   underline the header of the columns
            subRowHeaderText(objWriter, intLineNo)

            '   write the result
            subWriteDataText(objWriter, intLineNo)

            '   underline the result
            subRowFooterText(objWriter, intLineNo)
        Finally
            '   write the report envoloping lines
            objWriter.Close()
        End Try

        Return strFilename
    End Function

    '   Show any customer layout here
    Private Function fnWriteHeaderText(ByVal objStreamWriter As IO.StreamWriter) As Integer
        ' Returns a running line count: 3 for the title, plus one per filter, plus the 2 blank
        ' lines.
        Dim intLineNo As Integer = 0
        Dim strLine As String

        objStreamWriter.WriteLine()
        ' Centers the title within 132 characters. A 20-character title gives (132 - 20 + 1) / 2 =
        ' 56.5, which rounds to 56 spaces.
        strLine = "".PadLeft((TEXT_PAGE_WIDTH - objParentForm.lblTitle.Text.Length + 1) / 2, " ")
        strLine = strLine & objParentForm.lblTitle.Text
        objStreamWriter.WriteLine(strLine)
        intLineNo = 3

        Dim strValue As String
        strLine = ""
        For Each tmpFilter As clsReportFilter In colReportFilters
            strLine = "".PadRight(10, " ")
            strLine = fnFormatStr(tmpFilter.strFieldName, 18, clsReportColumn.eAlignment.Left) & " : "
            strValue = tmpFilter.getText()
            ' An empty filter text prints as "All", so unrestricted filters read clearly.
            If strValue = "" Then strValue = "All"
            strLine = strLine & fnFormatStr(strValue, 15, clsReportColumn.eAlignment.Left)
            ' Each filter line holds the name padded to 18, " : ", the value padded to 15, and the
            ' description padded to 30 characters.
            strLine = strLine & fnFormatStr(tmpFilter.getValueDesc(), FILTER_NEXT_ROW_HEIGHT, clsReportColumn.eAlignment.Left)
            objStreamWriter.WriteLine(strLine)
            intLineNo = intLineNo + 1
        Next

        objStreamWriter.WriteLine()
        objStreamWriter.WriteLine()
        ' Counts the two trailing blank lines written above.
        intLineNo = intLineNo + 2
        Return intLineNo
    End Function

    '   Write the data in output file in 132 columns
    Private Sub subWriteDataText(ByVal objStreamWriter As IO.StreamWriter, ByRef intLineNo As Integer)
        ' Writes one line per grid row. Each visible cell is padded to the column width divided by
        ' 10 and preceded by "|", and the line ends with "|".
        Dim intColumn As Integer
        Dim intRow As Integer
        Dim strLine As String
        Dim strValue As String

        With objParentForm.grdResult
            For intRow = 0 To .RowCount - 1
                intColumn = -1
                strLine = ""
                For Each tmpColumn As clsReportColumn In colReportColumns
                    intColumn = intColumn + 1
                    If tmpColumn.Visible = False Then Continue For

                    '   First write the detail line
                    If tmpColumn.DataFormat = "" Then
                        ' With no DataFormat the raw cell value is used. Otherwise the value goes
                        ' through Format with that pattern.
                        strValue = .Item(intColumn, intRow).Value
                    Else
                        strValue = Format(.Item(intColumn, intRow).Value, tmpColumn.DataFormat)
                    End If
                    ' A width of 120 gives a 12-character cell, the same width as the border
                    ' segments drawn in subRowHeaderText.
                    strLine = strLine & "|" & fnFormatStr(strValue, tmpColumn.Width / 10, tmpColumn.Alignment)

                Next
                strLine = strLine & "|"
                objStreamWriter.WriteLine(strLine)
                intLineNo = intLineNo + 1
            Next
        End With
    End Sub


    '   Underline the result and the column headers in the text file
    Private Sub subRowHeaderText(ByVal objStreamWriter As IO.StreamWriter, ByRef intLineNo As Integer)

        ' Builds three lines: a top border, centered column names and a bottom border. Each
        ' segment is Width / 10 characters, so the lines align with the detail rows.
        Dim strTopLine As String = "+"
        Dim strMidLine As String = "|"
        Dim strBotLine As String = "+"

        objStreamWriter.WriteLine()
        For Each tmpColumn As clsReportColumn In colReportColumns
            If tmpColumn.Visible = False Then Continue For
            strTopLine = strTopLine & "".PadRight(tmpColumn.Width / 10, "-") & "+"
            strMidLine = strMidLine & fnFormatStr(tmpColumn.ColumnName, tmpColumn.Width / 10, clsReportColumn.eAlignment.Middle) & "|"
            strBotLine = strBotLine & "".PadRight(tmpColumn.Width / 10, "-") & "+"
        Next

        objStreamWriter.WriteLine(strTopLine)
        objStreamWriter.WriteLine(strMidLine)
        objStreamWriter.WriteLine(strBotLine)
    End Sub
    ''' <summary>
    ''' Closes the table with a final border line that matches the header segments.
    ''' </summary>
    Private Sub subRowFooterText(ByVal objStreamWriter As IO.StreamWriter, ByRef intLineNo As Integer)
        Dim strLine As String = "+"
        For Each tmpColumn As clsReportColumn In colReportColumns
            If tmpColumn.Visible = False Then Continue For
            strLine = strLine & "".PadRight(tmpColumn.Width / 10, "-") & "+"
        Next

        objStreamWriter.WriteLine(strLine)
        intLineNo = intLineNo + 1
    End Sub

    '   Format the strings in text file
    Private Function fnFormatStr(ByVal strSource As String, ByVal intLength As Integer, ByVal intAlign As clsReportColumn.eAlignment) As String
        ' Fits a string to exactly intLength characters. A null input is treated as empty.
        Dim strResult As String = ""
        Dim strDefault As String = "#"
        Dim intInnerCtr As Integer

        If strSource = vbNullString Then strSource = ""

        ' A string already of the exact length is returned unchanged, whatever the alignment.
        If strSource.Length = intLength Then
            Return strSource
        ElseIf strSource.Length > intLength Then
            Select Case intAlign
                Case clsReportColumn.eAlignment.Left
                    ' Overlong text for left and middle alignment is cut to one character short of
                    ' the width and ended with ">", so "ABCDEFG" in 5 becomes "ABCD>".
                    Return strSource.Substring(0, intLength - 1) & ">"
                Case clsReportColumn.eAlignment.Middle
                    Return strSource.Substring(0, intLength - 1) & ">"
                Case clsReportColumn.eAlignment.Right
                    ' Overlong right-aligned values become a row of "#" marks the width of the
                    ' field, so 5 gives "#####". An alignment outside the three returns the text
                    ' unchanged.
                    For intInnerCtr = 1 To intLength
                        strResult = strResult & strDefault
                    Next
                    Return strResult
                Case Else
                    Return strSource
            End Select
        Else
            Select Case intAlign
                Case clsReportColumn.eAlignment.Left
                    strResult = strSource.PadRight(intLength, " ")
                Case clsReportColumn.eAlignment.Middle
                    ' Middle alignment places half the spare space on the left. "AB" in 7 gives (7
                    ' - 2) / 2 = 2.5, which rounds to 2 spaces, and the right side is padded to "
                    ' AB   ". An alignment outside the three leaves the result empty.
                    strResult = "".PadLeft((intLength - strSource.Length) / 2, " ")
                    strResult = strResult & strSource
                    strResult = strResult.PadRight(intLength, " ")
                Case clsReportColumn.eAlignment.Right
                    strResult = strSource.PadLeft(intLength, " ")
            End Select
            Return strResult
        End If
    End Function

    ' ####################################################################################################################
    '   Drill Down
    ' ####################################################################################################################
    Public Function getDrillDownFilter() As String
        ' Builds an XML fragment with a ReportDrillDown root for the target report.
        ' PopulateFilters there matches each element name to a filter TagName.
        Dim sbXmlString As New System.Text.StringBuilder
        Dim strValue As String = ""

        ' Filters are written only if they have a DrillDownTag and a non-empty value. The filter's
        ' display text is sent, not its value.
        If objParentForm.grdResult.SelectedRows.Count <= 0 Then
            rvErrorHandler(ERROR_USER_DEFINED, "Cannot drilldown without any rows selected.")
        End If

        '   get all the current filter values
        Dim objXmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sbXmlString)
        ' Columns with a DrillDownTag then add the first selected row's cell values, skipping
        ' empty cells and applying DataFormat when one is set.
        objXmlWriter.WriteStartElement("ReportDrillDown")

        For Each tmpFilter As clsReportFilter In colReportFilters
            '   Write the filters set as current filter settings
            If tmpFilter.DrillDownTag = "" Then Continue For

            '   if no current filter, continue
            If tmpFilter.getValue = "" Then Continue For

            objXmlWriter.WriteElementString(tmpFilter.DrillDownTag, tmpFilter.getText)
        Next

        '   get all the drilldown columns
        For Each tmpColumn As clsReportColumn In colReportColumns
            If tmpColumn.DrillDownTag = "" Then Continue For
            ' Cells are looked up by the column's grid name, not by position.
            Dim tmpGridCell As DataGridViewCell = objParentForm.grdResult.SelectedRows(0).Cells(tmpColumn.GridColumnName)
            If tmpGridCell.Value = Nothing Then Continue For
            If CStr(tmpGridCell.Value) = "" Then Continue For

            If tmpColumn.DataFormat = "" Then
                strValue = tmpGridCell.Value
            Else
                strValue = Format(tmpGridCell.Value, tmpColumn.DataFormat)
            End If
            tmpGridCell = Nothing
            objXmlWriter.WriteElementString(tmpColumn.DrillDownTag, strValue)
        Next

        ' Ends the root element and flushes, so the StringBuilder holds the complete fragment
        ' before it is read.
        objXmlWriter.WriteEndElement()
        objXmlWriter.Flush()

        getDrillDownFilter = sbXmlString.ToString
    End Function

    '   Check which report the users want to drill down
    '   There may be more than one way to drill up for a data. So based on which columns are used, do we decide
    Public Function getDrillDownReportNo() As Integer
        ' Takes the first drill-down key column whose cell in the first selected row is not empty
        ' and turns its value into a key string. That key then picks the target report among the
        ' report_drilldown entries for this report.
        Dim strDrillDownKey As String = ""
        For Each tmpColumn As clsReportColumn In colReportColumns
            Dim tmpGridCell As DataGridViewCell = objParentForm.grdResult.SelectedRows(0).Cells(tmpColumn.GridColumnName)
            If tmpGridCell.Value = Nothing Then Continue For
            If CStr(tmpGridCell.Value) = "" Then Continue For
            If tmpColumn.isDrillDownKey Then
                If tmpColumn.DataFormat = "" Then
                    strDrillDownKey = tmpGridCell.Value
                ElseIf tmpColumn.DataFormat.StartsWith("0") Then
                    strDrillDownKey = Format(tmpGridCell.Value, tmpColumn.DataFormat)
                Else
                    strDrillDownKey = Format(tmpGridCell.Value, rv_global.DateFormat)
                End If
                tmpGridCell = Nothing
                Exit For

            End If
        Next

        ' Matches report_drilldown entries under any report_head by their own report_no and
        ' drilldown_key. The last match wins, and 0 means no drill-down target was found.
        Dim xml As XElement = XElement.Parse(My.Resources.report)
        Dim headerLines = From h In xml.Elements("report_head").Elements("report_drilldown")
                          Where h.Elements("report_no").Value = intReportNo _
                                And h.Elements("drilldown_key").Value = strDrillDownKey


        Dim intNewReportNo As Integer = 0
        For Each xe As XElement In headerLines
            intNewReportNo = xe.Elements("drilldown_report_no").Value
        Next

        Return intNewReportNo
    End Function

    ''' <summary>
    ''' Returns the value of the first lookup-key column in the first selected row. It returns an
    ''' empty string when no row is selected, when no column is a lookup key, or when that cell is
    ''' Nothing.
    ''' </summary>
    Public Function getSelectedKey() As String
        If objParentForm.grdResult.SelectedRows.Count = 0 Then Return ""

        For Each tmpColumn As clsReportColumn In colReportColumns
            If tmpColumn.isLookupKey = True Then
                Dim tmpGridCell As DataGridViewCell = objParentForm.grdResult.SelectedRows(0).Cells(tmpColumn.GridColumnName)
                If tmpGridCell.Value = Nothing Then Exit For
                Return tmpGridCell.Value
            End If
        Next

        Return ""
    End Function

    '   Set the filter values stored in an XML string to actual filter fields which are then usied in where clause
    Public Sub PopulateFilters(ByVal v_strFilterXml As String)
        '   NameTable and NamespaceManager is used to provide the Context information (for the option within XmlTextReader)
        '     First we store some values in NameTable and register prefixes in NamespaceManager. 
        Dim newTable As New System.Xml.NameTable
        ' Registering the GenReport prefix lets the fragment reader accept element names that use
        ' it.
        Dim nsMgr As New System.Xml.XmlNamespaceManager(newTable)
        nsMgr.AddNamespace("GenReport", "urn:sample")

        '       Now create XmlTextReader with context
        Dim context As System.Xml.XmlParserContext = _
               New System.Xml.XmlParserContext(Nothing, nsMgr, Nothing, System.Xml.XmlSpace.None)

        Dim strFilterName As String = ""
        Dim objFilter As clsReportFilter
        Dim objXmlReader As New System.Xml.XmlTextReader(v_strFilterXml, _
                          System.Xml.XmlNodeType.Element, _
                          context)
        ' No resolver is set, so the reader fetches no external resources while reading the
        ' fragment.
        objXmlReader.XmlResolver = Nothing

        '   Loop through the XML nodes and set the controlls' values
        While (objXmlReader.Read())
            ' Each start element records its name. The next node that carries a value sets the
            ' filter keyed by that name, and names that match no filter are ignored.
            If objXmlReader.IsStartElement Then
                strFilterName = objXmlReader.Name
            Else
                If objXmlReader.HasValue Then
                    If colReportFilters.Contains(strFilterName) Then
                        objFilter = colReportFilters(strFilterName)
                        objFilter.setValue(objXmlReader.Value)
                    End If
                End If
            End If
        End While
    End Sub


    '   Check if the selected report's display column is also a search (where clause) parameter
    '       This information is also stored in the report_column table 
    Public Function isLookupAlso() As Boolean
        ' Returns True as soon as any column is marked as a lookup key.
        isLookupAlso = False
        For Each tmpColumn As clsReportColumn In colReportColumns
            If tmpColumn.isLookupKey = True Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the distinct column names in first-seen order, each keyed by its own name so the
    ''' duplicate check works.
    ''' </summary>
    Public Function getColumnList() As Collection
        getColumnList = New Collection

        For Each tmpColumn As clsReportColumn In colReportColumns
            If getColumnList.Contains(tmpColumn.ColumnName) = False Then
                getColumnList.Add(tmpColumn.ColumnName, tmpColumn.ColumnName)
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the ColumnName of the last column whose name matches, or an empty string when none
    ''' does.
    ''' </summary>
    Private Function fnGetDerivation(ByVal v_strName As String) As String
        fnGetDerivation = ""
        For Each tmpColumn As clsReportColumn In colReportColumns
            If tmpColumn.ColumnName = v_strName Then
                fnGetDerivation = tmpColumn.ColumnName
            End If
        Next
    End Function

End Class
