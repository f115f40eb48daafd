' Inventory and transfers: cycle counts, inventory counting, SKU transforms, barcode labels and
' warehouse transfers through clsCycleCount, clsInventory, clsSkuTransform, clsTransfer (and the
' forms frmCycleCount and frmLabel), called as the inventory forms call them. SKUs 3xxxxx.
<Collection("db")>
Public Class InventoryTests
    ' The stock moves of a SKU in a warehouse: "from>to:tran_code/reason" in posting order.
    Private Shared Function Moves(ByVal intSku As Integer, ByVal intWh As Integer) As String
        Return CStr(DbFixture.Scalar("select coalesce(string_agg(from_qty || '>' || to_qty || ':' || tran_code || '/' || reason_code, ' ' " & _
            "order by sku_tran_no), '') from sku_tran_data where sku = " & intSku & " and wh_id = " & intWh))
    End Function

    ' The last n account postings, oldest first: "acct_code:amount:wh".
    Private Shared Function LastPostings(ByVal n As Integer) As String
        Return CStr(DbFixture.Scalar("select string_agg(acct_code || ':' || tran_amount || ':' || wh, ' ' order by acct_tran_no) " & _
            "from (select * from account_tran_data order by acct_tran_no desc limit " & n & ") a"))
    End Function

    ' frmCycleCount.fnSave: the count (new, or reloaded by id), its rows (sku, system, actual), status, Save.
    Private Shared Function SaveCount(ByVal intId As Integer, ByVal strStatus As String, ByVal ParamArray rows() As Double) As clsCycleCount
        Dim objCount As clsCycleCount
        If intId > 0 Then
            objCount = New clsCycleCount(intId)
        Else
            objCount = New clsCycleCount
            objCount.Wh = 1
        End If
        objCount.Description = "Aisle " & rows(0)
        objCount.StartDate = Today : objCount.EndDate = Today
        objCount.startUpdateAll()
        For i As Integer = 0 To rows.Length - 1 Step 3
            objCount.updateDetail(New clsProduct(CInt(rows(i))), rows(i + 1), rows(i + 2))
        Next
        objCount.endUpdateAll()
        objCount.Status = strStatus
        rv_global.StartTransaction()
        objCount.Save()
        rv_global.CommitTransaction()
        Return objCount
    End Function

    ' frmTransfer.fnSave: the transfer (new, or reloaded by number), warehouses, lines (sku, qty, cost), status, Save.
    Private Shared Function SaveTransfer(ByVal intNo As Integer, ByVal strStatus As String, ByVal ParamArray lines() As Double) As clsTransfer
        Dim objXfer As clsTransfer = If(intNo > 0, New clsTransfer(intNo), New clsTransfer)
        objXfer.FromWh = 1 : objXfer.ToWh = 2
        objXfer.startUpdateAll()
        For i As Integer = 0 To lines.Length - 1 Step 3
            If objXfer.getDetail(CInt(lines(i))) Is Nothing Then
                objXfer.AddDetail(CInt(lines(i)), CInt(lines(i + 1)), lines(i + 2))
            Else
                objXfer.UpdateDetail(CInt(lines(i)), CInt(lines(i + 1)), lines(i + 2))
            End If
        Next
        objXfer.endUpdateAll()
        objXfer.Status = strStatus
        rv_global.StartTransaction()
        objXfer.Save()
        rv_global.CommitTransaction()
        Return objXfer
    End Function

    ' frmSkuTransform.subSave: reason, type, the single side and the list side, Save.
    Private Shared Sub Transform(ByVal eType As clsSkuTransform.eXfmType, ByVal ParamArray lines() As Double)
        Dim objXfm As New clsSkuTransform()
        objXfm.Wh = 1
        objXfm.Reason = 3
        objXfm.TransformType = eType
        For i As Integer = 0 To lines.Length - 1 Step 2
            If (i = 0) = (eType = clsSkuTransform.eXfmType.OneToMany) Then
                objXfm.AddFromSkuDetail(CInt(lines(i)), lines(i + 1))
            Else
                objXfm.AddToSkuDetail(CInt(lines(i)), lines(i + 1))
            End If
        Next
        rv_global.StartTransaction()
        objXfm.Save()
        rv_global.CommitTransaction()
    End Sub

    ' Save on a new count in frmCycleCount (filled as showForm fills it; not as an MDI child
    ' here) stores it In Progress, and the saved count can then be printed (Action › Print
    ' Worksheet needs a numeric Cycle Id); Cancel Count then cancels it, moves no stock and locks it.
    <Fact>
    Public Sub CycleCountSavedFromTheFormCanBePrintedAndCancelled()
        NewProduct(300101, 2, 3) : NewStock(300101, 1, 10)
        Dim frm As New frmCycleCount
        frm.Show()
        frm.txtCycleId.Text = "New ID" : frm.txtWh.Text = "1" : frm.txtDescription.Text = "Aisle 300101"
        frm.txtStartDate.Text = displayDate(rv_global.SystemDate) : frm.txtEndDate.Text = frm.txtStartDate.Text
        frm.txtSku.Text = "300101" : frm.txtSystemQty.Text = "10" : frm.txtActualQty.Text = "8"
        Raise(frm, "cmdAdd_Click")
        Raise(frm, "cmdSave_Click")
        Dim intId As Integer = CInt(frm.txtCycleId.Text)
        Assert.True(frm.PrintWorksheetToolStripMenuItem.Enabled)
        Assert.Equal("P", DbFixture.Scalar("select status from cyc_head where cycle_id = " & intId))
        Assert.Equal("10>8", DbFixture.Scalar("select orig_qty || '>' || actual_qty from cyc_detail where cycle_id = " & intId))
        frm.CancelCountToolStripMenuItem.PerformClick()
        Assert.False(frm.CancelCountToolStripMenuItem.Enabled Or frm.CompleteCountToolStripMenuItem.Enabled Or frm.cmdSave.Enabled)
        frm.Close()
        Assert.Equal("X", DbFixture.Scalar("select status from cyc_head where cycle_id = " & intId))
        Assert.Equal(10.0, StockOf(300101, 1))
    End Sub

    ' Complete Count moves each SKU by its counted difference (reason 12, ref the count) and books the value
    ' of the net difference: -2 x 5.00 + 3 x 1.00 = -7.00 is shrinkage (10).
    <Fact>
    Public Sub CompletingACountMovesStockByTheDifference()
        NewProduct(300201, 5, 8) : NewStock(300201, 1, 10)
        NewProduct(300202, 1, 2) : NewStock(300202, 1, 4)
        Dim objCount As clsCycleCount = SaveCount(0, "P", 300201, 10, 8, 300202, 4, 7)
        SaveCount(objCount.CycleId, "C", 300201, 10, 8, 300202, 4, 7)
        Assert.Equal(8.0, StockOf(300201, 1))
        Assert.Equal(7.0, StockOf(300202, 1))
        Assert.Equal("10>8:3/12", Moves(300201, 1))
        Assert.Equal("4>7:4/12", Moves(300202, 1))
        Assert.Equal("10:7:1", LastPostings(1))
        Assert.Equal(2L, CLng(DbFixture.Scalar("select count(*) from sku_tran_data where sku in (300201, 300202) and xref_no = " & objCount.CycleId)))
        Assert.Equal("C", DbFixture.Scalar("select status from cyc_head where cycle_id = " & objCount.CycleId))
    End Sub

    ' A row taken out of the count before Complete Count is deleted and moves no stock; only the
    ' kept row is moved and booked: -2 x 5.00 = -10.00 is shrinkage (10).
    <Fact>
    Public Sub CompletingACountLeavesARemovedRowAlone()
        NewProduct(300211, 5, 8) : NewStock(300211, 1, 10)
        NewProduct(300212, 1, 2) : NewStock(300212, 1, 4)
        Dim objCount As clsCycleCount = SaveCount(0, "P", 300211, 10, 8, 300212, 4, 7)
        SaveCount(objCount.CycleId, "C", 300211, 10, 8)
        Assert.Equal(8.0, StockOf(300211, 1))
        Assert.Equal(4.0, StockOf(300212, 1))
        Assert.Equal("", Moves(300212, 1))
        Assert.Equal("10:10:1", LastPostings(1))
        Assert.Equal(0L, CLng(DbFixture.Scalar("select count(*) from cyc_detail where sku = 300212 and cycle_id = " & objCount.CycleId)))
    End Sub

    ' A count that gains value books the gain to 9; a completed count cannot change status again.
    <Fact>
    Public Sub ACountGainingValueBooksNine()
        NewProduct(300301, 4, 6) : NewStock(300301, 1, 2)
        Dim objCount As clsCycleCount = SaveCount(0, "C", 300301, 2, 5)
        Assert.Equal(5.0, StockOf(300301, 1))
        Assert.Equal("9:12:1", LastPostings(1))
        Assert.ThrowsAny(Of Exception)(Sub() objCount.Status = "P")
    End Sub

    ' Counting one SKU sets its level to the actual one, with the given reason, through limbo
    ' and shrinkage (10) or found stock (9) at cost; an equal level posts nothing.
    <Fact>
    Public Sub InventoryCountSetsTheActualLevel()
        NewProduct(300401, 2.5, 4) : NewStock(300401, 1, 10)
        rv_global.StartTransaction()
        Dim objInv As New clsInventory(300401, 1)
        objInv.InventoryCount(7, 3)
        rv_global.CommitTransaction()
        Assert.Equal(7.0, StockOf(300401, 1))
        Assert.Equal("10:7.5:1", LastPostings(1))
        Assert.Equal("3:3", DbFixture.Scalar("select limbo_qty || ':' || reason from limbo where sku = 300401"))
        objInv = New clsInventory(300401, 1)
        objInv.InventoryCount(7.004, 4)
        objInv = New clsInventory(300401, 1)
        objInv.InventoryCount(9, 4)
        Assert.Equal(9.0, StockOf(300401, 1))
        Assert.Equal("10>7:3/3 7>9:4/4", Moves(300401, 1))
        Assert.Equal("9:5:1", LastPostings(1))
    End Sub

    ' The reason check of frmInvCount: the financial reason 14 is no inventory reason, 3 is.
    <Fact>
    Public Sub OnlyInventoryReasonsCount()
        Assert.False(New clsReason(14).MatchFilter(clsReason.eReasonFilters.InventoryReasons))
        Assert.True(New clsReason(3).MatchFilter(clsReason.eReasonFilters.InventoryReasons))
    End Sub

    ' One to many: 1 crate (12.00) becomes 6 bottles (1.00) and 6 cans (1.50); 15.00 out of
    ' 12.00 in books a transform gain (19) of 3.00.
    <Fact>
    Public Sub OneToManyTransformBooksAGain()
        NewProduct(300501, 12, 20) : NewStock(300501, 1, 2)
        NewProduct(300502, 1, 2) : NewStock(300502, 1, 0)
        NewProduct(300503, 1.5, 2) : NewStock(300503, 1, 0)
        Transform(clsSkuTransform.eXfmType.OneToMany, 300501, 1, 300502, 6, 300503, 6)
        Assert.Equal("2>1:9/3", Moves(300501, 1))
        Assert.Equal("0>6:10/3", Moves(300502, 1))
        Assert.Equal("0>6:10/3", Moves(300503, 1))
        Assert.Equal("19:3:1", LastPostings(1))
    End Sub

    ' Many to one: 4 x 1.00 and 2 x 2.00 become 1 pack (5.00); the 3.00 lost is a transform
    ' loss (18). More than the stock of a source SKU is refused before saving.
    <Fact>
    Public Sub ManyToOneTransformBooksALoss()
        NewProduct(300601, 1, 2) : NewStock(300601, 1, 10)
        NewProduct(300602, 2, 3) : NewStock(300602, 1, 3)
        NewProduct(300603, 5, 9) : NewStock(300603, 1, 0)
        Assert.Equal("Required quantity (50.000) doesnt exist for SKU 300602", fnValidateInventory(300602, 1, 50, Nothing, False))
        Transform(clsSkuTransform.eXfmType.ManyToOne, 300603, 1, 300601, 4, 300602, 2)
        Assert.Equal(6.0, StockOf(300601, 1))
        Assert.Equal(1.0, StockOf(300602, 1))
        Assert.Equal("0>1:10/3", Moves(300603, 1))
        Assert.Equal("18:3:1", LastPostings(1))
        Assert.Equal(1, CInt(DbFixture.Scalar("select count(*) from sku_xfm_detail d join sku_xfm_head h using (transform_no) " & _
            "where h.transform_type = 1 and d.from_to = 1 and d.sku = 300603")))
    End Sub

    ' Print in frmLabel creates the Excel application (the stand-in, found by CreateObject)
    ' and prints nothing, so the items stay listed. Opening the form writes pgpass.conf with the
    ' program's own database login.
    <Fact>
    Public Sub PrintBarcodesKeepsTheItems()
        NewProduct(300701, 1, 2)
        Dim frm As New frmLabel
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "welnolin_label")
        IO.Directory.CreateDirectory(strDir & "/postgresql")
        Dim strAppData As String = Environment.GetEnvironmentVariable("APPDATA")
        Environment.SetEnvironmentVariable("APPDATA", strDir)
        frm.Show()
        Environment.SetEnvironmentVariable("APPDATA", strAppData)
        Dim objSet As Global.WELNOLIN.Settings = Global.WELNOLIN.Settings.Default
        Assert.Equal("localhost:5432:*:" & objSet.dbUserId & ":" & objSet.dbPassword, IO.File.ReadAllLines(strDir & "/postgresql/pgpass.conf")(0))
        frm.txtSku.Text = "300701" : frm.txtBarcode.Text = "8900000300701" : frm.txtLabelQty.Text = "10"
        Raise(frm, "cmdUpdate_Click")
        Raise(frm, "cmdPrint_Click")
        Assert.Equal(1, frm.grdItems.RowCount)
        frm.Dispose()
    End Sub

    ' Focus leaving the empty From box (as when the form opens) asks for a warehouse (the
    ' seeded message rqWh). Auto Fill proposes the smaller of the From stock and the To shortfall;
    ' the saved worksheet moves no stock.
    <Fact>
    Public Sub AutoFilledWorksheetMovesNoStock()
        Using frm As New frmTransfer
            Raise(frm, "txtFromWh_LostFocus")
        End Using
        NewProduct(300801, 3, 5) : NewStock(300801, 1, 10) : NewStock(300801, 2, -3)
        NewProduct(300802, 3, 5) : NewStock(300802, 1, 2) : NewStock(300802, 2, -5)
        NewProduct(300803, 3, 5) : NewStock(300803, 1, 4) : NewStock(300803, 2, 0)
        Dim colAuto As Collection = clsTransfer.getAutoXferDetails(1, 2)
        Assert.Equal(3.0, CType(colAuto("300801"), clsAutoXferDetail).Qty)
        Assert.Equal(2.0, CType(colAuto("300802"), clsAutoXferDetail).Qty)
        Assert.False(colAuto.Contains("300803"))
        Dim objXfer As clsTransfer = SaveTransfer(0, "W", 300801, 3, 3, 300802, 2, 3)
        Assert.Equal("W", DbFixture.Scalar("select status from transfer_head where transfer_no = " & objXfer.TransferNo))
        Assert.Equal(2, CInt(DbFixture.Scalar("select count(*) from transfer_detail where transfer_no = " & objXfer.TransferNo)))
        Assert.Equal(10.0, StockOf(300801, 1))
        Assert.Equal("", Moves(300801, 1))
    End Sub

    ' Executing moves each line out of the From and into the To warehouse (8/7) and books the
    ' value against both (20 and 21); an executed transfer cannot change status again.
    <Fact>
    Public Sub ExecutedTransferMovesStock()
        NewProduct(300901, 2, 5) : NewStock(300901, 1, 10) : NewStock(300901, 2, 1)
        Dim objXfer As clsTransfer = SaveTransfer(0, "W", 300901, 4, 2)
        objXfer = SaveTransfer(objXfer.TransferNo, "T", 300901, 4, 2)
        Assert.Equal("10>6:8/8", Moves(300901, 1))
        Assert.Equal("1>5:7/7", Moves(300901, 2))
        Assert.Equal("20:8:1 21:8:2", LastPostings(2))
        ' Saved again once executed, it moves and posts nothing more.
        SaveTransfer(objXfer.TransferNo, "T", 300901, 4, 2)
        Assert.Equal("10>6:8/8", Moves(300901, 1))
        Assert.Equal("20:8:1 21:8:2", LastPostings(2))
        objXfer = New clsTransfer(objXfer.TransferNo)
        Assert.NotEqual(CDate("01-Jan-1900"), objXfer.ActualDate)
        Assert.ThrowsAny(Of Exception)(Sub() objXfer.Status = "X")
    End Sub

    ' A worksheet can be cancelled and reopened, but a cancelled one cannot be executed.
    <Fact>
    Public Sub CancelledTransferReopensOnlyAsWorksheet()
        NewProduct(301001, 2, 5) : NewStock(301001, 1, 10) : NewStock(301001, 2, 0)
        Dim intNo As Integer = SaveTransfer(0, "W", 301001, 1, 2).TransferNo
        SaveTransfer(intNo, "X", 301001, 1, 2)
        Assert.Equal("X", DbFixture.Scalar("select status from transfer_head where transfer_no = " & intNo))
        Dim objXfer As New clsTransfer(intNo)
        Assert.ThrowsAny(Of Exception)(Sub() objXfer.Status = "T")
        SaveTransfer(intNo, "W", 301001, 1, 2)
        Assert.Equal("W", DbFixture.Scalar("select status from transfer_head where transfer_no = " & intNo))
        Assert.Equal("", Moves(301001, 1))
    End Sub

    ' Inventory › Transfers opens a new transfer with no action on (Cancel wrote a broken row).
    <Fact>
    Public Sub TransferOpenedFromTheMenuOffersNoAction()
        Dim objMain As Form = Global.WELNOLIN.My.MyProject.Forms.mdiMain
        objMain.Show()
        Raise(objMain, "TransfersToolStripMenuItem_Click")
        Dim frm As frmTransfer = Global.WELNOLIN.My.MyProject.Forms.frmTransfer
        Assert.False(frm.WorksheetToolStripMenuItem.Enabled Or frm.ExecuteToolStripMenuItem.Enabled Or frm.CancelToolStripMenuItem.Enabled)
        frm.Close() : objMain.Hide()
    End Sub
End Class
