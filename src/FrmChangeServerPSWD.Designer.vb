<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangeServerPSWD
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOldPswd As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPswd As System.Windows.Forms.TextBox
    Friend WithEvents txtConfirmPswd As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmChangeServerPSWD))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOldPswd = New System.Windows.Forms.TextBox
        Me.txtNewPswd = New System.Windows.Forms.TextBox
        Me.txtConfirmPswd = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 16)
        Me.Label1.Text = "Old password:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.Text = "New password:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 16)
        Me.Label3.Text = "Confirm new password:"
        '
        'txtOldPswd
        '
        Me.txtOldPswd.Location = New System.Drawing.Point(152, 16)
        Me.txtOldPswd.Name = "txtOldPswd"
        Me.txtOldPswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOldPswd.Size = New System.Drawing.Size(140, 20)
        Me.txtOldPswd.TabIndex = 0
        '
        'txtNewPswd
        '
        Me.txtNewPswd.Location = New System.Drawing.Point(152, 44)
        Me.txtNewPswd.Name = "txtNewPswd"
        Me.txtNewPswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPswd.Size = New System.Drawing.Size(140, 20)
        Me.txtNewPswd.TabIndex = 1
        '
        'txtConfirmPswd
        '
        Me.txtConfirmPswd.Location = New System.Drawing.Point(152, 72)
        Me.txtConfirmPswd.Name = "txtConfirmPswd"
        Me.txtConfirmPswd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmPswd.Size = New System.Drawing.Size(140, 20)
        Me.txtConfirmPswd.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(16, 108)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 32)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(96, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 32)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'FrmChangeServerPSWD
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(308, 156)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.Label2, Me.Label3, Me.txtOldPswd, Me.txtNewPswd, Me.txtConfirmPswd, Me.btnSave, Me.btnCancel})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmChangeServerPSWD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Change server password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
