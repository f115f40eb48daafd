''' <summary>
''' Represents one vat_tran_master row, loaded by code in the constructor, with its description,
''' payment or receipt direction and system-owned flag. isImplicit classifies a fixed set of codes.
''' isMonitory reads the matching account_master row through getAcctCode and caches the answer on
''' the instance. getAllVatTranCodes builds one object per stored code, so it issues one query for
''' the list plus one per row.
''' </summary>
Public Class clsVatTranMaster
    Public Enum eTranType
        Payment = -1
        Receipt = +1
    End Enum
    Public Enum eTranCodes
        Sales = 24
        MerchReceipt = 25
        RTV = 26 'Return to Vendor
        Payment = 27
        PayBack = 28
        IncPayable = 29
        DecPayable = 30
        ReturnSales = 42
    End Enum
    Public VatTranCode As eTranCodes
    Public Description As String
    Public TranType As eTranType
    Public isSystemOwned As Boolean

    Sub New(ByVal v_intVatTranCode As eTranCodes)
        Dim l_strSQL As String
        Dim l_rs As ADODB.Recordset
        l_strSQL = "select description, tran_type, system_owned " & _
        " from vat_tran_master " & _
        " where vat_tran_code = " & v_intVatTranCode
        l_rs = getRs(l_strSQL, False)
        ' When no row matches, the recordset is closed and rvErrorHandler is called with a
        ' user-defined error before any field is assigned.
        If l_rs.EOF Then
            l_rs.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Vat Tran Code not found")
        End If
        VatTranCode = v_intVatTranCode
        Description = l_rs(0).Value
        ' tran_type holds the eTranType number: -1 for Payment, +1 for Receipt.
        TranType = l_rs(1).Value
        isSystemOwned = DbToBool(l_rs(2).Value)
        l_rs.Close()
    End Sub
    Public ReadOnly Property isImplicit() As Boolean
        Get
            ' Sales, ReturnSales, MerchReceipt and RTV count as implicit; Payment, PayBack,
            ' IncPayable and DecPayable do not.
            If VatTranCode = eTranCodes.Sales Or _
            VatTranCode = eTranCodes.ReturnSales Or _
            VatTranCode = eTranCodes.MerchReceipt Or _
            VatTranCode = eTranCodes.RTV Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property isMonitory() As Boolean
        Get
            ' Static locals in an instance property are kept per object, so each instance queries
            ' account_master only on its first call and returns the cached flag afterwards.
            Static l_blnMonitory As Boolean
            Static l_blnMonitorySet As Boolean

            If Not l_blnMonitorySet Then
                Dim l_strSQL As String
                Dim l_rs As ADODB.Recordset
                l_strSQL = "select monitory " & _
                " from account_master " & _
                " where acct_code = " & getAcctCode(VatTranCode)
                l_rs = getRs(l_strSQL, False)
                If l_rs.EOF Then
                    l_rs.Close()
                    rvErrorHandler(ERROR_USER_DEFINED, "Acct Tran Code not found for Vat Code " & VatTranCode)
                End If
                l_blnMonitory = DbToBool(l_rs(0).Value)
                l_rs.Close()
                l_blnMonitorySet = True
            End If

            Return l_blnMonitory
        End Get
    End Property
    Public Shared Function getAllVatTranCodes() As Collection
        Dim l_rs As ADODB.Recordset, l_strSql As String
        Dim l_colVatTranMasters As New Collection
        Dim l_objVtm As clsVatTranMaster
        l_strSql = "select vat_tran_code  from vat_tran_master  order by 1"
        l_rs = getRs(l_strSql, False)
        While Not l_rs.EOF
            l_objVtm = New clsVatTranMaster(l_rs(0).Value)
            ' Entries are keyed by their code so callers can fetch one directly. Each constructor
            ' call above runs its own query for that code.
            l_colVatTranMasters.Add(l_objVtm, l_objVtm.VatTranCode)
            l_rs.MoveNext()
        End While
        l_rs.Close()
        Return l_colVatTranMasters
    End Function
    Public Shared Function getAcctCode(ByVal v_vatTranCode As eTranCodes) As AccountMaster.eAcctCodes
        ' The mapping is purely numeric: the VAT code's value is reused as the account code, so
        ' Sales (24) becomes account code 24.
        Return v_vatTranCode
    End Function
End Class
