''' <summary>
''' Builds the list of generic reports from the embedded report XML resource, one light object per
''' report_head, keyed in the returned Collection by its report number as text.
''' </summary>
Public Class clsGenReportLight
    Public ReportNo As Integer
    Public Name As String
    Public Hierarchy As String
    Public Shared Function getGenReportList() As Collection
        Dim col As New Collection
        Dim objGenReport As clsGenReportLight
        Dim qryReportHeads As Object
        Dim xmlReportTree As XElement = XElement.Parse(My.Resources.report)

        ' The test compares strings, so "-3", "0" and an empty number are dropped while "12" is
        ' kept.
        qryReportHeads = From objHead In xmlReportTree.Elements("report_head") Where objHead.Elements("report_no").Value > "0" Select objHead
        For Each objReportHead As XElement In qryReportHeads
            objGenReport = New clsGenReportLight
            objGenReport.ReportNo = CInt(objReportHead.Elements("report_no").Value)
            objGenReport.Hierarchy = objReportHead.Elements("hierarchy").Value
            objGenReport.Name = objReportHead.Elements("report_name").Value
            col.Add(objGenReport, CStr(objGenReport.ReportNo))
        Next
        Return col
    End Function
End Class
