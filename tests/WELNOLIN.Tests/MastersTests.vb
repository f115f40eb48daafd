' Masters through the classes as their forms call them, the lookups' searches
' and the modValidation rules the master forms rest on. Ids: SKUs 5xxxxx, others 51xx / 51.
<Collection("db")>
Public Class MastersTests

    <Fact>
    Public Sub SkuNewEditDeleteWithBarcodeAlias()
        Dim objSku As New clsProduct()
        ' SKU 500101 is reserved for this test. It is saved as new, then edited and deleted at the
        ' end.
        objSku.SkuNo = 500101
        objSku.longDesc = "Masters item" : objSku.shortDesc = "MI" : objSku.dept = 10 : objSku.UOM = "UN"
        objSku.Cost = 4 : objSku.RetailPrice = 6 : objSku.SellingPrice = 6
        ' 8 Or 2 gives 10, which is the value read back through the barcode lookup below.
        objSku.DiscountBitmap = 8 Or 2
        ' Giving a barcode adds a second alias beside the SKU number, which is why two sku_alias
        ' rows are expected.
        objSku.Barcode = "5001010001" : objSku.QtyPerUnit = 1
        objSku.Save()

        ' A string argument looks the product up by alias (here the barcode). The integer
        ' constructor used below loads by SKU number.
        Dim objByBarcode As New clsProduct("5001010001")
        Assert.Equal(500101, objByBarcode.SkuNo)
        Assert.Equal(10, objByBarcode.DiscountBitmap)
        Assert.Equal(2L, CLng(DbFixture.Scalar("select count(*) from sku_alias where sku = 500101")))
        ' The lookup is searched with the description in upper case, and the saved mixed-case
        ' description is still found. The result is a 1-based Collection, so (1) is the first hit.
        Assert.Equal(500101, fnSearchSku(0, "MASTERS ITEM", 10)(1).SkuNo)     ' the SKU lookup's search

        ' Edit as subSave does: the bitmap starts from zero and takes the ticked boxes.
        Dim objEdit As New clsProduct("500101")
        objEdit.longDesc = "Masters item edited"
        objEdit.DiscountBitmap = 0
        ' Starting from 0 drops the earlier 8. Only the ticked 2 remains, which the reload checks.
        objEdit.DiscountBitmap = objEdit.DiscountBitmap Or 2
        objEdit.Save()
        Assert.Equal("Masters item edited", New clsProduct(500101).longDesc)
        Assert.Equal(2, New clsProduct(500101).DiscountBitmap)

        ' frmSkuMaster Edit: a product without a barcode, shown after one with a barcode, shows none.
        NewProduct(500109, 1, 2)
        Using objForm As New frmSkuMaster()
            objForm.Show()
            objForm.cboAction.SelectedItem = "Edit"
            ' LeaveBox fires the leave handling that loads the typed SKU into the Edit screen.
            objForm.txtSku.Text = "500101" : LeaveBox(objForm.txtSku)
            Assert.Equal("5001010001", objForm.txtBarcode.Text)
            objForm.txtSku.Text = "500109" : LeaveBox(objForm.txtSku)
            ' Both boxes are concatenated, so the check fails if either keeps text left over from
            ' the barcoded SKU shown before it.
            Assert.Equal("", objForm.txtBarcode.Text & objForm.txtQtyPerUnit.Text)
        End Using

        Dim strReason As String = ""
        ' CanBeDeleted returns True here; strReason is passed in for it to fill.
        Assert.True(objEdit.CanBeDeleted(strReason))
        objEdit.Delete()
        Assert.False(rvDbFunct.SkuExists(500101))
        Assert.False(rvDbFunct.isSkuAliasExists("500101"))
        ' Delete removes the SKU and both of its aliases: the number and the barcode.
        Assert.False(rvDbFunct.isSkuAliasExists("5001010001"))
    End Sub

    <Fact>
    Public Sub InventoryCountBySku()
        NewProduct(500102, 4, 6)
        NewStock(500102, 1, 20)

        ' fnSave: a changed avail qty goes through InventoryCount with its reason.
        rv_global.StartTransaction()
        Dim objInv As New clsInventory(500102, 1)
        ' Min and max are set before the count. No Save is called, yet max_qty 30 is found stored
        ' afterwards.
        objInv.MinimumQty = 2 : objInv.MaxQty = 30
        ' Counting from 20 to 15 with reason 3 leaves one stock move 20|15|3 and a limbo row of 5,
        ' the 20 − 15 difference.
        objInv.InventoryCount(15, 3)
        ' The audit call gets the old and new levels (20 and 15). Exactly one audit row of type 6
        ' is then expected for the SKU.
        clsAudit.InventoryCount(objInv.SkuNo, objInv.SkuCost, objInv.WH, 20, 15)
        rv_global.CommitTransaction()

        Assert.Equal(15.0, StockOf(500102, 1))
        Assert.Equal(30.0, CDbl(DbFixture.Scalar("select max_qty from inventory where sku = 500102 and wh_id = 1")))
        Assert.Equal("20|15|3", CStr(DbFixture.Scalar("select from_qty || '|' || to_qty || '|' || reason_code from sku_tran_data where sku = 500102")))
        Assert.Equal(5.0, CDbl(DbFixture.Scalar("select limbo_qty from limbo where sku = 500102")))
        Assert.Equal(1L, CLng(DbFixture.Scalar("select count(*) from audit_log where sku = 500102 and audit_type = 6")))

        ' The Remove mark: a stocked row is written off as shrinkage, then deleted.
        Dim objRemove As New clsInventory(500102, 1)
        ' Deleting the stocked row adds a second limbo row for the remaining 15 before the
        ' inventory row disappears.
        objRemove.Delete()
        Assert.False(rvDbFunct.isInventoryExist(500102, 1))
        Assert.Equal(2L, CLng(DbFixture.Scalar("select count(*) from limbo where sku = 500102")))
    End Sub

    <Fact>
    Public Sub SkuAliasesAddAndRemove()
        NewProduct(500103, 1, 2)
        NewProduct(500104, 1, 2)

        Dim objSku As New clsProduct(500103)
        ' A fresh product without a barcode has one alias, its own number.
        Assert.Equal(1, objSku.SkuAliases.Count)
        objSku.SkuAliasUpdateAllStart()
        ' The alias is given 2 as its default quantity, which clsSkuAlias.DefaultQty reads back.
        objSku.UpdateSkuAlias("Cola500103", False, 2)
        objSku.SkuAliasUpdateAllEnd()
        objSku.SaveSkuAliases()
        ' The alias is looked up in upper and lower case alike, so the alias lookup ignores case.
        Assert.Equal(500103, New clsProduct("COLA500103").SkuNo)
        Assert.Equal(2.0, New clsSkuAlias("cola500103").DefaultQty)
        ' An alias belonging to 500103 is not valid for 500104 but is valid for its own SKU.
        Assert.False(New clsProduct(500104).isValidAlias("cola500103"))
        Assert.True(New clsProduct(500103).isValidAlias("cola500103"))

        ' Saving the grid without the row removes the alias, never the original name.
        Dim objAgain As New clsProduct(500103)
        objAgain.SkuAliasUpdateAllStart()
        objAgain.SkuAliasUpdateAllEnd()
        ' A start/end pass that touches no row removes the extra alias on save. The alias that is
        ' the SKU number itself stays.
        objAgain.SaveSkuAliases()
        Assert.False(rvDbFunct.isSkuAliasExists("cola500103"))
        Assert.True(rvDbFunct.isSkuAliasExists("500103"))
    End Sub

    <Fact>
    Public Sub InitialInventoryAddEditRemove()
        NewProduct(500105, 1, 2)
        ' A product with no inventory row in warehouse 1 is listed among that warehouse's missing
        ' inventory.
        Assert.Contains(500105, From o As clsInventory In clsInventory.getAllMissingInventory(1) Select o.SkuNo)

        ' fnSave: a new row goes through the insert constructor; Min Qty 0 is a value.
        Assert.False(rvDbFunct.isInventoryExist(500105, 1))
        Dim objNew As New clsInventory(500105, 1, 0, 50, 20, "A1")
        objNew.Save()
        Dim objRow As clsInventory = (From o As clsInventory In clsInventory.getAllInventory(1) Where o.SkuNo = 500105).Single()
        ' A minimum of 0 is stored as 0, not dropped as an empty value.
        Assert.Equal(0.0, objRow.MinimumQty)
        Assert.Equal("A1", objRow.LocationRef)

        Dim objEdit As New clsInventory(500105, 1)
        objEdit.MinimumQty = 5 : objEdit.InitialAvailQty = 25 : objEdit.LocationRef = "B2"
        objEdit.Save()
        ' Saving with InitialAvailQty 25 sets the warehouse stock to 25.
        Assert.Equal(25.0, StockOf(500105, 1))

        Dim objRemove As New clsInventory(500105, 1)
        ' The stock is set to 0 before Delete, after which the inventory row no longer exists.
        objRemove.InitialAvailQty = 0
        objRemove.Delete()
        Assert.False(rvDbFunct.isInventoryExist(500105, 1))
    End Sub

    <Fact>
    Public Sub PartyNewEditAndLookup()
        Dim objParty As New clsParty()
        objParty.Party_Id = 5101
        objParty.Name = "Vendor 5101" : objParty.Type = clsParty.ePartyType.Vendor
        objParty.Address1 = "1 Main Rd" : objParty.Address2 = "" : objParty.City = "Town" : objParty.State = ""
        objParty.Pin = "" : objParty.Phone = "5105101" : objParty.Mobile = "" : objParty.eMailId = ""
        objParty.VatRegistrationNo = "VAT5101"
        objParty.Save()
        ' The second Save on the same Party_Id must go through as an update, not fail as a
        ' duplicate insert.
        objParty.Save()   ' saved again: an update

        ' Edit as subSave does: load, overwrite from the screen (which showed the phone), save.
        Dim objEdit As New clsParty(5101)
        Assert.Equal("5105101", objEdit.Phone)
        objEdit.City = "City 2"
        objEdit.Save()
        Dim objRead As New clsParty(5101)
        ' City, phone and VAT number are checked in one string, so a field lost on the edit save
        ' shows up in one assertion.
        Assert.Equal("City 2|5105101|VAT5101", objRead.City & "|" & objRead.Phone & "|" & objRead.VatRegistrationNo)
        Assert.Equal(clsParty.ePartyType.Vendor, objRead.Type)

        ' The party lookup's search by phone and by type.
        Assert.Equal(5101, fnSearchParty(-256, "", "510510", -256, clsParty.ePartyType.Vendor)(1).Party_Id)
        ' A search with no match returns Nothing, not an empty Collection.
        Assert.Null(fnSearchParty(-256, "", "510510", -256, clsParty.ePartyType.Customer))
        ' frmPartyLookUp Search with an address lists only the parties at that address.
        Using objForm As New frmPartyLookUp()
            ' "main RD" finds "1 Main Rd", so the address filter ignores case and matches part of
            ' the line.
            objForm.txtPhone.Text = "510510" : objForm.txtAddress.Text = "main RD"
            Raise(objForm, "cmdSearch_Click")
            ' The grid indexer takes (column, row), so this is the party id in the first row.
            Assert.Equal(5101, objForm.grdPartyLookUp(0, 0).Value)
            objForm.txtAddress.Text = "Other St"
            Raise(objForm, "cmdSearch_Click")
            Assert.Equal(0, objForm.grdPartyLookUp.Rows.Count)
        End Using
    End Sub

    ' frmPartyMaster Edit: unticking Credit saves the customer as non-credit.
    <Fact>
    Public Sub PartyCreditUntickedIsSaved()
        NewParty(5103, clsParty.ePartyType.Customer, eCredit:=clsParty.eCreditType.Credit)
        Using objForm As New frmPartyMaster()
            objForm.Show()
            objForm.cboAction.SelectedItem = "Edit"
            objForm.txtPartyId.Text = "5103"
            LeaveBox(objForm.txtPartyId)
            ' Loading the customer ticks Credit, which confirms the edit starts from the saved
            ' credit flag.
            Assert.True(objForm.chkCreditFlag.Checked)
            objForm.txtAddLine1.Text = "1 Main Rd"
            objForm.chkCreditFlag.Checked = False
            objForm.cmdSave.PerformClick()
        End Using
        Assert.Equal(clsParty.eCreditType.NonCredit, New clsParty(5103).CreditType)
    End Sub

    <Fact>
    Public Sub RegisterWithPrintersAndFormOpens()
        ' The form opens in View (read-only, lookup on); New opens the fields and turns the lookup off.
        Using objForm As New frmRegisterMaster()
            objForm.Show()
            Assert.True(objForm.cboRegisterType.Items.Count > 0)
            Assert.False(objForm.txtRegisterDesc.Enabled)
            Assert.True(objForm.cmdRegisterLu.Enabled)
            objForm.cboAction.SelectedItem = "New"
            ' A new register defaults to POS, so the printing frame is enabled along with the
            ' description.
            Assert.True(objForm.txtRegisterDesc.Enabled And objForm.fraPrinting.Enabled)   ' a POS by default
            Assert.False(objForm.cmdRegisterLu.Enabled)
            objForm.Close()
        End Using

        Dim objReg As New clsRegister()
        objReg.RegisterId = 51
        objReg.CurrentUser = "" : objReg.CurrentBalance = 0
        objReg.Description = "Register 51"
        objReg.RegisterType = clsRegister.eRegType.POS
        objReg.Store = 1
        ' The tender bitmap 1 Or 2 is 3, and AcceptsTenderCard reads True from it after reload.
        objReg.TenderBitmap = 1 Or 2
        objReg.UpsertPrinter(clsPrinter.ePrinterType.BillPrinter, "PDF", 1)
        ' A printer saved with Nothing as its name reads back as an empty string.
        objReg.UpsertPrinter(clsPrinter.ePrinterType.GeneralPrinter, Nothing, 0)
        objReg.Save()

        Dim objEdit As New clsRegister(51)
        Assert.True(objEdit.AcceptsTenderCard())
        Assert.Equal("PDF", objEdit.getPrinter(clsPrinter.ePrinterType.BillPrinter).PrinterName)
        Assert.Equal(1, objEdit.getPrinter(clsPrinter.ePrinterType.BillPrinter).LayoutId)
        Assert.Equal("", objEdit.getPrinter(clsPrinter.ePrinterType.GeneralPrinter).PrinterName)
        ' Only Store = 1 was set on the register, yet WhId reads back as 1.
        Assert.Equal(1, objEdit.WhId)

        objEdit.Description = "Register 51 edited"
        ' Upserting the bill printer again replaces its name and layout. The count over print
        ' types 1 and 5 stays 2 rather than growing.
        objEdit.UpsertPrinter(clsPrinter.ePrinterType.BillPrinter, "Other", 2)
        objEdit.Save()
        Dim objRead As New clsRegister(51)
        Assert.Equal("Register 51 edited", objRead.Description)
        Assert.Equal("Other", objRead.getPrinter(clsPrinter.ePrinterType.BillPrinter).PrinterName)
        Assert.Equal(2L, CLng(DbFixture.Scalar("select count(*) from printer where register_id = 51 and print_type in (1, 5)")))

        ' Delete removes the register and its printers.
        Using objForm As New frmRegisterMaster()
            DeleteOnScreen(objForm, objForm.txtRegisterId, "51")
        End Using
        ' Both counts are summed, so any leftover register or printer row makes the total
        ' non-zero.
        Assert.Equal(0L, CLng(DbFixture.Scalar("select (select count(*) from register where register_id = 51) + (select count(*) from printer where register_id = 51)")))
    End Sub

    <Fact>
    Public Sub ThresholdAndMixMatchPromotions()
        NewProduct(500106, 10, 10)
        NewProduct(500107, 4, 4)

        Dim objThres As New clsMasterProm()
        objThres.PromNum = 5101
        objThres.PromType = clsMasterProm.ePromType.Threshold
        objThres.PromDesc = "Buy 2 get 1 half"
        objThres.StartDate = Today : objThres.EndDate = Today.AddDays(10)
        ' The Employee discount type is stored as the promotion's bitmap, which reads back as 8.
        objThres.intDiscountBitmap = clsDiscount.eDiscountType.Employee
        ' The threshold promotion is on SKU 500106 with a 50 percent figure; the SKU reads back as
        ' a Long and the percent through GetPercent.
        objThres.setThresholdProm(500106, 2, 1, 50)
        objThres.Save()
        Dim objT As New clsMasterProm(5101)
        Assert.Equal(500106L, objT.getThresholdProm().SKU)
        Assert.Equal(50.0, objT.getThresholdProm().GetPercent)
        Assert.Equal(8, objT.DiscountBitmap)

        Dim objMix As New clsMasterProm()
        objMix.PromNum = 5102
        objMix.PromType = clsMasterProm.ePromType.MixMatch
        objMix.PromDesc = "Mix 5102"
        objMix.StartDate = Today : objMix.EndDate = Today
        objMix.addMixMatchItem(clsMasterProm.ePromBuyGet.PromBuy, 500106, 1, 0)
        ' The Buy row is 1 unit of 500106 at 0. The Get row is 1 unit of 500107 at 100.
        objMix.addMixMatchItem(clsMasterProm.ePromBuyGet.PromGet, 500107, 1, 100)
        objMix.Save()
        Assert.True(rvDbFunct.PromotionExists(5102))

        ' Edit: a Get row set to 0 is deleted on save.
        Dim objEdit As New clsMasterProm(5102)
        Assert.Equal(1, objEdit.getMixMatchBuy().Count)
        ' The Get row is fetched through its type and SKU, and its quantity is set to 0. After
        ' Save, no promo_mix_match row with buy_get 1 remains.
        objEdit.getMixMatchObject(clsMasterProm.ePromBuyGet.PromGet, 500107).Qty = 0
        objEdit.Save()
        Assert.Equal(0L, CLng(DbFixture.Scalar("select count(*) from promo_mix_match where promo_no = 5102 and buy_get = 1")))
    End Sub

    <Fact>
    Public Sub DiscountNewEditDeleteWithTypedId()
        Dim objDisc As New clsDiscount()
        objDisc.DiscountId = 5101
        objDisc.Description = "Staff 10"
        objDisc.DiscountType = clsDiscount.eDiscountType.Employee
        objDisc.isEnabled = True
        objDisc.QualRangeStart = 0 : objDisc.QualRangeEnd = 99999
        objDisc.ApplBracketStart = 0 : objDisc.ApplBracketEnd = 99999
        objDisc.DiscountPercent = 10
        objDisc.Save()

        Dim objEdit As New clsDiscount(5101)
        Assert.Equal("Staff 10", objEdit.Description)
        objEdit.DiscountPercent = 12
        objEdit.Save()
        Assert.Equal(12.0, New clsDiscount(5101).DiscountPercent)
        ' At 12 percent, the gain on 100 is 100 × 12 / 100 = 12.
        Assert.Equal(12.0, New clsDiscount(5101).getDiscountGain(100))

        ' Delete: the discount is picked and Save removes it, also from the POS's cached discounts.
        rv_global.RefreshAvailableDiscounts()
        Using objForm As New frmDiscountMaster()
            DeleteOnScreen(objForm, objForm.txtDiscountId, "5101")
        End Using
        Assert.False(rvDbFunct.isDiscountExists(5101))
        Assert.False(rv_global.colDiscounts.Contains("5101"))
    End Sub

    <Fact>
    Public Sub ReasonNewEditAndLookup()
        Dim objReason As New clsReason()
        objReason.ReasonCode = 5101
        objReason.ReasonDescription = "Cash short"
        objReason.ReasonType = clsReason.eReasonFilters.FinancialReason
        objReason.isEnabled = True
        objReason.Save()

        ' Edit opens the fields and Save; Delete shows the reason read-only.
        Using objForm As New frmReason()
            objForm.Show()
            objForm.cboAction.SelectedItem = "Edit"
            ' Edit enables both the description and Save. Delete disables both, since the reason
            ' is only shown for confirmation.
            Assert.True(objForm.txtDescription.Enabled And objForm.cmdSave.Enabled)
            objForm.cboAction.SelectedItem = "Delete"
            Assert.False(objForm.txtDescription.Enabled Or objForm.cmdSave.Enabled)
            objForm.Close()
        End Using

        Dim objEdit As New clsReason(5101)
        objEdit.ReasonDescription = "Cash short edited"
        objEdit.Save()
        Assert.Equal("Cash short edited", New clsReason(5101).ReasonDescription)

        ' The reason lookup's search filters on the bitmap; no match gives Nothing, as
        ' frmReasonLookup expects.
        Dim colFin As Collection = fnSearchReasonCode(5101, "", clsReason.eReasonFilters.FinancialReason)
        Assert.Equal(1, colFin.Count)
        Assert.Null(fnSearchReasonCode(5101, "", clsReason.eReasonFilters.InventoryReasons))
    End Sub

    <Fact>
    Public Sub DepartmentAppliesFlagsToItsProducts()
        Dim objDept As New clsDepartment()
        objDept.DeptId = 5101
        objDept.DeptName = "Dept 5101" : objDept.UOM = "UN" : objDept.QtyFormat = "0"
        objDept.vatPercent = 5 : objDept.DiscountBitmap = 8 : objDept.isFoodItem = True
        objDept.Save()

        Dim objSku As clsProduct = NewProduct(500108, 1, 2)
        objSku.dept = 5101
        ' The product is moved into the new department so the department-wide updates below reach
        ' it.
        objSku.Save()

        ' subSave with the three Apply boxes ticked.
        Dim objEdit As New clsDepartment(5101)
        objEdit.vatPercent = 12.5
        objEdit.Save()
        ' These three class-level updates push the department's VAT, discount bitmap and food flag
        ' onto its products. The reloaded product shows 12.5, 8 and True.
        clsProduct.UpdateVatPercent(objEdit.DeptId, objEdit.vatPercent)
        clsProduct.UpdatedisountBitmap(objEdit.DeptId, objEdit.DiscountBitmap)
        clsProduct.UpdateFoodItemFlag(objEdit.DeptId, objEdit.isFoodItem)
        Dim objRead As New clsProduct(500108)
        Assert.Equal(12.5, objRead.vatPercent)
        Assert.Equal(8, objRead.DiscountBitmap)
        Assert.True(objRead.FoodItem)
        Assert.Equal(12.5, New clsDepartment(5101).vatPercent)

        objEdit.Delete()
        Assert.False(rvDbFunct.DeptExists(5101))
    End Sub

    <Fact>
    Public Sub WarehouseAndStore()
        Dim objWh As New clsWarehouse()
        objWh.Wh = 51
        objWh.wh_name = "Warehouse 51" : objWh.add_line1 = "51 Depot Rd" : objWh.add_line2 = ""
        objWh.city = "" : objWh.state = "" : objWh.pin = "" : objWh.phone = "" : objWh.mobile = ""
        objWh.Save()
        Dim objWhEdit As New clsWarehouse(51)
        objWhEdit.city = "Depot City"
        objWhEdit.Save()
        Assert.Equal("Depot City", New clsWarehouse(51).city)
        Assert.Contains(51, From o As clsWarehouse In rvDbFunct.getAllWh() Select o.Wh)   ' the warehouse lookup's list
        ' The warehouse lookup: OK gives the chosen warehouse; the same window closed later gives none.
        Dim intTicks As Integer = 0
        Dim frmLookup As frmGeneralLookup = Global.WELNOLIN.My.MyProject.Forms.frmGeneralLookup
        ' fnWarehouseLookup blocks while its window is open, so a form timer acts on the default
        ' frmGeneralLookup instance. Ticks while it is hidden are skipped and not counted. The
        ' first visible tick clicks OK, so the first call returns a warehouse. Later ticks close
        ' the window instead, so the second call returns Nothing.
        Using tmrClose As New Windows.Forms.Timer With {.Interval = 300}
            AddHandler tmrClose.Tick, Sub()
                                          If Not frmLookup.Visible Then Exit Sub
                                          intTicks += 1
                                          If intTicks = 1 Then frmLookup.cmdOk.PerformClick() Else frmLookup.Close()
                                      End Sub
            tmrClose.Start()
            Assert.NotNull(fnWarehouseLookup())
            Assert.Null(fnWarehouseLookup())
        End Using

        Dim objStore As New clsStore()
        objStore.Store = 51
        objStore.StoreName = "Store 51" : objStore.AddressLine1 = "51 High St" : objStore.AddressLine2 = ""
        objStore.City = "" : objStore.State = "" : objStore.Pin = "51" : objStore.Phone = "" : objStore.Mobile = ""
        ' The store points at warehouse 51, which is why the store is deleted before the warehouse
        ' at the end.
        objStore.WarehouseID = 51
        objStore.Save()
        Dim objStoreEdit As New clsStore(51)
        objStoreEdit.State = "North"
        objStoreEdit.Save()
        Dim objRead As New clsStore(51)
        ' State, pin and warehouse id are checked together after the edit reload, giving
        ' "North|51|51".
        Assert.Equal("North|51|51", objRead.State & "|" & objRead.Pin & "|" & objRead.WarehouseID)

        ' Delete: the store is picked and Save removes it.
        Using objForm As New frmStoreMaster()
            DeleteOnScreen(objForm, objForm.txtStoreId, "51")
        End Using
        ' Scalar gives Nothing once no row matches, which is the check that the delete ran.
        Assert.Null(DbFixture.Scalar("select store_id from store where store_id = 51"))
        Using objForm As New frmWhMaster()
            DeleteOnScreen(objForm, objForm.txtWhId, "51")
        End Using
        Assert.Null(DbFixture.Scalar("select wh_id from warehouse where wh_id = 51"))
    End Sub

    <Fact>
    Public Sub Validation_RequiredNumericAndOptional()
        Dim strOut As String = "keep"
        ' A blank string counts as empty. With the fifth argument False, the value is required.
        Assert.Equal("Qty is required", fnValidateNumeric(" ", strOut, "0", "Qty", False, False))
        ' With the fifth argument True, an empty value passes with no message.
        Assert.Equal("", fnValidateNumeric("", strOut, "0", "Qty", True, False))
        Assert.Equal("Qty must be a numeric value", fnValidateNumeric("x", strOut, "0", "Qty", False, False))
        ' Failed checks leave the output string as it was.
        Assert.Equal("keep", strOut)
        Assert.Equal("", fnValidateNumeric("12.5", strOut, "0.00", "Qty", False, False))
        ' A valid number is written out in the given format, so 12.5 with "0.00" becomes "12.50".
        Assert.Equal("12.50", strOut)

        Dim dtOut As Date
        Assert.Equal("Start is required", fnValidateDate("", dtOut, False, False, "Start"))
        Assert.Equal("Invalid Date Format for Start", fnValidateDate("no date", dtOut, False, False, "Start"))
        Assert.Equal("", fnValidateDate("2026-12-20", dtOut, False, False, "Start"))
        ' An ISO-style date string parses into the Date output.
        Assert.Equal(New Date(2026, 12, 20), dtOut)
    End Sub

    <Fact>
    Public Sub Validation_IdsAgainstTheDatabase()
        Dim objWh As clsWarehouse = Nothing
        Assert.Equal("Warehouse is required", fnValidateWh("", objWh, False, False))   ' seeded message rqWh
        Assert.Equal("Warehouse must be a numeric value", fnValidateWh("x", objWh, False, False))
        Assert.Equal("Warehouse doesnt exist", fnValidateWh("999", objWh, False, False))
        Assert.Equal("", fnValidateWh("1", objWh, False, False))
        ' On success the warehouse output argument is filled with the loaded warehouse.
        Assert.Equal(1, objWh.Wh)

        Dim objSku As clsProduct = Nothing
        Assert.Equal("SKU is required", fnValidateSku(" ", objSku, False, False))
        Assert.Equal("Sku doesnt exist", fnValidateSku("no such alias", objSku, False, False))
        ' An unknown alias leaves the SKU output as Nothing.
        Assert.Null(objSku)

        Dim objParty As clsParty = Nothing
        Assert.Equal("Party is not of correct type", fnValidateParty("0", objParty, False, False, clsParty.ePartyType.Vendor))
        ' Party 0 exists but is not a vendor. The message reports the wrong type, yet the party is
        ' still loaded into the output.
        Assert.NotNull(objParty)
        ' With the type argument omitted, only existence is checked.
        Assert.Equal("Party doesnt exist", fnValidateParty("9999999", objParty, False, False))

        Dim objDept As clsDepartment = Nothing
        Assert.Equal("Department ID must be a numeric value", fnValidateDept("x", objDept, False, False))
        Assert.Equal("", fnValidateDept("10", objDept, False, False))

        Dim objStore As clsStore = Nothing
        Assert.Equal("Store doesnt exist", fnValidateStore("999", objStore, False, False))
        Dim objReg As clsRegister = Nothing
        Assert.Equal("Register ID doesnt exist", fnValidateRegister("999", objReg, False, False))
        ' The POS id must carry the POS prefix. "pos1" passes the prefix check in lower case and
        ' then fails because register 1 is not a POS; "pos101" passes both.
        Assert.Equal("POS ID must start with POS", fnValidatePos("101", objReg, False, False))
        Assert.Equal("POS ID doesnt exist", fnValidatePos("pos1", objReg, False, False))   ' a cash register
        Assert.Equal("", fnValidatePos("pos101", objReg, False, False))

        Dim objReason As clsReason = Nothing
        Assert.Equal("Reason Code doesnt exist", fnValidateReasonCode("999999", objReason, False, False))
        Dim objProm As clsMasterProm = Nothing
        Assert.Equal("Promotion doesnt exist", fnValidatePromotion("999999", objProm, False, False))

        Dim objDisc As New clsDiscount()
        objDisc.DiscountId = 5102 : objDisc.Description = "Range" : objDisc.DiscountType = clsDiscount.eDiscountType.Range
        objDisc.Save()
        ' The allowed types 1 Or 8 give 9, and this Range discount does not fit that mask.
        ' DISCOUNT_TYPE_ALL accepts it.
        Assert.Equal("Invalid Discount Type", fnValidateDiscountCode("5102", objDisc, 1 Or 8, False, False))
        Assert.Equal("", fnValidateDiscountCode("5102", objDisc, clsDiscount.DISCOUNT_TYPE_ALL, False, False))

        ' The user lookup's search hides model users.
        Dim colUsers As Collection = clsUser.getUserByPartialName("admin")
        Assert.True(colUsers.Contains("iAdmin"))
        ' Collection keys compare without case, so the check separates "iAdmin" from "Admin" by
        ' the extra letter. The search on "admin" returns the first and hides the second.
        Assert.False(colUsers.Contains("Admin"))
    End Sub
End Class
