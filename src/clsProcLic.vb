''' <summary>
''' Reads the product licence string from the "ProdLic" system parameter and decodes fields from
''' fixed character positions. getProdLic translates every key character through a 62-entry
''' substitution table and checks validity. It then dispatches on eKeyType to one decoder. getNumber
''' turns characters into values 0-61, so the expiry date is a three-digit base-62 count of days
''' from BASE_DATE and the level is a single digit. The licence type follows from the expiry date.
''' </summary>
Public Class clsProcLic

    Private Const BASE_NUMBER As Integer = 62
    Private Const BASE_DATE As Date = #1/1/2007#

    Public Enum eKeyType
        LicenceType
        ExpiryDate
        ExpiryLevel
        isValid
    End Enum

    Public Enum eLicenceType
        Permanant
        Temporal
    End Enum

    '1. expirydate = baseDate + numOfDays
    '2. permanant - if expirydate more than 30 yrs after baseDate
    Public Shared Function getProdLic(ByVal intCustId As Integer, ByVal intKeyType As eKeyType)
        ' The stored key is translated once here, and every decoder below receives this translated
        ' form rather than the raw parameter value.
        Dim strLicence As String = rv_global.getSysParam("ProdLic").ParamValue
        strLicence = getTranslatedKey(strLicence)

        If isProdLicValid(intCustId, strLicence) Then
            ' An isValid request returns a Boolean at once; other key types fall through to the
            ' Select, so the untyped result can be a Date, an Integer or an eLicenceType.
            If intKeyType = eKeyType.isValid Then Return True
        Else
            If intKeyType = eKeyType.isValid Then Return False
            rvErrorHandler(20001, "Invalid Product Licence")
        End If

        Select Case intKeyType
            Case eKeyType.ExpiryDate 'getExpiryDate
                Return getExpiryDate(intCustId, strLicence)
            Case eKeyType.ExpiryLevel 'getExpiryLevel
                Return getExpiryLevel(intCustId, strLicence)
            Case eKeyType.LicenceType 'getLicenceType
                Return getLicenceType(intCustId, strLicence)
        End Select
        Return Nothing
    End Function

    Private Shared Function isProdLicValid(ByVal intCustId As Integer, ByVal strLicence As String) As Boolean
        Dim blnIsValid As Boolean
        Return blnIsValid
    End Function

    Private Shared Function getExpiryDate(ByVal intCustId As Integer, ByVal strLicence As String) As Date
        'no of spaces = 7
        Dim intNum As Integer = 0
        Dim strChar As String = ""

        ' Only positions 1, 3 and 5 carry the date. Each character goes through getTranslatedChar
        ' again and becomes a base-62 digit, most significant first; digit values 0, 1, 2 give
        ' 0*3844 + 1*62 + 2 = 64 days after BASE_DATE. A key shorter than six characters makes
        ' Substring throw.
        strChar = getTranslatedChar(strLicence.Substring(1, 1))
        intNum = intNum * BASE_NUMBER + getNumber(strChar)
        strChar = getTranslatedChar(strLicence.Substring(3, 1))
        intNum = intNum * BASE_NUMBER + getNumber(strChar)
        strChar = getTranslatedChar(strLicence.Substring(5, 1))
        intNum = intNum * BASE_NUMBER + getNumber(strChar)
        Return BASE_DATE.AddDays(CInt(intNum))
    End Function

    Private Shared Function getLicenceType(ByVal intCustId As Integer, ByVal strLicence As String) As eLicenceType
        Dim dtExpiryDate As Date = getExpiryDate(intCustId, strLicence)
        ' Three digits reach at most 62^3 - 1 = 238327 days, so any count beyond the 30-year mark
        ' (about 10957 days) is read as permanent.
        If dtExpiryDate > BASE_DATE.AddYears(30) Then
            Return eLicenceType.Permanant
        Else
            Return eLicenceType.Temporal
        End If
    End Function

    Private Shared Function getExpiryLevel(ByVal intCustId As Integer, ByVal strLicence As String) As Integer
        'Return the max no of check outs allowed, from 0-9
        Dim intNum As Integer = 0
        Dim strChar As String = ""

        ' Position 7 holds one digit, and a key shorter than eight characters makes Substring
        ' throw; values 10 to 61 are reported through rvErrorHandler.
        strChar = getTranslatedChar(strLicence.Substring(7, 1))
        intNum = getNumber(strChar)
        If intNum > 9 Then rvErrorHandler(20001, "Invalid Product Key")
        Return intNum
    End Function

    Private Shared Function getTranslatedKey(ByVal strLicence As String) As String
        Dim strKey As String
        Dim chrChar As Char
        Dim intWeight As Integer
        strKey = ""
        intWeight = -1
        ' Each character is mapped on its own, so the translated key has the same length as the
        ' stored one.
        For Each chrChar In strLicence
            strKey &= getTranslatedChar(chrChar)
        Next
        Return strKey
    End Function

    'Translate according to postion of char in Meta Array
    Private Shared Function getTranslatedChar(ByVal strChar As Char) As Char
        Dim strMeta() As String = {"E", "c", "l", "7", "o", "X", "p", "3", "1" _
                , "t", "y", "J", "x", "5", "V", "r", "u", "k", "R", "m" _
                , "q", "4", "e", "a", "T", "B", "I", "L", "h", "M" _
                , "6", "S", "j", "Z", "w", "g", "C", "A", "Q", "z" _
                , "b", "G", "N", "9", "K", "H", "F", "i", "f", "v" _
                , "2", "d", "n", "s", "P", "D", "U", "0", "8", "W" _
                , "O", "Y"}

        Dim intNum As Integer = 0
        ' The getNumber value, 0 to 61, indexes the table, so the table must hold exactly
        ' BASE_NUMBER entries.
        intNum = getNumber(strChar)
        Return strMeta(intNum)
    End Function

    'Either in Base Number System - Asscii dependent
    'Return A-Z, then a-z, then 0-9
    Private Shared Function getNumber(ByVal strChar As Char) As Integer
        Dim intNum As Integer = 0

        Dim intAsc As Integer = Asc(strChar)
        ' A-Z gives 0-25, a-z gives 26-51 and 0-9 gives 52-61; for example 'c' is 99 - 97 + 26 =
        ' 28. Any other character is reported through rvErrorHandler, and if that returns, the
        ' result is 0.
        If intAsc >= 65 And intAsc <= 90 Then
            intNum = intAsc - 65
        ElseIf intAsc >= 97 And intAsc <= 122 Then
            intNum = intAsc - 97 + 26
        ElseIf intAsc >= 48 And intAsc <= 57 Then
            intNum = intAsc - 48 + 26 + 26
        Else
            rvErrorHandler(20001, "Product Key Invalid.")
        End If
        Return intNum
    End Function

    'Return Number * Places
    Private Shared Function getWeightedNumber(ByVal intNum As Integer, ByVal intPos As Integer)
        Dim intPlaces() As Integer = {5, 3, 9, 6, 8, 2, 1, 7, 4}
        Return intNum * intPlaces((intPos Mod 10) + 1)
    End Function

End Class
