''' <summary>
''' Keeps an ordered list of key and value strings for one enumeration and finds either side from
''' the other by linear search, the first match winning.
''' </summary>
Public Class clsEnumerate
    ''' <summary>
    ''' Row 0 holds keys and row 1 values, one column per entry, because ReDim Preserve can only
    ''' grow the last dimension; intIndex is the last column in use.
    ''' </summary>
    Private arrKeyValue(1, 1) As String
    Private intIndex As Integer

    Public Sub New(ByVal v_strKey As String, ByVal v_strValue As String)
        arrKeyValue(0, 0) = v_strKey
        arrKeyValue(1, 0) = v_strValue
        intIndex = 0

        ' esnuring uniqeness not needed.
    End Sub

    Public Sub Add(ByVal v_strKey As String, ByVal v_strValue As String)
        intIndex = intIndex + 1
        ReDim Preserve arrKeyValue(1, intIndex)
        arrKeyValue(0, intIndex) = v_strKey
        arrKeyValue(1, intIndex) = v_strValue
    End Sub

    Public Function getKey(ByVal v_strValue As String) As String
        getKey = ""
        Dim i As Integer

        ' get Index number and return Value
        For i = 0 To intIndex
            If arrKeyValue(1, i) = v_strValue Then
                getKey = arrKeyValue(0, i)
                Exit For
            End If
        Next

        ' No match leaves i one past intIndex, which raises the not-found error, and the result
        ' stays empty.
        If i > intIndex Then
            rvErrorHandler(ERROR_USER_DEFINED, "Key not found for value " & v_strValue)

        End If

    End Function

    Public Function getValue(ByVal v_strKey As String) As String
        getValue = ""
        Dim i As Integer

        ' get Index number and return Value
        For i = 0 To intIndex
            ' Example: after New("Y","Yes") and Add("N","No"), intIndex is 1 and getValue("N")
            ' returns No.
            If arrKeyValue(0, i) = v_strKey Then
                getValue = arrKeyValue(1, i)
                Exit For
            End If
        Next

        If i > intIndex Then
            rvErrorHandler(ERROR_USER_DEFINED, "Enum Value not found for Key " & v_strKey)
        End If


    End Function

    Public Function getKeyList() As String()
        ' Holds intIndex + 1 entries, in insertion order.
        Dim arr(intIndex) As String
        Dim i As Integer
        For i = 0 To intIndex
            arr(i) = arrKeyValue(0, i)
        Next
        Return arr
    End Function

    Public Function getValueList() As String()
        Dim arr(intIndex) As String
        Dim i As Integer
        For i = 0 To intIndex
            arr(i) = arrKeyValue(1, i)
        Next
        Return arr
    End Function

End Class
