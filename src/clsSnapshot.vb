' Captures a form's entered values as an XML string so that a later state of the form can be
' compared with it. subWriteElements walks the control tree recursively. Controls whose names
' start with grd are written as grids of GridRow elements, and leaf controls named with txt or cbo
' are written with their text. Other leaves are skipped, and containers become elements that wrap
' their children. Comparison is exact string equality of the XML, so any change in control order,
' names or values makes two snapshots differ.
Imports System.Xml
Imports System.Text
Public Class clsSnapShot
    Private strXmlSnapShot As String

    Public Sub New(ByVal objForm As Form)

        Dim resultStringBuilder As StringBuilder = New StringBuilder()

        Dim writer As XmlWriter = XmlWriter.Create(resultStringBuilder)

        subWriteElements(objForm, writer)
        writer.Flush()

        strXmlSnapShot = resultStringBuilder.ToString

    End Sub

    Private Sub subWriteElements(ByVal objControl As Control, ByVal objXmlWriter As XmlWriter)
        ' A grd control is cast to DataGridView and its child controls are not walked. Each cell
        ' becomes an element named after its column, inside one GridRow per row.
        If objControl.Name.StartsWith("grd") Then
            'Handle the data grid views
            Dim objGrid As DataGridView
            objGrid = objControl

            objXmlWriter.WriteStartElement(objGrid.Name)

            For intRow = 0 To objGrid.RowCount - 1
                objXmlWriter.WriteStartElement("GridRow")
                For intcolumn = 0 To objGrid.ColumnCount - 1
                    objXmlWriter.WriteElementString(objGrid.Columns(intcolumn).Name, objGrid.Item(intcolumn, intRow).Value)
                Next
                objXmlWriter.WriteEndElement()
            Next
            objXmlWriter.WriteEndElement()

        ElseIf objControl.Controls.Count = 0 Then
            ' Unnamed leaves are skipped, because an XML element needs a name.
            If objControl.Name = "" Then
                Exit Sub
            ElseIf objControl.Name.StartsWith("txt") Or objControl.Name.StartsWith("cbo") Then
                objXmlWriter.WriteElementString(objControl.Name, objControl.Text)
            End If
        Else

            ' Unnamed containers are written as Container so their nesting is kept.
            objxmlWriter.WriteStartElement(If(objControl.Name = "", "Container", objControl.Name))
            For Each obj_Ctrl As Control In objControl.Controls
                subWriteElements(obj_Ctrl, objXmlWriter)
            Next
            objxmlWriter.WriteEndElement()

        End If
    End Sub

    Public ReadOnly Property SnapshotXml() As String
        Get
            Return strXmlSnapShot
        End Get
    End Property

    Public Function isIdentical(ByVal objSnapshot As clsSnapShot) As Boolean

        If objSnapshot.SnapshotXml = strXmlSnapShot Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Serialises the form the same way the constructor does and compares the result with the
    ''' stored string.
    ''' </summary>
    Public Function isIdentical(ByVal objForm As Form) As Boolean

        Dim resultStringBuilder As StringBuilder = New StringBuilder()

        Dim writer As XmlWriter = XmlWriter.Create(resultStringBuilder)

        subWriteElements(objForm, writer)
        writer.Flush()

        Dim strSnapshot As String
        strSnapshot = resultStringBuilder.ToString()

        If strXmlSnapShot = strSnapshot Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
