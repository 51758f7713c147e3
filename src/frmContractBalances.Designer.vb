<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContractBalances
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
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents rdoAllTimeMBPSWD As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllTimeMBPSWDSales As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllTimeMB As System.Windows.Forms.RadioButton
    Friend WithEvents btnResetAll As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContractBalances))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.rdoAllTimeMBPSWD = New System.Windows.Forms.RadioButton
        Me.rdoAllTimeMBPSWDSales = New System.Windows.Forms.RadioButton
        Me.rdoAllTimeMB = New System.Windows.Forms.RadioButton
        Me.btnResetAll = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionText = "Contract balances"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 8)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(776, 360)
        Me.DataGrid1.TabIndex = 0
        '
        'rdoAllTimeMBPSWD
        '
        Me.rdoAllTimeMBPSWD.Checked = True
        Me.rdoAllTimeMBPSWD.Location = New System.Drawing.Point(8, 378)
        Me.rdoAllTimeMBPSWD.Name = "rdoAllTimeMBPSWD"
        Me.rdoAllTimeMBPSWD.Size = New System.Drawing.Size(400, 16)
        Me.rdoAllTimeMBPSWD.TabIndex = 1
        Me.rdoAllTimeMBPSWD.Text = "Time, MB and password (to username)"
        '
        'rdoAllTimeMBPSWDSales
        '
        Me.rdoAllTimeMBPSWDSales.Location = New System.Drawing.Point(8, 398)
        Me.rdoAllTimeMBPSWDSales.Name = "rdoAllTimeMBPSWDSales"
        Me.rdoAllTimeMBPSWDSales.Size = New System.Drawing.Size(400, 16)
        Me.rdoAllTimeMBPSWDSales.TabIndex = 2
        Me.rdoAllTimeMBPSWDSales.Text = "Time, MB and password (to username), recorded in the shift's sales"
        '
        'rdoAllTimeMB
        '
        Me.rdoAllTimeMB.Location = New System.Drawing.Point(8, 418)
        Me.rdoAllTimeMB.Name = "rdoAllTimeMB"
        Me.rdoAllTimeMB.Size = New System.Drawing.Size(400, 16)
        Me.rdoAllTimeMB.TabIndex = 3
        Me.rdoAllTimeMB.Text = "Time and MB"
        '
        'btnResetAll
        '
        Me.btnResetAll.Location = New System.Drawing.Point(416, 384)
        Me.btnResetAll.Name = "btnResetAll"
        Me.btnResetAll.Size = New System.Drawing.Size(160, 40)
        Me.btnResetAll.TabIndex = 4
        Me.btnResetAll.Text = "&Reset all balances"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(696, 384)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 40)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        '
        'frmContractBalances
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(792, 442)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid1, Me.rdoAllTimeMBPSWD, Me.rdoAllTimeMBPSWDSales, Me.rdoAllTimeMB, Me.btnResetAll, Me.btnClose})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContractBalances"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contract balances"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
