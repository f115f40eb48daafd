' Stand-in for the COM ADO library (ADODB), which no registry serves and which has no COM under Mono.
' It holds only the members WELNOLIN calls and does the work through System.Data.Odbc (unixODBC).
Imports System.Collections.Generic
Imports System.Data.Odbc

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
        adLockBatchOptimistic = 4
    End Enum

    Public Class Connection
        Private objCon As OdbcConnection
        Private objTran As OdbcTransaction

        Public Sub Open(ByVal ConnectionString As String)
            objCon = New OdbcConnection(ConnectionString)
            objCon.Open()
        End Sub

        Public Sub Close()
            If Not objTran Is Nothing Then RollbackTrans()
            objCon.Close()
        End Sub

        Public Sub BeginTrans()
            objTran = objCon.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            objTran.Commit()
            objTran = Nothing
        End Sub

        Public Sub RollbackTrans()
            objTran.Rollback()
            objTran = Nothing
        End Sub

        ' A command on this connection, taking part in the open transaction if there is one.
        Friend Function NewCommand(ByVal strSql As String) As OdbcCommand
            If objCon Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Return New OdbcCommand(strSql, objCon, objTran)
        End Function
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        Public CommandText As String

        ' Parameters: the values of the command text's ? markers, in order, as ADO's Execute takes them.
        Public Sub Execute(ByRef RecordsAffected As Integer, Optional ByVal Parameters As Object() = Nothing)
            ' Unlike ADO's Execute, which returns a Recordset, this one returns nothing; only the
            ' affected row count comes back.
            Using objCmd As OdbcCommand = ActiveConnection.NewCommand(CommandText)
                For Each objValue As Object In If(Parameters, New Object() {})
                    objCmd.Parameters.AddWithValue("?", objValue)
                Next
                RecordsAffected = objCmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class Field
        Private objRs As Recordset
        Private intIndex As Integer
        Public ReadOnly Name As String

        Friend Sub New(ByVal rs As Recordset, ByVal index As Integer, ByVal strName As String)
            objRs = rs
            intIndex = index
            Name = strName
        End Sub

        ''' <summary>
        ''' Value is read-only here, whereas ADO lets a field's Value be assigned.
        ''' </summary>
        Public ReadOnly Property Value() As Object
            Get
                Return objRs.CurrentRow(intIndex)
            End Get
        End Property
    End Class

    Public Class Fields
        Private colFields As New List(Of Field)

        Friend Sub Add(ByVal objField As Field)
            colFields.Add(objField)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return colFields.Count
            End Get
        End Property

        ' By position, or by column name without regard to case.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    For Each objField As Field In colFields
                        If String.Equals(objField.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return objField
                    Next
                    Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(Index))
                End If
                Return colFields(Convert.ToInt32(Index))
            End Get
        End Property
    End Class

    ' A static cursor: Open reads the whole result, then MoveNext walks it.
    Public Class Recordset
        Private colRows As New List(Of Object())
        Private intPos As Integer
        Private objFields As New Fields

        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, _
                        ByVal CursorType As CursorTypeEnum, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly)
            ' CursorType and LockType are ignored. Every row is read at once and none can be
            ' changed, whatever cursor and lock type ADO would give for them.
            Using objCmd As OdbcCommand = ActiveConnection.NewCommand(Source)
                Using objReader As OdbcDataReader = objCmd.ExecuteReader()
                    For i As Integer = 0 To objReader.FieldCount - 1
                        objFields.Add(New Field(Me, i, objReader.GetName(i)))
                    Next
                    Do While objReader.Read()
                        Dim row(objReader.FieldCount - 1) As Object
                        objReader.GetValues(row)
                        colRows.Add(row)
                    Loop
                End Using
            End Using
            intPos = 0
        End Sub

        Public ReadOnly Property EOF() As Boolean
            Get
                Return intPos >= colRows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            intPos += 1
        End Sub

        Public Sub Close()
            ' After Close, EOF reads True and Fields still answers here; ADO raises an error for
            ' either on a closed Recordset.
            colRows.Clear()
        End Sub

        Public ReadOnly Property Fields() As Fields
            Get
                Return objFields
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return objFields(Index)
            End Get
        End Property

        Friend ReadOnly Property CurrentRow() As Object()
            Get
                If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
                Return colRows(intPos)
            End Get
        End Property
    End Class

End Namespace
