''' <summary>
''' Each instance is one field of a generated report form. It is configured through its public
''' fields, then ShowFilter either builds new controls on objParentForm (a label with a text box or
''' combo, a check box, or a date lookup) or moves and shows a panel the form already has. After
''' that, getValue, getText and getValueDesc read what the user entered, setValue writes it back,
''' getError validates it, and getFilterClause turns the value into a query condition. setTabOrder
''' and setFocus manage keyboard order, and WriteToExcel copies the label and value to a worksheet.
''' The private control fields are filled only by ShowFilter, so for text, combo, check box and date
''' filters every later call needs ShowFilter to have run. Non-date lookups read and write the
''' parent form's own controls, so two filters with the same lookup kind share one set of boxes.
''' </summary>
Public Class clsReportFilter
    ''' <summary>
    ''' Picks how a filter is drawn and read. ctlForm, ctlGrid and ctlSortFrame only size or place
    ''' parts of the parent form and are not inputs, so getValue returns "" for them through its
    ''' Case Else. Only ctlLookup uses intLookup to choose a panel.
    ''' </summary>
    Public Enum eFilterType
        ctlForm = 0
        ctlTextBox = 1
        ctlNumTextBox = 2
        ctlCombo = 3
        ctlEnumCombo = 4
        ctlCheckBox = 5
        ctlLookup = 6
        ctlGrid = -1
        SysVariable = 7
        ctlSortFrame = -2
        ' Kinds that no report definition uses.
        DateRange = 101
        ''' <summary>
        ''' No method in this class has a branch for the kinds from 101 upward. For them ShowFilter
        ''' draws nothing, and getValue returns "" through Case Else.
        ''' </summary>
        SelectNto1 = 102
        SelectOne = 103
        SelectSet = 104
        Button = 105
        Text = 106
    End Enum
    ''' <summary>
    ''' Selects which lookup panel a ctlLookup filter uses. The same intLookup field also holds the
    ''' enumeration number for ctlEnumCombo and an eSysVariable number for SysVariable, so its
    ''' meaning depends on intFilterType.
    ''' </summary>
    Public Enum eLookup
        PartyLookup = 1
        SkuLookup = 2
        AccountCodeLookup = 3
        ReasonLookup = 4
        DeptLookup = 5
        DiscountLookup = 6
        PromoLookup = 7
        RegisterLookup = 8
        DateLookup = 9
        SkuTranLookup = 10
    End Enum
    ''' <summary>
    ''' getValue compares these against intLookup when the type is SysVariable. The numbers overlap
    ''' eLookup: 3 means CurStore here but AccountCodeLookup for a lookup filter, so for intLookup =
    ''' 3 getValue returns rv_global.CurStoreId.
    ''' </summary>
    Public Enum eSysVariable
        CurUser = 1
        CurPos = 2
        CurStore = 3
        CurWh = 4
    End Enum
    ''' <summary>
    ''' Horizontal distance from a label back to its input. With intPosX = 200 the input sits at x
    ''' 200 and its label at x 110. The date lookup's left edge is placed at that same x, because
    ''' the date lookup shows its own label.
    ''' </summary>
    Public Const LABEL_OFFSET = 90
    ''' <summary>
    ''' The check box value travels as these exact strings. ShowFilter and setValue check only for
    ''' STR_TRUE, so any other text, including "", leaves the box unchecked.
    ''' </summary>
    Private Const STR_TRUE As String = "True"
    Private Const STR_FALSE As String = "False"
    ''' <summary>
    ''' Always added as item 0 of every combo and selected first. getValue maps it to "", so an
    ''' untouched combo adds no filter condition. A data item spelled "All" in strDefaultData would
    ''' be treated the same way.
    ''' </summary>
    Public Const STR_ALL As String = "All"
    ''' <summary>
    ''' Must be set before ShowFilter. Most branches reach named controls on this form, and a
    ''' Nothing value fails on first use.
    ''' </summary>
    Public objParentForm As frmGenReport = Nothing
    ''' <summary>
    ''' strFieldName is used as label text, check box caption, form title, error message prefix and
    ''' Excel label. strFilterClause is a template whose "%1" markers getFilterClause replaces with
    ''' the value.
    ''' </summary>
    Public strFieldName, strFilterClause As String
    Public intFilterType As eFilterType
    ''' <summary>
    ''' Position of the input control on the parent form. Labels are drawn LABEL_OFFSET to the left
    ''' of it.
    ''' </summary>
    Public intPosX, intPosY As Integer
    ''' <summary>
    ''' For the form and text boxes, a value of 0 or less keeps the current size. Grid and sort
    ''' frame take both values unconditionally, even 0. A positive height turns a text box
    ''' multiline. A date lookup uses a positive width only as a signal to call Squeeze.
    ''' </summary>
    Public intHeight, intWidth As Integer
    ''' <summary>
    ''' Read differently per kind. It is the starting text for text boxes, a "|"-separated item list
    ''' for ctlCombo, "True" to pre-check a check box, and a date string for the date lookup. Other
    ''' kinds ignore it.
    ''' </summary>
    Public strDefaultData As String
    Public intLookup As eLookup
    ''' <summary>
    ''' Read only by getError, where it makes an empty text box an error and is passed inverted to
    ''' each lookup validator.
    ''' </summary>
    Public isMandatory As Boolean

    ''' <summary>
    ''' Neither tag is read or written anywhere in this class.
    ''' </summary>
    Public TagName As String
    Public DrillDownTag As String

    ''' <summary>
    ''' These stay Nothing unless ShowFilter creates them for the matching kind. objLabel exists
    ''' only for text and combo filters, which is why setTabOrder touches it only for those kinds.
    ''' </summary>
    Private objLabel As Label
    Private objTextBox As System.Windows.Forms.TextBox
    Private objComboBox As System.Windows.Forms.ComboBox
    Private objCheckBox As System.Windows.Forms.CheckBox
    Private objFrame As System.Windows.Forms.GroupBox
    Private objDateLookup As DateLookup
    ''' <summary>
    ''' Kept after ShowFilter so that getValue can turn the chosen display text into a key and
    ''' setValue can turn a key back into display text.
    ''' </summary>
    Private objEnumerate As clsEnumerate
    ''' <summary>
    ''' Call once per filter, after all fields are set. A second call adds another set of controls,
    ''' and the private fields then refer only to the newest one.
    ''' </summary>
    Public Sub ShowFilter()
        Select Case intFilterType
            ' The form itself gets no position, only an optional size. Its caption, title label
            ' and status text all take the field name.
            Case eFilterType.ctlForm
                If intWidth > 0 Then objParentForm.Width = intWidth
                If intHeight > 0 Then objParentForm.Height = intHeight
                objParentForm.Text = strFieldName
                objParentForm.lblTitle.Text = strFieldName
                objParentForm.tssInfo.Text = strFieldName
            Case eFilterType.ctlGrid
                objParentForm.grdResult.Width = intWidth
                objParentForm.grdResult.Height = intHeight
                objParentForm.grdResult.Location = New System.Drawing.Point(intPosX, intPosY)
            Case eFilterType.ctlSortFrame
                objParentForm.fraSortKeys.Location = New System.Drawing.Point(intPosX, intPosY)
                objParentForm.fraSortKeys.Width = intWidth
                objParentForm.fraSortKeys.Height = intHeight
            Case eFilterType.ctlTextBox
                subShowLabel()
                ' The label is added before the text box for both text kinds, so the pair shares
                ' one field name and one vertical position.
                objTextBox = New TextBox
                objTextBox.Text = strDefaultData
                ' Any positive height makes the box multiline with Enter accepted. Without that,
                ' WinForms would keep a single-line box at its font height.
                If intHeight > 0 Then
                    objTextBox.Height = intHeight
                    objTextBox.Multiline = True
                    objTextBox.AcceptsReturn = True
                End If
                If intWidth > 0 Then
                    objTextBox.Width = intWidth
                End If
                objTextBox.Location = New System.Drawing.Point(intPosX, intPosY)
                objParentForm.Controls.Add(objTextBox)
            ' Same as ctlTextBox, but right-aligned and never multiline. Whether the text is
            ' numeric is checked only later, in getError.
            Case eFilterType.ctlNumTextBox
                subShowLabel()
                objTextBox = New TextBox
                objTextBox.Text = strDefaultData
                If intWidth > 0 Then
                    objTextBox.Width = intWidth
                End If
                objTextBox.Location = New System.Drawing.Point(intPosX, intPosY)
                objTextBox.TextAlign = HorizontalAlignment.Right
                objParentForm.Controls.Add(objTextBox)
            Case eFilterType.ctlCombo
                subShowLabel()
                objComboBox = New ComboBox
                objComboBox.Location = New System.Drawing.Point(intPosX, intPosY)
                ' DropDownList lets the user choose only listed items. With strDefaultData = "A|B"
                ' the items are All, A, B, and index 0 (All) is selected.
                objComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                objComboBox.Items.Add(STR_ALL)
                objComboBox.Items.AddRange(Split(strDefaultData, "|"))
                objParentForm.Controls.Add(objComboBox)
                objComboBox.SelectedIndex = 0
            Case eFilterType.ctlEnumCombo
                subShowLabel()
                objComboBox = New ComboBox
                objComboBox.Location = New System.Drawing.Point(intPosX, intPosY)
                objComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ' The item list comes from rv_global by the number in intLookup. "All" is placed
                ' ahead of those values, so item indexes are shifted by one against getValueList.
                objEnumerate = rv_global.getEnumerate(intLookup)
                objComboBox.Items.Add(STR_ALL)
                objComboBox.Items.AddRange(objEnumerate.getValueList)
                objParentForm.Controls.Add(objComboBox)
                objComboBox.SelectedIndex = 0
            Case eFilterType.ctlCheckBox
                ' No separate label is made. The caption carries the field name, which is why
                ' setTabOrder uses one index for this kind.
                objCheckBox = New CheckBox
                objCheckBox.Location = New System.Drawing.Point(intPosX, intPosY)
                objCheckBox.Text = strFieldName
                If strDefaultData = STR_TRUE Then objCheckBox.Checked = True
                objParentForm.Controls.Add(objCheckBox)
            Case eFilterType.ctlLookup
                ' Every lookup except the date one is a frame already on the parent form, moved to
                ' the position and made visible with its caption set. Only the date lookup is a
                ' new control.
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        objParentForm.fraAcctCodeLu.Visible = True
                        objParentForm.fraAcctCodeLu.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.lblAcctCode.Text = strFieldName
                    Case eLookup.DateLookup
                        objDateLookup = New DateLookup
                        ' Shifted left by LABEL_OFFSET so the date control lines up with the
                        ' labels of other filters in the same column.
                        objDateLookup.Location = New System.Drawing.Point(intPosX - LABEL_OFFSET, intPosY)
                        ' IsDate guards CDate. A default that cannot be parsed leaves the
                        ' control's initial value, which getValue treats as empty if it is
                        ' Date.MinValue.
                        If IsDate(strDefaultData) Then objDateLookup.Value = CDate(strDefaultData)
                        objDateLookup.Label = strFieldName
                        If intWidth > 0 Then
                            objDateLookup.Squeeze()
                        End If
                        objParentForm.Controls.Add(objDateLookup)
                    Case eLookup.DeptLookup
                        objParentForm.fraDeptLu.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraDeptLu.Visible = True
                        objParentForm.lblDept.Text = strFieldName
                    Case eLookup.DiscountLookup
                        objParentForm.fraDiscountLu.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraDiscountLu.Visible = True
                        objParentForm.lblDiscountId.Text = strFieldName
                    Case eLookup.PartyLookup
                        objParentForm.fraPartyLookup.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraPartyLookup.Visible = True
                        objParentForm.lblPartyId.Text = strFieldName
                    Case eLookup.PromoLookup
                        objParentForm.fraPromotionLu.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraPromotionLu.Visible = True
                        objParentForm.lblPromotion.Text = strFieldName
                    Case eLookup.ReasonLookup
                        objParentForm.fraReasonLu.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraReasonLu.Visible = True
                        objParentForm.lblReason.Text = strFieldName
                    Case eLookup.RegisterLookup
                        objParentForm.fraRegisterLookup.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraRegisterLookup.Visible = True
                        objParentForm.lblRegister.Text = strFieldName
                    Case eLookup.SkuLookup
                        objParentForm.fraSkuLookup.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraSkuLookup.Visible = True
                        objParentForm.lblSku.Text = strFieldName
                    Case eLookup.SkuTranLookup
                        objParentForm.fraInvTran.Location = New System.Drawing.Point(intPosX, intPosY)
                        objParentForm.fraInvTran.Visible = True
                        objParentForm.lblInvTranNo.Text = strFieldName
                End Select
            ' Nothing is drawn. The value comes from the session in rv_global when getValue is
            ' called.
            Case eFilterType.SysVariable
                '----- (Do nothing now)
        End Select
    End Sub
    ''' <summary>
    ''' Shared by the text and combo kinds. AutoSize lets the label grow rightward from intPosX -
    ''' LABEL_OFFSET to fit strFieldName.
    ''' </summary>
    Private Sub subShowLabel()
        objLabel = New Label
        objLabel.Text = strFieldName
        objLabel.Location = New System.Drawing.Point(intPosX - LABEL_OFFSET, intPosY)
        objLabel.AutoSize = True
        objParentForm.Controls.Add(objLabel)
    End Sub
    ''' <summary>
    ''' Returns the raw value that getFilterClause inserts, with "" meaning no condition. Text boxes
    ''' return their text untrimmed. A check box always returns "True" or "False", never "". Combos
    ''' return "" for All. Lookups read the code boxes on the parent form. Layout kinds return "".
    ''' </summary>
    Public Function getValue() As String
        Dim strTemp As String = ""
        Select Case intFilterType
            Case eFilterType.ctlTextBox
                strTemp = objTextBox.Text
            Case eFilterType.ctlNumTextBox
                strTemp = objTextBox.Text
            Case eFilterType.ctlCheckBox
                If objCheckBox.Checked Then
                    strTemp = STR_TRUE
                Else
                    strTemp = STR_FALSE
                End If
            Case eFilterType.ctlCombo
                ' Selecting "All" maps to "" so the filter is dropped. Any other item is returned
                ' as shown.
                If objComboBox.SelectedItem = STR_ALL Then
                    strTemp = ""
                Else
                    strTemp = CStr(objComboBox.SelectedItem)
                End If
            Case eFilterType.ctlEnumCombo
                If objComboBox.SelectedItem = STR_ALL Then
                    strTemp = ""
                Else
                    ' An enum combo shows display text, but the key stored for that text is what
                    ' goes into the query.
                    strTemp = objEnumerate.getKey(CStr(objComboBox.SelectedItem))
                End If
            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        strTemp = objParentForm.txtAcctCode.Text
                    Case eLookup.DateLookup
                        ' Date.MinValue is the marker for no date chosen. Any real date is
                        ' formatted with rv_global.DateFormat, not the display format used in
                        ' WriteToExcel.
                        If objDateLookup.Value = Date.MinValue Then
                            strTemp = ""
                        Else
                            strTemp = Format(objDateLookup.Value, rv_global.DateFormat)
                        End If
                    Case eLookup.DeptLookup
                        strTemp = objParentForm.txtDept.Text
                    Case eLookup.DiscountLookup
                        strTemp = objParentForm.txtDiscountId.Text
                    Case eLookup.PartyLookup
                        strTemp = objParentForm.txtPartyId.Text
                    Case eLookup.PromoLookup
                        strTemp = objParentForm.txtPromoId.Text
                    Case eLookup.ReasonLookup
                        strTemp = objParentForm.txtReason.Text
                    Case eLookup.RegisterLookup
                        strTemp = objParentForm.txtRegisterId.Text
                    Case eLookup.SkuLookup
                        strTemp = objParentForm.txtSku.Text
                    Case eLookup.SkuTranLookup
                        strTemp = objParentForm.txtInvTran.Text
                End Select
            Case eFilterType.SysVariable
                ' intLookup is compared against eSysVariable values here, so CurUser = 1 matches a
                ' field set to PartyLookup's number.
                Select Case intLookup
                    Case eSysVariable.CurUser
                        strTemp = rv_global.CurUserId
                    Case eSysVariable.CurPos
                        strTemp = rv_global.CurPosId
                    Case eSysVariable.CurStore
                        strTemp = rv_global.CurStoreId
                    Case eSysVariable.CurWh
                        strTemp = rv_global.CurWhId
                End Select
            Case Else
                strTemp = ""
        End Select
        Return strTemp
    End Function
    ''' <summary>
    ''' Reverse of getValue for input kinds. Passing "" to a combo does not select "All", because ""
    ''' is not one of its items. Layout kinds and SysVariable ignore the value.
    ''' </summary>
    Public Sub setValue(ByVal v_strValue As String)
        Select Case intFilterType
            Case eFilterType.ctlTextBox
                objTextBox.Text = v_strValue
            Case eFilterType.ctlNumTextBox
                objTextBox.Text = v_strValue
            Case eFilterType.ctlCheckBox
                If v_strValue = STR_TRUE Then
                    objCheckBox.Checked = True
                Else
                    objCheckBox.Checked = False
                End If
            Case eFilterType.ctlCombo
                objComboBox.SelectedItem = v_strValue
            Case eFilterType.ctlEnumCombo
                ' The key is turned back into display text before selecting, mirroring getKey in
                ' getValue.
                objComboBox.SelectedItem = objEnumerate.getValue(v_strValue)
            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        objParentForm.txtAcctCode.Text = v_strValue
                        ' After the code is written, the form's LostFocus handler is called
                        ' directly with Nothing for sender and event args. The form then runs the
                        ' same handling as when the user leaves the box, so the handlers must
                        ' accept Nothing.
                        objParentForm.txtAcctCode_LostFocus(Nothing, Nothing)
                    Case eLookup.DateLookup
                        ' Writes the date control's text box, not its Value, and calls no handler.
                        ' getText reads this same text box, while getValue reads Value.
                        objDateLookup.txtDate.Text = v_strValue
                    Case eLookup.DeptLookup
                        objParentForm.txtDept.Text = v_strValue
                        objParentForm.txtDept_LostFocus(Nothing, Nothing)
                    Case eLookup.DiscountLookup
                        objParentForm.txtDiscountId.Text = v_strValue
                        objParentForm.txtDiscountId_LostFocus(Nothing, Nothing)
                    Case eLookup.PartyLookup
                        objParentForm.txtPartyId.Text = v_strValue
                        objParentForm.txtPartyId_LostFocus(Nothing, Nothing)
                    Case eLookup.PromoLookup
                        objParentForm.txtPromoId.Text = v_strValue
                        objParentForm.txtPromoId_LostFocus(Nothing, Nothing)
                    Case eLookup.ReasonLookup
                        objParentForm.txtReason.Text = v_strValue
                        objParentForm.txtReason_LostFocus(Nothing, Nothing)
                    Case eLookup.RegisterLookup
                        objParentForm.txtRegisterId.Text = v_strValue
                        objParentForm.txtRegisterId_LostFocus(Nothing, Nothing)
                    Case eLookup.SkuLookup
                        objParentForm.txtSku.Text = v_strValue
                        objParentForm.txtSku_LostFocus(Nothing, Nothing)
                    Case eLookup.SkuTranLookup
                        objParentForm.txtInvTran.Text = v_strValue
                        objParentForm.txtInvTran_LostFocus(Nothing, Nothing)
                End Select
            Case eFilterType.SysVariable
                '----- (nothing to do now)
        End Select
    End Sub
    ''' <summary>
    ''' Only the date lookup differs. It returns the text exactly as typed, so an entry that is not
    ''' a valid date still comes back, whereas getValue reports the parsed Value. Every other kind
    ''' returns getValue.
    ''' </summary>
    Public Function getText() As String
        If intFilterType = eFilterType.ctlLookup And intLookup = eLookup.DateLookup Then
            Return objDateLookup.txtDate.Text
        Else
            Return getValue()
        End If
    End Function
    ''' <summary>
    ''' Only non-date lookups have a description. It is read from the matching description box on
    ''' the parent form, and every other kind returns "".
    ''' </summary>
    Public Function getValueDesc() As String
        Dim strTemp As String = ""
        Select Case intFilterType
            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        strTemp = objParentForm.txtAcctDesc.Text
                    Case eLookup.DeptLookup
                        strTemp = objParentForm.txtDeptDesc.Text
                    Case eLookup.DiscountLookup
                        strTemp = objParentForm.txtDiscountDesc.Text
                    Case eLookup.PartyLookup
                        strTemp = objParentForm.txtPartyName.Text
                    Case eLookup.PromoLookup
                        strTemp = objParentForm.txtPromoDesc.Text
                    Case eLookup.ReasonLookup
                        strTemp = objParentForm.txtReasonDesc.Text
                    Case eLookup.RegisterLookup
                        strTemp = objParentForm.txtRegisterDesc.Text
                    Case eLookup.SkuLookup
                        strTemp = objParentForm.txtSkuDesc.Text
                    Case eLookup.SkuTranLookup
                        strTemp = objParentForm.txtInvTranDesc.Text
                End Select
        End Select
        Return strTemp
    End Function
    ''' <summary>
    ''' An empty value yields "" rather than a clause, so callers must skip empty results when
    ''' joining conditions. With strFilterClause "Dept = %1" and value "D01", every "%1" is replaced
    ''' by DBS("D01"). A check box is never empty, so it always yields a clause.
    ''' </summary>
    Public Function getFilterClause() As String
        Dim strTemp As String
        strTemp = getValue()
        If strTemp <> "" Then
            Return Replace(strFilterClause, "%1", DBS(strTemp))
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Returns "" when the entry is valid, otherwise a message. Check box and combo kinds never
    ''' fail, and layout kinds are not checked. The typed locals below are passed only as arguments
    ''' to the validators and are not read afterwards.
    ''' </summary>
    Public Function getError() As String
        Dim strTemp As String = ""
        Dim v_objAcct As AccountMaster = Nothing
        Dim v_datDate As Date = Nothing
        Dim v_objDept As clsDepartment = Nothing
        Dim v_objDiscount As clsDiscount = Nothing
        Dim v_objParty As clsParty = Nothing
        Dim v_objProm As clsMasterProm = Nothing
        Dim v_objReason As clsReason = Nothing
        Dim v_objReg As clsRegister = Nothing
        Dim v_objProd As clsProduct = Nothing
        Dim v_objSkuTran As clsSkuTransaction = Nothing
        Select Case intFilterType
            Case eFilterType.ctlTextBox
                ' Trim makes whitespace-only text count as empty. An optional text box is never an
                ' error.
                If isMandatory And objTextBox.Text.Trim = "" Then
                    strTemp = strFieldName & " is mandatory."
                End If
            Case eFilterType.ctlNumTextBox
                ' A non-empty entry must pass IsNumeric: "12.5" passes and "abc" fails. Empty text
                ' is an error only when isMandatory.
                If Trim(objTextBox.Text) <> "" Then
                    If Not IsNumeric(objTextBox.Text) Then
                        strTemp = strFieldName & " must be numeric "
                    End If
                ElseIf isMandatory Then
                    strTemp = strFieldName & " is mandatory."
                End If
            Case eFilterType.ctlCheckBox

            Case eFilterType.ctlCombo

            Case eFilterType.ctlEnumCombo

            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        ' Each validator gets the typed text and Not isMandatory, so mandatory and
                        ' optional filters differ only in that flag.
                        strTemp = fnValidateAcctCode(objParentForm.txtAcctCode.Text, v_objAcct, Not isMandatory)
                    Case eLookup.DateLookup
                        strTemp = fnValidateDate(objDateLookup.txtDate.Text, v_datDate, Not isMandatory, , strFieldName)
                    Case eLookup.DeptLookup
                        strTemp = fnValidateDept(objParentForm.txtDept.Text, v_objDept, Not isMandatory)
                    Case eLookup.DiscountLookup
                        ' The discount check is the only lookup check given a length limit, fixed
                        ' here at 15.
                        Dim c_intMaxLength As Integer = 15
                        strTemp = fnValidateDiscountCode(objParentForm.txtDiscountId.Text, v_objDiscount, c_intMaxLength, Not isMandatory)
                    Case eLookup.PartyLookup
                        ' The party check is also given clsParty.ePartyType.Other.
                        strTemp = fnValidateParty(objParentForm.txtPartyId.Text, v_objParty, Not isMandatory, , clsParty.ePartyType.Other)
                    Case eLookup.PromoLookup
                        strTemp = fnValidatePromotion(objParentForm.txtPromoId.Text, v_objProm, Not isMandatory)
                    Case eLookup.ReasonLookup
                        strTemp = fnValidateReasonCode(objParentForm.txtReason.Text, v_objReason, Not isMandatory)
                    Case eLookup.RegisterLookup
                        strTemp = fnValidateRegister(objParentForm.txtRegisterId.Text, v_objReg, Not isMandatory)
                    Case eLookup.SkuLookup
                        strTemp = fnValidateSku(objParentForm.txtSku.Text, v_objProd, Not isMandatory)
                    Case eLookup.SkuTranLookup
                        strTemp = fnValidateSkuTran(objParentForm.txtInvTran.Text, v_objSkuTran, Not isMandatory)
                End Select
        End Select
        Return strTemp
    End Function
    ''' <summary>
    ''' Lookups focus their code text box and the date lookup focuses its whole control. Layout
    ''' kinds and SysVariable get no focus.
    ''' </summary>
    Public Sub setFocus()
        Select Case intFilterType
            Case eFilterType.ctlTextBox
                objTextBox.Focus()
            Case eFilterType.ctlNumTextBox
                objTextBox.Focus()
            Case eFilterType.ctlCheckBox
                objCheckBox.Focus()
            Case eFilterType.ctlCombo
                objComboBox.Focus()
            Case eFilterType.ctlEnumCombo
                objComboBox.Focus()
            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        objParentForm.txtAcctCode.Focus()
                    Case eLookup.DateLookup
                        objDateLookup.Focus()
                    Case eLookup.DeptLookup
                        objParentForm.txtDept.Focus()
                    Case eLookup.DiscountLookup
                        objParentForm.txtDiscountId.Focus()
                    Case eLookup.PartyLookup
                        objParentForm.txtPartyId.Focus()
                    Case eLookup.PromoLookup
                        objParentForm.txtPromoId.Focus()
                    Case eLookup.ReasonLookup
                        objParentForm.txtReason.Focus()
                    Case eLookup.RegisterLookup
                        objParentForm.txtRegisterId.Focus()
                    Case eLookup.SkuLookup
                        objParentForm.txtSku.Focus()
                    Case eLookup.SkuTranLookup
                        objParentForm.txtInvTran.Focus()
                End Select
            Case eFilterType.SysVariable
                '----- (nothing to do now)
        End Select
    End Sub
    ''' <summary>
    ''' The ByRef counter is advanced past the indexes used, so calling this for each filter in turn
    ''' numbers them in sequence. A text box starting at 5 gives label 5, box 6, and the counter
    ''' becomes 7. Form, grid and SysVariable use no index.
    ''' </summary>
    Public Sub setTabOrder(ByRef v_intTabOrder As Integer)
        Select Case intFilterType
            Case eFilterType.ctlTextBox, eFilterType.ctlNumTextBox
                objLabel.TabIndex = v_intTabOrder
                objTextBox.TabIndex = v_intTabOrder + 1
                v_intTabOrder += 2
            Case eFilterType.ctlCheckBox
                objCheckBox.TabIndex = v_intTabOrder
                v_intTabOrder += 1
            Case eFilterType.ctlCombo, eFilterType.ctlEnumCombo
                objLabel.TabIndex = v_intTabOrder
                objComboBox.TabIndex = v_intTabOrder + 1
                v_intTabOrder += 2
            Case eFilterType.ctlSortFrame
                objParentForm.fraSortKeys.TabIndex = v_intTabOrder
                v_intTabOrder += 1
            ' The whole lookup frame or date control takes one index, and the counter rises by 1
            ' even when intLookup matches no case.
            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        objParentForm.fraAcctCodeLu.TabIndex = v_intTabOrder
                    Case eLookup.DateLookup
                        objDateLookup.TabIndex = v_intTabOrder
                    Case eLookup.DeptLookup
                        objParentForm.fraDeptLu.TabIndex = v_intTabOrder
                    Case eLookup.DiscountLookup
                        objParentForm.fraDiscountLu.TabIndex = v_intTabOrder
                    Case eLookup.PartyLookup
                        objParentForm.fraPartyLookup.TabIndex = v_intTabOrder
                    Case eLookup.PromoLookup
                        objParentForm.fraPromotionLu.TabIndex = v_intTabOrder
                    Case eLookup.ReasonLookup
                        objParentForm.fraReasonLu.TabIndex = v_intTabOrder
                    Case eLookup.RegisterLookup
                        objParentForm.fraRegisterLookup.TabIndex = v_intTabOrder
                    Case eLookup.SkuLookup
                        objParentForm.fraSkuLookup.TabIndex = v_intTabOrder
                    Case eLookup.SkuTranLookup
                        objParentForm.fraInvTran.TabIndex = v_intTabOrder
                End Select
                v_intTabOrder += 1
        End Select
    End Sub
    ''' <summary>
    ''' The worksheet is late-bound as Object. The offsets pick a row and column relative to A4 for
    ''' this filter's line. SysVariable and layout kinds write nothing.
    ''' </summary>
    Public Sub WriteToExcel(ByVal v_objWorksheet As Object, ByVal intRowOffset As Integer, ByVal intColOffset As Integer)
        Dim objWorksheet As Object = v_objWorksheet
        Dim strTemp As String
        Select Case intFilterType
            Case eFilterType.ctlTextBox, eFilterType.ctlNumTextBox
                subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objTextBox.Text)
            Case eFilterType.ctlCheckBox
                If objCheckBox.Checked Then
                    strTemp = STR_TRUE
                Else
                    strTemp = STR_FALSE
                End If
                subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, strTemp)
            Case eFilterType.ctlCombo
                ' Combos write the displayed item, including "All", unlike getValue, which turns
                ' "All" into "".
                subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, CStr(objComboBox.SelectedItem))
            Case eFilterType.ctlEnumCombo
                subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, CStr(objComboBox.SelectedItem))
            Case eFilterType.ctlLookup
                Select Case intLookup
                    Case eLookup.AccountCodeLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtAcctCode.Text, objParentForm.txtAcctDesc.Text)
                    Case eLookup.DateLookup
                        If objDateLookup.Value = Date.MinValue Then
                            strTemp = ""
                        Else
                            ' Uses rv_global.DateDisplayFormat, unlike the DateFormat used for
                            ' query values in getValue.
                            strTemp = Format(objDateLookup.Value, rv_global.DateDisplayFormat)
                        End If
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, strTemp)
                    Case eLookup.DeptLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtDept.Text, objParentForm.txtDeptDesc.Text)
                    Case eLookup.DiscountLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtDiscountId.Text, objParentForm.txtDiscountDesc.Text)
                    Case eLookup.PartyLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtPartyId.Text, objParentForm.txtPartyName.Text)
                    Case eLookup.PromoLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtPromoId.Text, objParentForm.txtPromoDesc.Text)
                    Case eLookup.ReasonLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtReason.Text, objParentForm.txtReasonDesc.Text)
                    Case eLookup.RegisterLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtRegisterId.Text, objParentForm.txtRegisterDesc.Text)
                    Case eLookup.SkuLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtSku.Text, objParentForm.txtSkuDesc.Text)
                    Case eLookup.SkuTranLookup
                        subExcelWrite(objWorksheet, intRowOffset, intColOffset, strFieldName, objParentForm.txtInvTran.Text, objParentForm.txtInvTranDesc.Text)
                End Select
            Case eFilterType.SysVariable
                '----- nothing to do now
        End Select
    End Sub
    ''' <summary>
    ''' Writes the label at A4 offset by (intRowOffset, intColOffset), the value one column right
    ''' and strValue2 two columns right. With offsets (2, 0) that is A6 in bold, then B6 and C6.
    ''' </summary>
    Private Sub subExcelWrite(ByVal objWorksheet As Object, ByVal intRowOffset As Integer, ByVal intColOffset As Integer, ByVal strLabel As String, ByVal strValue1 As String, Optional ByVal strValue2 As String = "")
        objWorksheet.Range("A4").Offset(intRowOffset, intColOffset).Value = strLabel
        objWorksheet.Range("A4").Offset(intRowOffset, intColOffset).Font.Bold = True
        ' Text format "@" is set before the value is written, so non-numeric strings are stored as
        ' typed instead of being converted by Excel.
        If Not IsNumeric(strValue1) Then
            objWorksheet.Range("A4").Offset(intRowOffset, intColOffset + 1).NumberFormat = "@"
        End If
        objWorksheet.Range("A4").Offset(intRowOffset, intColOffset + 1).Value = strValue1
        objWorksheet.Range("A4").Offset(intRowOffset, intColOffset + 1).HorizontalAlignment = clsGenReport.excelConstant.Excel_XlHAlign_xlHAlignCenter
        ' The third cell is always written, even with "", so it replaces anything left there.
        objWorksheet.Range("A4").Offset(intRowOffset, intColOffset + 2).Value = strValue2
        Dim rngFirstCell As Object = objWorksheet.Range("A4")
        ' A border is drawn around the label and value cells, or around three cells when there is
        ' a description. The inner vertical lines are then removed, so each line shows as one
        ' outlined block.
        If strValue2 = "" Then
            objWorksheet.Range(rngFirstCell.Offset(intRowOffset, intColOffset), rngFirstCell.Offset(intRowOffset, intColOffset + 1)).Borders.LineStyle = clsGenReport.excelConstant.Excel_XlLineStyle_xlContinuous
            objWorksheet.Range(rngFirstCell.Offset(intRowOffset, intColOffset), rngFirstCell.Offset(intRowOffset, intColOffset + 1)).Borders.Weight = clsGenReport.excelConstant.Excel_XlBorderWeight_xlThin
            objWorksheet.Range(rngFirstCell.Offset(intRowOffset, intColOffset), rngFirstCell.Offset(intRowOffset, intColOffset + 1)).Borders(clsGenReport.excelConstant.Excel_XlBordersIndex_xlInsideVertical).LineStyle = clsGenReport.excelConstant.Excel_XlLineStyle_xlLineStyleNone
        Else
            objWorksheet.Range(rngFirstCell.Offset(intRowOffset, intColOffset), rngFirstCell.Offset(intRowOffset, intColOffset + 2)).Borders.LineStyle = clsGenReport.excelConstant.Excel_XlLineStyle_xlContinuous
            objWorksheet.Range(rngFirstCell.Offset(intRowOffset, intColOffset), rngFirstCell.Offset(intRowOffset, intColOffset + 2)).Borders.Weight = clsGenReport.excelConstant.Excel_XlBorderWeight_xlThin
            objWorksheet.Range(rngFirstCell.Offset(intRowOffset, intColOffset), rngFirstCell.Offset(intRowOffset, intColOffset + 2)).Borders(clsGenReport.excelConstant.Excel_XlBordersIndex_xlInsideVertical).LineStyle = clsGenReport.excelConstant.Excel_XlLineStyle_xlLineStyleNone
        End If
        ' Drops the reference to the late-bound cell object before returning.
        rngFirstCell = Nothing
    End Sub
End Class
