<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudInvoice As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblFooter As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmInvoice))
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudInvoice = New System.Windows.Forms.NumericUpDown()
        Me.btnShow = New System.Windows.Forms.Button()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblFooter = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.nudInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(24, 8)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(536, 80)
        Me.lblCompany.TabIndex = 0
        '
        'lblHeader
        '
        Me.lblHeader.Location = New System.Drawing.Point(24, 92)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(536, 30)
        Me.lblHeader.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Invoice number:"
        '
        'nudInvoice
        '
        Me.nudInvoice.Location = New System.Drawing.Point(120, 128)
        Me.nudInvoice.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudInvoice.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudInvoice.Name = "nudInvoice"
        Me.nudInvoice.Size = New System.Drawing.Size(80, 20)
        Me.nudInvoice.TabIndex = 3
        Me.nudInvoice.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnShow
        '
        Me.btnShow.Location = New System.Drawing.Point(208, 125)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(72, 26)
        Me.btnShow.TabIndex = 4
        Me.btnShow.Text = "&Show"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGrid1.CaptionBackColor = System.Drawing.SystemColors.ActiveBorder
        Me.DataGrid1.CaptionForeColor = System.Drawing.Color.Chocolate
        Me.DataGrid1.CaptionText = "Tax invoice"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(24, 160)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(536, 200)
        Me.DataGrid1.TabIndex = 5
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(24, 368)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(536, 36)
        Me.lblTotal.TabIndex = 6
        '
        'lblFooter
        '
        Me.lblFooter.Location = New System.Drawing.Point(24, 408)
        Me.lblFooter.Name = "lblFooter"
        Me.lblFooter.Size = New System.Drawing.Size(536, 30)
        Me.lblFooter.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(24, 444)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 36)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        '
        'frmInvoice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(584, 496)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnClose, Me.lblFooter, Me.lblTotal, Me.DataGrid1, Me.btnShow, Me.nudInvoice, Me.Label1, Me.lblHeader, Me.lblCompany})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tax invoice"
        CType(Me.nudInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
