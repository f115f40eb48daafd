''' <summary>
''' Builds and manages the dynamic fields of the entry-guide form for one account code. The
''' constructor reads the field definitions into colControls. ShowControls then applies the
''' form-title and frame rows to the form, drops those rows and renders the rest onto its frame.
''' Afterwards getDataXml, setValueFromXml and Validate all work through the same collection.
''' RemoveAll clears both the frame and the collection and restores the default form size.
''' </summary>
Public Class clsEntryGuide
    Private Const TAB_INDEX_START As Integer = 20
    Private Const EG_FORM_WIDTH As Integer = 725
    Private Const EG_FORM_HEIGHT As Integer = 520
    Private intFormId As Integer

    ''' <summary>
    ''' Keyed by field_name, which getDataXml uses as the XML element name and setValueFromXml uses
    ''' to find a control.
    ''' </summary>
    Public colControls As New Collection

    Private intTabIndex As Integer
    Private objFrmEntryGuide As frmEntryGuide


    ''' <summary>
    ''' Set by ShowControls; RemoveAll does nothing until controls have been shown.
    ''' </summary>
    Private isControlsVisible As Boolean

    Public Sub New(ByVal v_intFormId As Integer)

        intFormId = v_intFormId

        ' Load Controls from table entry_guide 
        subLoadControls()

        isControlsVisible = False

    End Sub

    Public Sub RemoveAll()
        If (isControlsVisible = False) Then
            Return
        End If

        Dim i As Integer
        ' Walks backward because removing by index shifts later items; the collection ends empty,
        ' so a later ShowControls has nothing to draw.
        For i = colControls.Count To 1 Step -1
            objFrmEntryGuide.fraOthers.Controls.Remove(colControls(i).objLabel)
            objFrmEntryGuide.fraOthers.Controls.Remove(colControls(i).objControl)
            colControls.Remove(i)
        Next
        objFrmEntryGuide.Width = EG_FORM_WIDTH
        objFrmEntryGuide.Height = EG_FORM_HEIGHT
        objFrmEntryGuide.Text = "Entry Guide - Account Details Form"
        objFrmEntryGuide.fraOthers.Height = 50
        isControlsVisible = False
    End Sub

    Private Sub subLoadControls()

        Dim strSql As String, objRs As ADODB.Recordset
        Dim objControl As clsEgControl

        intFormId = intFormId
        intTabIndex = TAB_INDEX_START


        ' Get info from DB
        strSql = "select field_name, field_type, pos_x, pos_y, length, default_data, " & _
                "description, width, height, val_sql, mandatory " & _
                " from entry_guide where acct_code = " & intFormId & " order by field_no"

        ' Loop through controls
        objRs = getRs(strSql, False)
        ' An account with no rows reports an error through rvErrorHandler; the loop below then
        ' adds nothing.
        If objRs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "There are no controls for this account")
        End If

            Do While objRs.EOF = False
                objControl = New clsEgControl

                ' Update table
                objControl.Name = objRs.Fields(0).Value
                objControl.ControlType = objRs.Fields(1).Value
                objControl.pos_x = objRs.Fields(2).Value
                objControl.pos_y = objRs.Fields(3).Value
                objControl.Length = objRs.Fields(4).Value

                objControl.DataDefault = objRs.Fields(5).Value
                objControl.LongDesc = objRs.Fields(6).Value

                objControl.Width = objRs.Fields(7).Value
                objControl.Height = objRs.Fields(8).Value

                objControl.ValidateSql = objRs.Fields(9).Value

                objControl.Mandatory = False
                If objRs.Fields(10).Value = 1 Then
                    objControl.Mandatory = True
                End If


                ' Add to Colection
                colControls.Add(objControl, objControl.Name)

                'get next record
                objRs.MoveNext()
            Loop

        'close recordset
        objRs.Close()

    End Sub

    Public Sub ShowControls(ByVal v_objFrmEntryGuide As frmEntryGuide)

        objFrmEntryGuide = v_objFrmEntryGuide

        ' Resize the frame and change the text on the form to reflect the acct code
        Dim ctr As Integer
        ' Runs backward so Remove(ctr) skips nothing; the title row sets the form caption and
        ' size, the others row sizes and captions the frame, and both are removed so they are not
        ' rendered as fields.
        For ctr = colControls.Count To 1 Step -1
            Dim objControl As clsEgControl = colControls(ctr)
            Select Case objControl.ControlType
                Case enumControlType.ctlFormTitle
                    objFrmEntryGuide.Text = objControl.LongDesc
                    objFrmEntryGuide.lblTitle.Text = objControl.LongDesc
                    objFrmEntryGuide.Width = objControl.Width
                    objFrmEntryGuide.Height = objControl.Height

                    colControls.Remove(ctr)

                Case enumControlType.ctlOthers
                    objFrmEntryGuide.fraOthers.Height = objControl.Height
                    objFrmEntryGuide.fraOthers.Width = objControl.Width
                    objFrmEntryGuide.fraOthers.Text = objControl.LongDesc
                    colControls.Remove(ctr)

            End Select
        Next

        ' Render Controls on our frame
        Dim objCntrl As clsEgControl
        For Each objCntrl In colControls
            objCntrl.Renew()

            ' set Tab Index
            objCntrl.objLabel.TabIndex = intTabIndex
            ' Label and control take consecutive tab indexes from 20: the first field gets 20 and
            ' 21, the second 22 and 23; the counter is not reset between calls.
            objCntrl.objControl.tabindex = intTabIndex + 1
            intTabIndex = intTabIndex + 2

            'Add to the parents Collection
            objFrmEntryGuide.fraOthers.Controls.Add(objCntrl.objLabel)
            objFrmEntryGuide.fraOthers.Controls.Add(objCntrl.objControl)

        Next

        isControlsVisible = True
    End Sub

    Public Function getDataXml() As String

        Dim objControl As clsEgControl
        Dim stringBuilder As New System.Text.StringBuilder
        ' Fields a and b produce <root><a>va</a><b>vb</b></root> in collection order, so each
        ' field name must be a valid XML name or the writer throws.
        Dim xmlWriter = System.Xml.XmlWriter.Create(stringBuilder)

        ' open root tag
        xmlWriter.WriteStartElement("root")

        ' Loop through controls
        For Each objControl In colControls
            xmlWriter.WriteElementString(objControl.Name, objControl.Value)
        Next

        ' close root tag
        xmlWriter.WriteEndElement()

        ' flush stream
        xmlWriter.Flush()

        ' return string
        Return stringBuilder.ToString()

    End Function

    Public Sub setValueFromXml(ByVal strDataXml As String)
        Dim strName As String = ""

        'create namespace manager
        Dim nameTable As New System.Xml.NameTable
        Dim manager As New System.Xml.XmlNamespaceManager(nameTable)
        manager.AddNamespace("entryGuide", "urn:sample")

        'create parser context using namespace manager
        Dim context As New System.Xml.XmlParserContext(Nothing, manager, Nothing, System.Xml.XmlSpace.None)

        ' Parses the input as an element fragment, so it needs no XML declaration; the entryGuide
        ' prefix is registered so that fragments using it still parse.
        Dim xmlTextReader As New System.Xml.XmlTextReader(strDataXml, System.Xml.XmlNodeType.Element, context)

        Do While xmlTextReader.Read
            If xmlTextReader.IsStartElement Then
                ' Remembers the latest start tag; the next node with a value goes to the control
                ' of that name, and names missing from colControls are ignored.
                strName = xmlTextReader.Name
            ElseIf xmlTextReader.HasValue Then

                ' An empty element yields no value node, so its control keeps its current value.
                If colControls.Contains(strName) Then
                    Dim objControl As clsEgControl
                    objControl = (colControls(strName))
                    objControl.Value = xmlTextReader.Value
                End If
            End If

        Loop

    End Sub

    ''' <summary>
    ''' Joins every failing field's message, each preceded by a new line; only the first failure
    ''' gets focus because v_blnSetFocus is then cleared. An empty result means all fields passed.
    ''' </summary>
    Public Function Validate(ByVal v_blnSetFocus As Boolean) As String
        Dim strMsg As String = ""
        For Each objControl As clsEgControl In colControls
            Dim strLocMsg As String = objControl.Validate(v_blnSetFocus)
            If strLocMsg <> "" Then
                strMsg = strMsg & vbNewLine & strLocMsg
                v_blnSetFocus = False
            End If
        Next
        Return strMsg
    End Function

End Class
