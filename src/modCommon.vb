''' <summary>
''' Holds the single program-wide state object and the shared helpers the other classes rely on:
''' enums, constants, database access, messages, debug tracing and audit rows. rv_init builds the
''' clsGlobal instance in rv_global and points it at the caller's ADODB connection. It then loads
''' discounts, promotions and system parameters into keyed collections and copies settings out of
''' those parameters. Code that reads rv_global before rv_init has run finds Nothing. getRs and
''' execCmd run SQL through rv_global.DbConnection and trace each statement through rvDebug, while
''' rvErrorHandler logs through mesgHandler and then raises. clsAudit turns its public fields, plus
''' the current user and warehouse, into an insert, and clsGlobal.PostAudit fills those fields.
''' </summary>
Module modCommon
    ''' <summary>
    ''' Assigned by rv_init; every helper below that touches the connection, log file or date
    ''' formats dereferences it.
    ''' </summary>
    Public rv_global As clsGlobal
    ''' <summary>
    ''' rvDebug writes a message only when its level is at or below DEBUG_LEVEL, so larger values
    ''' let more through; with DEBUG_LEVEL at None only calls tagged None are written.
    ''' </summary>
    Public Enum eDebugLevel
        None = 0
        Minimal = 1
        Basic = 2
        Detailed = 3
        Exhaustive = 4
    End Enum
    ''' <summary>
    ''' mesgHandler branches on these values; QuestionOkayCancel is 4 although it is declared last,
    ''' so the numbers do not follow declaration order.
    ''' </summary>
    Public Enum eMesgType
        Informative = 1
        Blocking = 2
        QuestionYesNo = 3
        LoggingGeneral = 5
        LoggingDebug = 6
        QuestionYesNoCancel = 7
        QuestionOkayCancel = 4
    End Enum
    Public Enum eFormState
        statNew = 0
        statView = 1
        statEdit = 2
        statDelete = 3
    End Enum
    Public Enum eObjAddType
        AddNew = 0
        AddExisting = 1
    End Enum
    Public Enum eObjStatus
        StatusNew = 0
        StatusOriginal = 1
        StatusModified = 2
        StatusInvalid = -1
    End Enum
    ''' <summary>
    ''' The four action fields of clsGlobal hold these; setGlobalConstants casts them from Val of a
    ''' parameter's text, so "2" gives DontAllow and non-numeric text gives 0, Allow.
    ''' </summary>
    Public Enum eAllowTypes
        Allow = 0
        AllowWithWarning = 1
        DontAllow = 2
    End Enum
    ''' <summary>
    ''' Same 1/0 encoding that BoolToDb writes and DbToBool reads.
    ''' </summary>
    Public Enum eDbYesNo
        Yes = 1
        No = 0
    End Enum
    Public PREFIX_POS As String = "POS"
    ''' <summary>
    ''' rvErrorHandler stores each description here before raising, so a caller that traps the error
    ''' can still read the text.
    ''' </summary>
    Public sys_last_error As String = ""
    ''' <summary>
    ''' Session state: current user, current register and its store, the connection, formats, and
    ''' cached promotions, discounts and parameters. Most properties dereference objCurUser or
    ''' objCurPos without a check, so they need setCurUser and setCurPOS first; rv_init sets the
    ''' user but not the register.
    ''' </summary>
    Public Class clsGlobal
        ''' <summary>
        ''' Taken once when the instance is created and not updated here; SystemDateSql reads Now at
        ''' each call instead.
        ''' </summary>
        Public SystemDate As Date = Now
        Private objCurUser As clsUser
        Private objCurPos As clsRegister
        Private objStore As clsStore
        ''' <summary>
        ''' rv_init replaces this new connection with the one passed to it.
        ''' </summary>
        Public DbConnection As New ADODB.Connection
        Public DateFormat As String
        Public DateDisplayFormat As String
        ''' <summary>
        ''' mesgHandler writes LoggingDebug messages only when this equals LoggingDebug, so the
        ''' default LoggingGeneral drops them.
        ''' </summary>
        Public LoggingLevel As eMesgType = eMesgType.LoggingGeneral
        ''' <summary>
        ''' File number opened for append by setGlobalConstants; zero until then.
        ''' </summary>
        Private logFileId As Integer
        Private objEnumList As clsEnumList
        ''' <summary>
        ''' rv_init sets all four to AllowWithWarning, then setGlobalConstants overrides each one
        ''' whose system parameter exists.
        ''' </summary>
        Public BillNoInventoryAction As eAllowTypes
        Public NoBillReturnAction As eAllowTypes
        Public ReceiptOverReceive As eAllowTypes
        Public RtvOverReturn As eAllowTypes
        Public ProductName As String = "iRetail"
        Public ProductVersion As String = "1.1"
        Public Licencee As String = "Example Retail Co"
        Public LicenceStatus As clsUserLic.eLicenceStatus = clsUserLic.eLicenceStatus.Expired

        ''' <summary>
        ''' Makes StartTransaction idempotent: a second start while one is open begins nothing, and
        ''' the first commit or rollback ends the single ADO transaction.
        ''' </summary>
        Private isTransactionOpen As Boolean = False

        ''' <summary>
        ''' Each collection is keyed by the string form of its object's id, which the lookups below
        ''' depend on.
        ''' </summary>
        Public colPromotions As New Collection
        Public colDiscounts As New Collection
        Public colSysParams As New Collection

        Public Audit As clsAudit

        ''' <summary>
        ''' Returns the current time as a quoted SQL literal. The format comes from the dbDtFmt
        ''' parameter on the first call, or a default if it is missing, and is then kept in a Static
        ''' for the life of this instance, so later changes to the parameter are ignored. Example
        ''' with the default format: 13:05:09 on 31 December 2008 gives '2008-12-31 13:05:09'.
        ''' </summary>
        Public Function SystemDateSql() As String
            Static strDbDtFmt As String = ""
            Dim objDbFmt As clsSysParam
            Dim strDtFmt As String
            If strDbDtFmt = "" Then
                objDbFmt = getSysParam("dbDtFmt")
                If objDbFmt Is Nothing Then
                    strDbDtFmt = "yyyy-MM-dd HH:mm:ss"
                Else
                    strDbDtFmt = objDbFmt.ParamValue
                End If
            End If
            strDtFmt = Format(Now(), strDbDtFmt)
            SystemDateSql = "'" & strDtFmt & "'"
        End Function

        Public ReadOnly Property CurUserId() As String
            Get
                CurUserId = objCurUser.UserId
            End Get
        End Property

        ''' <summary>
        ''' Each read queries the register table for the current register's cur_user and compares it
        ''' to the in-memory user id, so it reflects logins or logouts done through the database.
        ''' </summary>
        Public ReadOnly Property isUserLoggedIn() As Boolean
            Get
                Dim strSql As String
                Dim rsPos As ADODB.Recordset
                strSql = "select cur_user " & _
                   " from register " & _
                  " where register_id = " & objCurPos.RegisterId
                rsPos = getRs(strSql)
                If rsPos.Fields(0).Value = objCurUser.UserId Then
                    isUserLoggedIn = True
                Else
                    isUserLoggedIn = False
                End If
                rsPos.Close()
            End Get
        End Property

        ''' <summary>
        ''' Both ids come from the current register, so they need setCurPOS or CurPOS first.
        ''' </summary>
        Public ReadOnly Property CurStoreId() As Integer
            Get
                CurStoreId = objCurPos.Store
            End Get
        End Property

        Public ReadOnly Property CurWhId() As Integer
            Get
                CurWhId = objCurPos.WhId
            End Get
        End Property

        Public ReadOnly Property Store() As clsStore
            Get
                Store = objStore
            End Get
        End Property

        ''' <summary>
        ''' Screen-name overload; a user with no access record for the screen is denied rather than
        ''' raising.
        ''' </summary>
        Public Function isUserHasAccess(ByVal v_strScreenName As String, ByVal v_intAccess As clsUserAccess.eAccessTypes) As Boolean
            Dim objAccess As clsUserAccess

            objAccess = objCurUser.getFormAccess(v_strScreenName)
            If objAccess Is Nothing Then
                isUserHasAccess = False
            Else
                isUserHasAccess = objAccess.hasAccess(v_intAccess)
            End If
        End Function
        ''' <summary>
        ''' Report-number overload with the same rule: no record means no access.
        ''' </summary>
        Public Function isUserHasAccess(ByVal v_intReportNo As Integer, ByVal v_intAccess As clsUserAccess.eAccessTypes) As Boolean
            Dim objAccess As clsUserAccess

            objAccess = objCurUser.getReportAccess(v_intReportNo)
            If objAccess Is Nothing Then
                isUserHasAccess = False
            Else
                isUserHasAccess = objAccess.hasAccess(v_intAccess)
            End If
        End Function
        Public Sub StartTransaction()
            If isTransactionOpen Then
                Exit Sub
            End If
            ' ADO begins the transaction on the shared connection, so it spans every statement run
            ' through getRs or execCmd until commit or rollback.
            DbConnection.BeginTrans()
            isTransactionOpen = True
        End Sub

        Public Sub RollbackTransaction()
            If Not isTransactionOpen Then
                Exit Sub
            End If
            DbConnection.RollbackTrans()
            isTransactionOpen = False
        End Sub

        Public Sub CommitTransaction()
            If Not isTransactionOpen Then
                Exit Sub
            End If
            DbConnection.CommitTrans()
            isTransactionOpen = False
        End Sub

        Public Sub LogError(ByVal strError As String)

        End Sub
        ''' <summary>
        ''' Both overloads set objCurUser before calling mdiMain.RefreshUserAccess, so the main
        ''' form's refresh sees the new user.
        ''' </summary>
        Public Sub setCurUser(ByVal strUser As String)
            objCurUser = New clsUser(strUser)
            mdiMain.RefreshUserAccess()
        End Sub
        Public Sub setCurUser(ByVal objUser As clsUser)
            objCurUser = objUser
            mdiMain.RefreshUserAccess()
        End Sub
        ''' <summary>
        ''' Clears the user on the register object only; objCurUser keeps the previous user.
        ''' </summary>
        Public Sub LogoutUser()
            objCurPos.resetCurrentUser()
        End Sub
        ''' <summary>
        ''' rvErrorHandler raises, so a register that is not a POS never reaches the assignment;
        ''' objStore is then rebuilt from the register's store id.
        ''' </summary>
        Public Sub setCurPOS(ByVal objPos As clsRegister)
            If objPos.RegisterType <> clsRegister.eRegType.POS Then
                rvErrorHandler(ERROR_USER_DEFINED, "This is not a POS, cannot set it as current POS")
            End If
            objCurPos = objPos
            objStore = New clsStore(objPos.Store)
        End Sub
        Public ReadOnly Property CurPosId() As Integer
            Get
                CurPosId = objCurPos.RegisterId
            End Get
        End Property
        ''' <summary>
        ''' Unlike setCurPOS, the setter skips the POS type check and leaves objStore as it was.
        ''' </summary>
        Public Property CurPOS() As clsRegister
            Get
                CurPOS = objCurPos
            End Get
            Set(ByVal value As clsRegister)
                Me.objCurPos = value
            End Set
        End Property
        Public ReadOnly Property CurPosName() As String
            Get
                CurPosName = objCurPos.Description
            End Get
        End Property
        Public Function getCurUser() As clsUser
            getCurUser = objCurUser
        End Function
        Public ReadOnly Property LogFile() As Integer
            Get
                LogFile = logFileId
            End Get
        End Property
        ''' <summary>
        ''' objEnumList is created by setEnumList, so this needs rv_init to have reached that step.
        ''' </summary>
        Public Function getEnumerate(ByVal v_enumId As clsEnumList.eEnumList) As clsEnumerate
            getEnumerate = objEnumList.getEnum(v_enumId)
        End Function

        Public Sub setEnumList()
            objEnumList = New clsEnumList
        End Sub

        ''' <summary>
        ''' Shared so rvDebug can call it before rv_global exists; it uses the fixed directory when
        ''' present, otherwise the executable's folder.
        ''' </summary>
        Public Shared Function MyBaseDirectory() As String

            If My.Computer.FileSystem.DirectoryExists(IRETAIL_DEFAULT_BASE_DIRECTORY) Then
                MyBaseDirectory = IRETAIL_DEFAULT_BASE_DIRECTORY
            Else
                MyBaseDirectory = Application.StartupPath
            End If
        End Function

        ''' <summary>
        ''' Reuses the single Audit object and overwrites every field on each call, so omitted
        ''' arguments reset to NULL_VAL (-1) or 0 rather than keeping earlier values; amt also
        ''' defaults to NULL_VAL.
        ''' </summary>
        Public Sub PostAudit(Optional ByVal v_sku As Integer = NULL_VAL, Optional ByVal v_from_qty As Double = 0, _
        Optional ByVal v_to_qty As Double = 0, Optional ByVal v_sku_tran_no As Integer = NULL_VAL, _
        Optional ByVal v_reason_code As Integer = NULL_VAL, Optional ByVal v_acct_tran_no As Integer = NULL_VAL, _
        Optional ByVal v_acct_code As Integer = NULL_VAL, Optional ByVal v_amt As Double = NULL_VAL, _
        Optional ByVal v_free_form_text As String = "")
            Audit.sku = v_sku
            Audit.from_qty = v_from_qty
            Audit.to_qty = v_to_qty
            Audit.sku_tran_no = v_sku_tran_no
            Audit.reason_code = v_reason_code
            Audit.acct_tran_no = v_acct_tran_no
            Audit.acct_code = v_acct_code
            Audit.amt = v_amt
            Audit.FreeFormText = v_free_form_text
            Audit.LogDetails()
        End Sub

        ''' <summary>
        ''' Reloads promotions whose date range includes today, ends inclusive; only promo_no is
        ''' read and each clsMasterProm loads itself from that number. The collection is cleared
        ''' first so stale promotions disappear.
        ''' </summary>
        Public Sub RefreshAvailablePromotions()
            Dim objPromo As clsMasterProm
            Dim strSql As String
            Dim rsProm As ADODB.Recordset

            strSql = "select promo_no, description, promo_type" & _
                    " from promo_head" & _
                    " where start_date <= CURRENT_DATE" & _
                    " and end_date >= CURRENT_DATE"
            rsProm = getRs(strSql)
            colPromotions.Clear()
            Do While rsProm.EOF = False
                objPromo = New clsMasterProm(CInt(rsProm.Fields("promo_no").Value))
                colPromotions.Add(objPromo, CStr(objPromo.PromNum))
                rsProm.MoveNext()
            Loop
            rsProm.Close()
        End Sub

        ''' <summary>
        ''' Only enabled discounts are loaded, in apply_order; a Collection keeps insertion order,
        ''' so getDiscountsSorted hands them back in that order.
        ''' </summary>
        Public Sub RefreshAvailableDiscounts()
            Dim objDisc As clsDiscount
            Dim rsDiscounts As ADODB.Recordset
            Dim strSql As String

            strSql = "select discount_id" & _
                    " from discount " & _
                    " where enabled = " & BoolToDb(True) & _
                    " order by apply_order"
            rsDiscounts = getRs(strSql)
            colDiscounts.Clear()
            Do While rsDiscounts.EOF = False
                objDisc = New clsDiscount(CInt(rsDiscounts.Fields(0).Value))
                colDiscounts.Add(objDisc, CStr(objDisc.DiscountId))
                rsDiscounts.MoveNext()
            Loop
            rsDiscounts.Close()

        End Sub

        ''' <summary>
        ''' Loads every system parameter; the constructor takes id, description, type from column 3,
        ''' value from column 2, then read_only. The columns go through CStr and CInt without NVL,
        ''' so a NULL in any of them stops the load with a cast error.
        ''' </summary>
        Public Sub RefreshSysParams()
            Dim objParam As clsSysParam
            Dim rsParams As ADODB.Recordset
            Dim strSql As String

            strSql = "select param_id, description, param_value, param_type, read_only from sys_param "

            rsParams = getRs(strSql)
            colSysParams.Clear()
            Do While rsParams.EOF = False
                objParam = New clsSysParam(CStr(rsParams.Fields(0).Value), CStr(rsParams.Fields(1).Value), _
                CInt(rsParams.Fields(3).Value), CStr(rsParams.Fields(2).Value), DbToBool(CInt(rsParams.Fields(4).Value)))
                colSysParams.Add(objParam, objParam.ParamId)
                rsParams.MoveNext()
            Loop
            rsParams.Close()
        End Sub
        ''' <summary>
        ''' Probes the machine's date parsing: IsDate("31/12/2008") is true only where day-first
        ''' parsing accepts 31 as the day. A month-first locale rejects month 31 and gets
        ''' MM/dd/yyyy. Only the in-memory parameter changes, and nothing happens when dispDtFmt is
        ''' absent. It must run after RefreshSysParams and before setGlobalConstants copies the
        ''' value into DateDisplayFormat.
        ''' </summary>
        Public Sub fixDateFormat()
            Dim objParam As clsSysParam
            objParam = getSysParam("dispDtFmt")
            If objParam Is Nothing Then
                Exit Sub
            End If

            If IsDate("31/12/2008") Then
                objParam.ParamValue = "dd/MM/yyyy"
            Else
                objParam.ParamValue = "MM/dd/yyyy"
            End If
            rvDebug("Display date format fixed to " & objParam.ParamValue, eDebugLevel.Basic)
        End Sub
        ''' <summary>
        ''' Copies parameters into module constants and fields; each setting keeps its earlier value
        ''' when its parameter is missing. The debugLevel parameter replaces the Exhaustive start
        ''' level only at the end.
        ''' </summary>
        Public Sub setGlobalConstants()
            Dim objParam As clsSysParam
            Dim strLogFile As String

            objParam = getSysParam("curFormat")
            If Not objParam Is Nothing Then
                CURRENCY_FORMAT = objParam.ParamValue
            End If

            objParam = getSysParam("curPrefix")
            If Not objParam Is Nothing Then
                CURRENCY_UNIT = objParam.ParamValue
            End If

            DateDisplayFormat = "dd/MM/yyyy"
            objParam = getSysParam("dispDtFmt")
            If Not objParam Is Nothing Then
                DateDisplayFormat = objParam.ParamValue
            End If

            DateFormat = "yyyy-MM-dd HH:mm:ss"
            objParam = getSysParam("dbDtFmt")
            If Not objParam Is Nothing Then
                DateFormat = objParam.ParamValue
            End If

            ' Each call takes a new file number and opens the log again for append, in the TMP
            ' folder or, when TMP is blank, beside the executable.
            logFileId = FreeFile()
            strLogFile = Environ("TMP")
            If Trim(strLogFile) = "" Then
                strLogFile = Application.StartupPath() & "\" & ProductName & ".log"
            Else
                strLogFile = IO.Path.Combine(strLogFile, ProductName & ".log")
            End If
            FileOpen(logFileId, strLogFile, OpenMode.Append, OpenAccess.Write)

            objParam = getSysParam("noBillRtrn")
            If Not objParam Is Nothing Then
                NoBillReturnAction = CType(Val(objParam.ParamValue), eAllowTypes)
            End If

            objParam = getSysParam("rcptExcess")
            If Not objParam Is Nothing Then
                ReceiptOverReceive = CType(Val(objParam.ParamValue), eAllowTypes)
            End If

            objParam = getSysParam("rtvExcess")
            If Not objParam Is Nothing Then
                RtvOverReturn = CType(Val(objParam.ParamValue), eAllowTypes)
            End If

            objParam = getSysParam("billNoInv")
            If Not objParam Is Nothing Then
                BillNoInventoryAction = CType(Val(objParam.ParamValue), eAllowTypes)
            End If

            objParam = getSysParam("debugLevel")
            If Not objParam Is Nothing Then
                DEBUG_LEVEL = CType(Val(objParam.ParamValue), eDebugLevel)
            End If
        End Sub
        ''' <summary>
        ''' Uses the error trap: Item with an unknown key raises and jumps to the label. Only the
        ''' cached collection is checked, not the database.
        ''' </summary>
        Public Function existsDiscount(ByVal v_intDiscountId As Integer) As Boolean
            Dim objDisc As clsDiscount

            On Error GoTo discDoesntExist

            objDisc = CType(colDiscounts.Item(CStr(v_intDiscountId)), clsDiscount)
            existsDiscount = True
            Exit Function
discDoesntExist:

            existsDiscount = False

        End Function
        ''' <summary>
        ''' Cached discount first; otherwise one that exists in the database is built fresh and not
        ''' added to the cache. An unknown id raises through rvErrorHandler, so Nothing is not
        ''' returned normally.
        ''' </summary>
        Public Function getDiscount(ByVal v_intDiscountId As Integer) As clsDiscount
            Dim objDisc As clsDiscount

            If colDiscounts.Contains(CStr(v_intDiscountId)) Then
                objDisc = CType(colDiscounts.Item(CStr(v_intDiscountId)), clsDiscount)
            ElseIf isDiscountExists(v_intDiscountId) Then
                objDisc = New clsDiscount(v_intDiscountId)
            Else
                objDisc = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Discount ID doesnt exist.")
            End If
            getDiscount = objDisc
        End Function
        ''' <summary>
        ''' Returns the cached collection itself, so a caller that changes it changes the cache.
        ''' </summary>
        Public Function getDiscountsSorted() As Collection
            getDiscountsSorted = colDiscounts
        End Function

        ''' <summary>
        ''' Same lookup order as getDiscount: cache, then database, otherwise raise.
        ''' </summary>
        Public Function getPromotion(ByVal v_intPromoId As Integer) As clsMasterProm
            Dim objProm As clsMasterProm

            If colPromotions.Contains(CStr(v_intPromoId)) Then
                objProm = CType(colPromotions.Item(CStr(v_intPromoId)), clsMasterProm)
            ElseIf isPromotionExists(v_intPromoId) Then
                objProm = New clsMasterProm(v_intPromoId)
            Else
                objProm = Nothing
                rvErrorHandler(ERROR_USER_DEFINED, "Promotion doesnt exist")
            End If
            getPromotion = objProm
        End Function

        ''' <summary>
        ''' Resets only the promotions held in the cache.
        ''' </summary>
        Public Sub ResetAllPromotions()
            Dim objProm As clsMasterProm
            For Each objProm In colPromotions
                objProm.ResetToOriginal()
            Next
        End Sub
        ''' <summary>
        ''' Returns Nothing for an unknown id and writes a Basic debug line, so every caller checks
        ''' for Nothing before using the value.
        ''' </summary>
        Public Function getSysParam(ByVal v_paramId As String) As clsSysParam
            Dim objSysParam As clsSysParam

            If colSysParams.Contains(v_paramId) Then
                objSysParam = CType(colSysParams(v_paramId), clsSysParam)
            Else
                objSysParam = Nothing
                rvDebug("System parameter " & v_paramId & "does not exist.", eDebugLevel.Basic)
            End If
            getSysParam = objSysParam
        End Function
        ''' <summary>
        ''' The warehouse date is fetched once per instance and kept in a Static; later calls reuse
        ''' it with whatever CurWhId is current at that time.
        ''' </summary>
        Public Function getWhDate() As clsWhDate
            Static whDate As Date = Nothing
            If whDate = Nothing Then
                whDate = clsWhDate.getCurrentWhDate(CurWhId)
            End If
            getWhDate = New clsWhDate(CurWhId, whDate)
        End Function
    End Class
    '    -------------------------------------------------------
    '    iRetail global constants
    '    -------------------------------------------------------

    Public Const NEWID As Integer = -1
    ''' <summary>
    ''' PostAudit uses this as the default for integer fields that were not supplied.
    ''' </summary>
    Public Const NULL_VAL As Integer = -1
    Public Const NULL_DATE As String = "01-Jan-1900"
    Public Const NULL_CODE As Integer = -256
    Public Const NULL_STRING As String = ""
    Public Const PERCENTAGE_FORMAT As String = "0.00"
    Public Const ZERO As Double = 0.00999
    Public Const USE_CASE_SENSITIVE_SKU_ALIAS As Boolean = False
    Public DATE_LOW As Date = CDate("1-1-2000")
    Public DATE_HIGH As Date = CDate("1-1-2099")
    Public CURRENCY_FORMAT As String = "0.00"
    Public CURRENCY_UNIT As String = "Rs"
    ''' <summary>
    ''' Starts at Exhaustive so everything is traced until setGlobalConstants reads debugLevel.
    ''' </summary>
    Public DEBUG_LEVEL As eDebugLevel = eDebugLevel.Exhaustive
    Public Const DEFAULT_QTY_FORMAT As String = "0.000"
    Public Const DISCOUNT_PERCENT_UNIT As String = "%"
    Public Const VAT_PERCENT_PRECISION As String = "0.00"
    Public Const LOOKUP_RESULT_LIMIT = 100
    '    commonly used values

    Public Const PARTY_NOBODY As Integer = -1
    Public Const PARTY_GOVERNMENT As Integer = -2
    Public Const PARTY_GENERAL_CUSTOMER As Integer = 0
    ''' <summary>
    ''' Error number passed to rvErrorHandler for application-raised errors.
    ''' </summary>
    Public Const ERROR_USER_DEFINED As Integer = 20001
    Public Const ERR_INVALID As Integer = ERROR_USER_DEFINED
    Public Const IRETAIL_DEFAULT_BASE_DIRECTORY As String = "C:\iRetail"

    '    database values used across any class

    Public Const ordWorkSheet As String = "W"
    Public Const ordApproved As String = "A"
    Public Const ordReceiving As String = "R"
    Public Const ordComplete As String = "C"
    Public Const ordCancelled As String = "X"

    Public Const rcptReceiving As String = "R"
    Public Const rcptComplete As String = "C"
    Public Const rcptCancelled As String = "X"
    Public Const rcptAdhocOrderNo As Integer = 0

    Public Const tsfWorksheet As String = "W"
    Public Const tsfTransferred As String = "T"
    Public Const tsfCancelled As String = "X"

    Public Const rtvWorksheet As String = "W"
    Public Const rtvCompleted As String = "C"
    Public Const rtvCancelled As String = "X"

    Public Const FS As String = "|"
    Public Const sqlForUpdate As String = " For Update "
    ' ----------------------------------------------------------


    Public Function rv_init(ByVal objDbCon As ADODB.Connection) As Boolean
        ' Any failure below shows frmError and returns False; initDone stays False, so a later
        ' call starts over and builds a new clsGlobal.
        On Error GoTo l_exit

        ' After one successful run, later calls return True without rebuilding anything.
        Static initDone As Boolean = False

        If initDone Then
            rv_init = True
            Exit Function
        End If

        rv_global = New clsGlobal
        rv_global.DbConnection = objDbCon
        rv_global.Audit = New clsAudit
        rv_init = True
        ' Database upgrades run before anything is read from the tables.
        subApplyDbUpgrades(objDbCon)
        rv_global.setEnumList()
        rv_global.RefreshAvailableDiscounts()
        rv_global.RefreshAvailablePromotions()
        ' Parameters must be loaded before fixDateFormat and setGlobalConstants, which read only
        ' from colSysParams.
        rv_global.RefreshSysParams()
        rv_global.fixDateFormat()
        ' Defaults that setGlobalConstants overrides from parameters where they exist.
        rv_global.BillNoInventoryAction = eAllowTypes.AllowWithWarning
        rv_global.NoBillReturnAction = eAllowTypes.AllowWithWarning
        rv_global.ReceiptOverReceive = eAllowTypes.AllowWithWarning
        rv_global.RtvOverReturn = eAllowTypes.AllowWithWarning

        ' The session starts as this user, which also refreshes the main form's access.
        rv_global.setCurUser("Admin")
        rv_global.setGlobalConstants()
        rvDebug("Localization Init", eDebugLevel.Basic)
        InitLocalization()
        rvDebug("Localization Init Complete", eDebugLevel.Exhaustive)
        initDone = True
        Exit Function
