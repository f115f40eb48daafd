' Loads one warehouse's account amounts for a single transaction date into a keyed collection of
' clsDailySummaryAcct records. getDailyAcctSummary runs one query that joins the daily account
' data to the account master and to enum 1 of database_enum, which gives the account type text,
' and it builds one object per row.
Option Explicit On

Imports ADODB

Public Class clsDailySummaryAcct
    Public TranDate As Date
    Public AcctCode As Integer
    Public AcctDesc As String
    Public AcctType As String
    Public Wh As Integer
    Public TranAmount As Double

    Public Sub New(ByVal v_TranDate As Date)
        TranDate = v_TranDate
    End Sub
    Public Shared Function getDailyAcctSummary(ByVal v_intWh As Integer, ByVal v_TranDate As Date) As Collection
        Dim rs As ADODB.Recordset
        Dim strSql As String
        Dim objDsAcct As clsDailySummaryAcct
        Dim colDsAcct As New Collection

        strSql = "select dda.acct_code, am.description, dbe.value, dda.amount " & _
                " from daily_data_accounts dda, account_master am, database_enum dbe " & _
                " where dda.tran_date = '" & modCommon.formatDate(v_TranDate) & "'" & _
                " and dda.wh = " & v_intWh & _
                " and dda.acct_code = am.acct_code " & _
                " and dbe.enum_id = 1 and dbe.key = am.acct_type::text " & _
                " order by 1"
        rs = modCommon.getRs(strSql, False)
        While Not rs.EOF
            objDsAcct = New clsDailySummaryAcct(v_TranDate)
            objDsAcct.Wh = v_intWh
            objDsAcct.AcctCode = rs(0).Value
            objDsAcct.AcctDesc = rs(1).Value
            objDsAcct.AcctType = rs(2).Value
            objDsAcct.TranAmount = rs(3).Value

            ' Each record is keyed by its acct code as text so callers can look it up directly,
            ' and two rows with the same code would make Add raise an error.
            colDsAcct.Add(objDsAcct, CStr(objDsAcct.AcctCode))

            rs.MoveNext()
        End While
        getDailyAcctSummary = colDsAcct

    End Function

End Class
