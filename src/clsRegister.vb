Imports System.Xml

''' <summary>
''' One register row per POS, cash register, bank account or card provider. cur_balance is its
''' running balance, changed by relative SQL updates in the Post methods.
''' </summary>
Public Class clsRegister
    ' ============================================================================
    ' Classname: clsRegister
    ' ============================================================================
    ' Initial Decsion - 22-Jan-2006
    ' Customers - POS, Bank client, Cash register, credit card providers
    ' Suppliers - POS, bank, cash register
    ' Design theory is that each register will have a running pseudo account 
    ' associated with it. balance in the register is the money in the pocket.
    ' real money flows between accounts will occur only when the register is closed
    ' or whenever the users chooses to thru clsTraxCntrl
    ' POS will always have a store alloted and thus, its pseudo account flow would depend
    ' on transactions in that store
    ' But for Cash register/bank account/credit card provider, the transactions would be 
    ' happening across every store. Thus, there is no useful purpose to have their running
    ' balance tracked by a specific store.
    ' There may be an argument that for cash register, the users has to be tracked in cash register
    ' level which is not possible until we add a column cash_register_user table
    ' this has already been added in the tran_cntrl where only one user can work at a time
    ' on transactions in that tran_cntrl. But as there is frequently only one cash register
    ' available for that store, theoretically the whole devlopment could be treated at store level
    ' if we put lot of restrictions, and that might be a good intermediate target.
    ' In such a system, POS and Cash register level would be at store level instead.
    ' Evolution of  properties and functions and decisions -
    ' We are adding
    ' cur_user to register table. It will only be populated for POS. Other registers dont care
    ' for a user. Thus a created register will not have a user. A user can be assoctaed wiht register 
    ' using login function by clsuser. This reason is based on the fact that register or POS
    ' has to be created before a user can be associated with it. Also, user has to be given 
    ' security training first, so we cant create the user first.
    ' Currently login happens for a register and not for user. It does not have a subUserLogin
    ' and a subRegLogin.
    ' We do not have methods to post opening balance. There we will call clsAccountTran directly
    ' from the user-interface
    ' ============================================================================
    Private intRegisterId As Integer
    Public Description As String
    ' -1---------------- Various types of registers which can have a seprate financial identify
    Public Enum eRegType
        POS = 1
        CashRegister = 2
        BankAccount = 4
        CardProvider = 8
        Other = 16
    End Enum
    Private intRegisterType As eRegType
    Private strCurUser As String
    Private dblCurBal As Double
    Private intStoreId As Integer
    ' -1---------------- Association - intStoreId is the store it is associated with. WH is taken from store
    Private dblOpeningBalance As Double
    Private intTenderBitmap As Integer
    Private intWhId As Integer
    ' -1---------------- Internally populated wh for the register.
    Private dtLoginTime As Date
    Private colPrinters As Collection = New Collection
    Private objectStatus As eObjStatus

    ' Methods -----------------------------------------------------
    Sub New(ByVal v_intRegisterId As Integer)
        ' initializing the registers
        intRegisterId = v_intRegisterId
        ' Printers are loaded only for POS, which matches Save, where only POS printers are
        ' written.
        Call subRefresh()
        If intRegisterType = eRegType.POS Then subLoadPrinters()
    End Sub
    Public Sub New()
        ' -1 marks an unsaved register. RegisterId must be set before Save because the insert
        ' writes it as given.
        intRegisterId = -1 ' which is useful to track existing ones.
        dblOpeningBalance = 0
        dblCurBal = 0
        strCurUser = ""
        intRegisterType = eRegType.POS
        objectStatus = eObjStatus.StatusNew
        intTenderBitmap = 0
    End Sub

    ' --------------------------------------------------------------------------------------
    Private Sub subRefresh() ' initializing the registers
        Dim rs As ADODB.Recordset
        Dim strSQL As String

        strSQL = "select " & _
        " description, register_type, cur_user, cur_balance, store_id, opening_balance, tender_bitmap, login_time " & _
        " from register " & _
        " where register_id = " & intRegisterId
        rs = getRs(strSQL)

        ' Exit Sub stops the remaining fields being read from an empty recordset if rvErrorHandler
        ' returns.
        If rs.EOF Then rvErrorHandler(ERROR_USER_DEFINED, "Invalid Register : " & intRegisterId) : Exit Sub
        Description = rs.Fields(0).Value
        intRegisterType = rs.Fields(1).Value
        strCurUser = rs.Fields(2).Value
        dblCurBal = rs.Fields(3).Value
        ' A null store_id leaves intStoreId unchanged, which is 0 on a new instance.
        If IsDBNull(rs.Fields(4).Value) = False Then intStoreId = rs.Fields(4).Value
        dblOpeningBalance = rs.Fields(5).Value
        intTenderBitmap = rs.Fields(6).Value
        If IsDBNull(rs.Fields(7).Value) Then
            ' A null login time is held as 01-Jan-1900, so LoginTime never returns an empty date.
            dtLoginTime = "01-Jan-1900"
        Else
            dtLoginTime = rs.Fields(7).Value
        End If

        rs.Close()

        ' Only POS gets a warehouse, taken from its store. The WhId property raises for other
        ' types.
        If intRegisterType = eRegType.POS Then
            strSQL = "select wh_id from store " & _
            " where store_id = " & intStoreId
            rs = getRs(strSQL)
            If rs.EOF Then rvErrorHandler(ERROR_USER_DEFINED, "Invalid Register : " & intRegisterId) : Exit Sub
            intWhId = rs.Fields(0).Value

            rs.Close()
        End If
        objectStatus = eObjStatus.StatusOriginal
    End Sub
    Private Sub subLoadPrinters()
        Dim rs As ADODB.Recordset
        Dim strSQL As String
        Dim objPrinter As clsPrinter

        strSQL = "select print_type, printer_name, layout_no " & _
        " from printer " & _
        " where register_id = " & intRegisterId
        rs = getRs(strSQL)

        Do While rs.EOF = False
            objPrinter = New clsPrinter(Me, rs.Fields(0).Value)
            objPrinter.PrinterName = rs.Fields(1).Value
            objPrinter.LayoutId = rs.Fields(2).Value
            ' The printer type is the collection key, so each register holds one printer per type.
            ' Two printer rows with the same print_type make Add throw.
            colPrinters.Add(objPrinter, CStr(objPrinter.PrinterType))
            rs.MoveNext()
        Loop

        rs.Close()
    End Sub
    Public Sub UpsertPrinter(ByVal v_intPrinterType As clsPrinter.ePrinterType, _
        ByVal v_strPrinterName As String, ByVal v_intLayoutId As Integer)
        Dim objPrinter As clsPrinter = getPrinter(v_intPrinterType)
        If objPrinter Is Nothing Then
            objPrinter = New clsPrinter(Me, v_intPrinterType)
            ' Changes stay in memory until Save, and Save writes printers only for POS.
            colPrinters.Add(objPrinter, CStr(v_intPrinterType))
        End If
        ' A missing name is stored as "". For an Integer, Nothing equals 0.
        If v_strPrinterName = Nothing Then v_strPrinterName = ""
        If v_intLayoutId = Nothing Then v_intLayoutId = 0
        objPrinter.PrinterName = v_strPrinterName
        objPrinter.LayoutId = v_intLayoutId
    End Sub
    Public Function getPrinter(ByVal v_intPrinterType As clsPrinter.ePrinterType) As clsPrinter
        Dim objPrinter As clsPrinter = Nothing
        If colPrinters.Contains(CStr(v_intPrinterType)) Then
            objPrinter = colPrinters.Item(CStr(v_intPrinterType))
        End If
        Return objPrinter
    End Function
    Public Sub PostTran(ByVal v_acct_tran_no As Long, _
    ByVal v_instrument As String, ByVal v_tran_amount As Double, _
    ByVal v_intRegTranCode As AccountMaster.eAcctCodes, _
     ByVal v_intTenderType As clsTender.eTenderType)
        Dim strSQL As String

        ' Refreshing first makes reg_initial_amount record the balance as it stood before this
        ' posting.
        Call subRefresh() ' to get the latest balance

        strSQL = "insert into register_tran_data " & _
            " (acct_tran_no, reg_tran_code, register_id, reg_initial_amount, tender_type, " & _
            " instrument_no, tran_amount,  last_updated_by, last_update_time ) " & _
                " values ( " & v_acct_tran_no & ", " & CInt(v_intRegTranCode) & ", " & _
                intRegisterId & ", " & dblCurBal & ", " & CInt(v_intTenderType) & ", '" & DBS(v_instrument) & "', " & _
                v_tran_amount & ", '" & rv_global.CurUserId & "', " & _
                rv_global.SystemDateSql() & " )"
        execCmd(strSQL)

        ' This is a relative update, so the stored balance moves by the amount. dblCurBal in
        ' memory still holds the pre-posting value.
        strSQL = "update register " & _
            " set cur_balance = cur_balance + " & v_tran_amount & _
            " where register_id = " & intRegisterId
        execCmd(strSQL)
    End Sub
   
    ''' <summary>
    ''' A void is logged with code 23 and the negated amount, and the amount is taken off the
    ''' balance; for example, voiding 50 on a balance of 200 writes -50 and leaves 150.
    ''' </summary>
    Public Sub PostVoid(ByVal v_acct_tran_no As Long, _
        ByVal v_instrument As String, ByVal v_tran_amount As Double, _
         ByVal v_intTenderType As clsTender.eTenderType)

        Dim strSQL As String

        Call subRefresh() ' to get the latest balance

        strSQL = "insert into register_tran_data " & _
             " (acct_tran_no, reg_tran_code, register_id, reg_initial_amount, tender_type, " & _
             " instrument_no, tran_amount,  last_updated_by, last_update_time ) " & _
                 " values ( " & v_acct_tran_no & ", " & 23 & ", " & _
                 intRegisterId & ", " & dblCurBal & ", " & CInt(v_intTenderType) & ", '" & DBS(v_instrument) & "', " & _
                 -v_tran_amount & ", '" & rv_global.CurUserId & "', " & _
                 rv_global.SystemDateSql() & " )"
        execCmd(strSQL)

        strSQL = "update register " & _
            " set cur_balance = cur_balance - " & v_tran_amount & _
            " where register_id = " & intRegisterId
        execCmd(strSQL)
    End Sub
    ''' <summary>
    ''' A transfer writes one row with no account transaction (acct_tran_no -1) and code 22. The row
    ''' records both registers' balances before the move, and the amount is negative from the source
    ''' register's side.
    ''' </summary>
    Public Sub PostTransfer(ByVal v_intToRegister As Integer, ByVal v_strInstrument As String, ByVal v_dblTranAmount As Double, ByVal flgSetFromRegOpeningBal As Boolean, ByVal flgSetToRegOpeningBal As Boolean)
        Dim objToRegister As clsRegister
        Dim strSQL As String

        subRefresh()
        objToRegister = New clsRegister(v_intToRegister)
       
        strSQL = "insert into register_tran_data " & _
            " (acct_tran_no, reg_tran_code, register_id, to_register_id,  reg_initial_amount, to_reg_initial_amount, tender_type, " & _
            " instrument_no, tran_amount,  last_updated_by, last_update_time ) " & _
                " values ( " & CLng(-1) & ", " & 22 & ", " & _
                intRegisterId & ", " & v_intToRegister & ", " & dblCurBal & ", " & _
                objToRegister.CurrentBalance & ", " & 1 & ", '" & DBS(v_strInstrument) & "', " & _
                -v_dblTranAmount & ", '" & rv_global.CurUserId & "', " & _
                rv_global.SystemDateSql() & " )"
        execCmd(strSQL)

        strSQL = "update register " & _
            " set cur_balance = cur_balance - " & v_dblTranAmount
        ' The opening balance is only reset when asked for, and it is computed from cur_balance
        ' within the same statement.
        If flgSetFromRegOpeningBal = True Then strSQL &= ", opening_balance = cur_balance - " & v_dblTranAmount
        strSQL &= " where register_id = " & intRegisterId
        execCmd(strSQL)

        strSQL = "update register " & _
            " set cur_balance = cur_balance + " & v_dblTranAmount
        If flgSetToRegOpeningBal = True Then strSQL &= ", opening_balance = cur_balance + " & v_dblTranAmount
        strSQL &= " where register_id = " & v_intToRegister
        execCmd(strSQL)
    End Sub
    ''' <summary>
    ''' Counted cash replaces the book balance. The difference goes through account code 14 when
    ''' positive and 15 otherwise, including zero. For example, a book balance of 120 counted at 100
    ''' posts 20 under code 15 and logs -20.
    ''' </summary>
    Public Sub RegisterCount(ByVal v_dblActualBal As Double, ByVal v_intReason As Integer, ByVal v_strNarration As String)
        Dim objAccountTran As clsAccountTran
        Dim strSQL As String, diff As Double

        subRefresh()
        diff = v_dblActualBal - dblCurBal

        If diff > 0 Then
            objAccountTran = New clsAccountTran(AccountMaster.eAcctCodes.acctRegCountFound)
        Else
            objAccountTran = New clsAccountTran(AccountMaster.eAcctCodes.acctRegCountLost)
        End If
        objAccountTran.PartyId = -1
        objAccountTran.TranAmount = Math.Abs(diff)
        objAccountTran.egDetails = fnGetReasonXml(v_intReason, v_strNarration)
        ' The account transaction is saved first so that its AcctTranNo exists for the register
        ' row.
        objAccountTran.Save(Nothing)

        strSQL = "insert into register_tran_data " & _
             " (acct_tran_no, reg_tran_code, register_id,  reg_initial_amount, tender_type, " & _
             " tran_amount,  last_updated_by, last_update_time ) " & _
                 " values ( " & objAccountTran.AcctTranNo & ", " & _
                 objAccountTran.Acct.AcctCode & ", " & _
                 intRegisterId & ", " & dblCurBal & ", " & _
                 1 & ", " & _
                 v_dblActualBal - dblCurBal & ", '" & rv_global.CurUserId & "', " & _
                 rv_global.SystemDateSql() & " )"
        execCmd(strSQL)

        dblCurBal = v_dblActualBal
        ' Save rewrites the whole register row from the fields just refreshed, with the counted
        ' balance in place.
        Call Save()
    End Sub
    Public Sub setCurrentUser(ByVal objUser As clsUser)
        Dim strSQL As String
        ' Only a POS may carry a logged-in user.
        If intRegisterType <> eRegType.POS Then rvErrorHandler(ERROR_USER_DEFINED, "Only POS can have current user")
        strCurUser = objUser.UserId
        strSQL = "update register set cur_user = '" & DBS(strCurUser) & "', login_time =  " & _
        rv_global.SystemDateSql() & " where register_id = " & intRegisterId
        execCmd(strSQL)
    End Sub
    Public Sub resetCurrentUser()
        Dim strSQL As String

        If intRegisterType <> eRegType.POS Then rvErrorHandler(ERROR_USER_DEFINED, "Only POS can have current user")

        strCurUser = ""
        ' Clearing the login time makes the next load report 01-Jan-1900.
        strSQL = "update register set cur_user = '', login_time = null " & _
        " where register_id = " & intRegisterId
        execCmd(strSQL)
    End Sub
    Public ReadOnly Property LoginTime() As Date
        Get
            Return dtLoginTime
        End Get
    End Property
    Public ReadOnly Property HasAssociatedStore() As Boolean
        Get
            ' Only POS and cash registers belong to a store. Bank accounts, card providers and
            ' others do not.
            If RegisterType = eRegType.POS Or RegisterType = eRegType.CashRegister Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Builds a root element holding Reason and Narration for egDetails. Writing to a StringBuilder
    ''' gives a UTF-16 declaration, and Flush must run before the text is read.
    ''' </summary>
    Private Function fnGetReasonXml(ByVal v_intReason As Integer, ByVal v_strNarration As String) As String
        Dim sb As New System.Text.StringBuilder
        Dim xmlDoc As XmlWriter = XmlWriter.Create(sb)

        xmlDoc.WriteStartElement("root")

        xmlDoc.WriteElementString("Reason", v_intReason)
        xmlDoc.WriteElementString("Narration", v_strNarration)

        xmlDoc.WriteEndElement()
        xmlDoc.Flush()
        Return sb.ToString
    End Function
    Public Property RegisterId() As Integer
        ' -1---------------- Id of the register, it has to be set only while creating a new register
        Get
            Return intRegisterId
        End Get
        Set(ByVal value As Integer)
            ' The ID can be set only while the register is new.
            If objectStatus = eObjStatus.StatusNew Then
                intRegisterId = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Register ID cant be updated")
            End If
        End Set
    End Property
    Public Property RegisterType() As eRegType
        Get
            Return intRegisterType
        End Get
        Set(ByVal value As eRegType)
            intRegisterType = value
        End Set
    End Property
    Public Property CurrentUser() As String
        Get
            Return strCurUser
        End Get
        Set(ByVal value As String)
            strCurUser = value
        End Set
    End Property

    Public Property CurrentBalance() As Double
        Get
            Return dblCurBal
        End Get
        Set(ByVal value As Double)
            ' For an existing register, the balance changes only through the Post methods and
            ' RegisterCount.
            If objectStatus = eObjStatus.StatusNew Then
                dblCurBal = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "This functionality isnt yet incorporated")
            End If
        End Set
    End Property
    Public ReadOnly Property OpeningBalance() As Double
        Get
            Return dblOpeningBalance
        End Get
        ' This should not be populated 
    End Property
    Public Property Store() As Integer
        Get
            Return intStoreId
        End Get
        Set(ByVal value As Integer)
            ' The store is fixed after creation because the POS warehouse comes from it.
            If objectStatus = eObjStatus.StatusNew Then
                intStoreId = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Store for this register can not be edited")
            End If
        End Set
    End Property
    Public ReadOnly Property WhId() As Integer
        ' Only pos would be associated with a wh and the wh would eb populated based on store mapping
        Get
            If intRegisterType <> eRegType.POS Then rvErrorHandler(ERROR_USER_DEFINED, "Invalid property")
            Return intWhId
        End Get
    End Property
    Public Function AcceptsTenderCash() As Boolean
        ' Tender bitmap bits are 1 cash, 2 card, 4 cheque and 8 other; for example, 5 accepts cash
        ' and cheque.
        If (intTenderBitmap And 1) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function AcceptsTenderCard() As Boolean
        If (intTenderBitmap And 2) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function AcceptsTenderCheque() As Boolean
        If (intTenderBitmap And 4) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function AcceptsTenderOther() As Boolean
        If (intTenderBitmap And 8) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Write-only. Read it back through the AcceptsTender functions.
    ''' </summary>
    Public WriteOnly Property TenderBitmap() As Integer
        Set(ByVal value As Integer)
            intTenderBitmap = value
        End Set
    End Property
    ''' <summary>
    ''' Neither statement writes login_time; only setCurrentUser and resetCurrentUser touch it.
    ''' Printers are saved after the register row, and only for POS.
    ''' </summary>
    Public Sub Save()
        Dim objPrinter As clsPrinter
        Dim strSQL As String
        If objectStatus = eObjStatus.StatusNew Then
            strSQL = "insert into register ( register_id, description, register_type, cur_user, cur_balance, opening_balance, store_id, tender_bitmap) " & _
            " values ( " & Me.RegisterId & ", '" & DBS(Description) & "', " & CInt(intRegisterType) & ", '" & DBS(strCurUser) & "', " & _
            dblCurBal & ", " & dblOpeningBalance & ", " & intStoreId & ", " & intTenderBitmap & ") "
        Else
            strSQL = "update register set description = '" & DBS(Description) & "', register_type = " & _
            CInt(intRegisterType) & ", cur_user = '" & DBS(strCurUser) & "'," & _
            " cur_balance = " & dblCurBal & ", opening_balance = " & dblOpeningBalance & ", store_id = " & intStoreId & _
            ", tender_bitmap = " & intTenderBitmap & _
            " where register_id = " & intRegisterId
        End If
        execCmd(strSQL)
        objectStatus = eObjStatus.StatusOriginal

        If intRegisterType = eRegType.POS Then
            For Each objPrinter In colPrinters
                objPrinter.Save()
            Next
        End If
    End Sub

    Public Sub Delete()
        execCmd("delete from printer where register_id = ?", intRegisterId)
        execCmd("delete from register where register_id = ?", intRegisterId)
    End Sub
End Class
