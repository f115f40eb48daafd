' Looks up the first and last dates of one month in the calendar table, for either the Gregorian
' or the fiscal calendar. The result is held with the year, month and type in read-only
' properties, and the constructor is the only place any of them is set.
Option Strict On
Option Explicit On

Imports ADODB

Public Class clsCalendar
    Public Enum eCalType
        Gregorian = 1
        Fiscal = 2
    End Enum

    Private intYear As Integer
    Private intMonth As Integer
    Private intCalType As Integer
    Private dtBom As Date
    Private dtEom As Date

    Public ReadOnly Property Year() As Integer
        Get
            Year = intYear
        End Get
    End Property
    Public ReadOnly Property Month() As Integer
        Get
            Month = intMonth
        End Get
    End Property
    Public ReadOnly Property CalType() As eCalType
        Get
            CalType = CType(intCalType, eCalType)
        End Get
    End Property
    Public ReadOnly Property BOM() As Date
        Get
            BOM = dtBom
        End Get
    End Property
    Public ReadOnly Property EOM() As Date
        Get
            EOM = dtEom
        End Get
    End Property
    Public Sub New(ByVal v_intYear As Integer, ByVal v_intMonth As Integer, ByVal v_intCalType As eCalType)
        Dim sqlstr As String
        Dim rs As Recordset

        sqlstr = "select bom_date, eom_date " & _
                 " from calendar " & _
                 " where year = " & v_intYear & _
                 " and month = " & v_intMonth & _
                 " and cal_type = " & v_intCalType

        rs = getRs(sqlstr, False)
        ' If no row matches the year, month and type, this is reported through rvErrorHandler
        ' before any field is read.
        If rs.EOF Then
            rvErrorHandler(ERROR_USER_DEFINED, "Non existant month")
        End If

        intYear = v_intYear
        intMonth = v_intMonth
        intCalType = v_intCalType
        ' Fields are read by position, so field 0 must stay bom_date and field 1 must stay
        ' eom_date in the select list.
        dtBom = CDate(rs.Fields(0).Value)
        dtEom = CDate(rs.Fields(1).Value)
        rs.Close()

    End Sub
End Class
