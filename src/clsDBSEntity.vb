''' <summary>
''' Holds one stored balance sheet row: entity id, display name, type label and amount, read back
''' from the database.
''' </summary>
Public Class clsDBSEntity
    Public EntityId As Integer
    Public EntityName As String
    Public Type As String
    Public Amount As Double
End Class
