' The shared test database: one connection for the run, opened from WELNOLIN_TEST_CONNECTION
' (set by scripts/test.sh on a freshly loaded schema and seed) and handed to the program's rv_init.
<CollectionDefinition("db", DisableParallelization:=True)>
Public Class DbCollection
    Implements ICollectionFixture(Of DbFixture)
End Class

Public Class DbFixture
    Public Sub New()
        Dim objCon As New ADODB.Connection
        objCon.Open(Environment.GetEnvironmentVariable("WELNOLIN_TEST_CONNECTION"))
        If Not rv_init(objCon) Then Throw New InvalidOperationException("rv_init failed: " & sys_last_error)
        Login("iAdmin", 101)
    End Sub

    ' What frmLogin does after its checks: the user and POS become current.
    Public Shared Sub Login(ByVal strUser As String, ByVal intPos As Integer)
        rv_global.setCurUser(New clsUser(strUser))
        rv_global.setCurPOS(New clsRegister(intPos))
    End Sub

    ' The first value of a query, or Nothing when it returns no row.
    Public Shared Function Scalar(ByVal strSql As String) As Object
        Dim rs As ADODB.Recordset = getRs(strSql, True)
        If rs.EOF Then Return Nothing
        Scalar = rs(0).Value
        rs.Close()
    End Function
End Class

' Test data made through the program's own master classes, as the master forms save it.
Public Module TestData
    ' A product in department 10 with its base alias, as frmSkuMaster saves a new SKU.
    Public Function NewProduct(ByVal intSku As Integer, ByVal dblCost As Double, ByVal dblPrice As Double, _
                               Optional ByVal dblVat As Double = 0) As clsProduct
        Dim objSku As New clsProduct()
        objSku.SkuNo = intSku
        objSku.longDesc = "Item " & intSku
        objSku.shortDesc = "Item " & intSku
        objSku.dept = 10
        objSku.UOM = "UN"
        objSku.Cost = dblCost
        objSku.RetailPrice = dblPrice
        objSku.SellingPrice = dblPrice
        objSku.vatPercent = dblVat
        objSku.Save()
        Return New clsProduct(intSku)
    End Function

    ' A party with blank address fields, as frmPartyMaster saves a new one.
    Public Function NewParty(ByVal intId As Integer, ByVal eType As clsParty.ePartyType, Optional ByVal strName As String = Nothing, _
                             Optional ByVal eCredit As clsParty.eCreditType = clsParty.eCreditType.NonCredit) As clsParty
        Dim objParty As New clsParty With {.Party_Id = intId, .Type = eType, .Name = If(strName, "Party " & intId), .CreditType = eCredit, _
            .Address1 = "", .Address2 = "", .City = "", .State = "", .Pin = "", .Phone = "", .Mobile = "", .eMailId = "", .VatRegistrationNo = ""}
        objParty.Save()
        Return New clsParty(intId)
    End Function

    ' The stock row of a SKU in a warehouse, as frmInitialInventory saves it.
    Public Sub NewStock(ByVal intSku As Integer, ByVal intWh As Integer, ByVal dblQty As Double)
        Dim objInv As New clsInventory(intSku, intWh, 0, 100, dblQty, "")
        objInv.Save()
    End Sub

    ' A private event handler of a form, run as its control's event runs it.
    Public Sub Raise(ByVal frm As Form, ByVal strHandler As String)
        frm.GetType().GetMethod(strHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
    End Sub

    ' A private field of a form, as the form's own code holds it.
    Public Function FieldOf(ByVal frm As Form, ByVal strField As String) As Object
        Return frm.GetType().GetField(strField, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)
    End Function

    ' Leaving a box: its LostFocus handlers run as when the user tabs away.
    Public Sub LeaveBox(ByVal objBox As Control)
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(objBox, New Object() {EventArgs.Empty})
    End Sub

    ' Action Delete on a shown master screen: the id is typed and left, and Save deletes it.
    Public Sub DeleteOnScreen(ByVal frm As Form, ByVal objIdBox As TextBox, ByVal strId As String)
        frm.Show()
        CType(frm.Controls.Find("cboAction", True)(0), ComboBox).SelectedItem = "Delete"
        objIdBox.Text = strId
        LeaveBox(objIdBox)
        CType(frm.Controls.Find("cmdSave", True)(0), Button).PerformClick()
    End Sub

    Public Function StockOf(ByVal intSku As Integer, ByVal intWh As Integer) As Double
        Return CDbl(DbFixture.Scalar("select avail_qty from inventory where sku = " & intSku & " and wh_id = " & intWh))
    End Function
End Module
