''' <summary>
''' Represents one SKU line of a clsTransfer, holding quantity and cost and writing itself to
''' transfer_detail under the parent's transfer number. Lines built from values are inserted on
''' their first Save, and lines loaded from the table are updated; a line flagged for deletion is
''' deleted instead. When the parent is executing, saving also moves the quantity between the two
''' warehouses through clsInventory.
''' </summary>
Public Class clsTransferDetail
    Private objParent As clsTransfer
    Private intSku As Integer
    Public Qty As Double
    Public Cost As Double
    Private objectStatus As eObjStatus
    Public CustomProperties As New clsCustomProperties

    Sub New(ByVal v_objParent As clsTransfer, _
            ByVal v_intSku As Integer, ByVal v_dblQty As Double, _
            ByVal v_dblCost As Double)

        objParent = v_objParent
        intSku = v_intSku
        Qty = v_dblQty
        Cost = v_dblCost
        objectStatus = eObjStatus.StatusNew
    End Sub

    ''' <summary>
    ''' Reads the stored quantity and cost for the parent's TransferNo and this SKU, so the parent
    ''' must already have its number.
    ''' </summary>
    Sub New(ByVal v_objParent As clsTransfer, ByVal v_intSku As Integer)
        Dim v_strSql As String
        Dim v_rsXferDtl As ADODB.Recordset

        objParent = v_objParent
        v_strSql = "select transfer_qty, cost " & _
                    " from transfer_detail " & _
                    " where transfer_no = " & objParent.TransferNo & _
                    " and sku = " & v_intSku
        intSku = v_intSku
        v_rsXferDtl = getRs(v_strSql, False)
        With v_rsXferDtl
            Qty = .Fields(0).Value
            Cost = .Fields(1).Value
            .Close()
        End With ' v_rsXferDtl 
        objectStatus = eObjStatus.StatusOriginal
    End Sub

    Public ReadOnly Property SKU() As Integer
        Get
            SKU = intSku
        End Get
    End Property

    Public Sub Save()
        Dim objInvn As clsInventory
        Dim strSql As String

        ' The delete path skips inventory, so a deleted line never moves stock.
        If CustomProperties.toBeDeleted Then
            strSql = "delete from transfer_detail " & _
                        " where transfer_no = " & objParent.TransferNo & _
                        " and sku = " & intSku
            execCmd(strSql)
        Else
            If objectStatus = eObjStatus.StatusNew Then
                strSql = " insert into transfer_detail " & _
                        " (transfer_no, sku, transfer_qty, cost) " & _
                        " values ( " & _
                        objParent.TransferNo & ", " & _
                        intSku & ", " & _
                        Qty & ", " & _
                        Me.Cost & _
                        ") "
            Else
                strSql = "update transfer_detail set  " & _
                            " transfer_qty = " & Qty & _
                            ", cost = " & Me.Cost & _
                            " where transfer_no = " & objParent.TransferNo & _
                            " and sku = " & intSku
            End If
            execCmd(strSql)
            ' Marked original after writing, so a second Save updates the same row rather than
            ' inserting it again.
            objectStatus = eObjStatus.StatusOriginal

            ' Stock moves only when the parent is being executed (status T, not yet T when loaded
            ' or last saved). The full Qty leaves FromWh and enters ToWh.
            If objParent.isExecuting Then
                'Update the availabale qty
                objInvn = New clsInventory(intSku, objParent.FromWh)
                ' The same full Qty is passed to the source warehouse's TransferOut and then to
                ' the destination's TransferIn, each with the transfer number.
                objInvn.TransferOut(Qty, objParent.TransferNo)
                objInvn = New clsInventory(intSku, objParent.ToWh)
                objInvn.TransferIn(Qty, objParent.TransferNo)
            End If
        End If
    End Sub
End Class
