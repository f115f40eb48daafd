''' <summary>
''' Describes one inventory transaction type, read from the sku_tran_master table by its numeric
''' code. The constructor looks up the description and inventory multiplier for the given eTranCode,
''' closes the recordset and stores the values. The three read-only properties then return these
''' values unchanged, and nothing can be set after construction. When no row matches, rvErrorHandler
''' is called with the code in its message and the fields are not assigned.
''' </summary>
Public Class clsSkuTransaction
    Public Enum eTranCode
        Sales = 1
        Returns = 2
        Lost = 3
        Found = 4
        VendorReceipt = 5
        VendorReturn = 6
        TransferIn = 7
        TransferOut = 8
        XfmDissolve = 9
        XfmManifest = 10
        PostVoidSales = 11
        PostVoidReturns = 12
        PostVoidVendRcpt = 15
        PostVoidRtv = 16
    End Enum
    Private tran_code As eTranCode
    Private tran_desc As String
    Private inventory_multiplier As Integer


    Sub New(ByVal i_tran_code As eTranCode)

        Dim strSql As String
        Dim rs As ADODB.Recordset

        strSql = "select description, inv_multiplier " & _
                    " from sku_tran_master " & _
                    " where tran_code = " & i_tran_code
        rs = getRs(strSql, False)

        ' An unknown code goes to rvErrorHandler, which raises; the recordset is closed first.
        If rs.EOF Then
            rs.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Unsupported Inventory Transaction: " & i_tran_code)
        Else
            tran_code = i_tran_code
            tran_desc = rs(0).Value
            inventory_multiplier = rs(1).Value
        End If
        rs.Close()
    End Sub
    Public ReadOnly Property TranCode() As eTranCode
        Get
            Return tran_code
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return tran_desc
        End Get
    End Property

    Public ReadOnly Property Multiplier() As Integer
        Get
            Return inventory_multiplier
        End Get
    End Property

End Class
