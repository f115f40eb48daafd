'Last addition: 5 August 2009


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events with Handles clauses,
    ''' and rebinds the handlers automatically if a field is assigned a different control.
    ''' </summary>
    Friend WithEvents tsmReturn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiscountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastBillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintBillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblF12 As System.Windows.Forms.Label
    Friend WithEvents lblSalesPerson As System.Windows.Forms.Label
    Friend WithEvents txtSalesPerson As System.Windows.Forms.TextBox
    Friend WithEvents ReturnAmountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fraFood As System.Windows.Forms.GroupBox
    Friend WithEvents txtAllTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblAllTotal As System.Windows.Forms.Label
    Friend WithEvents txtFoodTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblFood As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid columns are kept as fields so code can reach a column by its field rather than by a
    ''' numeric index or a header text.
    ''' </summary>
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLineItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetail As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colActualPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblBillNo As System.Windows.Forms.Label
    Friend WithEvents txtBillNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The PrintDocument raises PrintPage each time a page is to be drawn, and the PrintDialog lets
    ''' the user choose the printer settings the document will use.
    ''' </summary>
    Friend WithEvents pdBill As System.Drawing.Printing.PrintDocument
    Friend WithEvents pDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents cmdReprintBill As System.Windows.Forms.Button
    Friend WithEvents cmdPostVoid As System.Windows.Forms.Button
    Friend WithEvents lblPrinter As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPageSetup As System.Windows.Forms.LinkLabel

#Region "Local Consts and Vars"

    ''' <summary>
    ''' Color is a structure and cannot be declared Const, so these are ordinary instance fields.
    ''' Their initialisers run when the form is constructed, before the body of New calls
    ''' InitializeComponent.
    ''' </summary>
    Private BUTTON_NOT_PRESSED As Color = Color.Teal
    Private BUTTON_PRESSED As Color = Color.LightGray
    Private COLOR_RETURN As Color = Color.IndianRed
    Private COLOR_DISCOUNT As Color = Color.LightGray
    Private COLOR_PROMOTION As Color = Color.LightBlue
    ''' <summary>
    ''' Initialisers run in declaration order, so COLOR_RETURN already holds IndianRed here. Because
    ''' Color is a value type, this copies the value, and a later change to COLOR_RETURN leaves this
    ''' field unchanged.
    ''' </summary>
    Private COLOR_PROMO_RETURN As Color = COLOR_RETURN

    Private intPOSAction As ePosAction
    Private intBillPrintOffset As Integer = 0
    Private objEnumCreditFlag As clsEnumerate
    Private objEnumDiscounts As clsEnumerate
    Private gcolTenders As Collection
    ''' <summary>
    ''' This is a .NET custom numeric format string: 2.5 formats as "2.50" and 3 formats as "3.00".
    ''' </summary>
    Private gstrQtyFormat As String = "0.00"
    Private blnLineItemQtyIncrement As Boolean = True

    Private blnScreenDirty As Boolean

    Private objBarcodeStack As New clsBarcodeStack

    Private objReturnBill As clsSale = Nothing

    Private Const NEW_BILL As String = "New Bill"
    Private gstrBillOutput As String = ""
    Private gobjDisplayedBill As clsSale = Nothing


#End Region

    ''' <summary>
    ''' InitializeComponent creates the designer's controls and assigns the WithEvents fields; until
    ''' it runs, those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose, not on finalisation,
        ' and only if the designer created one. MyBase.Dispose is still called in every case so
        ' the form releases its own resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
