''' <summary>
''' Holds one warehouse record, either loaded by id from the warehouse table or created empty for a
''' new entry. objectStatus decides whether Save inserts or updates. A new object keeps id -1 until
''' it is set through Wh, which refuses changes once the object is loaded or saved. getInventoryList
''' returns clsInventory objects for this warehouse's SKUs, optionally limited to one department,
''' and Delete removes the row by id.
''' </summary>
Public Class clsWarehouse
    Private wh_id As Integer
    Public wh_name As String
    Public add_line1 As String
    Public add_line2 As String
    Public city As String
    Public pin As String
    Public state As String
    Public phone As String
    Public mobile As String
    Private objectStatus As eObjStatus

    Public Sub New(ByVal i_wh_id As Integer)
        Dim l_rs As ADODB.Recordset, l_strSql As String

        l_strSql = "select wh_name, address_line1, address_line2, city, pin, state, phone, mobile  " & _
        " from warehouse " & _
        " where wh_id = " & i_wh_id
        l_rs = getRs(l_strSql, False)
        ' With no matching row, only the error handler runs, so the fields keep their defaults and
        ' objectStatus is not set.
        If l_rs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Warehouse : " & i_wh_id)
        Else
            wh_id = i_wh_id
            wh_name = l_rs(0).Value
            add_line1 = l_rs(1).Value
            add_line2 = l_rs(2).Value
            city = l_rs(3).Value
            pin = l_rs(4).Value
            state = l_rs(5).Value
            phone = l_rs(6).Value
            mobile = l_rs(7).Value
            objectStatus = eObjStatus.StatusOriginal
        End If
    End Sub
    Public Sub New()
        objectStatus = eObjStatus.StatusNew
        wh_id = -1
    End Sub
    Public Function getInventoryList(Optional ByVal i_dept As Integer = -1) As Collection
        Dim l_colInvs As New Collection, l_invServer As clsInventory
        Dim l_rs As ADODB.Recordset, l_strSql As String, l_intSkuCode As Integer

        ' The default -1 selects every SKU stocked in this warehouse; any other value joins
        ' product to keep only SKUs whose dept_id matches.
        If i_dept = -1 Then
            l_strSql = "select sku " & _
            " from inventory " & _
            " where wh_id = " & wh_id & _
            " order by 1"
        Else
            l_strSql = "select p.sku " & _
            " from product p, inventory i " & _
            " where p.sku = i.sku " & _
            " and p.dept_id = " & i_dept & _
            " and i.wh_id = " & wh_id & _
            " order by 1"
        End If
        l_rs = getRs(l_strSql, False)
        While Not l_rs.EOF
            l_intSkuCode = l_rs(0).Value
            ' Each SKU, taken in ascending order, gets its own clsInventory built from the SKU and
            ' this warehouse's id.
            l_invServer = New clsInventory(l_intSkuCode, wh_id)
            l_colInvs.Add(l_invServer)
            l_rs.MoveNext()
        End While
        l_rs.Close()

        Return l_colInvs
    End Function

    '********************** Properties ******************************************************************************************************

    Public Property Wh() As Integer
        Get
            Return wh_id
        End Get
        Set(ByVal value As Integer)
            ' Only a new object may change its id, because an existing row is located by wh_id in
            ' the update and delete statements.
            If objectStatus = eObjStatus.StatusNew Then
                wh_id = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "WH Id cant be changed for existing wh")
            End If
        End Set
    End Property

    '********************** Object Methods **************************************************************************************************
    Public Sub Save()
        Dim l_strSql As String

        If objectStatus = eObjStatus.StatusNew Then
            ' Text values pass through DBS before being wrapped in quotes. last_updated_by comes
            ' from the current user, and the time from SystemDateSql is appended unquoted.
            l_strSql = "insert into warehouse (wh_id, wh_name, address_line1, address_line2, city, state, pin, phone, mobile, last_updated_by, last_update_time) values ( " & _
            wh_id & ", " & _
            "'" & DBS(wh_name) & "','" & _
            DBS(add_line1) & "', '" & _
            DBS(add_line2) & "', '" & _
            DBS(city) & "', '" & _
            DBS(state) & "', '" & _
            DBS(pin) & "', '" & _
            DBS(phone) & "', '" & _
            DBS(mobile) & "', '" & _
            DBS(rv_global.CurUserId) & "', " & _
            rv_global.SystemDateSql() & ")"
        Else
            ' Every editable column is rewritten, not just changed ones, and the row is matched by
            ' the unchanged wh_id.
            l_strSql = "update warehouse set " & _
            "wh_name = '" & DBS(wh_name) & "', " & _
            "address_line1 = '" & DBS(add_line1) & "', " & _
            "address_line2 = '" & DBS(add_line2) & "', " & _
            "city = '" & DBS(city) & "', " & _
            "state = '" & DBS(state) & "', " & _
            "pin = '" & DBS(pin) & "', " & _
            "phone = '" & DBS(phone) & "', " & _
            "mobile = '" & DBS(mobile) & "', " & _
            "last_updated_by = '" & DBS(rv_global.CurUserId) & "', " & _
            "last_update_time = " & rv_global.SystemDateSql() & _
            " where wh_id = " & wh_id
        End If
        execCmd(l_strSql)
        ' Once execCmd returns, the object counts as stored, so the next Save updates and Wh can
        ' no longer be set.
        objectStatus = eObjStatus.StatusOriginal

    End Sub

    Public Sub Delete()
        ' wh_id is passed as the value for the ? placeholder rather than concatenated into the
        ' text, and objectStatus is left as it was.
        execCmd("delete from warehouse where wh_id = ?", wh_id)
    End Sub
End Class
