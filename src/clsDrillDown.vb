' Opens the screen behind a clicked report row, all from the constructor. For each eDrillForm
' number it reads a record key from the filter XML with fnGetElementText, checks that the key is
' numeric and that the record exists, builds the record object and hands it to its detail form,
' most of them as MDI children of mdiMain. Any other report number opens a new frmGenReport, binds
' a clsGenReport to it, loads the same XML as filters and fetches results.
Imports System.Xml
Public Class clsDrillDown
    ''' <summary>
    ''' Only the generic report path reads this, passing it to clsGenReport; the drill-form cases
    ''' use the constructor argument directly.
    ''' </summary>
    Private intReportNo As Integer
    Private strFilterXml As String

    ''' <summary>
    ''' These are set only on the generic report path, so the report and its window stay referenced
    ''' by this object after the constructor ends; on drill-form paths they stay Nothing.
    ''' </summary>
    Private objDrillReport As clsGenReport
    Private objGenReportForm As frmGenReport


    '
    ' Lookup forms for drill downs:
    '
    '   Drill form       Actual forms
    '   ----------       ------------
    '   Discount         frmDiscountMaster
    '   Gen Report       Gen Report
    '   Sale             frmPOS
    '   Order            frmPoEdit
    '   Receipt          frmPoRecv
    '   Transform        frmSkuTransform
    '   Transfer         frmTransfer        
    '   Entry guide      frmEntryGuide      
    '   Purchase return  frmRtv             
    '   Cycle count      frmCycleCount      
    '   Sku              frmSkuMaster
    '   Promotion        frmPromotion
    Enum eDrillForm
        ''' <summary>
        ''' Every value is negative so that Select Case can pick these out, while any other number,
        ''' including an unlisted negative such as -12, falls to Case Else and opens a generic
        ''' report.
        ''' </summary>
        Sale = -1      '-->  frmPOS
        Order = -2     '-->  frmPoEdit
        Receipt = -3   '-->  frmPoRecv
        Transform = -4 '-->  frmSkuTransform
        Transfer = -5  '-->  frmTransfer        
        EntryGuide = -6    '-->  frmEntryGuide
        Rtv = -7       '-->  frmRtv             
        CycleCount = -8    '-->  frmCycleCount      
        Sku = -9       '-->  frmSkuMaster
        Promotion = -10   '-->  frmPromotion
        Discount = -11 '-->  frmDiscountMaster
    End Enum

    Public Sub New(ByVal v_intReportNo As Integer, ByVal v_strFilterXml As String)
        intReportNo = v_intReportNo
        strFilterXml = v_strFilterXml

        ' Each drill case follows the same steps: read the key text, leave if it is empty or not
        ' numeric, convert it, and open the form only when the record exists, so a bad or stale
        ' key opens nothing and raises no error.
        Select Case v_intReportNo
            Case eDrillForm.Discount
                Dim disc As frmDiscountMaster
                Dim strRtv As String

                ' The alias passed here equals the helper's default, so an element with that name
                ' also matches; with no matching element that has text, the result is an empty
                ' string.
                strRtv = fnGetElementText(v_strFilterXml, "discount_id", "SonOfAdam")
                ' IsNumeric keeps out text such as "abc", for which Val would return 0 and look
                ' like a real key.
                If strRtv = "" Or IsNumeric(strRtv) = False Then
                    Exit Sub
                End If

                ' Val returns a Double that is rounded when it is assigned to Long, so "12.7"
                ' becomes 13 and "12.5" becomes 12 under banker's rounding.
                Dim lngDiscountId As Long = Val(strRtv)
                If isDiscountExists(lngDiscountId) Then
                    disc = New frmDiscountMaster
                    disc.showForm(New clsDiscount(lngDiscountId))
                End If

            Case eDrillForm.Promotion
                Dim prom As frmPromotion
                Dim strRtv As String

                strRtv = fnGetElementText(v_strFilterXml, "promo_no", "SonOfAdam")
                If strRtv = "" Or IsNumeric(strRtv) = False Then
                    Exit Sub
                End If

                Dim lngPromoNo As Long = Val(strRtv)
                If PromotionExists(lngPromoNo) = True Then
                    prom = New frmPromotion
                    prom.showForm(New clsMasterProm(lngPromoNo))
                End If

            Case eDrillForm.Sku
                Dim sku As frmSkuMaster
                Dim strRtv As String

                strRtv = fnGetElementText(v_strFilterXml, "sku", "SonOfAdam")
                If strRtv = "" Or IsNumeric(strRtv) = False Then
                    Exit Sub
                End If

                Dim lngSku As Long = Val(strRtv)
                If SkuExists(lngSku) = True Then

                    sku = New frmSkuMaster
                    ' clsProduct takes an Integer, so CInt narrows the Long and throws
                    ' OverflowException for a SKU beyond the Integer range.
                    sku.showForm(New clsProduct(CInt(lngSku)))
                End If

            Case eDrillForm.CycleCount
                Dim objCycleCount As clsCycleCount
                Dim cycleCount_ As frmCycleCount
                Dim strRtv As String

                ' From here on the alternative tag is XrefNo, so the key can come under either the
                ' specific name or that shared one; the first of them that carries text wins.
                strRtv = fnGetElementText(v_strFilterXml, "CycleId", "XrefNo")
                If strRtv = "" Or IsNumeric(strRtv) = False Then
                    Exit Sub
                End If

                Dim lngCycleId As Long = Val(strRtv)
                If isCycleCountExists(lngCycleId) Then
                    objCycleCount = New clsCycleCount(lngCycleId)
                    cycleCount_ = New frmCycleCount
                    cycleCount_.showForm(objCycleCount)
                End If

            Case eDrillForm.Rtv
                Dim objRtvHead As clsRtvHead
                Dim rtv As frmRtv
                Dim strRtv As String

                strRtv = fnGetElementText(v_strFilterXml, "RtvNo", "XrefNo")
                If strRtv = "" Or IsNumeric(strRtv) = False Then
                    Exit Sub
                End If

                Dim lngRtvNo As Long = Val(strRtv)
                If isRtvExists(lngRtvNo) Then
                    objRtvHead = New clsRtvHead(lngRtvNo, True)
                    rtv = New frmRtv
                    ' This form, like the sale form, is made an MDI child and shown before showRtv
                    ' loads the record into it.
                    rtv.MdiParent = mdiMain
                    rtv.Show()
                    rtv.showRtv(objRtvHead)
                End If

            Case eDrillForm.EntryGuide
                Dim objAcctTran As clsAccountTran
                Dim acct As frmEntryGuide
                Dim strAcctTran As String

                strAcctTran = fnGetElementText(v_strFilterXml, "AcctTranNo", "SonOfAdam")
                If strAcctTran = "" Or IsNumeric(strAcctTran) = False Then
                    Exit Sub
                End If

                Dim lngAcctTranNo As Long = Val(strAcctTran)
                If AccountTranExists(lngAcctTranNo) = True Then
                    objAcctTran = New clsAccountTran(lngAcctTranNo, True)
                    acct = New frmEntryGuide
                    acct.MdiParent = mdiMain
                    acct.showEntryGuide(objAcctTran)
                End If

            Case eDrillForm.Transform
                Dim objTransform As clsSkuTransform
                Dim trans As frmSkuTransform
                Dim strBillNo As String

                strBillNo = fnGetElementText(v_strFilterXml, "TransformNo", "XrefNo")
                If strBillNo = "" Or IsNumeric(strBillNo) = False Then
                    Exit Sub
                End If

                Dim lngBillNo As Long = Val(strBillNo)
                If TransformExists(lngBillNo) = True Then
                    objTransform = New clsSkuTransform(lngBillNo)
                    trans = New frmSkuTransform
                    trans.MdiParent = mdiMain
                    trans.showForm(objTransform)
                End If


            Case eDrillForm.Transfer
                Dim objTransfer As clsTransfer
                Dim trans As frmTransfer
                Dim strBillNo As String

                strBillNo = fnGetElementText(v_strFilterXml, "TransferNo", "XrefNo")
                If strBillNo = "" Or IsNumeric(strBillNo) = False Then
                    Exit Sub
                End If

                Dim lngBillNo As Long = Val(strBillNo)
                If TransferExists(lngBillNo) = True Then
                    objTransfer = New clsTransfer(lngBillNo)
                    trans = New frmTransfer
                    trans.MdiParent = mdiMain
                    trans.showForm(objTransfer)
                End If


            Case eDrillForm.Receipt
                Dim objReceipt As clsReceipt
                Dim rcpt As frmPoRecv
                Dim strBillNo As String

                strBillNo = fnGetElementText(v_strFilterXml, "ReceiptNo", "XrefNo")
                If strBillNo = "" Or IsNumeric(strBillNo) = False Then
                    Exit Sub
                End If

                Dim lngBillNo As Long = Val(strBillNo)
                If ReceiptExists(lngBillNo) = True Then
                    objReceipt = New clsReceipt(lngBillNo, True)
                    rcpt = New frmPoRecv
                    rcpt.MdiParent = mdiMain
                    rcpt.showFormEditExistingRcpt(objReceipt)
                End If

            Case eDrillForm.Order
                Dim objOrder As clsOrder
                Dim ord As frmPoEdit
                Dim strBillNo As String

                strBillNo = fnGetElementText(v_strFilterXml, "OrderNo", "XrefNo")
                If strBillNo = "" Or IsNumeric(strBillNo) = False Then
                    Exit Sub
                End If

                Dim lngBillNo As Long = Val(strBillNo)
                If OrderExists(lngBillNo) = True Then
                    objOrder = New clsOrder(lngBillNo, False)
                    ord = New frmPoEdit
                    ord.MdiParent = mdiMain
                    ord.showForm(objOrder)
                End If

            Case eDrillForm.Sale
                Dim objSale As clsSale
                Dim sale As frmPOS
                Dim strBillNo As String
                strBillNo = fnGetElementText(v_strFilterXml, "BillNo", "XrefNo")
                If strBillNo = "" Or IsNumeric(strBillNo) = False Then
                    Exit Sub
                End If
                Dim lngBillNo As Long = Val(strBillNo)

                If isBillExists(lngBillNo) Then
                    objSale = New clsSale(lngBillNo)
                    sale = New frmPOS
                    sale.MdiParent = mdiMain
                    sale.Show()
                    sale.showBill(objSale)

                End If

            Case Else
                ' A fresh report window opens for each drill-down, and the calls run in a fixed
                ' order: show the form, bind a clsGenReport for intReportNo, apply the filter XML
                ' to its filter controls, then fetch results.
                objGenReportForm = New frmGenReport
                objGenReportForm.MdiParent = mdiMain
                objGenReportForm.Show()
                objDrillReport = New clsGenReport(intReportNo, objGenReportForm)
                objGenReportForm.showReport(objDrillReport)
                objGenReportForm.PopulateFilters(strFilterXml)
                objGenReportForm.FetchResults()
        End Select
    End Sub

    ''' <summary>
    ''' Returns the value of the node that follows the first element named v_strTag or v_strTagAlias
    ''' whose next node has a value, or an empty string when there is none.
    ''' </summary>
    Private Function fnGetElementText(ByVal v_strXml As String, ByVal v_strTag As String, Optional ByVal v_strTagAlias As String = "SonOfAdam") As String

        ' The namespace manager declares the GenReport prefix, so a fragment that uses GenReport:
        ' parses without declaring it; nothing here reads the bound URI.
        Dim objNameTable As New System.Xml.NameTable
        Dim nsmgr As New System.Xml.XmlNamespaceManager(objNameTable)
        Dim objParserContext As XmlParserContext
        Dim reader As XmlTextReader

        Dim strReturn As String = ""
        Dim strTmp As String
        'Just an namespace thing? value doesn't really matter
        nsmgr.AddNamespace("GenReport", "urn:sample")
        objParserContext = New XmlParserContext(Nothing, nsmgr, Nothing, XmlSpace.None)

        strTmp = ""
        ' XmlNodeType.Element makes the reader parse the string as element content, so sibling
        ' elements such as <BillNo>5</BillNo><XrefNo>5</XrefNo> need no single root; malformed XML
        ' makes Read throw an XmlException that is not caught here.
        reader = New XmlTextReader(v_strXml, XmlNodeType.Element, objParserContext)
        Do While reader.Read()
            ' Name is the qualified name as written, so a prefixed tag such as GenReport:BillNo
            ' does not match BillNo.
            If reader.Name <> v_strTag And reader.Name <> v_strTagAlias Then
            Else
                ' Steps to the node after the matched tag; for <BillNo>42</BillNo> that is the
                ' text node whose value "42" is returned, while a node without a value lets the
                ' search go on.
                reader.Read()
                If reader.HasValue Then
                    strReturn = reader.Value
                    Exit Do
                End If
            End If
        Loop
        Return strReturn
    End Function

End Class
