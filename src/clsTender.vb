''' <summary>
''' Models one payment by cash, card, cheque, other or cash return against an account transaction,
''' tied to the register that handles it. A new tender is built by type and then given an amount, a
''' register and an instrument number as its type allows; an existing one is reloaded from
''' register_tran_data. Save validates and hands the signed amount to the clsRegister object, and
''' PostVoid reverses it the same way. The amount is kept negative internally for cash returns,
''' while the Amount property flips that sign, so callers work in positive figures.
''' </summary>
Public Class clsTender
    Private intRegTranNo As Integer
    Public AccountTranNo As Integer
    Private intTenderType As eTenderType
    Private intRegister As Integer = -1
    Private objRegister As clsRegister
    Private strInstrument As String = "" ' No instrument number needed for cash
    Private dblAmount As Double

    ''' <summary>
    ''' Each value is a separate bit so it can be tested against a register's tender_bitmap; for
    ''' example, a bitmap of 5 accepts Cash and Cheque but not Card.
    ''' </summary>
    Public Enum eTenderType
        Cash = 1
        Card = 2
        Cheque = 4
        Other = 8
        CashReturn = 16
    End Enum

    'This constructor is for a new tender
    'Register cash amount is loaded by the program
    Sub New(ByVal v_TenderType As eTenderType)
        intTenderType = v_TenderType

        ' Cash and cash returns are bound to the current point of sale here. Any other type keeps
        ' register -1 until the Register property is set, and fnValidate requires that.
        If intTenderType = eTenderType.Cash Or intTenderType = eTenderType.CashReturn Then
            intRegister = rv_global.CurPosId
            objRegister = New clsRegister(rv_global.CurPosId)
            strInstrument = ""
        End If
    End Sub

    'This constructor is for retrieving an existing tender
    Sub New(ByVal v_intRegTranNo As Integer, ByVal isExisting As Boolean)
        If Not isExisting Then _
            rvErrorHandler(ERR_INVALID, "This has to be true. This is here to distinguish the constructor")

        'Get data from the Tender
        Dim v_strSql As String = "select acct_tran_no, tender_type, register_id, instrument_no, tran_amount " & _
                                  "from register_tran_data " & _
                                  "where reg_tran_no = " & v_intRegTranNo
        Dim v_rsTender As ADODB.Recordset = getRs(v_strSql, False)
        If v_rsTender.EOF Then
            v_rsTender.Close()
            rvErrorHandler(ERR_INVALID, "Invalid Tender; Transaction doesnt exist")
        End If

        intRegTranNo = v_intRegTranNo
        AccountTranNo = v_rsTender.Fields(0).Value
        intTenderType = v_rsTender.Fields(1).Value
        intRegister = v_rsTender.Fields(2).Value
        strInstrument = v_rsTender.Fields(3).Value
        ' The stored amount is taken as absolute and then negated for a cash return, so a row of
        ' 50 or -50 gives an internal -50 for a return and 50 for any other type.
        dblAmount = Math.Abs(v_rsTender.Fields(4).Value)
        If intTenderType = eTenderType.CashReturn Then dblAmount = dblAmount * -1
        v_rsTender.Close()

        objRegister = New clsRegister(intRegister)
    End Sub

    Public ReadOnly Property TenderType() As eTenderType
        Get
            TenderType = intTenderType
        End Get
    End Property

    Public Property Amount() As Double
        Get
            ' Flips the internal sign for cash returns, so an internal -50 reads as 50. The setter
            ' applies the same flip, so writing 50 stores -50.
            If intTenderType = eTenderType.CashReturn Then
                Amount = -dblAmount
            Else
                Amount = dblAmount
            End If
        End Get
        Set(ByVal Value As Double)
            If intTenderType = eTenderType.CashReturn Then
                dblAmount = -Value
            Else
                dblAmount = Value
            End If
        End Set
    End Property

    Public Property Register() As Integer
        Get
            Register = intRegister
        End Get
        Set(ByVal value As Integer)
            ' Only non-cash tenders may choose a register. The clsRegister is rebuilt so that
            ' RegisterName and posting use the new one.
            If intTenderType = eTenderType.Cash Or intTenderType = eTenderType.CashReturn Then
                rvErrorHandler(ERR_INVALID, "For Cash, the current POS is the correct register")
            Else
                objRegister = New clsRegister(value)
                intRegister = value
            End If
        End Set
    End Property

    Public ReadOnly Property RegisterName() As String
        Get
            ' objRegister is set only for cash types, for loaded tenders or after Register is
            ' assigned, so a new non-cash tender needs its register first.
            RegisterName = objRegister.Description
        End Get
    End Property

    Public Property InstrumentNo() As String
        Get
            InstrumentNo = strInstrument
        End Get
        Set(ByVal Value As String)
            If intTenderType = eTenderType.Cash Or intTenderType = eTenderType.CashReturn Then
                rvErrorHandler(ERR_INVALID, "For Cash, there cannot be any instrument number")
            Else
                strInstrument = Value
            End If
        End Set
    End Property

    'for the register it returns a list of clsRegisters.
    'for cash, it defaults to the current register and is not changable.
    Public Function getRegisterList() As Collection
        Dim v_Coll As New Collection
        Dim v_register As clsRegister
        Dim v_strSql As String = "select  register_id, tender_bitmap " & _
                                  " from register " & _
                                  " order by register_id"
        Dim v_rs As ADODB.Recordset = getRs(v_strSql, False)
        With v_rs
            ' A register is kept when its bitmap shares this tender's bit: bitmap 6 And Cheque 4 =
            ' 4 is kept, while bitmap 3 And Cheque 4 = 0 is skipped.
            Do Until .EOF
                'which register accepts it.
                If (CInt(.Fields(1).Value) And intTenderType) > 0 Then
                    v_register = New clsRegister(.Fields(0).Value)
                    v_Coll.Add(v_register)
                End If

                .MoveNext()
            Loop

            .Close()
        End With 'v_rs

        Return v_Coll ' getRegisterList
    End Function

    'v_TranType determines the type of cash settlement. 
    'It takes eAcctTranCodes in case of Sale or Return
    Public Sub Save(ByVal v_TranType As AccountMaster.eAccountType, _
                    ByVal v_intAcctCode As AccountMaster.eAcctCodes)
        ' A validation failure returns without posting anything.
        If Not fnValidate() Then Return

        ' The sign follows the account type: a cash return with internal -50 posts -50 as a Credit
        ' and 50 as a Debit or general expense. Any other account type posts nothing.
        Select Case v_TranType
            Case AccountMaster.eAccountType.Credit
                ' Credit entries post the internal amount; debit and general-expense entries post it negated.
                objRegister.PostTran(AccountTranNo, strInstrument, dblAmount, v_intAcctCode, intTenderType)
            Case AccountMaster.eAccountType.Debit
                objRegister.PostTran(AccountTranNo, strInstrument, -dblAmount, v_intAcctCode, intTenderType)
            Case AccountMaster.eAccountType.GeneralExpense
                objRegister.PostTran(AccountTranNo, strInstrument, -dblAmount, v_intAcctCode, intTenderType)
        End Select

    End Sub

    Private Function fnValidate() As Boolean
        ' Checks run in order and report only the first failure: a missing register, then a cheque
        ' without a number, then a zero amount.
        fnValidate = False

        'Register for all except cash
        If intRegister = -1 Then
            rvErrorHandler(ERR_INVALID, "Register number cannot be NULL")
        'Instrument number for cheque
        ElseIf intTenderType = eTenderType.Cheque And strInstrument = "" Then
            rvErrorHandler(ERR_INVALID, "Cheque number is required.")
        'Amount is always needed
        ElseIf Amount = 0 Then
            rvErrorHandler(ERR_INVALID, "Amount Can should be non-zero.")
        Else
            fnValidate = True
        End If

        Return fnValidate
    End Function

    Public Sub PostVoid(ByVal v_TranType As AccountMaster.eAccountType)
        ' Passes the internal signed amount, so a cash return is voided with its negative value;
        ' for a Debit transaction it is negated, as Save posted it.
        objRegister.PostVoid(AccountTranNo, strInstrument, If(v_TranType = AccountMaster.eAccountType.Debit, -dblAmount, dblAmount), intTenderType)
    End Sub

    'This function will return null if no tenders exist
    Public Shared Function getTenders(ByVal intAcctTranNo As Integer) As Collection
        ' Cash-return rows are left out here and fetched by getTenderReturn. Each remaining row is
        ' reloaded through the existing-tender constructor, with one query per tender.
        Dim v_Coll As New Collection
        Dim v_Tender As clsTender
        Dim v_strSql As String = "select reg_tran_no " & _
                                    "from register_tran_data " & _
                                    " where acct_tran_no = " & intAcctTranNo & _
                                    " and tender_type <> " & CStr(eTenderType.CashReturn)
        Dim v_rsTenders As ADODB.Recordset = getRs(v_strSql, False)
        With v_rsTenders
            Do Until .EOF
                v_Tender = New clsTender(.Fields(0).Value, True)
                v_Coll.Add(v_Tender)
                .MoveNext()
            Loop
            .Close()
        End With ' v_rsTenders 
        If v_Coll.Count = 0 Then Return Nothing

        Return v_Coll
    End Function

    ''' <summary>
    ''' Returns the tender of the first cash-return row for the account transaction, or Nothing when
    ''' there is none.
    ''' </summary>
    Public Shared Function getTenderReturn(ByVal intAcctTranNo As Integer) As clsTender
        Dim v_Tender As clsTender = Nothing
        Dim v_strSql As String = "select reg_tran_no " & _
                                    "from register_tran_data " & _
                                    " where acct_tran_no = " & intAcctTranNo & _
                                    " and tender_type = " & CStr(eTenderType.CashReturn)
        Dim v_rsTenders As ADODB.Recordset = getRs(v_strSql, False)
        With v_rsTenders
            If Not .EOF Then _
                v_Tender = New clsTender(.Fields(0).Value, True)
            .Close()
        End With ' v_rsTenders 

        Return v_Tender
    End Function
End Class
