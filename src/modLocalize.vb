''' <summary>
''' Loads the message table into a module-level list once. Lookups by message ID or by label name
''' then scan that list in order, compare case-insensitively and take the first match.
''' InitLocalization must run before any lookup; otherwise the list is empty, so text lookups return
''' their fallback and LocalizeMessage returns Nothing. Each call to InitLocalization appends the
''' rows again. LocalizeContainer and LocalizeGrid apply the label lookup to control text and grid
''' column headers.
''' </summary>
Module modLocalize

    ''' <summary>
    ''' Shared by every lookup below and filled only by InitLocalization.
    ''' </summary>
    Private clnMessages As Collection = New Collection

    Public Class clsMessage
        Public ID As String
        Public Desc As String
        Public MesgType As eMesgType
        Public DefaultReply As Integer
        Public LabelName As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The integer message type is stored directly into the eMesgType field.
        ''' </summary>
        Public Sub New(ByVal v_strId As String, ByVal v_strDesc As String, ByVal v_MesgType As Integer, ByVal v_intReply As Integer, ByVal v_strLabelName As String)
            Me.ID = v_strId
            Me.Desc = v_strDesc
            Me.MesgType = v_MesgType
            Me.DefaultReply = v_intReply
            Me.LabelName = v_strLabelName
        End Sub


    End Class

    Public Sub InitLocalization()

        Dim rsMesg As ADODB.Recordset
        Dim strSQL As String
        Dim objMessage As clsMessage

        strSQL = "select mesg_id, narration, mesg_type, default_reply, lable_name  from message "
        rsMesg = getRs(strSQL, False)

        Do While Not rsMesg.EOF
            ' NzValue replaces null columns with defaults, so the constructor never receives
            ' DBNull.
            objMessage = New clsMessage(NzValue(rsMesg.Fields(0).Value, ""), NzValue(rsMesg.Fields(1).Value, ""), NzValue(rsMesg.Fields(2).Value, 0), NzValue(rsMesg.Fields(3).Value, 0), NzValue(rsMesg.Fields(4).Value, ""))
            clnMessages.Add(objMessage)
            rsMesg.MoveNext()
        Loop
        rsMesg.Close()
    End Sub

    ''' <summary>
    ''' Returns the default when the value is DBNull or Nothing, and the value itself otherwise.
    ''' </summary>
    Private Function NzValue(ByVal v_objValue As Object, ByVal v_objDefault As Object) As Object
        If IsDBNull(v_objValue) OrElse v_objValue Is Nothing Then
            Return v_objDefault
        End If
        Return v_objValue
    End Function

    ''' <summary>
    ''' Returns v_strDesc, or an empty string, when no message ID matches.
    ''' </summary>
    Public Function LocalizeID(ByVal v_strID As String, Optional ByVal v_strDesc As String = "") As String
        Dim ReturnValue As String

        ReturnValue = v_strDesc
        For Each objMessage As clsMessage In clnMessages
            If LCase(objMessage.ID) = LCase(v_strID) Then
                ReturnValue = objMessage.Desc
                Exit For
            End If
        Next

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Returns Nothing when no ID matches, so callers must check the result.
    ''' </summary>
    Public Function LocalizeMessage(ByVal v_strID As String) As clsMessage
        Dim ReturnValue As clsMessage = Nothing

        For Each objMessage As clsMessage In clnMessages
            If LCase(objMessage.ID) = LCase(v_strID) Then
                ReturnValue = objMessage
                Exit For
            End If
        Next

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Matches on LabelName rather than ID. A message whose lable_name was null was stored as an
    ''' empty string, so it matches an empty v_strLabelName.
    ''' </summary>
    Public Function LocalizeLabel(ByVal v_strLabelName As String, Optional ByVal v_strDesc As String = "") As String
        Dim ReturnValue As String

        ReturnValue = v_strDesc
        For Each objMessage As clsMessage In clnMessages
            If LCase(objMessage.LabelName) = LCase(v_strLabelName) Then
                ReturnValue = objMessage.Desc
                Exit For
            End If
        Next

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Walks the control tree depth-first, with each parent translated before its children. A
    ''' control's current Text is the fallback, so controls without a label row keep their text.
    ''' </summary>
    Public Sub LocalizeContainer(ByVal objParent As Control)
        objParent.Text = LocalizeLabel(objParent.Name, objParent.Text)

        For Each objChild As Control In objParent.Controls
            LocalizeContainer(objChild)
        Next

        Return
    End Sub

    Public Sub LocalizeGrid(ByVal objGrid As DataGridView)
        Dim i As Integer

        For i = 0 To objGrid.Columns.Count - 1
            ' Each header is looked up by the column's Name and keeps its current HeaderText when
            ' no label matches.
            objGrid.Columns.Item(i).HeaderText = LocalizeLabel(objGrid.Columns.Item(i).Name, objGrid.Columns.Item(i).HeaderText)
        Next
    End Sub

End Module
