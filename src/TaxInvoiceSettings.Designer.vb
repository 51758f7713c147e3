<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaxInvoiceSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFirstLine As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSecondLine As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSecondLastLine As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLastLine As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTaxPcnt As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrinterName As System.Windows.Forms.TextBox
    Friend WithEvents chkPrintSlip As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaxInvoiceSettings))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFirstLine = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSecondLine = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSecondLastLine = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLastLine = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTaxPcnt = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPrinterName = New System.Windows.Forms.TextBox
        Me.chkPrintSlip = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 16)
        Me.Label1.Text = "First line of the slip:"
        '
        'txtFirstLine
        '
        Me.txtFirstLine.Location = New System.Drawing.Point(160, 16)
        Me.txtFirstLine.Name = "txtFirstLine"
        Me.txtFirstLine.Size = New System.Drawing.Size(260, 20)
        Me.txtFirstLine.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 16)
        Me.Label2.Text = "Second line:"
        '
        'txtSecondLine
        '
        Me.txtSecondLine.Location = New System.Drawing.Point(160, 42)
        Me.txtSecondLine.Name = "txtSecondLine"
        Me.txtSecondLine.Size = New System.Drawing.Size(260, 20)
        Me.txtSecondLine.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 16)
        Me.Label3.Text = "Second last line:"
        '
        'txtSecondLastLine
        '
        Me.txtSecondLastLine.Location = New System.Drawing.Point(160, 68)
        Me.txtSecondLastLine.Name = "txtSecondLastLine"
        Me.txtSecondLastLine.Size = New System.Drawing.Size(260, 20)
        Me.txtSecondLastLine.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 16)
        Me.Label4.Text = "Last line:"
        '
        'txtLastLine
        '
        Me.txtLastLine.Location = New System.Drawing.Point(160, 94)
        Me.txtLastLine.Name = "txtLastLine"
        Me.txtLastLine.Size = New System.Drawing.Size(260, 20)
        Me.txtLastLine.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 16)
        Me.Label5.Text = "Tax (%) on PC use:"
        '
        'txtTaxPcnt
        '
        Me.txtTaxPcnt.Location = New System.Drawing.Point(160, 120)
        Me.txtTaxPcnt.Name = "txtTaxPcnt"
        Me.txtTaxPcnt.Size = New System.Drawing.Size(80, 20)
        Me.txtTaxPcnt.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 16)
        Me.Label6.Text = "Slip printer name:"
        '
        'txtPrinterName
        '
        Me.txtPrinterName.Location = New System.Drawing.Point(160, 146)
        Me.txtPrinterName.Name = "txtPrinterName"
        Me.txtPrinterName.Size = New System.Drawing.Size(260, 20)
        Me.txtPrinterName.TabIndex = 5
        '
        'chkPrintSlip
        '
        Me.chkPrintSlip.Location = New System.Drawing.Point(160, 172)
        Me.chkPrintSlip.Name = "chkPrintSlip"
        Me.chkPrintSlip.Size = New System.Drawing.Size(260, 20)
        Me.chkPrintSlip.TabIndex = 6
        Me.chkPrintSlip.Text = "Print a slip after each payment"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(16, 204)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 32)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(96, 204)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 32)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "&Cancel"
        '
        'TaxInvoiceSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(436, 252)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtFirstLine, Me.Label2, Me.txtSecondLine, Me.Label3, Me.txtSecondLastLine, Me.Label4, Me.txtLastLine, Me.Label5, Me.txtTaxPcnt, Me.Label6, Me.txtPrinterName, Me.chkPrintSlip, Me.btnSave, Me.btnCancel})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TaxInvoiceSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tax invoice settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
