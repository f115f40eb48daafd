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
