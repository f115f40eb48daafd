' Export To Excel (frmGenReport): a report filter written to the sheet as SaveToExcel does, through
' CreateObject("Excel.Application"), and seen in the text file the visible workbook leaves beside
' the program.
<Collection("db")>
Public Class ExcelTests
    <Fact>
    Public Sub FilterIsWrittenToTheVisibleWorkbook()
        ' The filter is set up as frmGenReport sets it up: a text-box filter on "Party Name" with
        ' a default value. ShowFilter is called before WriteToExcel, in the order the form uses.
        Dim objFilter As New clsReportFilter With {.objParentForm = New frmGenReport, .strFieldName = "Party Name",
            .intFilterType = clsReportFilter.eFilterType.ctlTextBox, .strDefaultData = "XL-9001 Traders"}
        objFilter.ShowFilter()
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        ' The .txt files already in the program folder are listed first. The file the workbook
        ' leaves can then be found afterwards as the single new one.
        Dim strBefore() As String = IO.Directory.GetFiles(strDir, "*.txt")

        Dim objExcel As Object = CreateObject("Excel.Application")
        Dim objSheet As Object = objExcel.Workbooks.Add.Sheets(1)
        objFilter.WriteToExcel(objSheet, 1, 2)
        ' The sheet is made visible only after the filter is written. The test then reads the text
        ' file this leaves behind.
        objExcel.Visible = True

        ' Single() fails the test if no new .txt file appeared, or if more than one did.
        Dim strFile As String = IO.Directory.GetFiles(strDir, "*.txt").Except(strBefore).Single()
        Dim strLines() As String = IO.File.ReadAllLines(strFile)
        ' The file is deleted before the assertion, so a failing check still leaves no file to
        ' confuse the next run.
        IO.File.Delete(strFile)
        ' The fifth line (index 4) carries the filter: two leading tabs, then the name and the
        ' value, separated by a tab.
        Assert.Equal(vbTab & vbTab & "Party Name" & vbTab & "XL-9001 Traders", strLines(4))
    End Sub

    ' Action › Export To Excel on a fetched Transfer List (frmGenReport calls clsGenReport.SaveToExcel).
    <Fact>
    Public Sub ExportToExcelWritesTitleFiltersAndEveryFetchedRow()
        ' One SKU with 20 in stock in warehouse 1 feeds two saved transfers of 3 and 4 units.
        ' Their numbers are kept as text, to be compared with the first column of the exported
        ' rows.
        NewProduct(800001, 2, 4) : NewStock(800001, 1, 20)
        Dim strXfers As New List(Of String)
        For intQty As Integer = 3 To 4
            Dim objXfer As New clsTransfer()
            objXfer.FromWh = 1 : objXfer.ToWh = 2 : objXfer.PlannedDate = rv_global.SystemDate
            objXfer.AddDetail(800001, intQty, 2) : objXfer.Save()
            strXfers.Add(CStr(objXfer.TransferNo))
        Next
        Dim frm As New frmGenReport
        frm.Show()
        Dim rpt As New clsGenReport(clsGenReport.eReportTypes.TransferList, frm)
        frm.showReport(rpt)
        ' The XML filter limits the Transfer List to SKU 800001. FetchResults then fills the
        ' results before SaveToExcel reads them.
        frm.PopulateFilters("<ReportFilter><Sku>800001</Sku></ReportFilter>")
        frm.FetchResults()
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim strBefore() As String = IO.Directory.GetFiles(strDir, "*.txt")

        Assert.True(rpt.SaveToExcel())
        frm.Close()

        Dim strFile As String = IO.Directory.GetFiles(strDir, "*.txt").Except(strBefore).Single()
        Dim strLines() As String = IO.File.ReadAllLines(strFile)
        IO.File.Delete(strFile)
        ' The second line, with its tabs trimmed, is the report title.
        Assert.Equal("Transfer List", strLines(1).Trim(vbTab))
        Assert.Contains(strLines, Function(l) l.StartsWith("SKU" & vbTab & "800001" & vbTab & "Item 800001"))
        Dim intHeader As Integer = Array.FindIndex(strLines, Function(l) l.StartsWith("Transfer No" & vbTab & "Planned"))
        ' Every line after the column header is taken, and its first field is compared with the
        ' saved transfer numbers. Both sides are sorted, so row order does not matter. Any extra
        ' row, or any missing transfer, fails the check.
        Assert.Equal(strXfers.OrderBy(Function(x) x), strLines.Skip(intHeader + 1).Select(Function(l) l.Split(vbTab)(0)).OrderBy(Function(x) x))
    End Sub
End Class
