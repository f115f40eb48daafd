''' <summary>
''' Represents one alternative name, such as a barcode, by which a SKU is found in the sku_alias
''' table. It is built either by looking up an existing alias or from supplied values for a new one.
''' Save writes it back as an update, falling back to an insert. The shared updateBarcode renames a
''' SKU's barcode aliases in place.
''' </summary>
Public Class clsSkuAlias

    Private strSkuAlias As String
    Private intSku As Integer
    Public isBarcode As Boolean
    Public DefaultQty As Double
    Public CustomProperties As New clsCustomProperties
    ''' <summary>
    ''' Set to StatusOriginal when loaded or saved and to StatusNew when built from values.
    ''' </summary>
    Private objectStatus As eObjStatus

    Public Sub New(ByVal v_strAlias As String)
        Dim rs As ADODB.Recordset
        Dim strSql As String

        strSql = "select sku, isBarCode, defaultQty from sku_alias "
        ' Lowercasing both sides makes the lookup case-insensitive. The typed text, not the stored
        ' spelling, becomes SkuAlias.
        strSql = strSql & " where lower(sku_alias) = '" & LCase(DBS(v_strAlias)) & "'"

        rs = getRs(strSql)
        If rs.EOF Then
            rs.Close()
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid SKU (alias): " & v_strAlias)
            Exit Sub
        End If

        strSkuAlias = v_strAlias
        intSku = rs.Fields(0).Value
        isBarcode = DbToBool(rs.Fields(1).Value)
        DefaultQty = rs.Fields(2).Value
        rs.Close()

        objectStatus = eObjStatus.StatusOriginal

    End Sub

    ''' <summary>
    ''' Builds an alias without touching the database; nothing is written until Save.
    ''' </summary>
    Public Sub New(ByVal v_intSku As Integer, ByVal v_strAlias As String, ByVal v_isBarcode As Boolean, ByVal v_dblDefaultQty As Double)
        strSkuAlias = v_strAlias
        intSku = v_intSku
        isBarcode = v_isBarcode
        DefaultQty = v_dblDefaultQty
        objectStatus = eObjStatus.StatusNew
    End Sub

    Public ReadOnly Property SKU() As Integer
        Get
            Return intSku
        End Get
    End Property

    Public ReadOnly Property SkuAlias() As String
        Get
            Return strSkuAlias
        End Get
    End Property

    Public ReadOnly Property isOriginalName As Boolean
        Get
            ' True when the alias is the SKU number as text; for example, SKU 1234 with alias
            ' "1234".
            If strSkuAlias = CStr(SKU) Then Return True Else Return False
        End Get
    End Property

    Public Sub Save()
        Dim intErrNo As Integer = 0
        Dim strSql As String

        ' Matches the alias exactly as held, with no case folding, unlike the lookup constructor.
        strSql = "update sku_alias " & _
                    " set  isBarcode = " & BoolToDb(isBarcode) & ", " & _
                    "defaultQty = " & DefaultQty & " " & _
                    "where sku_alias = '" & DBS(strSkuAlias) & "'"

        intErrNo = execCmd(strSql)
        ' When execCmd returns 0 for the update, a new row is inserted instead, stamped with the
        ' current user and system date.
        If intErrNo = 0 Then
            strSql = "insert into sku_alias " & _
                        " (sku_alias, sku, isBarcode, " & _
                        " defaultQty, last_updated_by, last_update_time ) " & _
                        " values ( '" & DBS(strSkuAlias) & "', " & SKU & ", " & _
                        BoolToDb(isBarcode) & ", " & _
                        DefaultQty & ", '" & DBS(rv_global.CurUserId) & "', " & rv_global.SystemDateSql & _
                        ") "
            execCmd(strSql)
        End If

        ' Runs after the update or insert, so an alias marked for deletion is removed even when it
        ' was just inserted.
        If CustomProperties.toBeDeleted Then
            strSql = "delete from sku_alias " & _
                        " where sku_alias = '" & DBS(strSkuAlias) & "'"
            execCmd(strSql)
        End If

        objectStatus = eObjStatus.StatusOriginal
    End Sub

    ''' <summary>
    ''' Renames every barcode alias of the given SKU to strBarcode; aliases of that SKU that are not
    ''' barcodes are left unchanged.
    ''' </summary>
    Public Shared Sub updateBarcode(ByVal intsku As Integer, ByVal strBarcode As String)
        Dim strSql As String

        strSql = "update sku_alias " & _
                    " set  sku_alias = '" & DBS(strBarcode) & "'" & _
                    " where sku = " & intsku & _
                    " and isBarcode = " & BoolToDb(True)

        execCmd(strSql)

    End Sub

End Class
