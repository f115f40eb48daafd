Imports ADODB

''' <summary>
''' Holds one sys_user row plus its sys_access rows as clsUserAccess objects keyed by screen name;
''' objectStatus decides whether Save inserts or updates, and Save passes the call on to every
''' access entry.
''' </summary>
Public Class clsUser
    'Security
    Private strUserId As String
    Public Name As String
    Private strPassword As String
    Private strType As String
    ''' <summary>
    ''' Bit set of clsRegister.eRegType flags, combined with Or in setRegisterAccess and tested with
    ''' And in hasRegisterAccess.
    ''' </summary>
    Private intRegisterAccess As Integer

    'Access
    Public colAccess As Collection

    ''' <summary>
    ''' Stays StatusNew until the first Save; it gates the UserId setter and tells each
    ''' clsUserAccess.Save whether to insert only or to try an update first.
    ''' </summary>
    Private objectStatus As eObjStatus

    ''' <summary>
    ''' These four ids name the template users recognised by isModelUser; the strings are compared
    ''' against the user id, not against the type.
    ''' </summary>
    Public Const USER_ADMIN As String = "Admin"
    Public Const USER_MANAGER As String = "Manager"
    Public Const USER_CLERK As String = "Clerk"
    Public Const USER_SALESMAN As String = "Salesman"

    ''' <summary>
    ''' Screen names with this prefix are report entries, e.g. report 12 is stored as rep_12; all
    ''' other names count as form entries.
    ''' </summary>
    Public Const REPORT_PREFIX As String = "rep_"

    ''' <summary>
    ''' Loads by a case-insensitive id, so "ADMIN" finds Admin, but keeps the id as stored; that
    ''' stored id then drives the access query and later updates.
    ''' </summary>
    Public Sub New(ByVal v_strUserId As String)
        Dim strSql As String
        Dim rsTemp As Recordset

        strSql = "select user_id, name, passwd, user_type, register_access " & _
                " from sys_user " & _
                " where lower(user_id) = '" & DBS(LCase(v_strUserId)) & "'"
        rsTemp = getRs(strSql, False)
        If rsTemp.EOF = True Then rvErrorHandler(ERROR_USER_DEFINED, "User doesnt exist")
        strUserId = rsTemp(0).Value
        Name = rsTemp(1).Value
        strPassword = rsTemp(2).Value
        strType = rsTemp(3).Value
        intRegisterAccess = rsTemp(4).Value
        rsTemp.Close()

        strSql = "select screen_name, access_type, description " & _
                " from sys_access " & _
                " where lower(user_id) = '" & DBS(LCase(strUserId)) & "'" & _
                " order by seq_no"
        rsTemp = getRs(strSql, False)
        ' Entries come in seq_no order and are keyed by screen name; VB Collection keys ignore
        ' case, so two rows whose screen names differ only by case make Add fail.
        colAccess = New Collection
        While rsTemp.EOF = False
            Dim objAccess As New clsUserAccess(Me, rsTemp(0).Value, rsTemp(1).Value, rsTemp(2).Value)
            colAccess.Add(objAccess, objAccess.ScreenName)
            rsTemp.MoveNext()
        End While
        rsTemp.Close()
        ' Loaded objects start as original, so Save updates the row instead of inserting it.
        objectStatus = eObjStatus.StatusOriginal
    End Sub

    ''' <summary>
    ''' Builds an unsaved user whose access list copies the given user; id, name, password and type
    ''' stay unset until they are assigned before Save.
    ''' </summary>
    Public Sub New(ByVal objCreateAsUser As clsUser)
        objectStatus = eObjStatus.StatusNew
        Call setUserPermissionsAs(objCreateAsUser)
    End Sub

    ''' <summary>
    ''' Replaces the whole list with fresh entries owned by this user, so later saves write them
    ''' under this user's id; the source entries are left as they are.
    ''' </summary>
    Public Sub setUserPermissionsAs(ByVal objCreateAsUser As clsUser)
        colAccess = New Collection
        For Each objUserAccess As clsUserAccess In objCreateAsUser.colAccess
            Dim objAccess As New clsUserAccess(Me, objUserAccess.ScreenName, _
                            objUserAccess.Access, objUserAccess.Description)
            colAccess.Add(objAccess, objAccess.ScreenName)
        Next
    End Sub

    ''' <summary>
    ''' Compares against the password held in memory, which is the loaded one or the last value
    ''' given to setPassword, even if that value is unsaved.
    ''' </summary>
    Public Function isPasswordCorrect(ByVal v_strPassword As String) As Boolean
        If v_strPassword = strPassword Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Checks the id and password against the database without building a user; returns true when
    ''' at least one row matches.
    ''' </summary>
    Public Shared Function isPasswordCorrect(ByVal v_strUserId As String, _
                                             ByVal v_strPassword As String) As Boolean
        Dim strSql As String = "select user_id " & _
                                " from sys_user " & _
                                " where lower(user_id) = '" + DBS(LCase(v_strUserId)) + "'" & _
                                " and passwd = '" + DBS(v_strPassword) + "'"
        Dim rsUser As Recordset = getRs(strSql, True)
        Dim isValidPasswd As Boolean = Not rsUser.EOF
        rsUser.Close()

        Return isValidPasswd
    End Function

    ''' <summary>
    ''' True when the id equals one of the four USER_ constants; getUserByPartialName leaves such
    ''' users out.
    ''' </summary>
    Public Function isModelUser() As Boolean
        If strUserId = USER_ADMIN Or _
            strUserId = USER_CLERK Or _
            strUserId = USER_MANAGER Or _
            strUserId = USER_SALESMAN Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Adds the entry in memory only; the row is written on the next Save. A screen name already in
    ''' the list makes Add fail.
    ''' </summary>
    Public Function addFormUserAccess(ByVal v_strScreenName As String, _
                                        ByVal v_intAccess As Integer _
                                        ) As clsUserAccess
        Dim objAccess As New clsUserAccess(Me, v_strScreenName, v_intAccess, "")
        colAccess.Add(objAccess, objAccess.ScreenName)
        Return objAccess
    End Function

    Public Function addReportUserAccess(ByVal v_intReportNo As Integer, _
                                        ByVal v_intAccess As Integer _
                                        ) As clsUserAccess
        ' Report number 7 becomes key rep_7.
        Dim objAccess As New clsUserAccess(Me, REPORT_PREFIX & v_intReportNo, v_intAccess, "")
        colAccess.Add(objAccess, objAccess.ScreenName)
        Return objAccess
    End Function

    ''' <summary>
    ''' Never returns Nothing: an unknown screen gets a View-only entry (1), which is added to the
    ''' list and saved with the user on the next Save.
    ''' </summary>
    Public Function getFormAccess(ByVal v_strScreenName As String) As clsUserAccess
        If colAccess.Contains(v_strScreenName) = True Then
            Return colAccess.Item(v_strScreenName)
        Else
            Return addFormUserAccess(v_strScreenName, clsUserAccess.eAccessTypes.View)
        End If
    End Function

    ''' <summary>
    ''' Returns a new Collection holding the same clsUserAccess instances, so changes made through
    ''' it reach this user's list.
    ''' </summary>
    Public Function getFormAccessCollection() As Collection
        Dim colFormAccess As New Collection
        For Each objAccess As clsUserAccess In colAccess
            If objAccess.ScreenName.StartsWith(REPORT_PREFIX) = False Then
                colFormAccess.Add(objAccess, objAccess.ScreenName)
            End If
        Next
        Return colFormAccess
    End Function

    ''' <summary>
    ''' Works like getFormAccessCollection but keeps only the rep_ entries.
    ''' </summary>
    Public Function getReportAccessCollection() As Collection
        Dim colFormAccess As New Collection
        For Each objAccess As clsUserAccess In colAccess
            If objAccess.ScreenName.StartsWith(REPORT_PREFIX) Then
                colFormAccess.Add(objAccess, objAccess.ScreenName)
            End If
        Next
        Return colFormAccess
    End Function

    Public Function getReportAccess(ByVal v_intReportNo As Integer) As clsUserAccess
        If colAccess.Contains(REPORT_PREFIX & v_intReportNo) = True Then
            Return colAccess.Item(REPORT_PREFIX & v_intReportNo)
        Else
            ' Unknown reports default to View plus SaveToExcel, 1 + 4096 = 4097.
            Return addReportUserAccess(v_intReportNo, CInt(clsUserAccess.eAccessTypes.SaveToExcel) + CInt(clsUserAccess.eAccessTypes.View))
        End If
    End Function

    Public Property UserId() As String
        Get
            Return strUserId
        End Get
        Set(ByVal Value As String)
            ' Updates use the id as their key, so it can be set only before the first Save.
            If objectStatus = eObjStatus.StatusNew Then
                strUserId = Value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "User Id cant be modified for an existing user")
            End If
        End Set
    End Property

    Public Property Type() As String
        Get
            Return strType
        End Get
        Set(ByVal Value As String)
            strType = Value
        End Set
    End Property

    Public Function isNew() As Boolean
        If objectStatus = eObjStatus.StatusNew Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub ResetRegisterAccess()
        intRegisterAccess = 0
    End Sub

    ''' <summary>
    ''' Or adds a flag without clearing the others; call ResetRegisterAccess first to replace the
    ''' whole set.
    ''' </summary>
    Public Sub setRegisterAccess(ByVal v_intRegisterType As clsRegister.eRegType)
        intRegisterAccess = intRegisterAccess Or v_intRegisterType
    End Sub

    Public Function hasRegisterAccess(ByVal v_intRegisterType As clsRegister.eRegType) As Boolean
        ' True when any bit of the argument is set, so a combined argument needs only one of its
        ' flags.
        If (intRegisterAccess And v_intRegisterType) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Save()
        Dim strSql As String
        ' Inserts while the user is new, otherwise updates by the exact stored id; both paths
        ' stamp CurUserId and the system date.
        If objectStatus = eObjStatus.StatusNew Then
            strSql = "insert into sys_user " & _
                " (user_id, name, passwd, user_type, register_access " & _
                " , last_updated_by, last_update_time)" & _
                " values ( '" & DBS(strUserId) & "'," & _
                    " '" & DBS(Name) & "'," & _
                    " '" & DBS(strPassword) & "'," & _
                    " '" & DBS(strType) & "'," & _
                    " " & intRegisterAccess & "," & _
                    " '" & rv_global.CurUserId & "'," & _
                    " " & rv_global.SystemDateSql() & ")"
        Else
            strSql = "update sys_user " & _
                " set name = '" & DBS(Name) & "'," & _
                " passwd = '" & DBS(strPassword) & "'," & _
                " user_type = '" & DBS(strType) & "'," & _
                " register_access = " & intRegisterAccess & "," & _
                " last_updated_by = '" & rv_global.CurUserId & "'," & _
                " last_update_time = " & rv_global.SystemDateSql() & _
                " where user_id = '" & DBS(strUserId) & "'"
        End If
        execCmd(strSql)

        ' Access entries are saved before the status changes, because clsUserAccess.Save reads
        ' isNew to choose insert-only for a new user.
        For Each objAccess As clsUserAccess In colAccess
            Call objAccess.Save()
        Next

        ' From here the user counts as existing: UserId becomes read-only and later saves update.
        objectStatus = eObjStatus.StatusOriginal
    End Sub

    Public Sub Delete()
        ' Access rows are deleted first, matched case-insensitively, then the user row by its
        ' exact id.
        execCmd("delete from sys_access where lower(user_id) = ?", LCase(strUserId))
        execCmd("delete from sys_user where user_id = ?", strUserId)
    End Sub

    Public Sub setPassword(ByVal v_strPassword As String)
        strPassword = v_strPassword
    End Sub

    ''' <summary>
    ''' An empty name returns every user except model users; otherwise it matches a case-insensitive
    ''' substring of the name. Each hit is fully loaded through the id constructor, which runs two
    ''' more queries per user.
    ''' </summary>
    Public Shared Function getUserByPartialName(ByVal v_strPartialName As String) As Collection
        Dim strSql As String = "select user_id " & _
                                " from sys_user "
        If v_strPartialName <> "" Then
            strSql += " where lower(name) like '%" & DBS(LCase(v_strPartialName)) & "%'"
        End If

        Dim rsUser As Recordset = getRs(strSql, False)
        Dim colUser As New Collection
        While rsUser.EOF = False
            Dim strUserId As String = rsUser(0).Value
            Dim objUser As New clsUser(strUserId)
            If objUser.isModelUser = False Then
                ' Keyed by user id, as read from the row.
                colUser.Add(objUser, strUserId)
            End If
            rsUser.MoveNext()
        End While

        rsUser.Close()

        Return colUser
    End Function
End Class
