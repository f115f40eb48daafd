<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransfer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ssInfo = New System.Windows.Forms.StatusStrip()
        Me.tssInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.msAction = New System.Windows.Forms.MenuStrip()
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WorksheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtTransferNo = New System.Windows.Forms.TextBox()
        Me.lblTransferNo = New System.Windows.Forms.Label()
        Me.txtFromWh = New System.Windows.Forms.TextBox()
        Me.lblFromWh = New System.Windows.Forms.Label()
        Me.fraLocation = New System.Windows.Forms.GroupBox()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.cmdActualDateLu = New System.Windows.Forms.Button()
        Me.cmdToWhLu = New System.Windows.Forms.Button()
        Me.txtActualDate = New System.Windows.Forms.TextBox()
        Me.txtToWhDesc = New System.Windows.Forms.TextBox()
        Me.lblActualDate = New System.Windows.Forms.Label()
        Me.txtToWh = New System.Windows.Forms.TextBox()
        Me.cmdPlannedDateLu = New System.Windows.Forms.Button()
        Me.lblToWh = New System.Windows.Forms.Label()
        Me.txtPlannedDate = New System.Windows.Forms.TextBox()
        Me.lblPlannedDate = New System.Windows.Forms.Label()
        Me.cmdFromWhLu = New System.Windows.Forms.Button()
        Me.txtFromWhDesc = New System.Windows.Forms.TextBox()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.grdTsfDetails = New System.Windows.Forms.DataGridView()
        Me.colSku = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colUOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbEdit = New System.Windows.Forms.GroupBox()
        Me.cmdUpdateGrid = New System.Windows.Forms.Button()
        Me.txtTransferQty = New System.Windows.Forms.TextBox()
        Me.lblTsfQty = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.cmdSkuLu = New System.Windows.Forms.Button()
        Me.txtSku = New System.Windows.Forms.TextBox()
        Me.lblSku = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.lblSubTotal = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdAutoFill = New System.Windows.Forms.Button()
        Me.ssInfo.SuspendLayout()
        Me.msAction.SuspendLayout()
        Me.fraLocation.SuspendLayout()
        CType(Me.grdTsfDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(277, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(319, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Warehouse to Warehouse Transfer"
        '
        'ssInfo
        '
        Me.ssInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssInfo})
        Me.ssInfo.Location = New System.Drawing.Point(0, 627)
        Me.ssInfo.Name = "ssInfo"
        Me.ssInfo.Size = New System.Drawing.Size(877, 22)
        Me.ssInfo.TabIndex = 24
        Me.ssInfo.Text = "StatusStrip1"
        '
        'tssInfo
        '
        Me.tssInfo.Name = "tssInfo"
        Me.tssInfo.Size = New System.Drawing.Size(188, 17)
        Me.tssInfo.Text = "Warehouse to Warehouse Transfer"
        '
        'msAction
        '
        Me.msAction.AllowMerge = False
        Me.msAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionToolStripMenuItem})
        Me.msAction.Location = New System.Drawing.Point(0, 0)
        Me.msAction.Name = "msAction"
        Me.msAction.Size = New System.Drawing.Size(877, 24)
        Me.msAction.Stretch = False
        Me.msAction.TabIndex = 12
        Me.msAction.Text = "Action Menu Strip"
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WorksheetToolStripMenuItem, Me.ExecuteToolStripMenuItem, Me.CancelToolStripMenuItem})
        Me.ActionToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionToolStripMenuItem.Name = "ActionToolStripMenuItem"
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ActionToolStripMenuItem.Text = "&Action"
        '
        'WorksheetToolStripMenuItem
        '
        Me.WorksheetToolStripMenuItem.Name = "WorksheetToolStripMenuItem"
        Me.WorksheetToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.WorksheetToolStripMenuItem.Text = "Worksheet"
        '
        'ExecuteToolStripMenuItem
        '
        Me.ExecuteToolStripMenuItem.Name = "ExecuteToolStripMenuItem"
        Me.ExecuteToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ExecuteToolStripMenuItem.Text = "Execute"
        '
        'CancelToolStripMenuItem
        '
        Me.CancelToolStripMenuItem.Name = "CancelToolStripMenuItem"
        Me.CancelToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.CancelToolStripMenuItem.Text = "Cancel"
        '
        'txtTransferNo
        '
        Me.txtTransferNo.Enabled = False
        Me.txtTransferNo.Location = New System.Drawing.Point(147, 72)
        Me.txtTransferNo.Name = "txtTransferNo"
        Me.txtTransferNo.Size = New System.Drawing.Size(100, 20)
        Me.txtTransferNo.TabIndex = 2
        Me.txtTransferNo.TabStop = False
        Me.txtTransferNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTransferNo
        '
        Me.lblTransferNo.AutoSize = True
        Me.lblTransferNo.Location = New System.Drawing.Point(71, 76)
        Me.lblTransferNo.Name = "lblTransferNo"
        Me.lblTransferNo.Size = New System.Drawing.Size(63, 13)
        Me.lblTransferNo.TabIndex = 1
        Me.lblTransferNo.Text = "&Transfer No"
        '
        'txtFromWh
        '
        Me.txtFromWh.Location = New System.Drawing.Point(87, 19)
        Me.txtFromWh.Name = "txtFromWh"
        Me.txtFromWh.Size = New System.Drawing.Size(74, 20)
        Me.txtFromWh.TabIndex = 1
        Me.txtFromWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFromWh
        '
        Me.lblFromWh.AutoSize = True
        Me.lblFromWh.Location = New System.Drawing.Point(12, 23)
        Me.lblFromWh.Name = "lblFromWh"
        Me.lblFromWh.Size = New System.Drawing.Size(30, 13)
        Me.lblFromWh.TabIndex = 0
        Me.lblFromWh.Text = "From"
        '
        'fraLocation
        '
        Me.fraLocation.Controls.Add(Me.cmdAutoFill)
        Me.fraLocation.Controls.Add(Me.txtComment)
        Me.fraLocation.Controls.Add(Me.lblComment)
        Me.fraLocation.Controls.Add(Me.cmdActualDateLu)
        Me.fraLocation.Controls.Add(Me.cmdToWhLu)
        Me.fraLocation.Controls.Add(Me.txtActualDate)
        Me.fraLocation.Controls.Add(Me.txtToWhDesc)
        Me.fraLocation.Controls.Add(Me.lblActualDate)
        Me.fraLocation.Controls.Add(Me.txtToWh)
        Me.fraLocation.Controls.Add(Me.cmdPlannedDateLu)
        Me.fraLocation.Controls.Add(Me.lblToWh)
        Me.fraLocation.Controls.Add(Me.txtPlannedDate)
        Me.fraLocation.Controls.Add(Me.lblPlannedDate)
        Me.fraLocation.Controls.Add(Me.cmdFromWhLu)
        Me.fraLocation.Controls.Add(Me.txtFromWhDesc)
        Me.fraLocation.Controls.Add(Me.txtFromWh)
        Me.fraLocation.Controls.Add(Me.lblFromWh)
        Me.fraLocation.Location = New System.Drawing.Point(69, 105)
        Me.fraLocation.Name = "fraLocation"
        Me.fraLocation.Size = New System.Drawing.Size(743, 122)
        Me.fraLocation.TabIndex = 5
        Me.fraLocation.TabStop = False
        Me.fraLocation.Text = "Locations && Other Details"
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(87, 88)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(638, 20)
        Me.txtComment.TabIndex = 16
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.lblComment.Location = New System.Drawing.Point(12, 92)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(51, 13)
        Me.lblComment.TabIndex = 15
        Me.lblComment.Text = "&Comment"
        '
        'cmdActualDateLu
        '
        Me.cmdActualDateLu.Location = New System.Drawing.Point(533, 52)
        Me.cmdActualDateLu.Name = "cmdActualDateLu"
        Me.cmdActualDateLu.Size = New System.Drawing.Size(34, 23)
        Me.cmdActualDateLu.TabIndex = 14
        Me.cmdActualDateLu.Text = "..."
        '
        'cmdToWhLu
        '
        Me.cmdToWhLu.Location = New System.Drawing.Point(457, 17)
        Me.cmdToWhLu.Name = "cmdToWhLu"
        Me.cmdToWhLu.Size = New System.Drawing.Size(31, 23)
        Me.cmdToWhLu.TabIndex = 6
        Me.cmdToWhLu.Text = "..."
        '
        'txtActualDate
        '
        Me.txtActualDate.Location = New System.Drawing.Point(416, 54)
        Me.txtActualDate.Name = "txtActualDate"
        Me.txtActualDate.Size = New System.Drawing.Size(111, 20)
        Me.txtActualDate.TabIndex = 13
        Me.txtActualDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtToWhDesc
        '
        Me.txtToWhDesc.Enabled = False
        Me.txtToWhDesc.Location = New System.Drawing.Point(494, 19)
        Me.txtToWhDesc.Name = "txtToWhDesc"
        Me.txtToWhDesc.Size = New System.Drawing.Size(153, 20)
        Me.txtToWhDesc.TabIndex = 7
        '
        'lblActualDate
        '
        Me.lblActualDate.AutoSize = True
        Me.lblActualDate.Location = New System.Drawing.Point(341, 58)
        Me.lblActualDate.Name = "lblActualDate"
        Me.lblActualDate.Size = New System.Drawing.Size(63, 13)
        Me.lblActualDate.TabIndex = 12
        Me.lblActualDate.Text = "Actual Date"
        '
        'txtToWh
        '
        Me.txtToWh.Location = New System.Drawing.Point(377, 19)
        Me.txtToWh.Name = "txtToWh"
        Me.txtToWh.Size = New System.Drawing.Size(74, 20)
        Me.txtToWh.TabIndex = 5
        Me.txtToWh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPlannedDateLu
        '
        Me.cmdPlannedDateLu.Location = New System.Drawing.Point(204, 52)
        Me.cmdPlannedDateLu.Name = "cmdPlannedDateLu"
        Me.cmdPlannedDateLu.Size = New System.Drawing.Size(34, 23)
        Me.cmdPlannedDateLu.TabIndex = 11
        Me.cmdPlannedDateLu.Text = "..."
        '
        'lblToWh
        '
        Me.lblToWh.AutoSize = True
        Me.lblToWh.Location = New System.Drawing.Point(341, 22)
        Me.lblToWh.Name = "lblToWh"
        Me.lblToWh.Size = New System.Drawing.Size(20, 13)
        Me.lblToWh.TabIndex = 4
        Me.lblToWh.Text = "To"
        '
        'txtPlannedDate
        '
        Me.txtPlannedDate.Location = New System.Drawing.Point(87, 54)
        Me.txtPlannedDate.Name = "txtPlannedDate"
        Me.txtPlannedDate.Size = New System.Drawing.Size(111, 20)
        Me.txtPlannedDate.TabIndex = 10
        Me.txtPlannedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlannedDate
        '
        Me.lblPlannedDate.AutoSize = True
        Me.lblPlannedDate.Location = New System.Drawing.Point(12, 58)
        Me.lblPlannedDate.Name = "lblPlannedDate"
        Me.lblPlannedDate.Size = New System.Drawing.Size(72, 13)
        Me.lblPlannedDate.TabIndex = 9
        Me.lblPlannedDate.Text = "Planned Date"
        '
        'cmdFromWhLu
        '
        Me.cmdFromWhLu.Location = New System.Drawing.Point(167, 17)
        Me.cmdFromWhLu.Name = "cmdFromWhLu"
        Me.cmdFromWhLu.Size = New System.Drawing.Size(31, 23)
        Me.cmdFromWhLu.TabIndex = 2
        Me.cmdFromWhLu.Text = "..."
        '
        'txtFromWhDesc
        '
        Me.txtFromWhDesc.Enabled = False
        Me.txtFromWhDesc.Location = New System.Drawing.Point(204, 19)
        Me.txtFromWhDesc.Name = "txtFromWhDesc"
        Me.txtFromWhDesc.Size = New System.Drawing.Size(128, 20)
        Me.txtFromWhDesc.TabIndex = 3
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(360, 71)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(100, 22)
        Me.txtStatus.TabIndex = 4
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(301, 76)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(37, 13)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "&Status"
        '
        'grdTsfDetails
        '
        Me.grdTsfDetails.AllowUserToAddRows = False
        Me.grdTsfDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.FormatProvider = New System.Globalization.CultureInfo("en-US")
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTsfDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdTsfDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSku, Me.colDescription, Me.colQty, Me.colUOM, Me.colCost, Me.colTotal})
        Me.grdTsfDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdTsfDetails.Location = New System.Drawing.Point(69, 249)
        Me.grdTsfDetails.MultiSelect = False
        Me.grdTsfDetails.Name = "grdTsfDetails"
        Me.grdTsfDetails.RowHeadersVisible = False
        Me.grdTsfDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdTsfDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTsfDetails.Size = New System.Drawing.Size(743, 225)
        Me.grdTsfDetails.StandardTab = True
        Me.grdTsfDetails.TabIndex = 6
        Me.grdTsfDetails.TabStop = False
        Me.grdTsfDetails.Text = "DataGridView1"
        '
        'colSku
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colSku.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSku.HeaderText = "SKU"
        Me.colSku.Name = "colSku"
        Me.colSku.ReadOnly = True
        Me.colSku.Width = 80
        '
        'colDescription
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colDescription.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDescription.HeaderText = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.ReadOnly = True
        Me.colDescription.Width = 260
        '
        'colQty
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colQty.DefaultCellStyle = DataGridViewCellStyle4
        Me.colQty.HeaderText = "Transfer Qty"
        Me.colQty.Name = "colQty"
        Me.colQty.ReadOnly = True
        '
        'colUOM
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colUOM.DefaultCellStyle = DataGridViewCellStyle5
        Me.colUOM.HeaderText = "UOM"
        Me.colUOM.Name = "colUOM"
        Me.colUOM.ReadOnly = True
        Me.colUOM.Width = 90
        '
        'colCost
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00"
        DataGridViewCellStyle6.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colCost.DefaultCellStyle = DataGridViewCellStyle6
        Me.colCost.HeaderText = "Cost"
        Me.colCost.Name = "colCost"
        Me.colCost.ReadOnly = True
        Me.colCost.Width = 90
        '
        'colTotal
        '
        Me.colTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0.00"
        DataGridViewCellStyle7.FormatProvider = New System.Globalization.CultureInfo("en-US")
        Me.colTotal.DefaultCellStyle = DataGridViewCellStyle7
        Me.colTotal.HeaderText = "Total"
        Me.colTotal.Name = "colTotal"
        Me.colTotal.ReadOnly = True
        '
        'gbEdit
        '
        Me.gbEdit.Controls.Add(Me.cmdUpdateGrid)
        Me.gbEdit.Controls.Add(Me.txtTransferQty)
        Me.gbEdit.Controls.Add(Me.lblTsfQty)
        Me.gbEdit.Controls.Add(Me.txtDescription)
        Me.gbEdit.Controls.Add(Me.cmdSkuLu)
        Me.gbEdit.Controls.Add(Me.txtSku)
        Me.gbEdit.Controls.Add(Me.lblSku)
        Me.gbEdit.Location = New System.Drawing.Point(69, 491)
        Me.gbEdit.Name = "gbEdit"
        Me.gbEdit.Size = New System.Drawing.Size(743, 52)
        Me.gbEdit.TabIndex = 7
        Me.gbEdit.TabStop = False
        Me.gbEdit.Text = "Item Edit"
        '
        'cmdUpdateGrid
        '
        Me.cmdUpdateGrid.Location = New System.Drawing.Point(643, 16)
        Me.cmdUpdateGrid.Name = "cmdUpdateGrid"
        Me.cmdUpdateGrid.Size = New System.Drawing.Size(77, 28)
        Me.cmdUpdateGrid.TabIndex = 6
        Me.cmdUpdateGrid.Text = "Update"
        '
        'txtTransferQty
        '
        Me.txtTransferQty.Location = New System.Drawing.Point(562, 20)
        Me.txtTransferQty.Name = "txtTransferQty"
        Me.txtTransferQty.Size = New System.Drawing.Size(75, 20)
        Me.txtTransferQty.TabIndex = 5
        Me.txtTransferQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTsfQty
        '
        Me.lblTsfQty.AutoSize = True
        Me.lblTsfQty.Location = New System.Drawing.Point(491, 24)
        Me.lblTsfQty.Name = "lblTsfQty"
        Me.lblTsfQty.Size = New System.Drawing.Size(65, 13)
        Me.lblTsfQty.TabIndex = 4
        Me.lblTsfQty.Text = "Transfer Qty"
        '
        'txtDescription
        '
        Me.txtDescription.Enabled = False
        Me.txtDescription.Location = New System.Drawing.Point(197, 20)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(245, 20)
        Me.txtDescription.TabIndex = 3
        Me.txtDescription.TabStop = False
        '
        'cmdSkuLu
        '
        Me.cmdSkuLu.Location = New System.Drawing.Point(160, 19)
        Me.cmdSkuLu.Name = "cmdSkuLu"
        Me.cmdSkuLu.Size = New System.Drawing.Size(27, 23)
        Me.cmdSkuLu.TabIndex = 2
        Me.cmdSkuLu.Text = "..."
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(53, 20)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(100, 20)
        Me.txtSku.TabIndex = 1
        Me.txtSku.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSku
        '
        Me.lblSku.AutoSize = True
        Me.lblSku.Location = New System.Drawing.Point(20, 24)
        Me.lblSku.Name = "lblSku"
        Me.lblSku.Size = New System.Drawing.Size(26, 13)
        Me.lblSku.TabIndex = 0
        Me.lblSku.Text = "Sku"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Enabled = False
        Me.txtSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubTotal.Location = New System.Drawing.Point(168, 559)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(121, 26)
        Me.txtSubTotal.TabIndex = 9
        Me.txtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.Location = New System.Drawing.Point(68, 562)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Size = New System.Drawing.Size(77, 20)
        Me.lblSubTotal.TabIndex = 8
        Me.lblSubTotal.Text = "Sub Total"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(692, 576)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(120, 40)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(556, 574)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(120, 40)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.Text = "&Save"
        '
        'cmdAutoFill
        '
        Me.cmdAutoFill.Location = New System.Drawing.Point(663, 16)
        Me.cmdAutoFill.Name = "cmdAutoFill"
        Me.cmdAutoFill.Size = New System.Drawing.Size(62, 23)
        Me.cmdAutoFill.TabIndex = 8
        Me.cmdAutoFill.Text = "&Auto Fill"
        '
        'frmTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 649)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtSubTotal)
        Me.Controls.Add(Me.lblSubTotal)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.gbEdit)
        Me.Controls.Add(Me.grdTsfDetails)
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.fraLocation)
        Me.Controls.Add(Me.txtTransferNo)
        Me.Controls.Add(Me.lblTransferNo)
        Me.Controls.Add(Me.ssInfo)
        Me.Controls.Add(Me.msAction)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmTransfer"
        Me.Text = "Warehouse to Warehouse Transfer"
        Me.ssInfo.ResumeLayout(False)
        Me.ssInfo.PerformLayout()
        Me.msAction.ResumeLayout(False)
        Me.msAction.PerformLayout()
        Me.fraLocation.ResumeLayout(False)
        Me.fraLocation.PerformLayout()
        CType(Me.grdTsfDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbEdit.ResumeLayout(False)
        Me.gbEdit.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ssInfo As System.Windows.Forms.StatusStrip
    Friend WithEvents tssInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents msAction As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WorksheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecuteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CancelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTransferNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTransferNo As System.Windows.Forms.Label
    Friend WithEvents txtFromWh As System.Windows.Forms.TextBox
    Friend WithEvents lblFromWh As System.Windows.Forms.Label
    Friend WithEvents fraLocation As System.Windows.Forms.GroupBox
    Friend WithEvents txtFromWhDesc As System.Windows.Forms.TextBox
    Friend WithEvents cmdToWhLu As System.Windows.Forms.Button
    Friend WithEvents txtToWhDesc As System.Windows.Forms.TextBox
    Friend WithEvents txtToWh As System.Windows.Forms.TextBox
    Friend WithEvents lblToWh As System.Windows.Forms.Label
    Friend WithEvents cmdFromWhLu As System.Windows.Forms.Button
    Friend WithEvents cmdPlannedDateLu As System.Windows.Forms.Button
    Friend WithEvents txtPlannedDate As System.Windows.Forms.TextBox
    Friend WithEvents lblPlannedDate As System.Windows.Forms.Label
    Friend WithEvents txtActualDate As System.Windows.Forms.TextBox
    Friend WithEvents lblActualDate As System.Windows.Forms.Label
    Friend WithEvents cmdActualDateLu As System.Windows.Forms.Button
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents grdTsfDetails As System.Windows.Forms.DataGridView
    Friend WithEvents gbEdit As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUpdateGrid As System.Windows.Forms.Button
    Friend WithEvents txtTransferQty As System.Windows.Forms.TextBox
    Friend WithEvents lblTsfQty As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents cmdSkuLu As System.Windows.Forms.Button
    Friend WithEvents txtSku As System.Windows.Forms.TextBox
    Friend WithEvents lblSku As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblSubTotal As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents colSku As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdAutoFill As System.Windows.Forms.Button

End Class
