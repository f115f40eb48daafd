''' <summary>
''' Caches every database_enum list at construction, one clsEnumerate per enum_id, in an array
''' indexed by that id. Rows arrive sorted by enum_id and sort_key, so each list keeps the sort
''' order. getEnum then returns a list by its eEnumList number.
''' </summary>
Public Class clsEnumList

    Private Const enumItemCount As Integer = 35
    ''' <summary>
    ''' Bounds are 0 to 35, so each enum_id read must lie in that range.
    ''' </summary>
    Private arrEnumList(enumItemCount) As clsEnumerate

    Enum eEnumList
        AccountType = 1
        PartyType = 2
        PromoType = 3
        RegisterType = 4
        OrderStatus = 5
        RcptStatus = 6
        SaleExceptionType = 7
        LineItemType = 8
        CreditType = 9
        TenderType = 10
        DiscountReasons = 11
        StandardDiscounts = 12
        MasterAction = 13
        TransferStatus = 14
        VendorReturnStatus = 15
        YesNo = 16
        UserType = 17
        SkuTransformType = 18
        CycleCountStatus = 19
        DiscountTypes = 20
        StoreClosureJobs = 21
        JobStatus = 22
        DailyBalSheetJobs = 23
        ReasonType = 24
        AllowTypes = 25
        DebugLevel = 26
        AuditType = 27
        QtyFormat = 28
        UomList = 29
        VatPercents = 30
    End Enum


    Public Sub New()
        For i = 1 To enumItemCount
            arrEnumList(i) = Nothing
        Next

        Dim strSql As String, rsTemp As ADODB.Recordset
        strSql = "select enum_id, key, value " & _
                    "from (select * " & _
                    " from database_enum where 1 = 1) a " & _
                    " order by enum_id, sort_key"

        rsTemp = getRs(strSql, False)
        Dim intEnumId As Integer
        Do While rsTemp.EOF = False

            intEnumId = rsTemp.Fields(0).Value
            ' The first row of an id creates its list, and later rows with the same id append to
            ' it.
            If arrEnumList(intEnumId) Is Nothing Then
                arrEnumList(intEnumId) = New clsEnumerate(rsTemp.Fields(1).Value, rsTemp.Fields(2).Value)
            Else
                arrEnumList(intEnumId).Add(rsTemp.Fields(1).Value, rsTemp.Fields(2).Value)
            End If

            rsTemp.MoveNext()
        Loop

        rsTemp.Close()
    End Sub

    Public Function getEnum(ByVal v_enumId As eEnumList) As clsEnumerate
        ' Returns Nothing for an id with no rows in database_enum.
        Return arrEnumList(v_enumId)
    End Function

End Class
