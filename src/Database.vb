''' <summary>
''' Models records from the party table and the print layouts that render a document as fixed-width
''' text. clsParty loads a party row by id, reports its pending balance and open transactions, and
''' writes itself back by insert or update depending on whether it was created new. clsPrintEngine
''' reads every print_layout row for one layout number in seq_no order and builds a tree of
''' clsPrintElement objects, with composite elements holding children. Rendering walks that tree
''' depth first, and each element pulls values and repeat decisions from the shared data source
''' object. After a full pass the engine calls PrintingReset on the data source.
''' </summary>
Public Class clsParty
    Public Const PARTY_TAX_NAME As String = "VAT Department"
    Public Enum ePartyType
        Customer = 0
        Vendor = 1
        Employee = 2
        Other = 3
    End Enum
    Public Enum eCreditType
        generalCustomer = -1
        NonCredit = 0
        Credit = 1
    End Enum

    Private PartyId As Integer
    Private partyType As ePartyType
    Public Name As String
    Public Address1 As String
    Public Address2 As String
    Public City As String
    Public Pin As String
    Public State As String
    Public Phone As String
    Public Mobile As String
    Public eMailId As String
    Public VatRegistrationNo As String
    ''' <summary>
    ''' Read only through CustRating, which hides it for general customers.
    ''' </summary>
    Private rating As Double
    Public CreditType As eCreditType
    ''' <summary>
    ''' Decides whether Save inserts or updates and whether Party_Id may still be changed.
    ''' </summary>
    Private objectStatus As eObjStatus

    ''' <summary>
    ''' Loads one party row by id; the recordset columns are read by position, so the select list
    ''' order must match the assignments below.
    ''' </summary>
    Public Sub New(ByVal v_party_id As Integer)
        Dim strSQL As String
        Dim rsTemp As ADODB.Recordset

        strSQL = "select party_type, party_name," & _
        " address_line1, address_line2, city, pin, state, rating, credit_flag, " & _
        " mobile, vat_reg_no, email_id, phone" & _
        " from party " & _
        " where party_id = " & v_party_id

        rsTemp = getRs(strSQL, False)
        ' For an unknown id the error handler is called and the fields stay unset, with no row
        ' data copied.
        If (rsTemp.EOF) Then
            rvErrorHandler(ERROR_USER_DEFINED, "Invalid Party : " & v_party_id)
            Exit Sub
        End If

        PartyId = v_party_id
        partyType = CInt(rsTemp(0).Value)
        Name = rsTemp(1).Value
        Address1 = rsTemp(2).Value
        Address2 = rsTemp(3).Value
        City = rsTemp(4).Value
        Pin = rsTemp(5).Value
        State = rsTemp(6).Value
        rating = rsTemp(7).Value
        CreditType = CInt(rsTemp(8).Value)
        Mobile = rsTemp(9).Value
        VatRegistrationNo = rsTemp(10).Value
        eMailId = rsTemp(11).Value
        Phone = rsTemp(12).Value
        rsTemp.Close()

        ' Marks the object as loaded so a later Save issues an update rather than an insert.
        objectStatus = eObjStatus.StatusOriginal

    End Sub
    'This is for possible new party
    Public Sub New()
        ' A new party starts with id -1, so the caller must set Party_Id before Save or the insert
        ' uses -1.
        PartyId = -1
        'Default to customer, but should be set by the caller
        partyType = ePartyType.Customer
        objectStatus = eObjStatus.StatusNew
    End Sub

    Public Property Party_Id() As Integer
        Get
            Party_Id = PartyId
        End Get
        Set(ByVal value As Integer)
            ' The id is only changeable before the first Save; after that, and for loaded parties,
            ' the setter calls the error handler instead.
            If (objectStatus = eObjStatus.StatusNew) Then
                PartyId = value
            Else
                rvErrorHandler(ERROR_USER_DEFINED, "Invalid operation on existing party")
            End If
        End Set
    End Property

    Public ReadOnly Property CustRating() As Double
        Get
            ' General customers always report a rating of 0, whatever is stored.
            If (CreditType = eCreditType.generalCustomer) Then
                CustRating = 0
            Else
                CustRating = rating
            End If
        End Get
    End Property

    Public Property Type() As ePartyType
        Get
            Type = partyType
        End Get
        Set(ByVal newVal As ePartyType)
            partyType = newVal
        End Set
    End Property


    Public Function GetPendingBalance() As Double
        ' A Static local in an instance method keeps its value per object, so -1 serves as the
        ' not-yet-computed marker for this party.
        Static dblAmount As Double = -1
        Dim strSQL As String
        Dim rsTemp As ADODB.Recordset

        ' Later calls return the cached sum without querying again, even after Save. General
        ' customers return 0 without touching the cache.
        If (dblAmount <> -1) Then
            GetPendingBalance = dblAmount
            Exit Function
        End If

        'Can not use new customer credit type
        If (CreditType = eCreditType.generalCustomer) Then
            GetPendingBalance = 0
            Exit Function
        End If

        ' Sums only positive pending amounts for transaction type -1, so fully settled rows do not
        ' reduce the total.
        strSQL = " select sum(pend_amount) from account_tran_data" & _
        " where party_id = " & Party_Id & _
        " and tran_type = " & -1 & _
        " and pend_amount > 0 "
        rsTemp = getRs(strSQL, False)
        ' SUM over no matching rows yields DBNull, which is turned into 0 and cached.
        If Not (IsDBNull(rsTemp(0).Value)) Then
            dblAmount = CDbl(rsTemp(0).Value)
        Else
            dblAmount = 0
        End If
        rsTemp.Close()
        GetPendingBalance = dblAmount
    End Function

    ''' <summary>
    ''' Returns one clsAccountTran per transaction of the given type and date range that still has
    ''' something pending.
    ''' </summary>
    Public Function GetOpenTrans(ByVal v_intTranType As AccountMaster.eAccountType, _
                                  ByVal v_dtTranDateFrom As Date, ByVal v_dtTranDateTo As Date) As Collection
        Dim strSQL As String
        Dim rsTemp As ADODB.Recordset
        Dim colAcct As New Collection
        Dim objAcct As clsAccountTran
        strSQL = "select acct_tran_no " & _
         " from account_tran_data " & _
         " where party_id = " & PartyId & _
         " and tran_date between '" & formatDate(v_dtTranDateFrom) & "' and '" & formatDate(v_dtTranDateTo) & "' " & _
         " and tran_type = " & v_intTranType & _
         " and pend_amount > " & CDbl(0.00999) & _
         " order by 1 "

        rsTemp = getRs(strSQL, False)
        While Not (rsTemp.EOF)
            ' Each transaction is loaded by its number; "order by 1" means the collection follows
            ' acct_tran_no order.
            objAcct = New clsAccountTran(rsTemp(0).Value, True)
            colAcct.Add(objAcct)
            rsTemp.MoveNext()
        End While
        rsTemp.Close()
        GetOpenTrans = colAcct
    End Function
    Public Sub Save()
        Dim strSQL As String

        ' A new object is inserted with all fields; a loaded one is updated in place by party_id.
        ' Both record the current user and system time.
        If (objectStatus = eObjStatus.StatusNew) Then
            'insert into party 
            strSQL = "insert into party (" & _
            "party_id, " & _
            "party_type, " & _
            "party_name, " & _
            "address_line1, " & _
            "address_line2, " & _
            "city, " & _
            "state, " & _
            "pin, " & _
            "phone, " & _
            "mobile, " & _
            "vat_reg_no, " & _
            "rating, " & _
            "credit_flag, " & _
            "email_id, " & _
            "last_updated_by, " & _
            "last_update_time) " & _
            " values ( " & _
            Party_Id & ", " & _
            partyType & ", " & _
            "'" & DBS(Name) & "', " & _
           "'" & DBS(Address1) & "', " & _
           "'" & DBS(Address2) & "', " & _
           "'" & DBS(City) & "', " & _
           "'" & DBS(State) & "', " & _
           "'" & DBS(Pin) & "', " & _
           "'" & DBS(Phone) & "', " & _
           "'" & DBS(Mobile) & "', " & _
           "'" & DBS(VatRegistrationNo) & "', " & _
           rating & ", " & _
           CreditType & ", " & _
           "'" & DBS(eMailId) & "', " & _
           "'" & rv_global.CurUserId & "', " & _
           rv_global.SystemDateSql() & ")"

        Else
            'update party
            strSQL = "update party set " & _
            "  party_type = " & partyType & ", " & _
            "party_name = " & "'" & DBS(Name) & "', " & _
            "address_line1 = " & "'" & DBS(Address1) & "', " & _
            "address_line2 = " & "'" & DBS(Address2) & "', " & _
            "city = " & "'" & DBS(City) & "', " & _
            "state = " & "'" & DBS(State) & "', " & _
            "pin = " & "'" & DBS(Pin) & "', " & _
            "phone = " & "'" & DBS(Phone) & "', " & _
            "mobile = " & "'" & DBS(Mobile) & "', " & _
            "vat_reg_no = " & "'" & DBS(VatRegistrationNo) & "', " & _
            "rating = " & rating & ", " & _
           "credit_flag = " & "'" & CreditType & "', " & _
           "email_id = " & "'" & DBS(eMailId) & "', " & _
           "last_updated_by = " & "'" & rv_global.CurUserId & "', " & _
           "last_update_time = " & rv_global.SystemDateSql() & _
           " where party_id = " & Party_Id
        End If
        execCmd(strSQL)
        ' After a successful execCmd the object counts as stored, so calling Save again produces
        ' an update.
        objectStatus = eObjStatus.StatusOriginal
    End Sub

End Class
Public Class clsPrintEngine
    Public colFields As Collection
    Private intLayoutId As Integer
    Private objDataSource As Object
    Public Sub New(ByVal v_intLayoutId As ePrintId, ByVal v_objDataSource As Object)
        Dim rsTemp As ADODB.Recordset
        Dim strSQL As String
        Dim objPrintElement As clsPrintElement

        ' Ordering by seq_no matters: a child row is attached by searching for its parent, so the
        ' parent must have a lower seq_no to be found.
        strSQL = " select seq_no, field_name, field_type, parent_field, format, " & _
                " width, alignment, default_data, rows, data_tag, row_terminator, advance " & _
                " from print_layout " & _
                " where layout_no = " & v_intLayoutId & _
                " order by seq_no "
        rsTemp = getRs(strSQL, False)
        intLayoutId = v_intLayoutId
        colFields = New Collection
        objDataSource = v_objDataSource
        While Not (rsTemp.EOF)
            ' The field type must be known at construction because only composite elements get a
            ' child collection.
            objPrintElement = New clsPrintElement(CInt(rsTemp(2).Value), Me)
            With objPrintElement
                .SeqNo = rsTemp(0).Value
                .FieldName = rsTemp(1).Value
                .ParentField = rsTemp(3).Value
                .DataFormat = rsTemp(4).Value
                .Width = rsTemp(5).Value
                .Alignment = CInt(rsTemp(6).Value)
                .DefaultData = rsTemp(7).Value
                .Rows = rsTemp(8).Value
                .DataTag = rsTemp(9).Value
                .isRowTerminator = DbToBool(rsTemp(10).Value)
                .AdvanceElement = rsTemp(11).Value
            End With
            ' Elements without a parent form the top level, keyed by SeqNo; a duplicate seq_no
            ' within one collection would make Add fail.
            If (objPrintElement.ParentField = "") Then
                colFields.Add(objPrintElement, objPrintElement.SeqNo)
            Else
                ' An element whose parent is not found is reported and then left out of the tree;
                ' loading continues with the next row.
                If (Not AddToCollection(colFields, objPrintElement)) Then
                    rvErrorHandler(ERROR_USER_DEFINED, "Parent Field not found for element " & objPrintElement.FieldName)
                End If
            End If
            rsTemp.MoveNext()
        End While
        rsTemp.Close()
    End Sub

    ''' <summary>
    ''' Depth-first search for a composite element whose FieldName equals the new element's
    ''' ParentField; the first match in collection order gets the child.
    ''' </summary>
    Private Function AddToCollection(ByVal colParent As Collection, ByVal objInsertElement As clsPrintElement) As Boolean
        Dim bolInserted As Boolean = False
        Dim objPrintElement As clsPrintElement

        For Each objPrintElement In colParent
            ' Only composites can hold children, so other elements are skipped both as targets and
            ' for recursion.
            If (objPrintElement.FieldType <> clsPrintElement.eFieldType.Composite) Then Continue For
            If (objPrintElement.FieldName = objInsertElement.ParentField) Then
                objPrintElement.colChildren.Add(objInsertElement, objInsertElement.SeqNo)
                bolInserted = True
                Exit For
            End If
            ' Searches inside this composite's subtree before moving to its next sibling.
            If (AddToCollection(objPrintElement.colChildren, objInsertElement)) Then
                bolInserted = True
                Exit For
            End If
        Next
        AddToCollection = bolInserted
    End Function

    Public ReadOnly Property DataSource() As Object
        Get
            DataSource = objDataSource
        End Get
    End Property

    Public Enum ePrintId
        SalesBill = 1
        PurchaseOrder = 2
        MerchReceipt = 3
    End Enum

    Public ReadOnly Property LayoutId() As ePrintId
        Get
            LayoutId = intLayoutId
        End Get
    End Property

    ''' <summary>
    ''' Returns each distinct layout number as a string, in whatever order the database gives.
    ''' </summary>
    Public Shared Function getLayouts() As Collection
        Dim colLayout As New Collection
        Dim rsTemp As ADODB.Recordset
        Dim strSQL As String

        strSQL = "select distinct layout_no from print_layout"
        rsTemp = getRs(strSQL, False)
        While Not rsTemp.EOF
            colLayout.Add(CStr(rsTemp(0).Value))
            rsTemp.MoveNext()
        End While
        rsTemp.Close()
        getLayouts = colLayout
    End Function

    ''' <summary>
    ''' Renders top-level elements in seq_no order, concatenating their text, and finally tells the
    ''' data source that this data set is finished.
    ''' </summary>
    Public Function getFormattedData() As String
        'This function recursively calls the function to generate the printdata lines
        Dim strPrintData As String = ""
        Dim intCount As Integer
        Dim objPrintElement As clsPrintElement

        For Each objPrintElement In colFields
            Dim intRowsAffected As Integer = 0 'The number of rows returned
            strPrintData = strPrintData & objPrintElement.getFormattedData(intRowsAffected)
            'If number of rows returned is less than the print rows specified then terminate with CRLF
            If (objPrintElement.Rows > 1) Then
                For intCount = intRowsAffected + 1 To objPrintElement.Rows
                    strPrintData = strPrintData & vbCrLf
                Next
            End If
        Next
        'Call the reset function to indicate the start of new data set
        objDataSource.PrintingReset()

        getFormattedData = strPrintData
    End Function
