''' <summary>
''' Brings a database schema forward through a chain of versioned steps that subApplyDbUpgrades runs
''' in a fixed order on the connection it is given. The first step runs only when sys_param has no
''' row under the key DBS("dbVersion"), and it ends by writing '1.1' there. The next three steps
''' each run only when that stored value equals the version written by the step before, and each
''' writes its own version, so a database at any earlier level passes through all remaining steps in
''' one call. The last step has no version check. Its inserts guard themselves against duplicates
''' instead. Every step resumes on error, so a failing statement does not stop the statements after
''' it.
''' </summary>
Module modUpgrade
    ''' <summary>
    ''' The call order is required, because each versioned step looks for the value the previous one
    ''' writes. For example, a database with no version row goes to '1.1' in applyV_1_1, then to
    ''' '1.2', '1.2.1' and '1.2.2' in the following calls. A database already at '1.2.1' skips the
    ''' first three steps and only gets the 1.2.2 change.
    ''' </summary>
    Public Sub subApplyDbUpgrades(ByVal cn As ADODB.Connection)
        On Error GoTo Err_Handler
        applyV_1_1(cn)
        applyV_1_2(cn)
        applyV_1_2_1(cn)
        applyV_1_2_2(cn)
        applyV_1_2_3(cn)
        Exit Sub

