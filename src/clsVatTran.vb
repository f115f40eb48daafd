' Represents a VAT transaction and posts it to the accounts. A new instance is built from a
' transaction code and a warehouse and filled through its public fields and either Amount or
' Tenders. Save then writes a vat_tran_data row plus an account transaction whose XrefNo is the
' new VAT number. getAllVatTransactions and PostVoidVatTrans join vat_tran_data and
' account_tran_data on that shared number. Whether the value is entered directly or summed from
' tenders depends on the clsVatTranMaster built for the code, and separate shared routines keep
' per-day, per-warehouse and per-rate VAT totals in vat_tran_detail.
Imports VB = Microsoft.VisualBasic

Public Class clsVatTran
    'Master data at clsVatTranMaster needs to be filled in first

#Region "Private variables"
    ''' <summary>
    ''' -1 marks an instance that has not been saved. Save assigns the sequence number, and after
    ''' that a further Save is reported as an unsupported update.
    ''' </summary>
    Private intVatTranNo As Integer
    Public Year As Integer
    Public Month As Integer
    ''' <summary>
    ''' Nothing here is the enum's zero value until a constructor sets the real code.
    ''' </summary>
    Private intTranCode As clsVatTranMaster.eTranCodes = Nothing

    ''' <summary>
    ''' Built from the code in each constructor. Its isMonitory flag decides whether Amount or
    ''' Tenders carries the value.
    ''' </summary>
    Private objVatTranMaster As clsVatTranMaster


    Public RefNo As String
    Public PartyId As Integer
    Public Narration As String
    Private dblAmount As Double
    Private colTenders As Collection = Nothing
    Public TranDate As Date
    ''' <summary>
    ''' Only getAllVatTransactions fills this, from the joined pend_amount column, so new instances
    ''' report 0.
    ''' </summary>
    Private dblPendAmount As Double

    Public Wh As Integer

    ' If you dont want to alter code, then in the properties add another parameter.
    'Have a collection inside this class in which any value you create, can be stored as name, value pairs 
    Public CustomProperties As clsCustomProperties
#End Region

    ' Only new records can be created... at least at this stage
    Public Sub New(ByVal v_intTranCode As clsVatTranMaster.eTranCodes, ByVal intWh As Integer)
        intVatTranNo = -1
        intTranCode = v_intTranCode
        objVatTranMaster = New clsVatTranMaster(v_intTranCode)
        Wh = intWh
    End Sub


    ''' <summary>
    ''' Used by getAllVatTransactions to rebuild saved rows with their existing numbers.
    ''' </summary>
    Private Sub New(ByVal v_intVatTranNo As Integer, ByVal v_intTranCode As clsVatTranMaster.eTranCodes, ByVal intWh As Integer)
        intVatTranNo = v_intVatTranNo
        intTranCode = v_intTranCode
        objVatTranMaster = New clsVatTranMaster(v_intTranCode)
        Wh = intWh
    End Sub


