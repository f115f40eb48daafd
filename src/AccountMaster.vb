Option Strict On
Option Explicit On

Public Class AccountMaster
    Private acct_code As Int32
    Private acct_desc As String
    Private acct_type As eAccountType
    Private blnMonitory As Boolean
    Private intProfitLossFlag As eProfitLossFlag
    ' Enumeration to get the profit and loss flag for a account
    Public Enum eProfitLossFlag
        ''' <summary>
        ''' Values are distinct powers of two.
        ''' </summary>
        TaxOwe = 16
        TaxPaid = 8
        Income = 4
        Costs = 2
        Expenses = 1
    End Enum

    ' Enumerations contains the AccountTypes
    Public Enum eAccountType
        ''' <summary>
        ''' Credit and Debit are negatives of each other so the opposite side is -type.
        ''' GeneralExpense is 0 and never takes part in knock-off.
        ''' </summary>
        Credit = 1
        Debit = -1
        GeneralExpense = 0
    End Enum

    ' Enumeration for the Account Codes
    Public Enum eAcctCodes
        acctCustSales = 1
        acctCustPay = 2
        acctCustReturns = 3
        acctCustPayBack = 4
        acctVendRcpt = 5
        acctVendPay = 6
        acctVendReturns = 7
        acctVendPayBack = 8

        acctMerchFound = 9
        acctMerchLost = 10
        acctPayablePaid = 12
        acctReceivableRcvd = 13
        acctRegCountFound = 14
        acctRegCountLost = 15
        acctXfmLoss = 18
        acctXfmGain = 19
        acctTranferOut = 20
        acctTransferIn = 21
        regInterRegisterTransfer = 22       ' acct between registers for sales 

        regPostVoidTran = 23        ' Override all Accounts and records only the final amount
        ' is used for changes like correcting date 


        ' VAT accounts
        vatSales
        ''' <summary>
        ''' Members from vatSales on take the previous value plus one: vatSales 24, this one 25, up
        ''' to acctPostVoidGeneralExpense 33. They are passed straight to account_master lookups, so
        ''' inserting a member here shifts every code after it.
        ''' </summary>
        vatMerchReceipt
        vatRtv
        vatPayment
        vatPayback
        vatIncPayable       ' To record increase in the payable
        vatDecPayable       ' To record decrease in the payable

        acctPostVoidCredit
        acctPostVoidDebit
        acctPostVoidGeneralExpense

    End Enum

    ' Member functions ======================================================
#Region "Read-Only Property "
    Public ReadOnly Property AcctCode() As Int32
        Get
            AcctCode = acct_code
        End Get
    End Property
    Public ReadOnly Property AcctDescription() As String
        Get
            AcctDescription = acct_desc
        End Get
    End Property

    Public ReadOnly Property AcctType() As eAccountType
        Get
            AcctType = acct_type
        End Get
    End Property

    Public ReadOnly Property isMonitory() As Boolean
        Get
            isMonitory = blnMonitory
        End Get
    End Property

    Public ReadOnly Property ProfitLossFlag() As eProfitLossFlag
        Get
            ProfitLossFlag = intProfitLossFlag
        End Get
    End Property

    ' Functions for the get values from the database and setting the values
#End Region

#Region "2 Function to check whether the account is part entry guide table"
    ''' <summary> Checks whether the account code of this object is present in the entry guide table.
    ''' Output:     True if the account is an entry guide code, else False.
    ''' </summary>
    Public Function isEntryGuideCode() As Boolean
        Dim strSql As String
        Dim rsEntryGuide As ADODB.Recordset

        ' Queries the database on every call, and Save validation calls it on each save.
        strSql = " select 1 from entry_guide where acct_code = " & acct_code
        rsEntryGuide = getRs(strSql, False)

        If rsEntryGuide.EOF Then
            isEntryGuideCode = False
        Else
            isEntryGuideCode = True
        End If
        rsEntryGuide.Close()

    End Function


#End Region

#Region "1.Constructor for class"
    ''' <summary>
    ''' With v_blnEntryGuideOnly, a code missing from entry_guide is reported with the same error as
    ''' an unknown code.
    ''' </summary>
    Public Sub New(ByVal v_AccountCode As Int32, Optional ByVal v_blnEntryGuideOnly As Boolean = False)
        Dim rsAcct As ADODB.Recordset
        Dim strSql As String


        strSql = "select description, acct_type, monitory, pl_flag " & _
                 " from account_master " & _
                 " where acct_code = " & v_AccountCode

        If v_blnEntryGuideOnly = True Then
            strSql = strSql & " and exists (select 1 from entry_guide where acct_code = " & v_AccountCode & ") "
        End If

        rsAcct = getRs(strSql, False)

        If rsAcct.EOF Then
            rsAcct.Close()
            Call WELNOLIN.rvErrorHandler(ERROR_USER_DEFINED, "Invalid Account Code / Entry Guide code")
        End If
        acct_code = v_AccountCode
        acct_desc = CStr(rsAcct.Fields(0).Value)
        acct_type = CType(rsAcct.Fields(1).Value, eAccountType)
        blnMonitory = DbToBool(CInt(rsAcct.Fields(2).Value))
        intProfitLossFlag = CType(rsAcct.Fields(3).Value, eProfitLossFlag)
        rsAcct.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Used only by getAllAccounts, which fills the fields itself instead of running one query per
    ''' account.
    ''' </summary>
    Private Sub New()
    End Sub




    ' Utiity functions =======================================
#Region "6. Get all accounts"
    Public Shared Function getAllAccounts() As Collection
        Dim rsAccounts As ADODB.Recordset
        Dim strSql As String
        Dim v_AccountCodes As New Collection
        Dim objAccount As AccountMaster

        strSql = "select acct_code, description, acct_type, monitory, pl_flag " & _
                    " from account_master " & _
                    " order by acct_code "
        rsAccounts = getRs(strSql, False)

        Do While rsAccounts.EOF = False
            objAccount = New AccountMaster

            With objAccount
                .acct_code = CInt(rsAccounts.Fields(0).Value)
                .acct_desc = CStr(rsAccounts.Fields(1).Value)
                .acct_type = CType(rsAccounts.Fields(2).Value, eAccountType)
                .blnMonitory = DbToBool(CInt(rsAccounts.Fields(3).Value))
                .intProfitLossFlag = CType(rsAccounts.Fields(4).Value, eProfitLossFlag)
            End With
            ' Keyed by the code as text, so callers can look an account up with CStr(code). A
            ' repeated code makes Add fail.
            v_AccountCodes.Add(objAccount, CStr(objAccount.AcctCode))
            ' Create a new instance the  for the next item
            rsAccounts.MoveNext()
        Loop

        rsAccounts.Close()
        Return v_AccountCodes
    End Function
#End Region

End Class
