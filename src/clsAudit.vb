''' <summary>
''' Writes one row to the audit_log table for each user event: login, logout, a sale, a
''' purchase-order edit, a receipt or an inventory count change. Each shared helper creates an
''' instance, sets the fields that event uses, builds a short description and calls Save. The
''' constructor takes the current user, warehouse and register from rv_global. Numeric fields a
''' helper leaves unset are saved as 0, so Login and Logout rows carry zero sku, quantity, amount
''' and reference.
''' </summary>
Public Class clsAudit
    Public UserId As String
    Public Wh As Integer
    Public RegisterId As Integer
    Public AuditType As eAuditType
    Public Enum eAuditType
        Login = 1
        LogOut = 2
        Sales = 3
        POEdit = 4
        Receive = 5
        InventoryCount = 6
    End Enum
    Public Sku As Integer
    Public Quantity As Double
    Public Amount As Double
    Public RefNo As Integer
    Public FreeFormDesc As String

    Public Sub New()
        UserId = rv_global.CurUserId
        Wh = rv_global.CurWhId
        RegisterId = rv_global.CurPosId
    End Sub

    Public Shared Sub Login()
        Dim objAudit As New clsAudit
        objAudit.AuditType = WELNOLIN.clsAudit.eAuditType.Login
        objAudit.FreeFormDesc = "User logged in"
        objAudit.Save()

    End Sub

    Public Shared Sub Sales(ByVal intBillNo As Integer, ByVal dblAmount As Double, ByVal strSalesMan As String)
        Dim objAudit As New clsAudit
        objAudit.AuditType = WELNOLIN.clsAudit.eAuditType.Sales
        objAudit.RefNo = intBillNo
        objAudit.Amount = dblAmount
        objAudit.FreeFormDesc = "Salesman: " & strSalesMan
        objAudit.Save()

    End Sub

    Public Shared Sub Logout()
        Dim objAudit As New clsAudit
        objAudit.AuditType = eAuditType.LogOut
        objAudit.FreeFormDesc = "User logged out"
        objAudit.Save()

    End Sub

    Public Shared Sub POEdit(ByVal intPONum As Integer, ByVal dblAmount As Double, ByVal strStatus As String)
        Dim objAudit As New clsAudit
        objAudit.AuditType = eAuditType.POEdit
        objAudit.RefNo = intPONum
        objAudit.Amount = dblAmount
        objAudit.FreeFormDesc = "PO Status: " & strStatus
        objAudit.Save()

    End Sub

    Public Shared Sub Receive(ByVal intRcptNo As Integer, ByVal dblAmount As Double, ByVal strStatus As String, ByVal intPONum As Integer)
        Dim objAudit As New clsAudit
        objAudit.AuditType = eAuditType.Receive
        objAudit.RefNo = intRcptNo
        objAudit.Amount = dblAmount
        objAudit.FreeFormDesc = "Status: " & strStatus & ", PO: " & intPONum
        objAudit.Save()

    End Sub

    ''' <summary>
    ''' The count's own warehouse replaces the one the constructor took, and the row stores the
    ''' change rather than the new level. For example, going from 10 to 7 at a cost of 2.5 gives
    ''' Quantity -3, Amount -7.5 and the text "From: 10, To: 7".
    ''' </summary>
    Public Shared Sub InventoryCount(ByVal intSku As Integer, ByVal dblCost As Double, ByVal intWh As Integer, ByVal dblFromQty As Double, ByVal dblToQty As Double)
        Dim objAudit As New clsAudit
        objAudit.AuditType = eAuditType.InventoryCount
        objAudit.Wh = intWh
        objAudit.Sku = intSku
        objAudit.Quantity = dblToQty - dblFromQty
        objAudit.Amount = (dblToQty - dblFromQty) * dblCost
        objAudit.FreeFormDesc = "From: " & dblFromQty & ", To: " & dblToQty
        objAudit.Save()

    End Sub

    Public Sub Save()
        ' Any error while building or running the insert is passed over here and is not raised to
        ' the caller, so a failed audit write does not interrupt the operation being audited.
        On Error Resume Next

        Dim sqlstr As String

        sqlstr = "insert into audit_log " & _
                 "(user_id, " & _
                 " wh_id, " & _
                 "register_id, " & _
                 "audit_type, " & _
                 "sku, " & _
                 "qty, " & _
                 " amount, " & _
                 " ref_no, " & _
                 " free_form_desc) " & _
                 " values ( '" & DBS(UserId) & "', " & Wh & ", " & RegisterId & ", " & AuditType & ", " & Sku & ", " & Quantity & ", " & Amount & ", " & RefNo & ", '" & _
                 DBS(FreeFormDesc) & "')"
        execCmd(sqlstr)

    End Sub
End Class