#Region "Property Get & Setters"
    Public ReadOnly Property TranCode() As clsVatTranMaster.eTranCodes
        Get
            Return intTranCode
        End Get
    End Property
    Public ReadOnly Property VatTranNo() As Integer
        Get
            Return intVatTranNo
        End Get
    End Property
    Private ReadOnly Property VatTranCode() As Integer
        Get
            Return CInt(intTranCode)
        End Get
    End Property

    Public Property Amount() As Double
        Get
            Return dblAmount
        End Get
        Set(ByVal Value As Double)
            ' For monetary codes the amount must come from Tenders, so setting it here is reported
            ' through the error handler instead of being stored.
            If objVatTranMaster.isMonitory Then
                modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Monitory transaction. Tender details are needed")
            Else
                dblAmount = value
            End If
        End Set
    End Property
    Public Property Tenders() As Collection
        Get
            Tenders = colTenders
            ' Loaded records and non-monetary transactions hold no tender collection, so reading
            ' it on them reports the error.
            If colTenders Is Nothing Then
                modCommon.rvErrorHandler(ERROR_USER_DEFINED, "This functionality isnt yet incorporated.")
            End If
        End Get
        Set(ByVal Value As Collection)
            If Not (objVatTranMaster.isMonitory) Then modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Tenders can be used only for Monitory type of transactions. Use TranAmount property.")
            colTenders = value
            ' Setting tenders replaces Amount with their total, so Amount follows the latest
            ' collection.
            subRecalculateTranAmt()
        End Set
    End Property


    ''' <summary>
    ''' colTenders must be set before this runs; an empty collection gives 0.
    ''' </summary>
    Private Sub subRecalculateTranAmt()
        Dim objTender As clsTender

        dblAmount = 0
        For Each objTender In colTenders
            dblAmount = dblAmount + objTender.Amount
        Next
    End Sub
    Public ReadOnly Property PendingAmount() As Double
        Get
            Return dblPendAmount
        End Get
    End Property
#End Region

    Public Sub Save()
        'Creates a new transaction. However an updation should consider deleting the old one first and then recreate (if possible)

        Dim objAccountTran As clsAccountTran = Nothing
        Dim strSql As String

        ' A new record takes its number from vat_tran_data_seq before anything is written, so the
        ' same number can go into the insert and into the account transaction's XrefNo.
        If (intVatTranNo = -1) Then
            intVatTranNo = rvDbFunct.getNextSeqNo("vat_tran_data_seq")
            ' Text fields pass through DBS and the date through formatDate, and last_update_time
            ' is filled from the SQL expression in rv_global.SystemDateSql.
            strSql = "insert into vat_tran_data (vat_tran_no, year, month, tran_code, " & _
                                                   " ref_no, party_id, narration, amount, " & _
                                                   " tran_date, last_updated_by, last_update_time, wh_id " & _
                                                   ") values ( " & intVatTranNo & ", " & Year & ", " & Month & ", " & TranCode & ", '" & _
                                                                modCommon.DBS(RefNo) & "', " & PartyId & ", '" & _
                                                                modCommon.DBS(Narration) & "', " & Amount & ", '" & _
                                                                modCommon.formatDate(TranDate) & "', '" & modCommon.DBS(rv_global.CurUserId) & "', " & _
                                                                                rv_global.SystemDateSql & ", " & Wh & _
                                                                            ")"

            'Now again create Acct Tran
            objAccountTran = New clsAccountTran(clsVatTranMaster.getAcctCode(Me.TranCode))
            ' The account transaction is saved before the vat_tran_data insert runs at the end of
            ' this method. It carries the tenders for monetary codes and the plain amount
            ' otherwise.
            With objAccountTran
                'The Master Account to which the Account Tran needs to posted here
                .PartyId = PARTY_GOVERNMENT

                If objVatTranMaster.isMonitory Then
                    .Tenders = colTenders
                Else
                    .TranAmount = Amount
                End If

                .XrefNo = intVatTranNo
                .ConfineToWarehouse = True
                .Save(Nothing)
            End With
            objAccountTran = Nothing
        Else
            ' Instances that have already been saved are reported as not updatable.
            modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Cannot be updated.")
            strSql = "update vat_tran_data year = " & Year & _
                                     "month = " & Month & _
                                     "tran_code = " & TranCode & _
                                     "ref_no = '" & DBS(RefNo) & _
                                     "'party_id = " & PartyId & _
                                     "narration = '" & DBS(Narration) & _
                                     "'amount = " & Amount & _
                                     "tran_date = " & formatDate(TranDate) & _
                                     "'where vat_tran_no = " & intVatTranNo
        End If
        modCommon.execCmd(strSql)
    End Sub

    ''' <summary>
    ''' Loads the current warehouse's VAT transactions that have an account transaction whose
    ''' account code appears in vat_tran_master, ordered by number. The private fields are set
    ''' directly, which bypasses the monetary check in the Amount setter, and tenders are not
    ''' loaded.
    ''' </summary>
    Public Shared Function getAllVatTransactions() As Collection
        Dim strSql As String
        Dim objVatTran As clsVatTran
        Dim rsData As ADODB.Recordset
        Dim colVatTran As New Collection

        strSql = "select vtd.vat_tran_no, vtd.year, vtd.month, vtd.tran_code, " & _
                                                   " vtd.ref_no, vtd.party_id, vtd.narration, vtd.amount, " & _
                                                   "vtd.tran_date, pend_amount " & _
                                                   " from vat_tran_data vtd, account_tran_data atd " & _
                                                   " where vtd.vat_tran_no = atd.xref_tran_no and " & _
                                                   " vtd.wh_id = " & rv_global.CurWhId & " and " & _
                                                   " atd.acct_code in ( select vat_tran_code from vat_tran_master)" & _
                                                 " order by vat_tran_no "
        rsData = modCommon.getRs(strSql, False)
        While Not (rsData.EOF)
            objVatTran = New clsVatTran(CInt(rsData.Fields(0).Value), _
                                             CType(rsData.Fields(3).Value, clsVatTranMaster.eTranCodes), rv_global.CurWhId)
            With objVatTran
                .Year = CInt(rsData.Fields(1).Value)
                .Month = CInt(rsData.Fields(2).Value)

                ' Convert.ToString turns a null column into an empty string.
                .RefNo = Convert.ToString(rsData.Fields(4).Value)
                .PartyId = CInt(rsData.Fields(5).Value)
                .Narration = Convert.ToString(rsData.Fields(6).Value)
                .dblAmount = CDbl(rsData.Fields(7).Value)
                .TranDate = CDate(rsData.Fields(8).Value)

                .dblPendAmount = CDbl(rsData.Fields(9).Value)
            End With
            colVatTran.Add(objVatTran)
            rsData.MoveNext()
        End While
        rsData.Close()
        rsData = Nothing
        Return colVatTran
    End Function

    ''' <summary>
    ''' Voids every VAT transaction whose ref_no equals the given number and whose linked account
    ''' transaction has the given code. Each account transaction is post-voided, then the VAT row's
    ''' amount is set to 0 and its narration is prefixed with the void date.
    ''' </summary>
    Public Shared Sub PostVoidVatTrans(ByVal v_intXrefNo As Integer, ByVal v_intVatTranCode As clsVatTranMaster.eTranCodes)
        Dim strSql As String
        Dim rsData As ADODB.Recordset
        Dim intAcctTranNo As Integer
        Dim intVatTranNo As Integer
        Dim objAcctTran As clsAccountTran

        strSql = "select vat_tran_no, acct_tran_no " & _
                     " from vat_tran_data vtd, account_tran_data atd " & _
                     " where vtd.vat_tran_no = atd.xref_tran_no and " & _
                           " atd.acct_code = " & v_intVatTranCode & " and vtd.ref_no = " & v_intXrefNo
        rsData = modCommon.getRs(strSql, False)
        While Not (rsData.EOF)
            intVatTranNo = CInt(rsData.Fields(0).Value)
            intAcctTranNo = CInt(rsData.Fields(1).Value)

            objAcctTran = New clsAccountTran(intAcctTranNo, True)
            objAcctTran.PostVoid()

            'Also need to make the pend amount = 0
            'Really, these updates should be queued.. .unfortunate
            strSql = "update vat_tran_data " & _
                        " set amount = 0 , narration = 'Postvoided on " & modCommon.displayDate(Today) & " - ' || narration " & _
                        " where vat_tran_no = " & intVatTranNo

            ' Each row is voided and zeroed before the next row is read.
            modCommon.execCmd(strSql)
            rsData.MoveNext()
        End While

        rsData.Close()
        rsData = Nothing
    End Sub

    Public Shared Sub PostVatTranDetailSales(ByVal vatPercent As Double, ByVal vatAmount As Double)
        ' Adds to the day's sales VAT for a rate, with 0 passed for purchases.
        PostVatTranDetail(vatPercent, vatAmount, 0)
    End Sub
    Public Shared Sub PostVatTranDetailPurchase(ByVal vatPercent As Double, ByVal vatAmount As Double)
        ' Adds to the day's purchase VAT for a rate, with 0 passed for sales.
        PostVatTranDetail(vatPercent, 0, vatAmount)
    End Sub

    ''' <summary>
    ''' Keeps one vat_tran_detail row per warehouse, day and rate. It first adds the amounts to an
    ''' existing row and inserts a new row only when execCmd returns 0 for the update. The rate is
    ''' formatted to two decimals in both statements so that both address the same row. Example:
    ''' PostVatTranDetailSales(12.5, 40) adds 40 to amt_sales of today's 12.50 row, or inserts that
    ''' row with amt_purc 0 and amt_sales 40.
    ''' </summary>
    Private Shared Sub PostVatTranDetail(ByVal vatPercent As Double, ByVal vatAmountSales As Double, ByVal vatAmountPurchase As Double)
        Dim lngExecCnt As Integer = 0
        Dim strSql As String

        strSql = "update vat_tran_detail " & _
                   " set amt_purc = amt_purc + " & vatAmountPurchase & ", " & _
                       "amt_sales = amt_sales + " & vatAmountSales & _
                   " where wh_id = " & rv_global.CurWhId & _
                   " and wh_date = '" & formatDate(Today) & "' and vat_percent = " & Format(vatPercent, "0.00")
        lngExecCnt = execCmd(strSql)

        If lngExecCnt = 0 Then
            strSql = "insert into vat_tran_detail " & _
                        " (wh_id, wh_date, vat_percent, " & _
                            " amt_purc, amt_sales) " & _
                        " values (" & rv_global.CurWhId & ", '" & formatDate(Today) & "', " & Format(vatPercent, "0.00") & ", " & _
                                    vatAmountPurchase & ", " & vatAmountSales & ")"
            execCmd(strSql)
        End If
    End Sub

End Class
