''' <summary>
''' Represents one From or To line of an SKU transform: an SKU, a quantity and a side, tied to the
''' owning clsSkuTransform. getCost supplies the unit cost that the parent sums for its gain or loss
''' check. The parent calls Save after it has a transform number. Save inserts the detail row, then
''' moves stock in the parent's warehouse, calling TransformDissolve for From lines and
''' TransformManifest for To lines, with the parent's reason and number.
''' </summary>
Public Class clsSkuXfmDetail
    Private objParent As clsSkuTransform
    Private intSku As Integer
    Private dblQty As Double
    Private intFromTo As eXfmFromTo
    Sub New(ByVal v_Parent As clsSkuTransform, _
            ByVal v_intSku As Integer, _
            ByVal v_dblQty As Double, _
            ByVal v_FromTo As eXfmFromTo)

        objParent = v_Parent
        intSku = v_intSku
        dblQty = v_dblQty
        intFromTo = v_FromTo
    End Sub

    Public Enum eXfmFromTo
        FromSku
        ToSku
    End Enum

    Public ReadOnly Property SKU() As Integer
        Get
            Return intSku
        End Get
    End Property
    Public ReadOnly Property Qty() As Double
        Get
            Return dblQty
        End Get
    End Property

    Public ReadOnly Property FromTo() As eXfmFromTo
        Get
            Return intFromTo
        End Get
    End Property

    ''' <summary>
    ''' A new clsProduct is built on each call, so the parent's Save builds one for every line.
    ''' </summary>
    Public Function getCost() As Double
        Dim objProd As New clsProduct(intSku)
        Return objProd.Cost
    End Function

    Public Sub Save()

        Dim strSql As String
        strSql = "insert into sku_xfm_detail " & _
                    " ( transform_no, " & _
                        "from_to, " & _
                        "sku, " & _
                        "qty " & _
                    ") " & _
                 " values ( " & _
                    objParent.TransformNo & ", " & _
                    intFromTo & ", " & _
                    intSku & ", " & _
                    dblQty & ") "
        execCmd(strSql)


        '- Update Inventory
        Dim objInventory As New clsInventory(intSku, objParent.Wh)

        If intFromTo = eXfmFromTo.FromSku Then
            objInventory.TransformDissolve(dblQty, objParent.Reason, objParent.TransformNo)
        Else
            objInventory.TransformManifest(dblQty, objParent.Reason, objParent.TransformNo)
        End If

    End Sub
End Class
