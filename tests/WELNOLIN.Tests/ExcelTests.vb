' Export To Excel (frmGenReport): a report filter written to the sheet as SaveToExcel does, through
' CreateObject("Excel.Application"), and seen in the text file the visible workbook leaves beside
' the program.
<Collection("db")>
Public Class ExcelTests
    <Fact>
    Public Sub FilterIsWrittenToTheVisibleWorkbook()
        Dim objFilter As New clsReportFilter With {.objParentForm = New frmGenReport, .strFieldName = "Party Name",
            .intFilterType = clsReportFilter.eFilterType.ctlTextBox, .strDefaultData = "XL-9001 Traders"}
        objFilter.ShowFilter()
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim strBefore() As String = IO.Directory.GetFiles(strDir, "*.txt")

        Dim objExcel As Object = CreateObject("Excel.Application")
        Dim objSheet As Object = objExcel.Workbooks.Add.Sheets(1)
        objFilter.WriteToExcel(objSheet, 1, 2)
        objExcel.Visible = True

        Dim strFile As String = IO.Directory.GetFiles(strDir, "*.txt").Except(strBefore).Single()
        Dim strLines() As String = IO.File.ReadAllLines(strFile)
        IO.File.Delete(strFile)
        Assert.Equal(vbTab & vbTab & "Party Name" & vbTab & "XL-9001 Traders", strLines(4))
    End Sub
End Class
