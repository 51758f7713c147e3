<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEndShift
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEndShift As System.Windows.Forms.Button
    Friend WithEvents btnDonotendshift As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEndShift))
        Me.btnEndShift = New System.Windows.Forms.Button()
        Me.btnDonotendshift = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnEndShift
        '
        Me.btnEndShift.Location = New System.Drawing.Point(16, 296)
        Me.btnEndShift.Name = "btnEndShift"
        Me.btnEndShift.Size = New System.Drawing.Size(120, 48)
        Me.btnEndShift.TabIndex = 0
        Me.btnEndShift.Text = "&End the shift"
        '
        'btnDonotendshift
        '
        Me.btnDonotendshift.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDonotendshift.Location = New System.Drawing.Point(144, 296)
        Me.btnDonotendshift.Name = "btnDonotendshift"
        Me.btnDonotendshift.Size = New System.Drawing.Size(120, 48)
        Me.btnDonotendshift.TabIndex = 1
        Me.btnDonotendshift.Text = "&Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 40)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "If there are any customers who are currently busy on the PC's please uncheck thei" & _
            "r sessions so that they can be swiftly moved over to the next shift  without dis" & _
            "ruptively logging them off."
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(16, 48)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(464, 224)
        Me.DataGrid1.TabIndex = 0
        '
        'frmEndShift
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnDonotendshift
        Me.ClientSize = New System.Drawing.Size(504, 358)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid1, Me.Label1, Me.btnDonotendshift, Me.btnEndShift})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEndShift"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "End shift"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
