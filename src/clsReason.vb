''' <summary>
''' Holds one row of reason_master: a numeric code, a description, an enabled flag and a bitmap
''' saying which reason filters it belongs to. The constructor taking a code loads the row, while
''' the parameterless one starts a new reason that Save inserts. After any Save, later calls update
''' the same row instead. The code is fixed once the object is loaded or saved, and MatchFilter
''' tests the bitmap against an eReasonFilters value.
''' </summary>
Public Class clsReason

    Enum eStandardReasons
        Sales = 1
        Returns = 2
        Lost = 3
        Found = 4
        VendorReceipt = 5
        VendorReturn = 6
        TransferIn = 7
        TransferOut = 8
        PurchaseOrderAdd = 9
        PurchaseOrderCancel = 10
        NewItemAdd = 11
        CycleCount = 12
        PostVoid = 13
    End Enum

    Enum eReasonFilters
        InventoryReasons = 1
        FinancialReason = 2
    End Enum

    Dim reason_code As Integer
    Dim reason_desc As String
    ''' <summary>
    ''' Bitmap of eReasonFilters values; 3 marks a reason as both inventory and financial.
    ''' </summary>
    Dim intFilterBitmap As Integer

    Public isEnabled As Boolean

    ''' <summary>
    ''' StatusNew until Save runs; it chooses between insert and update and decides whether
    ''' ReasonCode may still change.
    ''' </summary>
    Dim objectStatus As eObjStatus
    Public Sub New(ByVal i_reason_code As Integer)
        Dim SQLstr As String
        Dim rs As ADODB.Recordset

        SQLstr = "select description, filter_bitmap, enabled " _
            & " from reason_master " _
            & " where reason_code = " & i_reason_code
        rs = getRs(SQLstr, False)

        ' On a missing code rvErrorHandler is called and none of the fields are filled in.
        If rs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Reason Code : " & i_reason_code)
        Else

            reason_code = i_reason_code

            reason_desc = rs.Fields(0).Value
            intFilterBitmap = rs.Fields(1).Value
            isEnabled = DbToBool(rs.Fields(2).Value)

            objectStatus = eObjStatus.StatusOriginal

        End If
    End Sub

    Public Sub New()
        ' -1 marks an unset code; Save inserts whatever ReasonCode holds, so it must be set first.
        reason_code = -1
        reason_desc = ""
        intFilterBitmap = eReasonFilters.InventoryReasons

        objectStatus = eObjStatus.StatusNew
    End Sub

    Public Property ReasonCode() As Integer
        Get
            Return reason_code
        End Get
        Set(ByVal Value As Integer)
            If objectStatus = eObjStatus.StatusNew Then
                reason_code = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Reason ID can not be updated for the existing Reason")
            End If
        End Set
    End Property

    Public Property ReasonDescription() As String
        Get
            Return reason_desc
        End Get
        Set(ByVal Value As String)
            reason_desc = Value
        End Set
    End Property

    Public Function MatchFilter(ByVal v_intFilter As eReasonFilters) As Boolean
        ' Bitwise test: bitmap 3 with filter 2 gives 2, so True; bitmap 1 with filter 2 gives 0,
        ' so False.
        If (intFilterBitmap And v_intFilter) > 0 Then
            MatchFilter = True
        Else
            MatchFilter = False
        End If
    End Function

    ''' <summary>
    ''' Exposes the raw bitmap, so a caller can store several filter bits at once, unlike
    ''' MatchFilter which tests one value.
    ''' </summary>
    Public Property ReasonType() As Integer
        Get
            Return intFilterBitmap
        End Get
        Set(ByVal Value As Integer)
            intFilterBitmap = Value
        End Set
    End Property

    Public Sub Save()
        Dim SQLstr As String

        If objectStatus = eObjStatus.StatusNew Then
            SQLstr = "insert into reason_master " _
                & " (reason_code, description, " _
                & "  filter_bitmap, enabled, " _
                & "  last_updated_by, last_update_time )" _
                & " values (  " & reason_code _
                & ", '" & DBS(reason_desc) _
                & "', " & intFilterBitmap _
                & ", " & BoolToDb(isEnabled) _
                & ", '" & DBS(rv_global.CurUserId) _
                & "', " & rv_global.SystemDateSql & ")"

        Else
            SQLstr = "update reason_master " _
                    & " set description = '" & DBS(reason_desc) & "' ," _
                    & " filter_bitmap = " & intFilterBitmap & "," _
                    & " enabled = " & BoolToDb(isEnabled) & "," _
                    & " last_updated_by = '" & DBS(rv_global.CurUserId) & "' ," _
                    & " last_update_time = " & rv_global.SystemDateSql _
                    & " where reason_code = " & reason_code
        End If

        execCmd(SQLstr)

        ' From here the next Save runs an update and ReasonCode is locked.
        objectStatus = eObjStatus.StatusOriginal

    End Sub

End Class
