<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPCUseDiscount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCostbeforediscount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents lblNetCost As System.Windows.Forms.Label
    Friend WithEvents txtReasonfordiscount As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPCUseDiscount))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCostbeforediscount = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDiscount = New System.Windows.Forms.TextBox
        Me.lblNetCost = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtReasonfordiscount = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(18, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cost before discount (Rands):"
        '
        'lblCostbeforediscount
        '
        Me.lblCostbeforediscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCostbeforediscount.Location = New System.Drawing.Point(176, 16)
        Me.lblCostbeforediscount.Name = "lblCostbeforediscount"
        Me.lblCostbeforediscount.Size = New System.Drawing.Size(96, 20)
        Me.lblCostbeforediscount.TabIndex = 4
        Me.lblCostbeforediscount.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(74, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Discount (Rands):"
        '
        'txtDiscount
        '
        Me.txtDiscount.Location = New System.Drawing.Point(176, 48)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.Size = New System.Drawing.Size(96, 20)
        Me.txtDiscount.TabIndex = 0
        Me.txtDiscount.Text = ""
        '
        'lblNetCost
        '
        Me.lblNetCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNetCost.Location = New System.Drawing.Point(176, 80)
        Me.lblNetCost.Name = "lblNetCost"
        Me.lblNetCost.Size = New System.Drawing.Size(96, 20)
        Me.lblNetCost.TabIndex = 8
        Me.lblNetCost.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(76, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Net cost (Rands):"
        '
        'txtReasonfordiscount
        '
        Me.txtReasonfordiscount.Location = New System.Drawing.Point(176, 112)
        Me.txtReasonfordiscount.MaxLength = 50
        Me.txtReasonfordiscount.Name = "txtReasonfordiscount"
        Me.txtReasonfordiscount.Size = New System.Drawing.Size(256, 20)
        Me.txtReasonfordiscount.TabIndex = 1
        Me.txtReasonfordiscount.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(64, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Reason for discount:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(16, 160)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 40)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(120, 160)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 40)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        '
        'frmPCUseDiscount
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(448, 221)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnSave, Me.txtReasonfordiscount, Me.Label5, Me.lblNetCost, Me.txtDiscount, Me.Label2, Me.lblCostbeforediscount, Me.Label1, Me.Label4})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPCUseDiscount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PC Use Discount"
        Me.ResumeLayout(False)

    End Sub

End Class
