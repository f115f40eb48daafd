' Holds one department row and writes it back. The integer constructor loads a record by id and
' the parameterless one starts a blank record. objectStatus decides whether Save issues an insert
' or an update. Save moves the object to the original state and Delete moves it back to new, so
' the id can be set only while the object is unsaved or just deleted. Text fields pass through DBS
' before going into SQL, while numbers and the food flag are written directly or through BoolToDb.
Imports ADODB
Public Class clsDepartment
    Private intDeptId As Integer
    Private strDeptDesc As String
    Public DiscountBitmap As Integer
    Public QtyFormat As String
    Public vatPercent As Double
    Private prevVatPercent As Double

    Public UOM As String
    Public isFoodItem As Boolean
    ''' <summary>
    ''' New for an unsaved or deleted object and original once loaded or saved; it picks insert
    ''' versus update in Save and guards the DeptId setter.
    ''' </summary>
    Private objectStatus As modCommon.eObjStatus


    Public Sub New(ByVal v_intDept As Integer)
        Dim rsTemp As Recordset

        Dim strGetDeptDetail As String

        strGetDeptDetail = "select dept_name, uom, qty_format, vat_percent, discount_bitmap, food_item " & _
                            " from department " & _
                            " where dept_id = " & v_intDept

        rsTemp = modCommon.getRs(strGetDeptDetail, False)
        ' When no row matches, the recordset is closed and the error handler called before any
        ' field is assigned, so intDeptId does not take the requested id.
        If rsTemp.EOF = True Then
            rsTemp.Close()
            Call modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Invalid Party : " & v_intDept)
            Exit Sub
        End If

        intDeptId = v_intDept
        strDeptDesc = rsTemp(0).Value
        UOM = rsTemp(1).Value
        QtyFormat = rsTemp(2).Value
        vatPercent = rsTemp(3).Value
        ' The loaded rate is copied into prevVatPercent, so both hold the same value right after
        ' loading.
        prevVatPercent = vatPercent
        DiscountBitmap = rsTemp(4).Value
        isFoodItem = modCommon.DbToBool(rsTemp(5).Value)

        rsTemp.Close()
        objectStatus = modCommon.eObjStatus.StatusOriginal
    End Sub

    Public Sub New()
        objectStatus = modCommon.eObjStatus.StatusNew
        ' -1 marks an id not yet chosen; Save writes intDeptId as it stands, so a caller must set
        ' DeptId before saving a new department.
        intDeptId = -1
    End Sub


    Public Property DeptId() As Integer
        Get
            Return intDeptId
        End Get

        Set(ByVal Value As Integer)
            If objectStatus = modCommon.eObjStatus.StatusNew Then
                intDeptId = Value
            Else
                modCommon.rvErrorHandler(ERROR_USER_DEFINED, "Department ID cannot be updated")
            End If
        End Set
    End Property

    Public Property DeptName() As String
        Get
            Return strDeptDesc
        End Get
        Set(ByVal Value As String)
            strDeptDesc = Value
        End Set
    End Property

    Public Sub Save()

        Dim strSQL As String
        If objectStatus = modCommon.eObjStatus.StatusNew Then
            strSQL = "insert into department(dept_id, dept_name, uom, qty_format, vat_percent, discount_bitmap, food_item, " & _
                        " last_updated_by, last_update_time ) values (" & _
                        intDeptId & ", '" & _
                        modCommon.DBS(strDeptDesc) & "', '" & _
                        modCommon.DBS(UOM) & "', '" & _
                        modCommon.DBS(QtyFormat) & "', " & _
                        vatPercent & ", " & _
                        DiscountBitmap & ", " & _
                        modCommon.BoolToDb(isFoodItem) & ", " & _
                        "'" & modCommon.rv_global.CurUserId & "', " & _
                        modCommon.rv_global.SystemDateSql & ")"
        Else
            strSQL = "update department set " & _
                    "dept_name = '" & modCommon.DBS(strDeptDesc) & "', " & _
                    "uom = '" & modCommon.DBS(UOM) & "', " & _
                    "qty_format = '" & modCommon.DBS(QtyFormat) & "', " & _
                    "vat_percent = " & vatPercent & ", " & _
                    "discount_bitmap = " & DiscountBitmap & ", " & _
                    "food_item = " & modCommon.BoolToDb(isFoodItem) & ", " & _
                    "last_updated_by = '" & modCommon.rv_global.CurUserId & "', " & _
                    "last_update_time = " & modCommon.rv_global.SystemDateSql() & _
                    " where dept_id = " & intDeptId
        End If

        modCommon.execCmd(strSQL)
        ' After either statement the object counts as stored, so a second Save updates the same
        ' dept_id.
        objectStatus = modCommon.eObjStatus.StatusOriginal

    End Sub

    Sub Delete()
        Dim strSQL As String

        'delete
        strSQL = "delete from department " & _
                    " where dept_id = " & intDeptId
        modCommon.execCmd(strSQL)
        ' Back to new: a later Save inserts the row again, and DeptId may be changed before that.
        objectStatus = modCommon.eObjStatus.StatusNew

    End Sub

End Class
