<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmountOwing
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPCUseTime As System.Windows.Forms.Label
    Friend WithEvents lblAmountOwed As System.Windows.Forms.Label
    Friend WithEvents btnPay As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAmountOwing))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblPCUseTime = New System.Windows.Forms.Label
        Me.lblAmountOwed = New System.Windows.Forms.Label
        Me.btnPay = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.Text = "PC use time (H:M:S):"
        '
        'lblPCUseTime
        '
        Me.lblPCUseTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPCUseTime.Location = New System.Drawing.Point(184, 20)
        Me.lblPCUseTime.Name = "lblPCUseTime"
        Me.lblPCUseTime.Size = New System.Drawing.Size(120, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.Text = "Total amount owed (Rands):"
        '
        'lblAmountOwed
        '
        Me.lblAmountOwed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmountOwed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountOwed.Location = New System.Drawing.Point(184, 52)
        Me.lblAmountOwed.Name = "lblAmountOwed"
        Me.lblAmountOwed.Size = New System.Drawing.Size(120, 24)
        '
        'btnPay
        '
        Me.btnPay.Location = New System.Drawing.Point(16, 96)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(120, 40)
        Me.btnPay.TabIndex = 0
        Me.btnPay.Text = "&Accept payment"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(144, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 40)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        '
        'frmAmountOwing
        '
        Me.AcceptButton = Me.btnPay
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(328, 152)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnPay, Me.lblAmountOwed, Me.Label2, Me.lblPCUseTime, Me.Label1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAmountOwing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Amount owing"
        Me.ResumeLayout(False)

    End Sub

End Class
