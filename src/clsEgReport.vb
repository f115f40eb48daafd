''' <summary>
''' Loads entry-guide transactions for one account code as in-memory report rows. getEgRecords
''' builds a joined query over the transaction, detail and party tables, adds optional party and
''' date filters, and wraps each row in a clsEgReport whose fields, including the saved detail XML,
''' are set once by the constructor.
''' </summary>
Public Class clsEgReport

    Public TranNo As Integer
    Public TranDate As Date
    Public PartyId As Integer
    Public PartyName As String
    Public Amount As Double
    Public xmlData As String

    Public Sub New(ByVal v_TranNo As Integer, ByVal v_TranDate As Date, _
        ByVal v_PartyId As Integer, ByVal v_PartyName As String, _
        ByVal v_Amount As Double, ByVal v_xmlData As String)
        TranNo = v_TranNo
        TranDate = v_TranDate
        PartyId = v_PartyId
        PartyName = v_PartyName
        Amount = v_Amount
        xmlData = v_xmlData

    End Sub

    ''' <summary>
    ''' Returns a 1-based Collection of clsEgReport that is empty when nothing matches; the defaults
    ''' 0 and Nothing mean no party or date filter.
    ''' </summary>
    Public Shared Function getEgRecords(ByVal v_AcctCode As Integer, _
                    Optional ByVal v_PartyId As Integer = 0, _
                    Optional ByVal v_TranDateFrom As Date = Nothing, _
                    Optional ByVal v_TranDateTo As Date = Nothing) As Collection


        Dim rsTemp As ADODB.Recordset
        Dim colEgReports As New Collection
        Dim objEgReport As clsEgReport

        Dim strSql As String
        strSql = "select atd.acct_tran_no, atd.tran_date, p.party_id, " & _
                    "  p.party_name, atd.tran_amount, ead.tran_details " & _
                    " from account_tran_data atd, eg_account_detail ead, " & _
                    "party p " & _
                    " where atd.acct_code = " & v_AcctCode & _
                    " and ead.acct_tran_no = atd.acct_tran_no " & _
                    " and atd.party_id = p.party_id "

        If v_PartyId <> 0 Then
            ' Add PartyId filter
            strSql = strSql & " and atd.party_id = " & v_PartyId
        End If

        ' An omitted Date equals Nothing, the minimum date, so this test skips the filter unless a
        ' date was passed.
        If v_TranDateFrom <> Nothing Then
            ' Add TranDateFrom filter
            strSql = strSql & " and atd.tran_date >= '" & formatDate(v_TranDateFrom) & "'"
        End If

        If v_TranDateTo <> Nothing Then
            ' Add TranDateTo filter
            strSql = strSql & " and atd.tran_date < '" & formatDate(v_TranDateTo.AddDays(1)) & "'"
        End If

        rsTemp = getRs(strSql, False)

        Do While rsTemp.EOF() = False
            ' Fields are taken by position, so the select list order must match the constructor's
            ' parameters.
            objEgReport = New clsEgReport( _
                                        rsTemp.Fields(0).Value, _
                                        rsTemp.Fields(1).Value, _
                                        rsTemp.Fields(2).Value, _
                                        rsTemp.Fields(3).Value, _
                                        rsTemp.Fields(4).Value, _
                                        rsTemp.Fields(5).Value)

            ' Add to Collection
            colEgReports.Add(objEgReport)

            ' Get next record
            rsTemp.MoveNext()
        Loop

        rsTemp.Close()

        Return colEgReports


    End Function
End Class
