<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPageSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.fraMargins = New System.Windows.Forms.GroupBox
        Me.txtBottom = New System.Windows.Forms.TextBox
        Me.lblBottom = New System.Windows.Forms.Label
        Me.txtTop = New System.Windows.Forms.TextBox
        Me.lblTop = New System.Windows.Forms.Label
        Me.txtRight = New System.Windows.Forms.TextBox
        Me.lblRight = New System.Windows.Forms.Label
        Me.txtLeft = New System.Windows.Forms.TextBox
        Me.lblLeft = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.fraMargins.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.Location = New System.Drawing.Point(86, 21)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(112, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Page Setup"
        '
        'fraMargins
        '
        Me.fraMargins.Controls.Add(Me.txtBottom)
        Me.fraMargins.Controls.Add(Me.lblBottom)
        Me.fraMargins.Controls.Add(Me.txtTop)
        Me.fraMargins.Controls.Add(Me.lblTop)
        Me.fraMargins.Controls.Add(Me.txtRight)
        Me.fraMargins.Controls.Add(Me.lblRight)
        Me.fraMargins.Controls.Add(Me.txtLeft)
        Me.fraMargins.Controls.Add(Me.lblLeft)
        Me.fraMargins.Location = New System.Drawing.Point(34, 73)
        Me.fraMargins.Name = "fraMargins"
        Me.fraMargins.Size = New System.Drawing.Size(247, 119)
        Me.fraMargins.TabIndex = 1
        Me.fraMargins.TabStop = False
        Me.fraMargins.Text = "Margines (millimeters)"
        '
        'txtBottom
        '
        Me.txtBottom.Location = New System.Drawing.Point(181, 71)
        Me.txtBottom.Name = "txtBottom"
        Me.txtBottom.Size = New System.Drawing.Size(45, 20)
        Me.txtBottom.TabIndex = 7
        Me.txtBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBottom
        '
        Me.lblBottom.AutoSize = True
        Me.lblBottom.Location = New System.Drawing.Point(136, 74)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.Size = New System.Drawing.Size(40, 13)
        Me.lblBottom.TabIndex = 6
        Me.lblBottom.Text = "&Bottom"
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(58, 72)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(45, 20)
        Me.txtTop.TabIndex = 5
        Me.txtTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTop
        '
        Me.lblTop.AutoSize = True
        Me.lblTop.Location = New System.Drawing.Point(13, 75)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(26, 13)
        Me.lblTop.TabIndex = 4
        Me.lblTop.Text = "&Top"
        '
        'txtRight
        '
        Me.txtRight.Location = New System.Drawing.Point(184, 28)
        Me.txtRight.Name = "txtRight"
        Me.txtRight.Size = New System.Drawing.Size(45, 20)
        Me.txtRight.TabIndex = 3
        Me.txtRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRight
        '
        Me.lblRight.AutoSize = True
        Me.lblRight.Location = New System.Drawing.Point(139, 31)
        Me.lblRight.Name = "lblRight"
        Me.lblRight.Size = New System.Drawing.Size(32, 13)
        Me.lblRight.TabIndex = 2
        Me.lblRight.Text = "&Right"
        '
        'txtLeft
        '
        Me.txtLeft.Location = New System.Drawing.Point(61, 29)
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(45, 20)
        Me.txtLeft.TabIndex = 1
        Me.txtLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLeft
        '
        Me.lblLeft.AutoSize = True
        Me.lblLeft.Location = New System.Drawing.Point(16, 32)
        Me.lblLeft.Name = "lblLeft"
        Me.lblLeft.Size = New System.Drawing.Size(25, 13)
        Me.lblLeft.TabIndex = 0
        Me.lblLeft.Text = "&Left"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(222, 208)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(59, 40)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(146, 208)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(59, 40)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&O K"
        '
        'frmPageSetup
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(315, 278)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.fraMargins)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "frmPageSetup"
        Me.Text = "Page Setup"
        Me.fraMargins.ResumeLayout(False)
        Me.fraMargins.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents fraMargins As System.Windows.Forms.GroupBox
    Friend WithEvents lblLeft As System.Windows.Forms.Label
    Friend WithEvents txtRight As System.Windows.Forms.TextBox
    Friend WithEvents lblRight As System.Windows.Forms.Label
    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtBottom As System.Windows.Forms.TextBox
    Friend WithEvents lblBottom As System.Windows.Forms.Label
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents lblTop As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
