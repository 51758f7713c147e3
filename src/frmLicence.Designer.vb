Partial Public Class frmLicence
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSerial As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPin As System.Windows.Forms.TextBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnTrial As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLicence))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSerial = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPin = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnTrial = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "This copy is not registered. Send us this serial number to get your pin:"
        '
        'lblSerial
        '
        Me.lblSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSerial.Location = New System.Drawing.Point(24, 52)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.Size = New System.Drawing.Size(360, 20)
        Me.lblSerial.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pin:"
        '
        'txtPin
        '
        Me.txtPin.Location = New System.Drawing.Point(72, 86)
        Me.txtPin.Name = "txtPin"
        Me.txtPin.Size = New System.Drawing.Size(312, 20)
        Me.txtPin.TabIndex = 3
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(24, 124)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(120, 40)
        Me.btnRegister.TabIndex = 4
        Me.btnRegister.Text = "&Register"
        '
        'btnTrial
        '
        Me.btnTrial.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnTrial.Location = New System.Drawing.Point(224, 124)
        Me.btnTrial.Name = "btnTrial"
        Me.btnTrial.Size = New System.Drawing.Size(160, 40)
        Me.btnTrial.TabIndex = 5
        Me.btnTrial.Text = "&Continue with the trial"
        '
        'frmLicence
        '
        Me.AcceptButton = Me.btnRegister
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnTrial
        Me.ClientSize = New System.Drawing.Size(408, 182)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnTrial, Me.btnRegister, Me.txtPin, Me.Label2, Me.lblSerial, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licence"
        Me.ResumeLayout(False)

    End Sub

End Class