l_exit:

        frmError.showForm()

        Return False

    End Function
    ''' <summary>
    ''' Database format; both helpers depend on setGlobalConstants having filled the format fields.
    ''' </summary>
    Public Function formatDate(ByVal v_date As Date) As String
        Return Format(v_date, rv_global.DateFormat)
    End Function
    Public Function displayDate(ByVal v_date As Date) As String
        Return Format(v_date, rv_global.DateDisplayFormat)
    End Function
    ''' <summary>
    ''' Doubles single quotes and backslashes for a quoted SQL literal, e.g. O'Brien\x becomes
    ''' O''Brien\\x; neither replacement creates the other's character, so the order does not
    ''' matter.
    ''' </summary>
    Public Function DBS(ByVal v_strString As String) As String
        Return v_strString.Replace("'", "''").Replace("\", "\\")
    End Function
    Public Function BoolToDb(ByVal varBoolean As Boolean) As Integer
        BoolToDb = 0
        If varBoolean Then
            BoolToDb = 1
        End If
    End Function
    ''' <summary>
    ''' Only 1 maps to True; 0, 2 or -1 all give False.
    ''' </summary>
    Public Function DbToBool(ByVal varDB As Integer) As Boolean
        If varDB = 1 Then
            DbToBool = True
        Else
            DbToBool = False
        End If
    End Function
    ''' <summary>
    ''' Substitutes objOut only for DBNull; Nothing passes through unchanged.
    ''' </summary>
    Public Function NVL(ByVal objVal As Object, ByVal objOut As Object) As Object
        If IsDBNull(objVal) Then
            Return objOut
        Else
            Return objVal
        End If
    End Function

    ''' <summary>
    ''' Question types return the MsgBox result as an integer; the other types fall through and
    ''' return 0.
    ''' </summary>
    Public Function mesgHandler(ByVal v_Mesg As String, ByVal v_MesgType As eMesgType) As Integer

        'handle all message related functionalities
        Dim objStatusStrip As StatusStrip = Nothing
        Dim statusLabel As ToolStripItem = Nothing
        Dim frm As Form

        Select Case v_MesgType


            '            Allow informative messages to be displayed on the status bar,
            '            or maybe in a status window.  So need to know how to find something
            '            suitable, starting with the current form, then prev form and then
            '            the mdiMain.

            Case eMesgType.Informative

                ' Picks the first open form that holds the focus and is not the MDI container, and
                ' stops there even if that form has no top-level ssInfo strip; in that case the
                ' message is dropped.
                For Each frm In Application.OpenForms
                    If frm.ContainsFocus And Not frm.IsMdiContainer Then
                        objStatusStrip = CType(frm.Controls("ssInfo"), StatusStrip)
                        If Not objStatusStrip Is Nothing Then
                            statusLabel = objStatusStrip.Items(0)
                        End If
                        Exit For
                    End If
                Next

                'Do we have anything that we can use as a status bar?

                If Not statusLabel Is Nothing Then
                    statusLabel.Text = v_Mesg
                    'OK, write the info message to the status bar
                End If

            Case eMesgType.Blocking
                MsgBox(v_Mesg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Alert")

            Case eMesgType.QuestionYesNoCancel
                Return MsgBox(v_Mesg, MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Select...")
            Case eMesgType.QuestionYesNo
                Return MsgBox(v_Mesg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Select...")
            Case eMesgType.QuestionOkayCancel
                Return MsgBox(v_Mesg, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Select...")
            Case eMesgType.LoggingGeneral
                ' WriteLine puts the text in double quotes in the log file.
                WriteLine(rv_global.LogFile, v_Mesg)
            Case eMesgType.LoggingDebug
                If rv_global.LoggingLevel = eMesgType.LoggingDebug Then
                    WriteLine(rv_global.LogFile, v_Mesg)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Records the text, logs it, then raises, so code after a call to this runs only if the
    ''' caller's error handling resumes.
    ''' </summary>
    Public Sub rvErrorHandler(ByVal errNo As Integer, ByVal errDescription As String)
        sys_last_error = errDescription
        mesgHandler(errDescription, eMesgType.LoggingGeneral)
        Err.Raise(errNo, , errDescription)
    End Sub

    ''' <summary>
    ''' On Error Resume Next means a failure here, even opening the file, never reaches the caller.
    ''' </summary>
    Public Sub rvDebug(ByVal strDescription As String, ByVal v_intDebugLevel As eDebugLevel)
        ' if current debug level is more, then just ignore.
        On Error Resume Next
        Static first_debug_call As Integer = -1
        Static debugFileNo As Integer = 0
        Static objEnum As clsEnumerate = Nothing

        If v_intDebugLevel > DEBUG_LEVEL Then
            Exit Sub
        End If
        ' The first call that passes the level filter opens the debug file in Output mode, which
        ' truncates the previous run's log.
        If first_debug_call <> 0 Then
            debugFileNo = FreeFile()
            FileOpen(debugFileNo, clsGlobal.MyBaseDirectory & "\debug_iRetail.log", OpenMode.Output, OpenAccess.Write)
            first_debug_call = 0
        End If

        Dim debugStr As String
        ' Level names come from the enum list once rv_global exists; until then, and on the call
        ' that first fetches them, the number is written, e.g. "<timestamp> : 3 : <text>" for
        ' Detailed.
        If objEnum Is Nothing Then
            If Not rv_global Is Nothing Then
                objEnum = rv_global.getEnumerate(clsEnumList.eEnumList.DebugLevel)
            End If
            debugStr = Format(Now, "yyyy-MM-dd HH:mm:ss") & " : " & CInt(v_intDebugLevel) & " : " & strDescription
        Else
            debugStr = Format(Now, "yyyy-MM-dd HH:mm:ss") & " : " & objEnum.getValue(CInt(v_intDebugLevel)) & " : " & strDescription
        End If
        WriteLine(debugFileNo, debugStr)
    End Sub
    ''' <summary>
    ''' Static, read-only cursor on the shared connection; isSilent suppresses the SQL trace. The
    ''' caller owns the recordset and closes it.
    ''' </summary>
    Public Function getRs(ByVal strSql As String, Optional ByVal isSilent As Boolean = False) As ADODB.Recordset
        Dim cur_rs As New ADODB.Recordset
        If Not isSilent Then
            rvDebug(strSql, eDebugLevel.Detailed)
        End If
        cur_rs.Open(strSql, rv_global.DbConnection, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        If Not isSilent Then
            rvDebug("Recordset open successful.", eDebugLevel.Exhaustive)
        End If
        Return cur_rs
    End Function
    ''' <summary>
    ''' Overload for another connection; the SQL is always traced and no lock type is given.
    ''' </summary>
    Public Function getRs(ByVal strSql As String, ByVal cn As ADODB.Connection) As ADODB.Recordset
        Dim cur_rs As New ADODB.Recordset
        rvDebug(strSql, eDebugLevel.Detailed)
        cur_rs.Open(strSql, cn, ADODB.CursorTypeEnum.adOpenStatic)
        rvDebug("Recordset open successful.", eDebugLevel.Exhaustive)
        Return cur_rs
    End Function
    ''' <summary>
    ''' Runs DML on the shared connection and returns the affected row count filled in by Execute.
    ''' </summary>
    Public Function execCmd(ByVal strSql As String, ByVal ParamArray values() As Object) As Integer
        Dim rowsAffected As Integer = Nothing
        Dim execCommand As New ADODB.Command
        rvDebug(strSql, eDebugLevel.Detailed)
        execCommand.ActiveConnection = rv_global.DbConnection
        execCommand.CommandText = strSql
        ' Execute fills rowsAffected by reference; values are those of the ? markers in strSql.
        execCommand.Execute(rowsAffected, values)

        rvDebug("DML successful and " & rowsAffected & " rows got affected.", eDebugLevel.Exhaustive)
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Overload for another connection, without parameter values.
    ''' </summary>
    Public Function execCmd(ByVal strSql As String, ByVal cn As ADODB.Connection) As Integer
        Dim rowsAffected As Integer = Nothing
        Dim execCommand As New ADODB.Command
        rvDebug(strSql, eDebugLevel.Detailed)
        execCommand.ActiveConnection = cn
        execCommand.CommandText = strSql
        execCommand.Execute(rowsAffected)

        rvDebug("Recordset open successful and " & rowsAffected & " rows got affected.", eDebugLevel.Exhaustive)
        Return rowsAffected
    End Function


    Public Class clsAudit
        Private event_id As Long
        Private event_date As Date
        Private user_id As String
        Private wh_id As Integer
        Public sku As Integer
        Public from_qty As Double
        Public to_qty As Double
        Public sku_tran_no As Long
        Public reason_code As Integer
        Public acct_tran_no As Long
        Public acct_code As Integer
        Public amt As Double
        Public FreeFormText As String

        ''' <summary>
        ''' Builds the insert from the public fields with the current time, user and warehouse, so
        ''' it needs a current user and register. Text fields go through DBS; numbers are
        ''' concatenated as they are.
        ''' </summary>
        Public Sub LogDetails()
            Dim strSql As String
            strSql = "insert into audit_log " & _
                    " (" & _
                    " event_date," & _
                    " user_id," & _
                    " wh_id," & _
                    " sku," & _
                    " from_qty," & _
                    " to_qty," & _
                    " amt, " & _
                    " sku_trans_no," & _
                    " reason_code," & _
                    " acct_tran_no," & _
                    " acct_code, " & _
                    " free_form_desc) " & _
                    " values ( " & rv_global.SystemDateSql() & ", '" & DBS(rv_global.CurUserId) & "', " & rv_global.CurWhId & _
                    ", " & sku & ", " & from_qty & ", " & to_qty & ", " & amt & ", " & _
                    sku_tran_no & ", " & reason_code & ", " & _
                    acct_tran_no & ", " & acct_code & ", '" & DBS(FreeFormText) & "')"
            execCmd(strSql)
        End Sub
    End Class
End Module
