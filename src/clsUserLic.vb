''' <summary>
''' Builds a machine-bound licence string from the first network interface's physical address and
''' the Windows ProductId registry value, then compares it with a supplied key. Both sources are
''' reduced to small arrays of values 0-35 by getMacAddMapped and getProdIdArrMapped. getProdKeyBase
''' turns these arrays straight into a displayable base string. isLicenceValid scrambles them with
''' getPrime multipliers and base-36 carries, picks characters in a fixed order, and appends a
''' customer-id block and a two-character checksum. When the key does not match, the status comes
''' from a trial window counted from the earliest account transaction, and every result is also
''' stored in rv_global.LicenceStatus.
''' </summary>
Public NotInheritable Class clsUserLic

#Region "Subs needed for licensing"
    ''' <summary>
    ''' Reads a registry value and returns it flattened into one string.
    ''' </summary>
    Private Shared Function getRegistryValue(ByVal strNode As String, ByVal strKey As String) As String
        Dim strValue As String = ""
        Dim strStrg As String = ""
        Dim obj As Object
        If My.Computer.Registry.GetValue(strNode, strKey, "") Is Nothing Then
            strStrg = "55274640099464323939"
        End If

        ' Enumerating the returned object joins its parts in order: the strings of a multi-string
        ' value, or the characters of a plain string, which rebuilds the text unchanged.
        For Each obj In My.Computer.Registry.GetValue(strNode, strKey, "")
            strValue = strValue & CStr(obj)
        Next obj
        strStrg = strValue

        Return strStrg
    End Function

    ''' <summary>
    ''' Returns the physical address of the first interface that GetAllNetworkInterfaces reports, as
    ''' hex digits without separators. Only that first interface is read, because the loop exits
    ''' after one pass.
    ''' </summary>
    Private Shared Function getPhysicalAddress() As String
        Dim strPhysicalAddress As String = ""

        Dim intTemp As Long = 0
        Dim strTemp As String = ""

        For Each inf As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
            Dim add As System.Net.NetworkInformation.PhysicalAddress = inf.GetPhysicalAddress
            strPhysicalAddress = strPhysicalAddress & add.ToString
            Exit For
        Next
        ' An interface with no hardware address, or no interface at all, leaves the string empty,
        ' so a fixed address is used instead and the mapping code always receives hex digits.
        If strPhysicalAddress = "" Then
            strPhysicalAddress = "0015B737CE6A"
        End If

        Return strPhysicalAddress
    End Function

    ''' <summary>
    ''' Maps a value 0-35 to one character of the 36-entry table. getIndex holds the same table in
    ''' the same order and does the reverse, so the two tables must be changed together.
    ''' </summary>
    Private Shared Function getKey(ByVal intIndex As String) As String
        Dim strTable(35) As String
        strTable(0) = "r"
        strTable(1) = "d"
        strTable(2) = "i"
        strTable(3) = "s"
        strTable(4) = "y"
        strTable(5) = "v"
        strTable(6) = "0"
        strTable(7) = "c"
        strTable(8) = "g"
        strTable(9) = "9"
        strTable(10) = "1"
        strTable(11) = "e"
        strTable(12) = "j"
        strTable(13) = "w"
        strTable(14) = "q"
        strTable(15) = "b"
        strTable(16) = "a"
        strTable(17) = "2"
        strTable(18) = "3"
        strTable(19) = "u"
        strTable(20) = "o"
        strTable(21) = "p"
        strTable(22) = "4"
        strTable(23) = "t"
        strTable(24) = "h"
        strTable(25) = "n"
        strTable(26) = "8"
        strTable(27) = "k"
        strTable(28) = "6"
        strTable(29) = "f"
        strTable(30) = "5"
        strTable(31) = "l"
        strTable(32) = "x"
        strTable(33) = "7"
        strTable(34) = "m"
        strTable(35) = "z"

        ' Callers must pass 0-35; a larger value is reported through the common error handler.
        If intIndex > 35 Then modCommon.rvErrorHandler(20001, "Index out of range for getKey")

        Return strTable(intIndex)
    End Function
    ''' <summary>
    ''' Reverse of getKey: a linear search that returns the table position of a single character.
    ''' The match is case-sensitive and the table is lowercase, so upper-case input is not found; it
    ''' is reported through the error handler and -1 is returned.
    ''' </summary>
    Private Shared Function getIndex(ByVal strKey As String) As Integer
        'Should be 0-35 or error
        Dim strTable(35) As String
        strTable(0) = "r"
        strTable(1) = "d"
        strTable(2) = "i"
        strTable(3) = "s"
        strTable(4) = "y"
        strTable(5) = "v"
        strTable(6) = "0"
        strTable(7) = "c"
        strTable(8) = "g"
        strTable(9) = "9"
        strTable(10) = "1"
        strTable(11) = "e"
        strTable(12) = "j"
        strTable(13) = "w"
        strTable(14) = "q"
        strTable(15) = "b"
        strTable(16) = "a"
        strTable(17) = "2"
        strTable(18) = "3"
        strTable(19) = "u"
        strTable(20) = "o"
        strTable(21) = "p"
        strTable(22) = "4"
        strTable(23) = "t"
        strTable(24) = "h"
        strTable(25) = "n"
        strTable(26) = "8"
        strTable(27) = "k"
        strTable(28) = "6"
        strTable(29) = "f"
        strTable(30) = "5"
        strTable(31) = "l"
        strTable(32) = "x"
        strTable(33) = "7"
        strTable(34) = "m"
        strTable(35) = "z"

        For i As Integer = 0 To UBound(strTable)
            If strKey = strTable(i) Then Return i
        Next i
        modCommon.rvErrorHandler(20001, "Invalid string")
        Return -1
    End Function
    ''' <summary>
    ''' Returns the multiplier stored at intKey Mod 36, so any non-negative key wraps around the
    ''' 36-entry table. isLicenceValid passes a seed plus a position, which can exceed 35.
    ''' </summary>
    Private Shared Function getPrime(ByVal intKey As Integer) As Integer
        Dim intTable(35) As Integer
        intTable(0) = 2341.0
        intTable(1) = 6121.0
        intTable(2) = 6211.0
        intTable(3) = 6229.0
        intTable(4) = 6301.0
        intTable(5) = 6481.0
        intTable(6) = 6529.0
        intTable(7) = 6599.0
        intTable(8) = 6857.0
        intTable(9) = 6949.0
        intTable(10) = 7001.0
        intTable(11) = 7127.0
        intTable(12) = 7333.0
        intTable(13) = 7949.0
        intTable(14) = 8101.0
        intTable(15) = 8269.0
        intTable(16) = 8287.0
        intTable(17) = 8369.0
        intTable(18) = 8423.0
        intTable(19) = 859.0
        intTable(20) = 8753.0
        intTable(21) = 881.0
        intTable(22) = 9049.0
        intTable(23) = 9241.0
        intTable(24) = 9437.0
        intTable(25) = 9467.0
        intTable(26) = 9631.0
        intTable(27) = 9677.0
        intTable(28) = 9743.0
        intTable(29) = 9767.0
        intTable(30) = 9769.0
        intTable(31) = 9887.0
        intTable(32) = 1669.0
        intTable(33) = 3463.0
        intTable(34) = 4057.0
        intTable(35) = 5641.0
        Return intTable(intKey Mod 36)
    End Function


    ''' <summary>
    ''' Reduces the Windows ProductId to seven values 0-35. Hyphens are removed and the text is
    ''' padded with "9" or cut to exactly 21 characters. Each group of three characters then becomes
    ''' (d1*1 + d2*2 + d3*3) Mod 36, where each d is the character code minus 48, Mod 10. Example:
    ''' the group "123" gives 1 + 4 + 9 = 14.
    ''' </summary>
    Private Shared Function getProdIdArrMapped() As Integer()

        Dim strProdId As String = getRegistryValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion", "ProductId")
        strProdId = strProdId.Replace("-", "").PadRight(21, "9").Substring(0, 21)
        ' Eight slots are allocated but only indices 0-6 are filled, so the last slot stays 0 and
        ' neither caller's character selection reads it.
        Dim intProdIdMapped(7) As Integer
        Dim intPosition As Integer
        Dim intTemp As Integer
        For intPosition = 0 To (strProdId.Length / 3) - 1
            intTemp = 0
            intTemp = intTemp + ((Asc(strProdId.Substring((intPosition * 3) + 0, 1)) - 48) Mod 10) * 1
            intTemp = intTemp + ((Asc(strProdId.Substring((intPosition * 3) + 1, 1)) - 48) Mod 10) * 2
            intTemp = intTemp + ((Asc(strProdId.Substring((intPosition * 3) + 2, 1)) - 48) Mod 10) * 3

            intProdIdMapped(intPosition) = intTemp Mod 36
        Next intPosition
        Return intProdIdMapped
    End Function
    ''' <summary>
    ''' Reduces the physical address to six values 0-35. The hex text is padded with "A" or cut to
    ''' 12 digits, and each pair becomes (first + second*2) Mod 36. Example: "FF" gives 15 + 30 =
    ''' 45, and 45 Mod 36 = 9.
    ''' </summary>
    Private Shared Function getMacAddMapped() As Integer()
        Dim strMac As String = getPhysicalAddress
        strMac = strMac.PadRight(12, "A").Substring(0, 12)
        ' Seven slots are allocated and only 0-5 are filled; slot 6 stays 0 and no caller's
        ' character selection reads it.
        Dim intMacMapped(6) As Integer
        Dim intPosition As Integer
        Dim intTemp As Integer
        For intPosition = 0 To (strMac.Length / 2) - 1
            intTemp = 0
            intTemp = intTemp + Convert.ToInt32(strMac.Substring(intPosition * 2, 1), 16)
            intTemp = intTemp + Convert.ToInt32(strMac.Substring((intPosition * 2) + 1, 1), 16) * 2
            intMacMapped(intPosition) = intTemp Mod 36
        Next intPosition
        Return intMacMapped
    End Function

    ''' <summary>
    ''' Produces a 14-character upper-case string: getKey(0), then one character for each of the six
    ''' MAC values and each of the seven ProductId values, without the scrambling that
    ''' isLicenceValid applies.
    ''' </summary>
    Public Shared Function getProdKeyBase() As String
        Dim strBase As String = ""
        Dim intMacMapped() As Integer = getMacAddMapped()
        Dim intProdIdMapped() As Integer = getProdIdArrMapped()
        Dim intPosition As Integer

        'MacAddress
        For intPosition = 0 To UBound(intMacMapped) - 1
            ' Looping only to UBound - 1 stops before the unfilled last slot of each array.
            strBase = strBase & getKey(intMacMapped(intPosition))
        Next intPosition

        'ProdId
        For intPosition = 0 To UBound(intProdIdMapped) - 1
            strBase = strBase & getKey(intProdIdMapped(intPosition))
        Next intPosition

        strBase = getKey(0) & strBase
        Return strBase.ToUpper
    End Function
#End Region
    ''' <summary>
    ''' Valid means the key matched; the other three statuses are chosen by the number of days since
    ''' the first account transaction.
    ''' </summary>
    Public Enum eLicenceStatus
        Valid
        Trial
        PartiallyExpired
        Expired
    End Enum

    Public Shared Function isLicenceValid(ByVal strLicenceKey As String) As eLicenceStatus
        Dim strLicence As String = ""
        ' Sets the selection order for the first 13 licence characters. An entry of 64 or more
        ' picks ProductId slot (entry Mod 64), and a smaller entry picks that MAC slot, so
        ' ProductId slots 0-6 and MAC slots 0-5 are each used exactly once.
        Dim intPrimeArrs(12) As Integer
        Dim intPrimesMap() As Integer
        Dim intMacMapped() As Integer
        Dim intProdIdMapped() As Integer
        Dim intSeed As Integer

        'Get the PrimesMap
        intPrimeArrs(0) = 68
        intPrimeArrs(1) = 3
        intPrimeArrs(2) = 65
        intPrimeArrs(3) = 1
        intPrimeArrs(4) = 69
        intPrimeArrs(5) = 4
        intPrimeArrs(6) = 64
        intPrimeArrs(7) = 2
        intPrimeArrs(8) = 66
        intPrimeArrs(9) = 0
        intPrimeArrs(10) = 67
        intPrimeArrs(11) = 70
        intPrimeArrs(12) = 5
        intPrimesMap = intPrimeArrs

        'Get the licence
        intMacMapped = getMacAddMapped()
        intProdIdMapped = getProdIdArrMapped()
        ' The first mapped value seeds the multiplier choice, so position p is multiplied by
        ' getPrime(seed + p). Example: a first value of 9 gives 9 * getPrime(9) = 9 * 6949 =
        ' 62541.
        intSeed = intMacMapped(0)
        For intPosition As Integer = 0 To UBound(intMacMapped)
            intMacMapped(intPosition) = intMacMapped(intPosition) * getPrime(intSeed + intPosition)
        Next intPosition
        For intPosition As Integer = 0 To UBound(intMacMapped)
            ' Each product is reduced Mod 36 and its quotient is added to the next slot before
            ' that slot is reduced, like base-36 carrying. Carries stop at slot 5, whose own
            ' excess is dropped. In the example, 62541 leaves 9 and adds 1737 to slot 1.
            If intPosition < (UBound(intMacMapped) - 1) Then intMacMapped(intPosition + 1) = intMacMapped(intPosition + 1) + Int(intMacMapped(intPosition) / 36.0)
            intMacMapped(intPosition) = intMacMapped(intPosition) Mod 36
        Next intPosition

        ' The ProductId values get the same treatment with their own seed; here carries reach slot
        ' 6, and slot 7 stays 0.
        intSeed = intProdIdMapped(0)
        For intPosition As Integer = 0 To UBound(intProdIdMapped)
            intProdIdMapped(intPosition) = intProdIdMapped(intPosition) * getPrime(intSeed + intPosition)
        Next intPosition
        For intPosition As Integer = 0 To UBound(intProdIdMapped)
            If intPosition < (UBound(intProdIdMapped) - 1) Then intProdIdMapped(intPosition + 1) = intProdIdMapped(intPosition + 1) + Int(intProdIdMapped(intPosition) / 36.0)
            intProdIdMapped(intPosition) = intProdIdMapped(intPosition) Mod 36
        Next intPosition

        strLicence = ""
        For intPosition As Integer = 0 To UBound(intPrimesMap)
            If intPrimesMap(intPosition) >= 64 Then
                strLicence = strLicence & getKey(intProdIdMapped(intPrimesMap(intPosition) Mod 64))
            Else
                strLicence = strLicence & getKey(intMacMapped(intPrimesMap(intPosition)))
            End If

        Next intPosition

        'Mixing code starts
        strLicence = strLicence & getCustId()
        ' The checksum covers the 13 selected characters plus the customer-id block. That block is
        ' empty when there is no usable custId parameter, so the licence is 15 or 19 characters
        ' long.
        strLicence = strLicence & getChecksum(strLicence)

        'Well, if valid then return ok, else return expired
        Dim datFirstTranDate As Date
        ' Any mismatch falls to the trial schedule: up to 30 days after the first transaction date
        ' gives Trial, up to 60 days gives PartiallyExpired, and anything later gives Expired.
        ' Example: a first transaction 45 days ago gives PartiallyExpired.
        If strLicenceKey <> strLicence Then
            datFirstTranDate = getFirstTranDate()
            If Today <= (datFirstTranDate.AddDays(30)) Then
                modCommon.rv_global.LicenceStatus = eLicenceStatus.Trial
                Return eLicenceStatus.Trial

            ElseIf Today <= (datFirstTranDate.AddDays(60)) Then
                modCommon.rv_global.LicenceStatus = eLicenceStatus.PartiallyExpired
                Return eLicenceStatus.PartiallyExpired
            Else
                modCommon.rv_global.LicenceStatus = eLicenceStatus.Expired
                Return eLicenceStatus.Expired
            End If
        Else
            modCommon.rv_global.LicenceStatus = eLicenceStatus.Valid
            Return eLicenceStatus.Valid
        End If
    End Function

    ''' <summary>
    ''' Returns the earliest tran_date in account_tran_data. An empty result yields Today, and a
    ''' null minimum, as when there are no transactions, is handed to NVL with Today as its
    ''' fallback.
    ''' </summary>
    Private Shared Function getFirstTranDate() As Date
        Dim strStrg_1 As String = ""
        Dim rsData As ADODB.Recordset
        Dim datFirstTranDate As Date

        strStrg_1 = "select min(tran_date) from account_tran_data"
        rsData = modCommon.getRs(strStrg_1, True)
        If (((rsData.EOF))) Then
            datFirstTranDate = Today
        Else
            datFirstTranDate = CDate(modCommon.NVL(rsData.Fields(0).Value, Today))
        End If
        rsData.Close()
        rsData = Nothing

        Return datFirstTranDate
    End Function

    ''' <summary>
    ''' Returns four characters that encode the numeric custId system parameter, or an empty string
    ''' when the parameter is missing, non-numeric or below 47989. The id is divided by 36^3, 36^2,
    ''' 36 and 1, with Mod applied first for the lower positions, and each part goes through getKey.
    ''' Ids of 36^4 or more therefore give a first part above 35.
    ''' </summary>
    Private Shared Function getCustId() As String
        Dim intCustId As Integer
        Dim intIdMapped(4) As Integer

        Dim objSysParam As clsSysParam = rv_global.getSysParam("custId")
        If objSysParam Is Nothing Then Return ("")
        If Not (IsNumeric(objSysParam.ParamValue)) Then Return ("")

        intCustId = Val(objSysParam.ParamValue)
        intIdMapped(0) = intCustId / (36 * 36)

        'Invalid
        If intCustId < 47989 Then Return ("")

        intIdMapped(0) = intCustId / (36 * 36 * 36)
        intIdMapped(1) = (intCustId Mod (36 * 36 * 36)) / (36 * 36)
        intIdMapped(2) = (intCustId Mod (36 * 36)) / 36
        intIdMapped(3) = intCustId Mod 36

        Return (getKey(intIdMapped(0)) & getKey(intIdMapped(1)) & getKey(intIdMapped(2)) & getKey(intIdMapped(3)))

    End Function

    ''' <summary>
    ''' Builds a two-character checksum from the sum of each character's getIndex position. The
    ''' first character comes from the sum divided by 36, Mod 36, and the second from the sum Mod
    ''' 36. Example: "rd" sums 0 + 1 = 1 and gives "rd". Every input character must be a lowercase
    ''' table character.
    ''' </summary>
    Private Shared Function getChecksum(ByVal strKey As String) As String
        Dim intChecksum As Integer = 0
        Dim intCechksumMapped(2) As Integer

        Dim chrKey() As Char
        Dim chr As Char
        chrKey = strKey.ToCharArray
        For Each chr In chrKey
            intChecksum = intChecksum + getIndex(chr)
        Next

        intCechksumMapped(0) = (intChecksum / 36) Mod 36
        intCechksumMapped(1) = (intChecksum Mod 36)

        Return (getKey(intCechksumMapped(0)) & getKey(intCechksumMapped(1)))

    End Function

End Class
