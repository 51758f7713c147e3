<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetup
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
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtPCName As System.Windows.Forms.TextBox
    Friend WithEvents txtPosition As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents RdoPConNetwork As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCustomerlaptop As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetup))
        Me.txtPCName = New System.Windows.Forms.TextBox
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.RdoPConNetwork = New System.Windows.Forms.RadioButton
        Me.rdoCustomerlaptop = New System.Windows.Forms.RadioButton
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtPCName
        '
        Me.txtPCName.Location = New System.Drawing.Point(192, 8)
        Me.txtPCName.Name = "txtPCName"
        Me.txtPCName.Size = New System.Drawing.Size(128, 20)
        Me.txtPCName.TabIndex = 0
        '
        'txtPosition
        '
        Me.txtPosition.Location = New System.Drawing.Point(206, 180)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Size = New System.Drawing.Size(72, 20)
        Me.txtPosition.TabIndex = 1
        Me.txtPosition.Visible = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(104, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Computer Name:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(110, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Position in a PC list:"
        Me.Label2.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(6, 172)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(72, 32)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(86, 172)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 32)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "&Cancel"
        '
        'chkActive
        '
        Me.chkActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkActive.Location = New System.Drawing.Point(46, 84)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(160, 16)
        Me.chkActive.TabIndex = 2
        Me.chkActive.Text = " Allow use of this computer    "
        Me.chkActive.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'RdoPConNetwork
        '
        Me.RdoPConNetwork.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RdoPConNetwork.Checked = True
        Me.RdoPConNetwork.Location = New System.Drawing.Point(-30, 116)
        Me.RdoPConNetwork.Name = "RdoPConNetwork"
        Me.RdoPConNetwork.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RdoPConNetwork.Size = New System.Drawing.Size(232, 16)
        Me.RdoPConNetwork.TabIndex = 3
        Me.RdoPConNetwork.TabStop = True
        Me.RdoPConNetwork.Text = "Box represents a PC on this network"
        Me.RdoPConNetwork.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rdoCustomerlaptop
        '
        Me.rdoCustomerlaptop.Location = New System.Drawing.Point(-22, 140)
        Me.rdoCustomerlaptop.Name = "rdoCustomerlaptop"
        Me.rdoCustomerlaptop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdoCustomerlaptop.Size = New System.Drawing.Size(224, 16)
        Me.rdoCustomerlaptop.TabIndex = 4
        Me.rdoCustomerlaptop.Text = "Box represents a customer's laptop"
        Me.rdoCustomerlaptop.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(192, 45)
        Me.txtIPAddress.MaxLength = 15
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(128, 20)
        Me.txtIPAddress.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(132, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "IPAddress:"
        '
        'FrmSetup
        '
        Me.AcceptButton = Me.cmdSave
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LightGray
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(324, 225)
        Me.Controls.Add(Me.txtIPAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rdoCustomerlaptop)
        Me.Controls.Add(Me.RdoPConNetwork)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtPosition)
        Me.Controls.Add(Me.txtPCName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assign a name of computer to the box"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
