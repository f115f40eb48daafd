' Models one discount rule and computes the amount it takes off. Qualifies tests whether a sale
' amount falls in the qualifying range. getDiscountGain then adds a fixed amount to a percentage
' of the part of the amount inside the application bracket, and scales the result by a customer
' rating for the preferred type. The integer constructor loads a row from the discount table and
' the parameterless one starts a new rule. Save inserts or updates according to objectStatus,
' taking the next id from GetNewId when none was set.
Imports ADODB
Public Class clsDiscount
    ''' <summary>
    ''' 15 is 1 + 2 + 4 + 8, every eDiscountType flag together.
    ''' </summary>
    Public Const DISCOUNT_TYPE_ALL As Integer = 15
    Private intDiscountId As Integer
    Public Description As String
    Public QualRangeStart As Double
    Public QualRangeEnd As Double
    Public ApplBracketStart As Double
    Public ApplBracketEnd As Double
    Private dblFixedAmount As Double
    Private dblPercent As Double
    Private intDiscountType As Integer

    Public Priority As Integer
    Public isEnabled As Boolean
    Public extSelectedFlag As Boolean

    Private objectStatus As modCommon.eObjStatus
    ''' <summary>
    ''' Values are powers of two, so types can be combined as bits; the Preferred checks in
    ''' getDiscountGain test for equality, so only a type of exactly 4 takes the rating path.
    ''' </summary>
    Public Enum eDiscountType
        Other = 1
        Range = 2
        Preferred = 4
        Employee = 8
    End Enum

    Public Sub New(ByVal v_intDiscountId As Integer)
        Dim rsTemp As Recordset

        Dim strSelect As String

        strSelect = "select description, appl_range_low, appl_range_high, appl_bracket_low, appl_bracket_high, discount_amount, discount_percent, discount_type, " & _
                    " apply_order, enabled " & _
                    " from discount " & _
                    " where discount_id = " & v_intDiscountId

        rsTemp = modCommon.getRs(strSelect, False)
        ' A missing id closes the recordset and reports an error before any field is set.
        If rsTemp.EOF = True Then
            rsTemp.Close()
            Call modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Discount ID Doesnt Exist")
            Exit Sub
        Else
            intDiscountId = v_intDiscountId
            Description = rsTemp(0).Value
            QualRangeStart = rsTemp(1).Value
            QualRangeEnd = rsTemp(2).Value
            ApplBracketStart = rsTemp(3).Value
            ApplBracketEnd = rsTemp(4).Value
            dblFixedAmount = rsTemp(5).Value
            dblPercent = rsTemp(6).Value
            intDiscountType = rsTemp(7).Value
            Priority = rsTemp(8).Value
            isEnabled = modCommon.DbToBool(rsTemp(9).Value)
            rsTemp.Close()

            objectStatus = modCommon.eObjStatus.StatusOriginal
        End If

    End Sub

    Public Sub New()
        intDiscountId = -1
        objectStatus = modCommon.eObjStatus.StatusNew
    End Sub

    Public Function Qualifies(ByVal v_dblAmount As Double) As Boolean
        ' Both ends are inclusive: with a range of 100 to 1000, amounts 100 and 1000 qualify and
        ' 99.99 does not; if the start exceeds the end, no amount qualifies.
        If v_dblAmount < QualRangeStart Or v_dblAmount > QualRangeEnd Then
            Qualifies = False
        Else
            Qualifies = True
        End If
    End Function

    Public Property DiscountType() As eDiscountType
        Get
            Return intDiscountType
        End Get

        Set(ByVal Value As eDiscountType)
            intDiscountType = Value
        End Set
    End Property

    Public Property DiscountId() As Integer
        Get
            Return intDiscountId
        End Get

        Set(ByVal Value As Integer)

            If objectStatus = modCommon.eObjStatus.StatusNew Then
                intDiscountId = Value
            Else
                Call modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Discount Id cant be edited for existing discount")
            End If
        End Set
    End Property

    Public Property FixedAmount() As Double
        Get
            Return dblFixedAmount
        End Get
        Set(ByVal Value As Double)
            dblFixedAmount = Value
        End Set
    End Property

    Public Property DiscountPercent() As Double
        Get
            Return dblPercent
        End Get
        Set(ByVal Value As Double)

            dblPercent = Value
        End Set
    End Property

    Public Function getDiscountGain(ByVal v_dblAmount As Double, Optional ByVal dblCustRating As Double = -1) As Double

        Dim dblGain As Double = 0
        Dim dblAmountToBeConsidered As Double
        ' The rating check runs before qualification, so a preferred discount without a rating is
        ' reported even for an amount outside the range, and the function yields 0 if the handler
        ' returns.
        If intDiscountType = eDiscountType.Preferred And dblCustRating = -1 Then
            Call modCommon.rvErrorHandler(ERROR_USER_DEFINED, "For preferred discount, customer rating should be available.")
            Exit Function
        End If

        If Not Qualifies(v_dblAmount) Then
            getDiscountGain = 0
            Exit Function
        End If

        dblAmountToBeConsidered = v_dblAmount

        ' The amount is held inside the bracket. An amount below ApplBracketStart is raised to
        ' it, so the percentage part is never negative.
        If (v_dblAmount > ApplBracketEnd) Then
            dblAmountToBeConsidered = ApplBracketEnd
        End If
        If (v_dblAmount < ApplBracketStart) Then
            dblAmountToBeConsidered = ApplBracketStart
        End If

        If (intDiscountType = eDiscountType.Preferred) Then
            ' The rating multiplies the whole gain, fixed part included: fixed 10, percent 5,
            ' bracket starting at 200, amount 300 and rating 0.5 give (10 + 100 * 5 / 100) * 0.5 =
            ' 7.5.
            getDiscountGain = (dblFixedAmount + (dblAmountToBeConsidered - ApplBracketStart) * dblPercent / 100) * dblCustRating
        Else
            ' Example with qualifying range 100 to 1000, bracket 200 to 500, fixed 10 and 5
            ' percent: 300 gives 10 + 5 = 15, 800 is capped at 500 for 10 + 15 = 25, and 150 is
            ' raised to 200 for just 10.
            getDiscountGain = dblFixedAmount + (dblAmountToBeConsidered - ApplBracketStart) * dblPercent / 100
        End If

    End Function

    Public Sub Save()

        Dim strSQL As String
        If objectStatus = modCommon.eObjStatus.StatusNew Then
            ' Only the -1 left by the parameterless constructor triggers a generated id; an id set
            ' through DiscountId is kept.
            If intDiscountId = -1 Then
                intDiscountId = GetNewId()
            End If
            strSQL = "insert into discount " & _
                    " ( Discount_id, description, appl_range_low, appl_range_high, " & _
                    " appl_bracket_low, appl_bracket_high, discount_amount, discount_percent, " & _
                    " discount_type, apply_order, enabled, last_updated_by, last_update_time" & _
                    " ) values ( " & _
                    intDiscountId & ", '" & _
                    modCommon.DBS(Description) & "', " & _
                    QualRangeStart & ", " & _
                    QualRangeEnd & ", " & _
                    ApplBracketStart & ", " & _
                    ApplBracketEnd & ", " & _
                    dblFixedAmount & ", " & _
                    dblPercent & ", " & _
                    intDiscountType & ", " & _
                    Priority & ", " & _
                    modCommon.BoolToDb(isEnabled) & ", " & _
                    "'" & modCommon.rv_global.CurUserId & "', " & _
                    modCommon.rv_global.SystemDateSql & ")"
        Else
            strSQL = "update discount set  " & _
                    " description = '" & modCommon.DBS(Description) & "', " & _
                    "appl_range_low = " & QualRangeStart & ", " & _
                    "appl_range_high = " & QualRangeEnd & ", " & _
                    "appl_bracket_low = " & ApplBracketStart & ", " & _
                    "appl_bracket_high = " & ApplBracketEnd & ", " & _
                    "discount_amount = " & dblFixedAmount & ", " & _
                    "discount_percent = " & dblPercent & ", " & _
                    "discount_type = " & intDiscountType & ", " & _
                    "apply_order = " & Priority & ", " & _
                    "enabled = " & modCommon.BoolToDb(isEnabled) & ", " & _
                    "last_updated_by = '" & modCommon.rv_global.CurUserId & "', " & _
                    "last_update_time = " & modCommon.rv_global.SystemDateSql() & " " & _
                    " where Discount_id = " & intDiscountId

        End If

        modCommon.execCmd(strSQL)
        ' Once stored, later saves update this id and the DiscountId setter refuses changes.
        objectStatus = modCommon.eObjStatus.StatusOriginal

    End Sub

    Public Function GetNewId() As Integer
        Dim rsTemp As Recordset
        Dim strSQL As String

        ' The next id is one above the highest present: ids 1, 2 and 7 give 8, while an empty
        ' table gives a NULL maximum and so 1.
        strSQL = "select max(discount_id) from discount"

        rsTemp = modCommon.getRs(strSQL, False)
        If rsTemp.EOF Then
            GetNewId = 1
        Else
            If IsDBNull(rsTemp(0).Value) Then
                GetNewId = 1
            Else
                GetNewId = rsTemp(0).Value + 1
            End If
        End If

        rsTemp.Close()

    End Function

    Sub Delete()
        ' The id is passed to execCmd as a second argument alongside a ? placeholder rather than
        ' joined into the text; objectStatus is not changed here.
        modCommon.execCmd("delete from discount where discount_id = ?", intDiscountId)
    End Sub
End Class
