Public Class clsPrinter
    ' ============================================================================
    ' Classname: clsPrinter
    ' ============================================================================
    ' Initial Decsion - 15-Feb-2008
    ' Customers - POS, BackOffice printer
    ' The printer is a child of register object in clsRegister
    ' and is never used seprately. So no explicit insert or update function
    ' for printer is exposed outside clsRegister. It has only getPrinter and savePrinter 
    ' functions directed from getPrinter and updatePrinter functions of clsRegister
    ' Other properties - PrinterName, layoutId, will be public
    ' ============================================================================
    Private objParent As clsRegister
    ''' <summary>
    ''' BillPrinter is 1 and the rest follow on to 5. The value is stored as print_type and used as
    ''' the printer key in clsRegister.
    ''' </summary>
    Public Enum ePrinterType
        BillPrinter = 1
        PoPrinter
        RcptPrinter
        RtvPrinter
        GeneralPrinter
    End Enum
    Private intPrinterType As ePrinterType
    Public PrinterName As String
    Public LayoutId As Integer
    ''' <summary>
    ''' The parent register supplies register_id at save time, so that ID must be final before Save.
    ''' </summary>
    Public Sub New(ByVal v_objRegister As clsRegister, ByVal v_intPrinterType As ePrinterType)
        objParent = v_objRegister
        intPrinterType = v_intPrinterType
    End Sub
    Public ReadOnly Property PrinterType() As ePrinterType
        Get
            Return intPrinterType
        End Get
    End Property

    ''' <summary>
    ''' Acts as an upsert: it updates first and inserts only when no row changed. This relies on
    ''' execCmd returning the number of affected rows.
    ''' </summary>
    Public Sub Save()
        Dim strSQL As String, intReturn As Integer = 0
        strSQL = "update printer  " & _
             "set printer_name = '" & DBS(PrinterName) & "', " & _
             " layout_no = " & LayoutId & _
             " where register_id = " & objParent.RegisterId & _
             " and print_type = " & CInt(intPrinterType)
        intReturn = execCmd(strSQL)
        If intReturn < 1 Then
            strSQL = "insert into printer (register_id, print_type,  printer_name, layout_no) " & _
          " values (" & objParent.RegisterId & ", " & CInt(intPrinterType) & ", '" & DBS(PrinterName) & "', " & LayoutId & ")"
            execCmd(strSQL)
        End If
    End Sub
End Class
