' Builds a three-level daily inventory summary for one warehouse and date: SKU rows from
' daily_data_sku, a total per department, and a grand total held in the warehouse object's own
' fields. The warehouse constructor reads each SKU row into a SKU-level object. It then folds that
' object into its department total through subAddToDeptSummary and into its own measures through
' subAddToWhSummary. Department totals are reached through DeptSummary and SKU objects through
' SkuSummary, and each department total keeps its own SkuSummary of the SKUs it absorbed. The
' level set at construction decides which collections exist and which members may be used.
Option Explicit On

Imports ADODB

Public Class clsDailySummaryInventory
    ''' <summary>
    ''' The level decides an instance's role: WarehouseLevel owns both collections, DepartmentLevel
    ''' owns only a SKU collection, and SkuLevel owns neither.
    ''' </summary>
    Public Enum eAggrLevel
        WarehouseLevel = 0
        DepartmentLevel = 1
        SkuLevel = 2
    End Enum

    Public TranDate As Date
    Public Sku As Integer
    Public SkuDesc As String
    ''' <summary>
    ''' Backing field for Dept, kept private so that setting a department on a DepartmentLevel
    ''' object also fills DeptDesc.
    ''' </summary>
    Private intDept As Integer
    Public DeptDesc As String
    Private Wh As Integer
    Private intAggrLevel As eAggrLevel
    ''' <summary>
    ''' Measures start at zero so that the += accumulation in the two add routines builds each new
    ''' department or warehouse total from nothing.
    ''' </summary>
    Public SalesQty As Double = 0
    Public SalesRetail As Double = 0
    Public SalesPromo As Double = 0
    Public SalesDiscount As Double = 0
    Public SalesCost As Double = 0
    Public SalesTax As Double = 0
    Public ReturnQty As Double = 0
    Public ReturnRetail As Double = 0
    Public ReturnPromo As Double = 0
    Public ReturnCost As Double = 0
    Public ReturnTax As Double = 0
    Public PurchaseQty As Double = 0
    Public PurchaseCost As Double = 0
    Public PurchaseRetail As Double = 0
    Public RtvQty As Double = 0
    Public RtvCost As Double = 0
    Public RtvRetail As Double = 0
    Public ShrinkQty As Double = 0
    Public ShrinkCost As Double = 0
    Public ShrinkRetail As Double = 0
    Public OpeningQty As Double = 0
    Public OpeningCost As Double = 0
    Public OpeningRetail As Double = 0
    Public ClosingQty As Double = 0
    Public ClosingCost As Double = 0
    Public ClosingRetail As Double = 0
    Public OnOrderQty As Double = 0
    ''' <summary>
    ''' Department totals keyed by dept id as text; only the warehouse constructor creates this
    ''' collection.
    ''' </summary>
    Private colDeptSummary As Collection
    ''' <summary>
    ''' SKU objects keyed by sku as text; created by the warehouse constructor and, for
    ''' DepartmentLevel, by the level constructor.
    ''' </summary>
    Private colSkuSummary As Collection

    ''' <summary>
    ''' Warehouse-level constructor that loads every SKU row for the warehouse and date and
    ''' aggregates them. intAggrLevel still holds its default, WarehouseLevel, when Dept is set
    ''' below, so the setter does no department lookup here.
    ''' </summary>
    Public Sub New(ByVal v_intWh As Integer, ByVal v_TranDate As Date)
        Dim rsSkuSummary As ADODB.Recordset
        Dim strSql As String
        Dim objDsInv As clsDailySummaryInventory

        Sku = 0
        SkuDesc = ""
        Dept = 0
        DeptDesc = ""
        TranDate = v_TranDate
        Wh = v_intWh
        intAggrLevel = eAggrLevel.WarehouseLevel
        ' The code below reads columns 0 to 29 of this select by position, so any added or
        ' reordered column must be matched in those assignments.
        strSql = "select dds.sku, p.long_desc, p.dept_id, sales_qty, sales_retail, sales_promo, sales_discount, sales_cost, sales_tax, return_qty, " & _
                "return_retail, return_promo, return_cost, return_tax, purchase_qty, purchase_cost, purchase_retail, rtv_qty, rtv_cost, rtv_retail, shrink_qty, " & _
                "shrink_cost, shrink_retail, opening_qty, opening_cost, opening_retail, closing_qty, closing_cost, closing_retail, on_order_qty " & _
                " from daily_data_sku dds, product p " & _
                " where tran_date = '" & modCommon.formatDate(v_TranDate) & "'" & _
                " and wh = " & v_intWh & _
                " and dds.sku = p.sku " & _
                " order by dds.sku "
        rsSkuSummary = modCommon.getRs(strSql, False)
        colDeptSummary = New Collection
        colSkuSummary = New Collection
        While Not rsSkuSummary.EOF
            ' Each row becomes a SkuLevel object, so the Dept setter only stores the id and looks
            ' up no department name.
            objDsInv = New clsDailySummaryInventory(eAggrLevel.SkuLevel)
            objDsInv.TranDate = TranDate
            objDsInv.Sku = rsSkuSummary(0).Value
            objDsInv.SkuDesc = rsSkuSummary(1).Value
            objDsInv.Dept = rsSkuSummary(2).Value
            objDsInv.Wh = Wh
            objDsInv.SalesQty = rsSkuSummary(3).Value
            objDsInv.SalesRetail = rsSkuSummary(4).Value
            objDsInv.SalesPromo = rsSkuSummary(5).Value
            objDsInv.SalesDiscount = rsSkuSummary(6).Value
            objDsInv.SalesCost = rsSkuSummary(7).Value
            objDsInv.SalesTax = rsSkuSummary(8).Value
            objDsInv.ReturnQty = rsSkuSummary(9).Value
            objDsInv.ReturnRetail = rsSkuSummary(10).Value
            objDsInv.ReturnPromo = rsSkuSummary(11).Value
            objDsInv.ReturnCost = rsSkuSummary(12).Value
            objDsInv.ReturnTax = rsSkuSummary(13).Value
            objDsInv.PurchaseQty = rsSkuSummary(14).Value
            objDsInv.PurchaseCost = rsSkuSummary(15).Value
            objDsInv.PurchaseRetail = rsSkuSummary(16).Value
            objDsInv.RtvQty = rsSkuSummary(17).Value
            objDsInv.RtvCost = rsSkuSummary(18).Value
            objDsInv.RtvRetail = rsSkuSummary(19).Value
            objDsInv.ShrinkQty = rsSkuSummary(20).Value
            objDsInv.ShrinkCost = rsSkuSummary(21).Value
            objDsInv.ShrinkRetail = rsSkuSummary(22).Value
            objDsInv.OpeningQty = rsSkuSummary(23).Value
            objDsInv.OpeningCost = rsSkuSummary(24).Value
            objDsInv.OpeningRetail = rsSkuSummary(25).Value
            objDsInv.ClosingQty = rsSkuSummary(26).Value
            objDsInv.ClosingCost = rsSkuSummary(27).Value
            objDsInv.ClosingRetail = rsSkuSummary(28).Value
            objDsInv.OnOrderQty = rsSkuSummary(29).Value
            ' Each routine adds the same SKU object to a different collection, so the department
            ' total and the warehouse share one object per SKU.
            Call subAddToDeptSummary(objDsInv)
            Call subAddToWhSummary(objDsInv)
            rsSkuSummary.MoveNext()
        End While
        rsSkuSummary.Close()

    End Sub
    ''' <summary>
    ''' Constructor for SKU and department objects; only DepartmentLevel gets a SKU collection,
    ''' because it must hold the SKUs it sums.
    ''' </summary>
    Public Sub New(ByVal v_intAggrLevel As eAggrLevel)

        intAggrLevel = v_intAggrLevel
        If intAggrLevel = eAggrLevel.DepartmentLevel Then
            colSkuSummary = New Collection
        End If
        Sku = 0
        SkuDesc = ""
        intDept = 0
        DeptDesc = ""
    End Sub
    Public ReadOnly Property AggrLevel() As eAggrLevel
        Get
            AggrLevel = intAggrLevel
        End Get
    End Property
    Public ReadOnly Property SalesMargin() As Double
        Get
            ' Example: retail 100, promo 5, discount 3, cost 60 and tax 12 give a margin of 20;
            ' return figures are not included.
            SalesMargin = SalesRetail - SalesPromo - SalesDiscount - SalesCost - SalesTax
        End Get
    End Property
    Public Property Dept() As Integer
        Get
            Dept = intDept
        End Get
        Set(ByVal vNewValue As Integer)
            Dim objDept As clsDepartment

            ' On a DepartmentLevel object the new id is looked up through clsDepartment to fill
            ' DeptDesc; other levels leave DeptDesc unchanged.
            intDept = vNewValue
            If intAggrLevel = eAggrLevel.DepartmentLevel Then
                objDept = New clsDepartment(vNewValue)
                DeptDesc = objDept.DeptName
            End If

        End Set
    End Property
    ''' <summary>
    ''' Adds one SKU's figures to the total for its dept, and creates and registers that total the
    ''' first time the dept appears. The level check reports an error through rvErrorHandler when a
    ''' non-warehouse object calls it.
    ''' </summary>
    Private Sub subAddToDeptSummary(ByVal objDailySkuSummary As clsDailySummaryInventory)
        Dim objDeptTotal As clsDailySummaryInventory

        If AggrLevel <> eAggrLevel.WarehouseLevel Then
            rvErrorHandler(ERROR_USER_DEFINED, "This method was supposed to be invoked only by WH summary object")
        End If
        If colDeptSummary.Contains(CStr(objDailySkuSummary.Dept)) Then
            objDeptTotal = colDeptSummary(CStr(objDailySkuSummary.Dept))
        Else
            ' A new total starts with every measure at zero and takes its dept, date and wh from
            ' the first SKU; setting Dept here fills DeptDesc because the level is
            ' DepartmentLevel.
            objDeptTotal = New clsDailySummaryInventory(eAggrLevel.DepartmentLevel)
            objDeptTotal.Dept = objDailySkuSummary.Dept
            objDeptTotal.TranDate = objDailySkuSummary.TranDate
            objDeptTotal.Wh = objDailySkuSummary.Wh
            Call colDeptSummary.Add(objDeptTotal, CStr(objDeptTotal.Dept))
        End If
        With objDeptTotal
            .SalesQty += objDailySkuSummary.SalesQty
            .SalesRetail += objDailySkuSummary.SalesRetail
            .SalesPromo += objDailySkuSummary.SalesPromo
            .SalesDiscount += objDailySkuSummary.SalesDiscount
            .SalesCost += objDailySkuSummary.SalesCost
            .SalesTax += objDailySkuSummary.SalesTax
            .ReturnQty += objDailySkuSummary.ReturnQty
            .ReturnRetail += objDailySkuSummary.ReturnRetail
            .ReturnPromo += objDailySkuSummary.ReturnPromo
            .ReturnCost += objDailySkuSummary.ReturnCost
            .ReturnTax += objDailySkuSummary.ReturnTax
            .PurchaseQty += objDailySkuSummary.PurchaseQty
            .PurchaseCost += objDailySkuSummary.PurchaseCost
            .PurchaseRetail += objDailySkuSummary.PurchaseRetail
            .RtvQty += objDailySkuSummary.RtvQty
            .RtvCost += objDailySkuSummary.RtvCost
            .RtvRetail += objDailySkuSummary.RtvRetail
            .ShrinkQty += objDailySkuSummary.ShrinkQty
            .ShrinkCost += objDailySkuSummary.ShrinkCost
            .ShrinkRetail += objDailySkuSummary.ShrinkRetail
            .OpeningQty += objDailySkuSummary.OpeningQty
            .OpeningCost += objDailySkuSummary.OpeningCost
            .OpeningRetail += objDailySkuSummary.OpeningRetail
            .ClosingQty += objDailySkuSummary.ClosingQty
            .ClosingCost += objDailySkuSummary.ClosingCost
            .ClosingRetail += objDailySkuSummary.ClosingRetail
            .OnOrderQty += objDailySkuSummary.OnOrderQty
            ' The SKU is also kept under its department, and a second row with the same sku in
            ' that department would make Add raise an error.
            .SkuSummary.Add(objDailySkuSummary, CStr(objDailySkuSummary.Sku))
        End With
    End Sub
    ''' <summary>
    ''' Adds one SKU's figures to this warehouse object's own measures, so after the constructor
    ''' loop these fields hold totals over all SKU rows.
    ''' </summary>
    Private Sub subAddToWhSummary(ByVal objDailySkuSummary As clsDailySummaryInventory)

        If AggrLevel <> eAggrLevel.WarehouseLevel Then
            rvErrorHandler(ERROR_USER_DEFINED, "This method was supposed to be invoked only by WH summary object")
        End If
        SalesQty += objDailySkuSummary.SalesQty
        SalesRetail += objDailySkuSummary.SalesRetail
        SalesPromo += objDailySkuSummary.SalesPromo
        SalesDiscount += objDailySkuSummary.SalesDiscount
        SalesCost += objDailySkuSummary.SalesCost
        SalesTax += objDailySkuSummary.SalesTax
        ReturnQty += objDailySkuSummary.ReturnQty
        ReturnRetail += objDailySkuSummary.ReturnRetail
        ReturnPromo += objDailySkuSummary.ReturnPromo
        ReturnCost += objDailySkuSummary.ReturnCost
        ReturnTax += objDailySkuSummary.ReturnTax
        PurchaseQty += objDailySkuSummary.PurchaseQty
        PurchaseCost += objDailySkuSummary.PurchaseCost
        PurchaseRetail += objDailySkuSummary.PurchaseRetail
        RtvQty += objDailySkuSummary.RtvQty
        RtvCost += objDailySkuSummary.RtvCost
        RtvRetail += objDailySkuSummary.RtvRetail
        ShrinkQty += objDailySkuSummary.ShrinkQty
        ShrinkCost += objDailySkuSummary.ShrinkCost
        ShrinkRetail += objDailySkuSummary.ShrinkRetail
        OpeningQty += objDailySkuSummary.OpeningQty
        OpeningCost += objDailySkuSummary.OpeningCost
        OpeningRetail += objDailySkuSummary.OpeningRetail
        ClosingQty += objDailySkuSummary.ClosingQty
        ClosingCost += objDailySkuSummary.ClosingCost
        ClosingRetail += objDailySkuSummary.ClosingRetail
        OnOrderQty += objDailySkuSummary.OnOrderQty
        colSkuSummary.Add(objDailySkuSummary, CStr(objDailySkuSummary.Sku))

    End Sub
    ''' <summary>
    ''' Works on warehouse and department objects; a SkuLevel object reports an error and gets
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property SkuSummary() As Collection
        Get
            If intAggrLevel = eAggrLevel.SkuLevel Then
                rvErrorHandler(ERROR_USER_DEFINED, "Sku Level aggregate can not request this property")
                SkuSummary = Nothing
            Else
                SkuSummary = colSkuSummary
            End If
        End Get
    End Property
    ''' <summary>
    ''' Only the warehouse object holds department totals; other levels report an error and get
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property DeptSummary() As Collection
        Get
            If intAggrLevel <> eAggrLevel.WarehouseLevel Then
                rvErrorHandler(ERROR_USER_DEFINED, "Only Warehouse Level aggregate can request this property")
                DeptSummary = Nothing
            Else
                DeptSummary = colDeptSummary
            End If
        End Get
    End Property
End Class
