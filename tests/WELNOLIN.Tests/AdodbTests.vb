' The ADODB stand-in under the program's own getRs/execCmd, against the test database.
<Collection("db")>
Public Class AdodbTests
    <Fact>
    Public Sub ReadsRowsByPositionAndName()
        ' Ordering by the first column puts register 5 before 101; asking for "STORE_ID" in
        ' capitals shows that field names match whatever their case.
        Dim rs As ADODB.Recordset = getRs("select register_id, description, store_id from register where register_id in (101, 5) order by 1")
        Assert.False(rs.EOF)
        Assert.Equal(5, CInt(rs(0).Value))
        Assert.True(IsDBNull(rs.Fields("STORE_ID").Value))
        rs.MoveNext()
        Assert.Equal("POS 101", rs.Fields("description").Value)
        rs.MoveNext()
        Assert.True(rs.EOF)
        ' Once the recordset is past its last row, reading a field throws rather than returning a
        ' value.
        Assert.Throws(Of InvalidOperationException)(Function() rs(0).Value)
    End Sub

    <Fact>
    Public Sub WriteInsideRolledBackTransactionIsUndone()
        rv_global.StartTransaction()
        Assert.Equal(1, execCmd("update register set description = 'changed' where register_id = 101"))
        ' The read made inside the open transaction already sees the uncommitted change.
        Assert.Equal("changed", DbFixture.Scalar("select description from register where register_id = 101"))
        rv_global.RollbackTransaction()
        Assert.Equal("POS 101", DbFixture.Scalar("select description from register where register_id = 101"))
    End Sub

    <Fact>
    Public Sub DatabaseErrorReachesTheCaller()
        Assert.ThrowsAny(Of Exception)(Function() execCmd("update no_such_table set x = 1"))
        ' After the failed command, the same connection still answers queries.
        Assert.Equal(1, DbFixture.Scalar("select 1"))
    End Sub
End Class
