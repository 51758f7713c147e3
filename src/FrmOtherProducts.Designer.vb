<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOtherProducts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblcommentother As System.Windows.Forms.Label
    Friend WithEvents CombProductName As System.Windows.Forms.ComboBox
    Friend WithEvents txtprice As System.Windows.Forms.TextBox
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents txtDisc As System.Windows.Forms.TextBox
    Friend WithEvents txtCommentOther As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lbltotalAmntOwed As System.Windows.Forms.Label
    Friend WithEvents btnPayment As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmOtherProducts))
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblcommentother = New System.Windows.Forms.Label
        Me.CombProductName = New System.Windows.Forms.ComboBox
        Me.txtprice = New System.Windows.Forms.TextBox
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.txtDisc = New System.Windows.Forms.TextBox
        Me.txtCommentOther = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.lbltotalAmntOwed = New System.Windows.Forms.Label
        Me.btnPayment = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.Text = "Product name:"
        '
        'CombProductName
        '
        Me.CombProductName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CombProductName.Location = New System.Drawing.Point(16, 34)
        Me.CombProductName.Name = "CombProductName"
        Me.CombProductName.Size = New System.Drawing.Size(184, 21)
        Me.CombProductName.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(208, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.Text = "Price (Rands):"
        '
        'txtprice
        '
        Me.txtprice.Location = New System.Drawing.Point(208, 34)
        Me.txtprice.Name = "txtprice"
        Me.txtprice.ReadOnly = True
        Me.txtprice.Size = New System.Drawing.Size(80, 20)
        Me.txtprice.TabStop = False
        Me.txtprice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(296, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 16)
        Me.Label7.Text = "QTY:"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(296, 34)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(48, 20)
        Me.txtQty.TabIndex = 1
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(352, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.Text = "Disc (Rands):"
        '
        'txtDisc
        '
        Me.txtDisc.Location = New System.Drawing.Point(352, 34)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Size = New System.Drawing.Size(80, 20)
        Me.txtDisc.TabIndex = 2
        Me.txtDisc.Text = "0"
        Me.txtDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblcommentother
        '
        Me.lblcommentother.Location = New System.Drawing.Point(208, 68)
        Me.lblcommentother.Name = "lblcommentother"
        Me.lblcommentother.Size = New System.Drawing.Size(120, 16)
        Me.lblcommentother.Text = "Reason for discount:"
        Me.lblcommentother.Visible = False
        '
        'txtCommentOther
        '
        Me.txtCommentOther.Location = New System.Drawing.Point(328, 64)
        Me.txtCommentOther.MaxLength = 50
        Me.txtCommentOther.Name = "txtCommentOther"
        Me.txtCommentOther.Size = New System.Drawing.Size(216, 20)
        Me.txtCommentOther.TabIndex = 3
        Me.txtCommentOther.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(16, 64)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 32)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(96, 64)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(72, 32)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "&Clear"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGrid1.CaptionText = "Products sold (Delete key removes a line)"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 104)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.Size = New System.Drawing.Size(544, 176)
        Me.DataGrid1.TabIndex = 6
        '
        'btnPayment
        '
        Me.btnPayment.Location = New System.Drawing.Point(16, 296)
        Me.btnPayment.Name = "btnPayment"
        Me.btnPayment.Size = New System.Drawing.Size(120, 40)
        Me.btnPayment.TabIndex = 7
        Me.btnPayment.Text = "&Process payment"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(144, 296)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(96, 40)
        Me.btnExit.TabIndex = 8
        Me.btnExit.Text = "&Cancel"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(320, 308)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.Text = "Total amount owed (Rands):"
        '
        'lbltotalAmntOwed
        '
        Me.lbltotalAmntOwed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotalAmntOwed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalAmntOwed.Location = New System.Drawing.Point(464, 304)
        Me.lbltotalAmntOwed.Name = "lbltotalAmntOwed"
        Me.lbltotalAmntOwed.Size = New System.Drawing.Size(96, 24)
        Me.lbltotalAmntOwed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FrmOtherProducts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(576, 352)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltotalAmntOwed, Me.Label3, Me.btnExit, Me.btnPayment, Me.DataGrid1, Me.btnClear, Me.btnSave, Me.txtCommentOther, Me.lblcommentother, Me.txtDisc, Me.Label8, Me.txtQty, Me.Label7, Me.txtprice, Me.Label6, Me.CombProductName, Me.Label5})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOtherProducts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sell other products"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
