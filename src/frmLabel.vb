' Lets the user build a list of products to print as barcode labels and set up how those labels
' are laid out. On load, the form picks default alignments and writes a PostgreSQL password file
' from the saved settings. Picking a SKU by lookup or by typing fills the edit fields. Update
' validates those fields and then adds or overwrites a row in grdItems, and Print works from that
' grid. The layout text boxes reformat their numbers each time they lose focus.
Imports System.IO

Public Class frmLabel
    Public Const FRAME_ERROR_HEIGHT As Integer = 5
    Public Const FRAME_ERROR_WIDTH As Integer = 5

    Private Sub frmLabel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting SelectedItem raises each combo's SelectedIndexChanged handler, so the sample
        ' text boxes get their alignment before the form is first shown.
        cboAlignmentBarcode.SelectedItem = "Middle"
        cboAlignmentItem.SelectedItem = "Middle"
        cboAlignmentPrice.SelectedItem = "Right"
        cboAlignmentName.SelectedItem = "Middle"
        cboBarcodesInRow.SelectedItem = "1"

        Dim swPass As StreamWriter
        ' Passing False overwrites the file rather than appending to it. Each line follows the
        ' pgpass format host:port:database:user:password, and the * matches any database on local
        ' port 5432.
        swPass = My.Computer.FileSystem.OpenTextFileWriter(My.Application.GetEnvironmentVariable("APPDATA") & "\postgresql\pgpass.conf", False, System.Text.Encoding.ASCII)
        swPass.WriteLine("localhost:5432:*:" & My.Settings.dbUserId & ":" & My.Settings.dbPassword)
        ' A second entry with the upper-case host name covers connection strings that spell the
        ' host that way.
        swPass.WriteLine("LOCALHOST:5432:*:" & My.Settings.dbUserId & ":" & My.Settings.dbPassword)
        swPass.Close()
    End Sub

    Private Sub cboAlignmentBarcode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlignmentBarcode.SelectedIndexChanged
        subSetAlignment(cboAlignmentBarcode, txtSampleBarcode)
    End Sub

    ''' <summary>
    ''' Maps the combo's text to a TextBox alignment, where "Middle" becomes Center. If nothing is
    ''' selected or the item matches none of the three strings, the text box keeps its current
    ''' alignment.
    ''' </summary>
    Private Sub subSetAlignment(ByVal objSourceCombo As ComboBox, ByVal objDestText As TextBox)
        Dim strSelectedText As Object
        strSelectedText = objSourceCombo.SelectedItem
        If strSelectedText = "Left" Then
            objDestText.TextAlign = HorizontalAlignment.Left
        ElseIf strSelectedText = "Middle" Then
            objDestText.TextAlign = HorizontalAlignment.Center
        ElseIf strSelectedText = "Right" Then
            objDestText.TextAlign = HorizontalAlignment.Right
        End If
    End Sub

    Private Sub cboAlignmentItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlignmentItem.SelectedIndexChanged
        subSetAlignment(cboAlignmentItem, txtSampleItemNo)
    End Sub

    Private Sub cboAlignmentPrice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlignmentPrice.SelectedIndexChanged
        subSetAlignment(cboAlignmentPrice, txtSamplePrice)
    End Sub

    Private Sub cboAlignmentName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAlignmentName.SelectedIndexChanged
        subSetAlignment(cboAlignmentName, txtSampleItemName)
    End Sub

    Private Sub txtCurrencyPrefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrencyPrefix.TextChanged
        ' Previews the currency prefix on a fixed sample amount, so a prefix of "$" shows
        ' "$12.50".
        txtSamplePrice.Text = txtCurrencyPrefix.Text & "12.50"
    End Sub

    Private Sub cmdSkuLu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSkuLu.Click
        On Error GoTo L0
        Dim objSku As clsProduct

        ' When fnSkuLookup returns Nothing the edit fields are left as they are; otherwise the
        ' chosen product fills them.
        objSku = fnSkuLookup("")
        If Not objSku Is Nothing Then
            subShowSku(objSku)
            txtLabelQty.Focus()
        End If
        Exit Sub
L0:
        ' Any runtime error in the lookup or display jumps here and is reported through frmError
        ' rather than being raised.
        frmError.showForm()
    End Sub
    Private Sub subShowSku(ByVal objSku As clsProduct)
        txtDescription.Text = objSku.longDesc
        txtSku.Text = objSku.SkuNo
        txtBarcode.Text = objSku.Barcode
        ' Every product picked starts with a label quantity of 10, which the user can then change.
        txtLabelQty.Text = 10
    End Sub
    Private Sub txtSku_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSku.LostFocus
        On Error GoTo L0
        Dim objSku As clsProduct = Nothing

        ' fnValidateSku must fill objSku when it returns an empty string, because subShowSku reads
        ' that object straight away.
        If fnValidateSku(Trim(txtSku.Text), objSku, False, True) = "" Then
            subShowSku(objSku)
            txtLabelQty.Focus()
        Else
            txtDescription.Text = ""
            txtLabelQty.Text = 0
            ' On failure the description is cleared and the quantity set to 0. The SKU text is
            ' selected so the next keystroke replaces it.
            txtSku.SelectAll()
        End If
        Exit Sub
L0:
        frmError.showForm()
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If Not fnValidateEditRegion() Then
            Exit Sub
        End If
        subUpsertGrid()
        txtSku.Focus()
        ' Clearing the selection after an upsert keeps the grid from showing a highlighted row
        ' while the user enters the next SKU.
        If grdItems.SelectedRows.Count > 0 Then
            grdItems.SelectedRows(0).Selected = False
        End If

    End Sub

    Private Sub subUpsertGrid()
        Dim blnFound As Boolean = False
        Dim intRow As Integer
        ' Searches for an existing row with the same item number, so adding a SKU twice replaces
        ' its row instead of duplicating it. CInt depends on fnValidateEditRegion having already
        ' passed.
        For intRow = 0 To grdItems.RowCount - 1
            If grdItems(colItemNo.Index, intRow).Value = CInt(txtSku.Text) Then
                blnFound = True
                Exit For
            End If
        Next
        ' If no row matched, the loop leaves intRow equal to RowCount and it is replaced by the
        ' index of the new row. With 3 rows and no match, Rows.Add returns 2... in fact it returns
        ' index 3.
        If Not blnFound Then
            intRow = grdItems.Rows.Add
        End If

        grdItems(colItemNo.Index, intRow).Value = txtSku.Text
        grdItems(colName.Index, intRow).Value = txtDescription.Text
        grdItems(colBarcode.Index, intRow).Value = txtBarcode.Text
        grdItems(colQty.Index, intRow).Value = txtLabelQty.Text
    End Sub

    Private Function fnValidateEditRegion() As Boolean
        Dim strMessage As String = ""
        Dim strResult As String
        Dim strLabelQty As String = ""
        Dim objSku As clsProduct = Nothing

        ' Every check runs and adds its message, so the user sees all problems at once. Focus
        ' moves only on the first failure, because strMessage is still empty at that point.
        strResult = fnValidateSku(txtSku.Text, objSku, False, False)
        If Not strResult = "" Then
            If strMessage = "" Then txtSku.Focus()
            strMessage &= vbCrLf & strResult
        End If

        If txtBarcode.Text.Trim = "" Then
            If strMessage = "" Then txtSku.Focus()
            strMessage &= vbCrLf & "Barcode is not setup for this item. Please add barcode in Item Master before printing barcode."
        End If

        strResult = fnValidateNumeric(txtLabelQty.Text, strLabelQty, "0", "Label Qty", False, False)
        If Not strResult = "" Then
            If strMessage = "" Then txtLabelQty.Focus()
            strMessage &= vbCrLf & strResult
        ElseIf Val(strLabelQty) <= 0 Then
            If strMessage = "" Then txtLabelQty.Focus()
            strMessage &= vbCrLf & "Label Qty must be as positive value"
        End If

        If Not strMessage = "" Then
            ' The gathered messages start with a line break and are shown together as one blocking
            ' message; False stops the update.
            mesgHandler(strMessage, eMesgType.Blocking)
            Return False
        Else
            Return True
        End If

    End Function

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' An empty grid stops the print with a prompt. The grid is cleared only when
        ' fnPrintBarcode returns True.
        If grdItems.RowCount <= 0 Then
            mesgHandler("Add items for printing, then click Print", eMesgType.Blocking)
        ElseIf fnPrintBarcode() Then
            grdItems.Rows.Clear()
            txtSku.Focus()
        End If
    End Sub

    Private Function fnPrintBarcode() As Boolean
        Dim objExcel As Object

        ' Late binding starts Excel through COM, quits it, and then releases the COM reference.
        objExcel = CreateObject("excel.application")
        objExcel.Quit()
        If System.Runtime.InteropServices.Marshal.IsComObject(objExcel) Then
            System.Runtime.InteropServices.Marshal.ReleaseComObject(objExcel)
        End If

    End Function

    Private Sub txtBarcodeHeight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBarcodeHeight.LostFocus
        Dim strFormatedValue As String = ""
        ' If validation fails, the typed text is left unchanged. If it passes, the box is replaced
        ' by the value fnValidateNumeric formats with the "0.00" mask. The LostFocus handlers
        ' below follow the same pattern for the other layout fields.
        If Not fnValidateNumeric(txtBarcodeHeight.Text, strFormatedValue, "0.00", "Barcode Height", False, True) = "" Then
        Else
            txtBarcodeHeight.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtTextHeight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextHeight.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtTextHeight.Text, strFormatedValue, "0.00", "Text Height", False, True) = "" Then
        Else
            txtTextHeight.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtTextWidth_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTextWidth.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtTextWidth.Text, strFormatedValue, "0.00", "Text Width", False, True) = "" Then
        Else
            txtTextWidth.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtGapSideBySide_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGapSideBySide.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtGapSideBySide.Text, strFormatedValue, "0.00", "Gap Side By Side", False, True) = "" Then
        Else
            txtGapSideBySide.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtGapVertical_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGapVertical.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtGapVertical.Text, strFormatedValue, "0.00", "Gap Vertical", False, True) = "" Then
        Else
            txtGapVertical.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtMarginTop_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarginTop.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtMarginTop.Text, strFormatedValue, "0.00", "Margin Top", False, True) = "" Then
        Else
            txtMarginTop.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtMarginBottom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarginBottom.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtMarginBottom.Text, strFormatedValue, "0.00", "Margin Bottom", False, True) = "" Then
        Else
            txtMarginBottom.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtMarginLeft_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarginLeft.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtMarginLeft.Text, strFormatedValue, "0.00", "Margin Left", False, True) = "" Then
        Else
            txtMarginLeft.Text = strFormatedValue
        End If
    End Sub

    Private Sub txtMarginRight_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMarginRight.LostFocus
        Dim strFormatedValue As String = ""
        If Not fnValidateNumeric(txtMarginRight.Text, strFormatedValue, "0.00", "Margin Right", False, True) = "" Then
        Else
            txtMarginRight.Text = strFormatedValue
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
    End Sub
    Private Function fnValidateLabelSettings() As Boolean
        Dim strMessage As String = ""
        Dim strResult As String
        Dim strLabelQty As String = ""
        strResult = ""
    End Function
End Class
