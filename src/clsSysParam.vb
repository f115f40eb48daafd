''' <summary>
''' Represents one row of the sys_param table, either loaded by its id or built from given values,
''' then read through properties and written back by Save. The stored type code packs two things:
''' the low six bits give the parameter type, and for drop-down parameters the higher bits give an
''' enum key. Edits go through ParamValue, which raises a dirty flag that Save checks, so only a
''' changed value reaches the database; only the value column is ever updated.
''' </summary>
Public Class clsSysParam
    'Local variable to hold property value
    Private strParamId As String
    Private strDescription As String
    Private strParamValue As String
    Private intParamType As eParamType
    Private isEdited As Boolean = False
    Private blnReadOnly As Boolean

    ''' <summary>
    ''' Ids of known rows in sys_param, for use with the loading constructor.
    ''' </summary>
    Public Const ID_PROD_LICENCE As String = "ProdLic"
    Public Const ID_CUST_RATING_RULE As String = "custRating"
    Public Const ID_CURRENCY_PREFIX As String = "curPrefix"
    Public Const ID_CURRENCY_FORMAT As String = "curFormat"
    Public Const ID_DISPLAY_DATE_FORMAT As String = "dispDtFmt"
    Public Const ID_DB_DATE_FORMAT As String = "dbDtFmt"
    Public Const ID_STORE_CLOSURE_JOBS As String = "dbStClose"
    Public Const ID_LOG_FILE_PATH As String = "logFile"
    Public Const ID_RCPT_EXCESS As String = "rcptExcess"
    Public Const ID_NO_BILL_RETURN As String = "noBillRtrn"
    Public Const ID_RTV_EXCESS As String = "rtvExcess"
    Public Const ID_BILL_NO_INVENTORY As String = "billNoInv"
    Public Const ID_HELP_FILE_PATH As String = "helpFile"
    Public Const ID_CUSTOMER_ID As String = "custId"
    Public Const ID_BACKUP_PROGRAM As String = "bkpExe"
    Public Const ID_BACKUP_FILE As String = "bkpFile"
    Public Const ID_SCHEMA_VERSION As String = "dbVersion"
    Public Const ID_DEBUG_LEVEL As String = "debugLevel"
    Public Const ID_BARCODE_WAIT As String = "barcdWt"

    ''' <summary>
    ''' The four columns are read by position, so the select list must stay in the order
    ''' description, value, type, read-only. A missing id closes the recordset and is reported as
    ''' ERR_INVALID before any field is set.
    ''' </summary>
    Sub New(ByVal v_strParamId As String)
        Dim objRs As ADODB.Recordset
        Dim v_strSql As String = "select description, param_value, param_type, read_only " & _
                                  "from sys_param " & _
                                  " where param_id = '" & DBS(v_strParamId) & "'"
        objRs = getRs(v_strSql, False)

        With objRs
            If .EOF Then
                .Close()
                rvErrorHandler(ERR_INVALID, "Param ID doesnt exist")
                Exit Sub
            End If
            Me.strParamId = v_strParamId
            Me.strDescription = CType(.Fields(0).Value, String)
            Me.strParamValue = CType(.Fields(1).Value, String)
            Me.intParamType = CType(.Fields(2).Value, eParamType)
            Me.blnReadOnly = DbToBool(.Fields(3).Value)
            .Close()
        End With ' objRs
    End Sub

    Sub New(ByVal v_strParamId As String, ByVal v_strDesc As String, ByVal v_intType As eParamType, _
            ByVal v_strValue As String, ByVal v_readOnly As Boolean)
        strParamId = v_strParamId
        strDescription = v_strDesc
        strParamValue = v_strValue
        intParamType = v_intType
        blnReadOnly = v_readOnly
    End Sub

    ''' <summary>
    ''' Goes through the value constructor, so the copy keeps the full packed type code but starts
    ''' with no pending edit, and Save on it does nothing until its value changes.
    ''' </summary>
    Public Function Clone() As clsSysParam
        Clone = New clsSysParam(strParamId, strDescription, intParamType, strParamValue, blnReadOnly)
    End Function

    Public ReadOnly Property ParamId() As String
        Get
            ParamId = strParamId
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Description = strDescription
        End Get
    End Property

    Public ReadOnly Property ParamType() As eParamType
        Get
            ' Keeps only the low six bits: for a stored code of 323 this gives 323 And 63 = 3,
            ' DbEnum.
            ParamType = intParamType And eParamType.TypeMask
        End Get
    End Property

    Public ReadOnly Property DbEnumKey() As Integer
        Get
            If Not ParamType = eParamType.DbEnum Then _
                        rvErrorHandler(ERR_INVALID, "This property available only for DB enums")

            ' Bits 6 to 20 hold the key: for 323, 323 And 2097088 = 320, and 320 / 64 = 5. The
            ' masked value is always a multiple of 64, so the division is exact.
            DbEnumKey = (intParamType And eParamType.DbEnumMask) / eParamType.EnumDivisor
        End Get
    End Property

    Public Enum eParamType
        TypeMask = 63
        Numeric = 0
        AlphaNumeric = 1
        YesNo = 2
        DbEnum = 3
        eNumber = Numeric
        eString = AlphaNumeric
        eYesNo = YesNo
        eDropDownList = DbEnum

        DbEnumMask = 2097088
        EnumDivisor = 64
    End Enum

    Public Property ParamValue() As String
        Get
            ParamValue = strParamValue
        End Get
        Set(ByVal Value As String)
            ' Assigning the current value again leaves the dirty flag as it is.
            If strParamValue <> Value Then
                strParamValue = Value
                isEdited = True
            End If
        End Set
    End Property

    Public ReadOnly Property isReadOnly()
        Get
            isReadOnly = blnReadOnly
        End Get
    End Property

    Public Sub Save()
        If Not isEdited Then Exit Sub

        Dim strSql As String = "update sys_param  set  param_value = '" & DBS(strParamValue) & "'" & _
                                " where param_id = '" & DBS(strParamId) & "'"
        execCmd(strSql)
    End Sub
End Class
