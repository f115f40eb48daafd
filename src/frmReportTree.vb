''' <summary>
''' Lists the reports the current user may access as a tree and opens the chosen one in a new MDI
''' child report window. On load, subShowReportList builds folder nodes from each report's
''' slash-separated hierarchy and adds a report leaf under the deepest folder, storing the report
''' number in the leaf's Tag. The Open button and a node double-click both call subOpenReport, which
''' opens a report only when the selected node's Tag is numeric. The handlers that use On Error send
''' failures to frmError.
''' </summary>
Public Class frmReportTree

#Region "Loading Routine"
    Private Sub frmReportTree_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        subShowReportList()

        Me.tvReports.ShowRootLines = True
        Exit Sub
ErrHandler:
        frmError.showForm()
    End Sub

#End Region
#Region "Methods"

    Private Sub subShowReportList()
        Dim colReports As Collection = clsGenReportLight.getGenReportList
        Dim rprtLight As clsGenReportLight
        Dim objNode As TreeNode
        Dim strHierarchy As String
        For Each rprtLight In colReports
            If rv_global.isUserHasAccess(rprtLight.ReportNo, clsUserAccess.eAccessTypes.Any) Then
                ' Outer slashes, then spaces, are stripped, so "/Sales/Monthly/" becomes
                ' "Sales/Monthly" and a hierarchy of only "/" puts the report at top level.
                strHierarchy = rprtLight.Hierarchy.Trim("/"c).Trim
                If strHierarchy = "" Then
                    objNode = tvReports.Nodes.Add(CStr(rprtLight.ReportNo), rprtLight.Name)
                    objNode.Tag = rprtLight.ReportNo
                Else
                    ' Folders are keyed by name within their parent, so reports sharing
                    ' "Sales/Monthly" reuse one Sales node and one Monthly child.
                    Dim parts() As String = Split(strHierarchy, "/")
                    If tvReports.Nodes.ContainsKey(parts(0)) Then
                        objNode = tvReports.Nodes.Item(parts(0))
                    Else
                        objNode = tvReports.Nodes.Add(parts(0), parts(0))
                    End If

                    Dim i As Integer
                    For i = 1 To UBound(parts)
                        If objNode.Nodes.ContainsKey(parts(i)) Then
                            objNode = objNode.Nodes.Item(parts(i))
                        Else
                            objNode = objNode.Nodes.Add(parts(i), parts(i))
                        End If
                    Next

                    ' Only report leaves get a Tag, which is what subOpenReport uses to tell
                    ' reports from folders.
                    objNode = objNode.Nodes.Add(CStr(rprtLight.ReportNo), rprtLight.Name)
                    objNode.Tag = rprtLight.ReportNo
                End If
            End If
        Next
        ' Sorting once after all adds orders every level alphabetically by node text.
        tvReports.Sort()
    End Sub

    Private Sub tvReports_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tvReports.DoubleClick

    End Sub


    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        On Error GoTo ErrHandler

        subOpenReport()
        Exit Sub
ErrHandler:
        frmError.showForm()

    End Sub

    Private Sub subOpenReport()
        ' If no node is selected, this line raises an error that the calling handler passes to
        ' frmError.
        Dim strTag As String = tvReports.SelectedNode.Tag
        Dim frm As frmGenReport
        Dim rpt As clsGenReport
        If IsNumeric(strTag) Then
            frm = New frmGenReport
            frm.MdiParent = mdiMain
            frm.Show()
            rpt = New clsGenReport(CInt(strTag), frm)
            frm.showReport(rpt)
            mesgHandler("", eMesgType.Informative)
        Else
            mesgHandler("There is no Report associated in this item.", eMesgType.Informative)
        End If
    End Sub
    Private Sub tvReports_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvReports.NodeMouseDoubleClick
        On Error GoTo ErrHandler

        subOpenReport()
        Exit Sub
ErrHandler:
        frmError.showForm()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
#End Region
End Class
