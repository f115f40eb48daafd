''' <summary>
''' Holds a single pending barcode entry with its quantity and price: Push overwrites all three and
''' marks it filled, Clear (also run by the constructor) empties them, and hasBarcode reports
''' whether a Push followed the last Clear.
''' </summary>
Public Class clsBarcodeStack
    Public Barcode As String
    Public Qty As Double
    Public Price As Double
    Private isStackEmpty As Boolean

    Public Sub New()
        Clear()
    End Sub

    Public Sub Push(ByVal v_strBarcode As String, ByVal v_dblQty As Double, ByVal v_dblPrice As Double)
        isStackEmpty = False
        Barcode = v_strBarcode
        Qty = v_dblQty
        Price = v_dblPrice
    End Sub

    Public Sub Clear()
        isStackEmpty = True
        Barcode = ""
        Qty = 0
        Price = 0
    End Sub

    Public ReadOnly Property hasBarcode() As Boolean
        Get
            If isStackEmpty = False Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

End Class