' Errors inside the steps are resumed where they occur. When this handler is reached, it shows the
' error form and the sub ends without running any step not yet called.
Err_Handler:
        frmError.showForm()
    End Sub

    ''' <summary>
    ''' Treats a database with no version row as older than 1.1. Dropping and recreating audit_log
    ''' discards any rows it held.
    ''' </summary>
    Private Sub applyV_1_1(ByVal cn As ADODB.Connection)
        ' Each failing statement is logged at Basic level and the rest still run. Err is
        ' cleared after each logged failure, so a failure is logged once, with its own statement.
        On Error Resume Next
        Dim rsTmp As ADODB.Recordset
        Dim sSQL As String
        Dim rsTmp2 As ADODB.Recordset

        ' Only the presence of the version row matters here. The selected columns are never read.
        sSQL = "select description, param_value, param_type from sys_param " & _
        " where param_id = '" & DBS("dbVersion") & "'"
        rsTmp = getRs(sSQL, cn)
        If rsTmp.EOF = True Then
            'Make the changes
            '1.1V
            'AUDIT LOG TABLE CHANGE
            sSQL = "DROP TABLE audit_log"
            ' The drop fails when audit_log does not exist. That error is logged and cleared, and
            ' the create below still runs.
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If

            sSQL = "CREATE TABLE audit_log(" & _
                    "  event_no bigserial NOT NULL," & _
                    "  event_date date DEFAULT now()," & _
                    "  user_id character varying(10)," & _
                    "  wh_id integer," & _
                    "  register_id integer," & _
                    "  audit_type integer NOT NULL," & _
                    "  sku integer," & _
                    "  qty real," & _
                    "  amount real," & _
                    "  ref_no integer," & _
                    "  free_form_desc character varying(200)," & _
                    "  CONSTRAINT pk_audit_log PRIMARY KEY (event_no))"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            ' The five enum 26 rows are inserted out of order, but sort_key is always key plus
            ' one. For example, key '0' gets sort 1 and key '4' gets sort 5, so sorting by
            ' sort_key gives None, Minimal, Basic, Detailed, Exhaustive.
            sSQL = "insert into database_enum " & _
                            " (enum_id, key, sort_key, value) values ( " & 26 & ", '" & _
                            0 & "', 1, 'None')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                            " (enum_id, key, sort_key, value) values ( " & 26 & ", '" & _
                            2 & "', 3, 'Basic')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                            " (enum_id, key, sort_key, value) values ( " & 26 & ", '" & _
                            1 & "', 2, 'Minimal')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                            " (enum_id, key, sort_key, value) values ( " & 26 & ", '" & _
                            3 & "', 4, 'Detailed')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                            " (enum_id, key, sort_key, value) values ( " & 26 & ", '" & _
                            4 & "', 5, 'Exhaustive')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            ' This column must exist before the two sys_param inserts at the end of this step,
            ' because they fill read_only. If the column were added later, both inserts would
            ' fail.
            sSQL = "ALTER TABLE sys_param ADD COLUMN read_only smallint DEFAULT 0"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            ' Adds Admin access rows for two administration and master-data screens. Both rows get
            ' seq_no 235.
            sSQL = "insert into sys_access " & _
            " (user_id, screen_name, access_type, seq_no, " & _
            "   last_updated_by, last_update_time, description ) " & _
            " values ( 'Admin', 'frmPurgeAll', " & _
            "4" & _
            ", 235, 'Devon', now(), '/Administration/Purge All Data')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into sys_access " & _
            " (user_id, screen_name, access_type, seq_no, " & _
            "   last_updated_by, last_update_time, description ) " & _
            " values ( 'Admin', 'frmInitialInventory', " & _
            "2" & _
            ", 235, 'Devon', now(), '/Masters/Initial Data Setup')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If

            ' Enum 27 gets keys '1' to '6', each with a matching sort_key.
            sSQL = "insert into database_enum " & _
                        " (enum_id, key, sort_key, value) " & _
                        " values (27, '1', 1, 'Login')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                        " (enum_id, key, sort_key, value) " & _
                        " values (27, '2', 2, 'Logout')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                        " (enum_id, key, sort_key, value) " & _
                        " values (27, '3', 3, 'Sales')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                        " (enum_id, key, sort_key, value) " & _
                        " values (27, '4', 4, 'PO Edit')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                        " (enum_id, key, sort_key, value) " & _
                        " values (27, '5', 5, 'Receive')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
            sSQL = "insert into database_enum " & _
                        " (enum_id, key, sort_key, value) " & _
                        " values (27, '6', 6, 'Inv. Count')"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If

            'ADD A NEW PARAMETER
            sSQL = "insert into sys_param " & _
                " (param_id, description, param_value, param_type, last_updated_by, last_update_time, read_only)" & _
                " values ( '" & DBS("debugLevel") & "', 'Debug Logging Level','0', " & _
                1667 & _
                ", 'System', now(), " & BoolToDb(False) & ")"
            ' The debugLevel parameter starts at '0' and is stored as not read-only through
            ' BoolToDb(False).
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If

            ' The version row is written last, after every other 1.1 statement has been tried.
            ' Earlier failures are only logged, so it is inserted even when some of them failed.
            ' It is marked read-only. Once it exists, this step never runs again, and applyV_1_2
            ' finds '1.1'.
            sSQL = "insert into sys_param " & _
                " (param_id, description, param_value, param_type, last_updated_by, last_update_time, read_only)" & _
                " values ( '" & DBS("dbVersion") & "', 'Database Schema Version','1.1', " & _
                1 & _
                ", 'System', now(), " & BoolToDb(True) & ")"
            execCmd(sSQL)
            If Err.Number <> 0 Then
                rvDebug(Err.Number & ":" & Err.Description & vbCrLf & sSQL, eDebugLevel.Basic)
                Err.Clear()
            End If
        End If
        ' The recordset is closed whether or not the upgrade branch ran.
        rsTmp.Close()
    End Sub

    ''' <summary>
    ''' Upgrades 1.1 to 1.2 by adding three product columns and filling barcode. Unlike applyV_1_1,
    ''' failures here are not logged.
    ''' </summary>
    Private Sub applyV_1_2(ByVal cn As ADODB.Connection)
        On Error Resume Next
        Dim rsTmp As ADODB.Recordset
        Dim sSQL As String

        sSQL = "select param_value from sys_param" & _
        " where param_id = '" & DBS("dbVersion") & "'"
        rsTmp = getRs(sSQL, False)
        If rsTmp.EOF = False Then
            ' This is an exact string match. A database already at a later version, or holding any
            ' other value, skips this step.
            If rsTmp.Fields(0).Value = "1.1" Then
                'UPGRADES to make the data model same as the sales transaction - add fields to product
                execCmd("ALTER TABLE product ADD COLUMN barcode character varying(50) DEFAULT ''")
                execCmd("ALTER TABLE product ADD COLUMN qty_per_unit numeric(10, 3) DEFAULT 1")
                execCmd("ALTER TABLE product ADD COLUMN parent_sku integer DEFAULT 0")
                ' The version is raised before the barcode fill runs. If either fill statement
                ' fails, the database still reads '1.2', and no later call repeats the fill.
                execCmd("Update sys_param set param_value = '1.2' where param_id = '" & DBS("dbVersion") & "'")
                ' Each product gets the smallest sku_alias flagged isbarcode = 1 for its sku. For
                ' example, aliases 'B2' and 'A1' give 'A1'. A product with no such alias gets NULL
                ' from the subquery, and the next statement turns that NULL into ''.
                execCmd("Update product p set barcode = (select min(sku_alias) from sku_alias sa where sa.sku = p.sku and sa.isbarcode = 1 group by sa.sku)")
                execCmd("update product set barcode = '' where barcode is null")
            End If
        End If
        rsTmp.Close()
    End Sub

    ''' <summary>
    ''' Upgrades 1.2 to 1.2.1 by adding a warehouse column to vat_tran_data.
    ''' </summary>
    Private Sub applyV_1_2_1(ByVal cn As ADODB.Connection)
        On Error Resume Next
        Dim rsTmp As ADODB.Recordset
        Dim sSQL As String

        sSQL = "select param_value from sys_param" & _
        " where param_id = '" & DBS("dbVersion") & "'"
        rsTmp = getRs(sSQL, False)
        If rsTmp.EOF = False Then
            'UPGRADES
            If rsTmp.Fields(0).Value = "1.2" Then
                ' Rows already in vat_tran_data take the column default of 1.
                execCmd("ALTER TABLE vat_tran_data ADD COLUMN wh_id integer DEFAULT 1;")
                execCmd("Update sys_param set param_value = '1.2.1' where param_id = '" & DBS("dbVersion") & "'")
            End If
        End If
        rsTmp.Close()
    End Sub

    ''' <summary>
    ''' Upgrades 1.2.1 to 1.2.2 by adding the barcdWt parameter with value '0', stored as not
    ''' read-only.
    ''' </summary>
    Private Sub applyV_1_2_2(ByVal cn As ADODB.Connection)
        On Error Resume Next
        Dim rsTmp As ADODB.Recordset
        Dim sSQL As String

        sSQL = "select param_value from sys_param" & _
        " where param_id = '" & DBS("dbVersion") & "'"
        rsTmp = getRs(sSQL, False)
        If rsTmp.EOF = False Then
            'UPGRADES
            If rsTmp.Fields(0).Value = "1.2.1" Then
                sSQL = "insert into sys_param " & _
                              " (param_id, description, param_value, param_type, last_updated_by, last_update_time, read_only)" & _
                              " values ( '" & DBS("barcdWt") & "', 'In POS, Wait at Qty field on barcode scan','0', " & _
                              2 & _
                              ", 'System', now(), " & BoolToDb(False) & ")"
                execCmd(sSQL)
                ' Errors are resumed, so the version reaches '1.2.2' even if the parameter insert
                ' above failed.
                execCmd("Update sys_param set param_value = '1.2.2' where param_id = '" & DBS("dbVersion") & "'")

            End If
        End If
        rsTmp.Close()
    End Sub

    ''' <summary>
    ''' Runs on every call, whatever the stored version, and never writes a version. Each sys_access
    ''' insert adds its row only when that user and screen pair is absent, so repeated runs leave
    ''' one row per pair. Admin and iAdmin both get frmInvCount, and only Admin gets
    ''' rptExcelReports.
    ''' </summary>
    Private Sub applyV_1_2_3(ByVal cn As ADODB.Connection)
        On Error Resume Next
        Dim sSQL As String

        sSQL = "insert into sys_access (user_id, screen_name, seq_no, access_type, last_updated_by, last_update_time, description) select 'Admin', 'frmInvCount', 90, 3, 'Admin', now(), '/Inventory/Inventory Count'  where not exists (select 1 from sys_access where screen_name = 'frmInvCount' and user_id = 'Admin')"
        execCmd(sSQL)
        sSQL = "insert into sys_access (user_id, screen_name, seq_no, access_type, last_updated_by, last_update_time, description) select 'iAdmin', 'frmInvCount', 90, 3, 'Admin', now(), '/Inventory/Inventory Count'  where not exists (select 1 from sys_access where screen_name = 'frmInvCount' and user_id = 'iAdmin')"
        execCmd(sSQL)
        sSQL = "insert into sys_access (user_id, screen_name, seq_no, access_type, last_updated_by, last_update_time, description) select 'Admin', 'rptExcelReports', 100, 3, 'Admin', now(), '/Reports/Excel Reports'  where not exists (select 1 from sys_access where screen_name = 'rptExcelReports' and user_id = 'Admin')"
        execCmd(sSQL)
        ' Seeds reason codes 1 to 13 only when reason_master is completely empty. If even one row
        ' exists, nothing is inserted, including codes that are missing.
        sSQL = "insert into reason_master (reason_code, description, filter_bitmap, enabled) select * from (select 1, 'Sales', 1, 1 UNION select 2, 'Returns', 1, 1 UNION select 3, 'Lost', 1, 1 UNION select 4, 'Found', 1, 1 UNION select 5, 'Vendor Receipt', 1, 1 UNION select 6, 'Vendor Return', 1, 1 UNION select 7, 'Transfer In', 1, 1 UNION select 8, 'Transfer Out', 1, 1 UNION select 9, 'Purchase Order Add', 1, 1 UNION select 10, 'Purchase Order Cancel', 1, 1 UNION select 11, 'New Item Add', 1, 1 UNION select 12, 'Cycle Count', 1, 1 UNION select 13, 'Post Void', 1, 1) a  where not exists (select 1 from reason_master) "
        execCmd(sSQL)
    End Sub

End Module
