''' <summary>
''' Maps one row of the store table. The numbered constructor loads a row, the parameterless one
''' starts a new store, and Save inserts or updates depending on objectStatus. After a successful
''' load or a first Save the object is StatusOriginal, so the next Save becomes an update keyed on
''' store_id, and the Store property refuses a new id. Text fields go through DBS before they are
''' placed in the SQL, while the id and warehouse are written as bare numbers.
''' </summary>
Public Class clsStore
    Private store_id As Integer
    Public StoreName As String
    Public AddressLine1 As String
    Public AddressLine2 As String
    Public City As String
    Public Pin As String
    Public State As String
    Public Phone As String
    Public Mobile As String
    Public WarehouseID As Integer
    Private objectStatus As eObjStatus

    Public Sub New(ByVal v_StoreId As Integer)
        Dim strSql As String
        strSql = "select store_name, address_line1, address_line2, city, state, pin, phone, mobile, wh_id " & _
                    " from store " & _
                    " where store_id = " & v_StoreId

        Dim rs As ADODB.Recordset
        rs = getRs(strSql, False)

        If rs.EOF Then
            rs.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Store : " & v_StoreId)
        Else
            store_id = v_StoreId
            StoreName = rs(0).Value
            AddressLine1 = rs(1).Value
            AddressLine2 = rs(2).Value
            City = rs(3).Value
            ' Columns are read by their position in the select list. state is column 4 and pin is
            ' column 5, so these two assignments are swapped relative to the field order.
            Pin = rs(5).Value
            State = rs(4).Value
            Phone = rs(6).Value
            Mobile = rs(7).Value
            WarehouseID = rs(8).Value
            objectStatus = eObjStatus.StatusOriginal
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' A new store has no id until Store is set. The id goes into the insert exactly as given, with
    ''' no sequence involved.
    ''' </summary>
    Public Sub New()
        objectStatus = eObjStatus.StatusNew
    End Sub
    Public Property Store() As Integer
        Get
            Return store_id
        End Get
        Set(ByVal Value As Integer)
            ' Only a store still in StatusNew accepts an id. Once the store is loaded or saved,
            ' the id stays fixed because it keys the update.
            If objectStatus = eObjStatus.StatusNew Then
                store_id = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Store Number cant be modified")
            End If
        End Set
    End Property
    Public Sub Save()
        Dim strSql As String
        If objectStatus = eObjStatus.StatusNew Then
            strSql = "insert into store " & _
                        "(store_id," & _
                        " store_name," & _
                         " address_line1, " & _
                         " address_line2," & _
                        " city," & _
                        " state," & _
                        " pin," & _
                        " phone," & _
                        " mobile," & _
                        " wh_id," & _
                        " last_updated_by, last_update_time) " & _
                    "values (" & store_id & _
                        ", '" & DBS(StoreName) & _
                        "', '" & DBS(AddressLine1) & _
                        "', '" & DBS(AddressLine2) & _
                        "', '" & DBS(City) & _
                        "', '" & DBS(State) & _
                        "', '" & DBS(Pin) & _
                        "', '" & DBS(Phone) & _
                        "', '" & DBS(Mobile) & _
                        "', " & WarehouseID & _
                        ", '" & DBS(rv_global.CurUserId) & _
                        "', " & rv_global.SystemDateSql() & ")"
        Else
            strSql = "update store set  " & _
                        " store_name = '" & DBS(StoreName) & "', " & _
                        " address_line1 = '" & DBS(AddressLine1) & "', " & _
                        " address_line2 = '" & DBS(AddressLine2) & "', " & _
                        " city = '" & DBS(City) & "', " & _
                        " state = '" & DBS(State) & "', " & _
                        " pin = '" & DBS(Pin) & "', " & _
                        " phone = '" & DBS(Phone) & "', " & _
                        " mobile = '" & DBS(Mobile) & "', " & _
                        " wh_id = " & WarehouseID & ", " & _
                        " last_updated_by = '" & DBS(rv_global.CurUserId) & "', " & _
                        " last_update_time = " & rv_global.SystemDateSql() & _
                        " where store_id = " & store_id
        End If
        execCmd(strSql)
        ' After the first insert the object switches to update mode, so calling Save twice writes
        ' one row and then updates it.
        objectStatus = eObjStatus.StatusOriginal
    End Sub

    Public Sub Delete()
        ' Passes store_id as a separate argument for the ? placeholder, unlike the other
        ' statements, which build the value into the SQL text. objectStatus is left unchanged.
        execCmd("delete from store where store_id = ?", store_id)
    End Sub

End Class
