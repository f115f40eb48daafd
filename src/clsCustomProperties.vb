''' <summary>
''' Holds a set of name=value pairs in one semicolon-separated string such as "a=1;b=2". getProperty
''' reads a value from that string, and setProperty rebuilds the string with the new value. The
''' public toBeDeleted flag lets an owner, such as a cycle count detail, mark its item for removal.
''' </summary>
Public Class clsCustomProperties
    Private strTag As String
    Public toBeDeleted As Boolean = False
    Public isStorted As Boolean = False

    Public Sub New(ByVal v_strCustomTag As String)
        Dim arrPair() As String
        Dim strItem As String

        strTag = v_strCustomTag.Trim(";"c)
        For Each strItem In strTag.Split(";"c)
            If strItem <> "" Then
                arrPair = strItem.Split("="c)
                ' Each non-empty item must contain an equals sign; an item like "a" is reported as
                ' invalid, while an item with extra equals signs passes.
                If arrPair.Length < 2 Then rvErrorHandler(ERROR_USER_DEFINED, "Property string isnt a valid string")
            End If
        Next
    End Sub

    Public Sub New()
        strTag = ""
    End Sub

    Public Function getProperty(ByVal v_strProperty As String) As String
        Dim arrPair() As String
        Dim strValue As String = Nothing
        Dim strItem As String

        For Each strItem In strTag.Split(";"c)
            arrPair = strItem.Split("="c)
            If arrPair(0) = v_strProperty Then
                ' Returns the text between the first and second equals signs of the first matching
                ' item, or Nothing if no item matches.
                strValue = arrPair(1)
                Exit For
            End If
        Next
        Return strValue
    End Function

    Public Sub setProperty(ByVal v_strProperty As String, ByVal v_strValue As String)
        Dim arrPair() As String
        Dim blnFound As Boolean
        Dim strItem As String
        Dim strNewTag As String = ""

        blnFound = False
        For Each strItem In strTag.Split(";"c)
            arrPair = strItem.Split("="c)
            If arrPair(0) = v_strProperty Then
                blnFound = True
                strNewTag = strNewTag & arrPair(0) & "=" & v_strValue & ";"
            Else
                strNewTag = strNewTag & strItem & ";"
            End If
        Next
        If Not blnFound Then
            strNewTag = strNewTag & v_strProperty & "=" & v_strValue & ";"
        End If
        ' The trim removes the leading semicolon left by an empty tag. Setting c=3 on "" builds
        ' ";c=3;" and stores "c=3", while setting c=3 on "a=1;b=2" stores "a=1;b=2;c=3".
        strTag = strNewTag.Trim(";"c)
    End Sub

    Public ReadOnly Property CustomTagString() As Object
        Get
            Return strTag
        End Get
    End Property
End Class