End Class

''' <summary>
''' One node of a print layout. It emits constant text, a formatted value from the data source, or
''' its children's output, and repeats while its advance tag says so.
''' </summary>
Public Class clsPrintElement
    Public SeqNo As Integer
    Public FieldName As String
    Public FieldType As eFieldType
    Public ParentField As String
    Public DataFormat As String
    Public Width As Integer
    Public Alignment As eAlignment
    Public DefaultData As String
    Public Rows As Integer
    Public DataTag As String
    Public isRowTerminator As Boolean
    Public AdvanceElement As String
    Private objParent As clsPrintEngine
    Public colChildren As Collection
    Public Enum eFieldType
        Constant = 1
        Variable = 2
        Composite = 3
    End Enum
    Public Enum eAlignment
        Left = 0
        Middle = 1
        Right = 2
    End Enum
    Public Sub New(ByVal intFieldType As eFieldType, ByVal v_objParent As clsPrintEngine)
        FieldType = intFieldType
        objParent = v_objParent
        ' colChildren stays Nothing for non-composite elements, which is why AddToCollection
        ' checks the type first.
        If (FieldType = eFieldType.Composite) Then colChildren = New Collection
    End Sub
    'this function formats the printing data, similar to pos_common
    'but here the handling of the justification also happens
    Private Shared Function fnFormatStr(ByVal strSource As String, ByVal intLength As Integer, ByVal intAlign As eAlignment) As String
        ' Fits a string into exactly intLength characters according to alignment, marking
        ' truncation with '>' or filling with '#'.
        Dim strNewStr As String = ""
        Dim strPadChar As String = "#"

        ' Lets a Nothing source be measured and padded like an empty string.
        If strSource = Nothing Then strSource = ""
        If strSource.Length = intLength Then
            fnFormatStr = strSource
            'CHG-0914-12 - String too long, take max. possible and justify
            'Use '>' to indicate continuation
        ElseIf strSource.Length > intLength Then
            ' Too long, left or middle: keeps intLength - 1 characters and appends '>', so
            ' "abcdefg" at width 5 becomes "abcd>".
            Select Case intAlign
                Case eAlignment.Left
                    fnFormatStr = strSource.Substring(0, intLength - 1) & ">"
                Case eAlignment.Middle
                    fnFormatStr = strSource.Substring(0, intLength - 1) & ">"
                Case eAlignment.Right
                    ' A right-aligned value that does not fit becomes all '#', so width 5 gives
                    ' "#####" rather than a partial number.
                    fnFormatStr = "".PadRight(intLength, strPadChar)
                Case Else
                    'This should never happen. Return the original string
                    fnFormatStr = strSource
            End Select
            Exit Function
        Else
            Select Case intAlign
                Case eAlignment.Left
                    strNewStr = strSource.PadRight(intLength, " ")
                Case eAlignment.Middle
                    ' CInt rounds halves to even: width 10 with "abc" gives (10-3)/2 = 3.5,
                    ' rounded to 4 leading spaces and 3 trailing spaces; "abcd" gives 3 and 3.
                    strNewStr = "".PadLeft(CInt((intLength - strSource.Length) / 2), " ")
                    strNewStr = strNewStr & strSource
                    strNewStr = strNewStr.PadRight(intLength, " ")
                Case eAlignment.Right
                    strNewStr = strSource.PadLeft(intLength, " ")
            End Select
            fnFormatStr = strNewStr
        End If
    End Function

    ''' <summary>
    ''' intRowsAffected is passed by reference through the whole subtree, so rows terminated by
    ''' children count toward the top-level element's row total.
    ''' </summary>
    Public Function getFormattedData(ByRef intRowsAffected As Integer) As String
        Dim bolPrint As Boolean
        Dim strPrintData As String = "" 'The printing data for one call
        'Check if to be included
        If (AdvanceElement = "") Then
            bolPrint = True
        Else
            bolPrint = CBool(objParent.DataSource.PrintingElementAdvance(AdvanceElement))
        End If
        ' Each pass appends one instance; the loop repeats while PrintingElementAdvance returns
        ' true, which is how detail lines repeat.
        While (bolPrint)
            Select Case FieldType
                Case eFieldType.Constant
                    strPrintData = strPrintData & fnFormatStr(getConstantData(), Width, Alignment)
                Case eFieldType.Variable
                    Dim strDataToPrint As String
                    strDataToPrint = fnDataFormat(objParent.DataSource.PrintingGetValue(DataTag))
                    strPrintData = strPrintData & fnFormatStr(strDataToPrint, Width, Alignment)
                Case eFieldType.Composite
                    Dim objChild As clsPrintElement
                    For Each objChild In colChildren
                        ' Children render in the order they were loaded, that is by seq_no, and
                        ' each child applies its own repeat logic.
                        strPrintData = strPrintData & objChild.getFormattedData(intRowsAffected)
                    Next
            End Select
            ' A row terminator ends the line after each pass and counts one row for the caller's
            ' padding logic.
            If (isRowTerminator = True) Then
                intRowsAffected = intRowsAffected + 1
                strPrintData = strPrintData & vbCrLf
            End If
            'Check if the element is to be repeated
            If (AdvanceElement = "") Then
                bolPrint = False
            Else
                bolPrint = CBool(objParent.DataSource.PrintingElementAdvance(AdvanceElement))
            End If
        End While

        getFormattedData = strPrintData
    End Function

    ''' <summary>
    ''' Resolves DefaultData: "param(name)" reads a system parameter, "global(name)" reads a store,
    ''' register or clock value, and anything else is printed literally.
    ''' </summary>
    Private Function getConstantData() As String
        Dim strDefault As String
        Dim objSysParam As clsSysParam
        If (DefaultData.StartsWith("param(")) Then
            ' Takes the text between the first "(" and the following ")": "param(footer)" gives
            ' "footer".
            strDefault = DefaultData.Split("(")(1).Split(")")(0)
            objSysParam = rv_global.getSysParam(strDefault)
            If (objSysParam Is Nothing) Then
                ' An unknown parameter prints the raw "param(...)" text so the gap is visible on
                ' output.
                getConstantData = DefaultData
            Else
                getConstantData = objSysParam.ParamValue
            End If
        ElseIf (DefaultData.StartsWith("global(")) Then
            Dim strGlobalVar As String
            strGlobalVar = DefaultData.Split("(")(1).Split(")")(0)
            ' Names not listed here fall through to the literal DefaultData text.
            Select Case strGlobalVar
                Case "pos"
                    getConstantData = rv_global.CurPOS.RegisterId
                Case "storeId"
                    getConstantData = rv_global.Store.Store
                Case "storeName"
                    getConstantData = rv_global.Store.StoreName
                Case "storeAddress1"
                    getConstantData = rv_global.Store.AddressLine1
                Case "storeAddress2"
                    getConstantData = rv_global.Store.AddressLine2
                Case "storeCity"
                    getConstantData = rv_global.Store.City
                Case "storePin"
                    getConstantData = rv_global.Store.Pin
                Case "storePhone"
                    getConstantData = rv_global.Store.Phone
                Case "storeMobile"
                    getConstantData = rv_global.Store.Mobile
                Case "date"
                    getConstantData = displayDate(Now)
                Case "datetime"
                    getConstantData = displayDate(Now) & " " & Format(Now, "HH:mm")
                Case Else
                    getConstantData = DefaultData
            End Select

        Else
            getConstantData = DefaultData
        End If
    End Function

    ''' <summary>
    ''' Applies DataFormat to the data-source value before width and alignment are applied; an empty
    ''' DataFormat returns the value unformatted.
    ''' </summary>
    Private Function fnDataFormat(ByVal objData As Object) As String
        Dim objSysParam As clsSysParam
        If (DataFormat = "") Then
            fnDataFormat = objData
            Exit Function
        End If

        If (DataFormat.StartsWith("param(")) Then
            ' "param(name)" takes the format pattern from a system parameter; if the parameter is
            ' missing, an empty pattern is used.
            objSysParam = rv_global.getSysParam(DataFormat.Split("(")(1).Split(")")(0))
            If (objSysParam Is Nothing) Then
                fnDataFormat = Format(objData, "")
            Else
                fnDataFormat = Format(objData, objSysParam.ParamValue)
            End If
        Else
            fnDataFormat = Format(objData, DataFormat)
        End If
    End Function
End Class
