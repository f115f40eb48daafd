' Seams between areas, as the merged program joins them. Ids 95xxxx / 9500-9599.
<Collection("db")>
Public Class SeamTests
    ' Inventory › Purchase Order Create and the replenishment report's Create Order call
    ' frmPoEdit.showForm(order) on the shown main window. mdiMain no longer makes that window an MDI
    ' child at start-up, so showForm must before showing it: a window first made top-level and
    ' re-parented by its Load ended the program under Mono.
    <Fact>
    Public Sub PurchaseOrderWindowIsAChildOfTheMainWindowWhenItIsCreated()
        Dim objMain As Form = Global.WELNOLIN.My.MyProject.Forms.mdiMain
        objMain.Show()
        Dim frm As New frmPoEdit
        Dim objParentAtCreate As Form = Nothing, blnCreated As Boolean = False
        AddHandler frm.HandleCreated, Sub()
                                          If Not blnCreated Then objParentAtCreate = frm.MdiParent
                                          blnCreated = True
                                      End Sub
        Try
            frm.showForm(New clsOrder)
            Assert.True(frm.Visible)
            Assert.Same(objMain, objParentAtCreate)
        Finally
            frm.Close() : objMain.Hide()
        End Try
    End Sub
End Class
