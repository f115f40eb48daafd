''' <summary>
''' One suggested move returned by getAutoXferDetails, holding a SKU and the quantity to move.
''' </summary>
Public Class clsAutoXferDetail
    Public SKU As Integer
    Public Qty As Double
End Class
