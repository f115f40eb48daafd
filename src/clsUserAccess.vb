''' <summary>
''' Represents one access entry of a user: a screen or report name with an integer bit set of
''' eAccessTypes flags. The owning clsUser creates these entries, reads and changes them through
''' Access, setAccess, resetAccess and hasAccess, and calls Save on each one. Save reads the owner's
''' isNew and UserId to decide between inserting and updating the sys_access row.
''' </summary>
Public Class clsUserAccess
    Private objParent As clsUser
    Private strScreenName As String
    'Screen name usually corresponds to form name
    'Convention is to start with "frm"
    'Report names will all start with "rep_"
    Public Description As String
    ''' <summary>
    ''' Bit set of eAccessTypes; e.g. 4097 means View plus SaveToExcel.
    ''' </summary>
    Private intAccess As Integer

    Public Enum eAccessTypes
        Any = 0
        View = 1
        Edit = 2
        Delete = 4
        Approve = 8
        CountSelf = 16
        CountAll = 32
        ViewSelf = 64
        ViewAll = 128
        TransferIn = 512
        TransferAll = 1024
        PostVoid = 2048
        SaveToExcel = 4096
        Print = 8192
    End Enum

    ''' <summary>
    ''' Each member is a sum of eAccessTypes flags, e.g. CountAllMask = ViewSelf + ViewAll = 64 +
    ''' 128 = 192, while ViewMask is 0.
    ''' </summary>
    Public Enum eAccessMask
        ViewMask = eAccessTypes.Any
        EditMask = eAccessTypes.View
        DeleteMask = EditMask
        ApproveMask = EditMask

        TransferInMask = eAccessTypes.Any
        TransferAllMask = eAccessTypes.TransferIn

        ViewSelfMask = eAccessTypes.Any
        ViewAllMask = eAccessTypes.ViewSelf

        CountSelfMask = ViewAllMask
        CountAllMask = eAccessTypes.ViewSelf + eAccessTypes.ViewAll

        PostVoidMask = EditMask

        SaveToExcelMask = eAccessTypes.View
        PrintMask = eAccessTypes.View
    End Enum

    'screen_name, access_type, description
    Public Sub New(ByVal v_objParent As clsUser, _
                    ByVal v_strScreen As String, _
                    ByVal v_intAccess As Integer, _
                    ByVal v_strDescription As String)
        objParent = v_objParent
        strScreenName = v_strScreen
        intAccess = v_intAccess
        Description = v_strDescription
    End Sub

    Public ReadOnly Property ScreenName() As String
        Get
            Return strScreenName
        End Get
    End Property

    Public Property Access() As Integer
        Get
            Return intAccess
        End Get
        Set(ByVal Value As Integer)
            intAccess = Value
        End Set
    End Property

    ''' <summary>
    ''' Or adds the flag to those already held; resetAccess clears them all to 0.
    ''' </summary>
    Public Sub setAccess(ByVal v_intAccess As eAccessTypes)
        intAccess = intAccess Or v_intAccess
    End Sub

    Public Sub resetAccess()
        intAccess = 0
    End Sub

    ''' <summary>
    ''' Any asks whether any flag is held at all; other values, even combined ones, are true when at
    ''' least one bit overlaps, e.g. 4097 with Print (8192) gives false and with View (1) gives
    ''' true.
    ''' </summary>
    Public Function hasAccess(ByVal v_intAccess As eAccessTypes) As Boolean
        If v_intAccess = eAccessTypes.Any Then
            If intAccess > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            If (v_intAccess And intAccess) > 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Sub Save()
        Dim intUpdated As Integer = 0
        ' For a new owner it only inserts; for an existing one it updates and falls back to an
        ' insert when no row matched, which covers entries added after the user was loaded.
        If objParent.isNew() Then
            Call execCmd(getInsertSql())
        Else
            ' The two ? values fill last_updated_by and last_update_time in that order, and the
            ' result is read as the number of rows updated.
            intUpdated = execCmd(getUpdateSql(), rv_global.CurUserId, Now())
            If intUpdated < 1 Then
                ' The screen name did not exist in the sys_access table.
                Call execCmd(getInsertSql())
            End If
        End If
    End Sub

    Private Function getUpdateSql() As String
        Return "update sys_access " & _
                " set access_type = " & intAccess & "," & _
                "     last_updated_by = ?," & _
                "     last_update_time = ?" & _
                " where user_id = '" & DBS(objParent.UserId) & "' " & _
                " and screen_name = '" & DBS(strScreenName) & "'"
    End Function

    Private Function getInsertSql() As String
        Return "insert into sys_access " & _
                " (user_id, screen_name, access_type, " & _
                "  last_updated_by, last_update_time ) " & _
                " values ( '" & DBS(objParent.UserId) & "'," & _
                         " '" & DBS(strScreenName) & "'," & _
                         " " & intAccess & "," & _
                         " '" & rv_global.CurUserId & "'," & _
                         " " & rv_global.SystemDateSql() & ")"
    End Function


End Class
