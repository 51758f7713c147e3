<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContractsNew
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
    Friend WithEvents DataGrid2 As System.Windows.Forms.DataGrid
    Friend WithEvents DataGrid3 As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtFurtherID As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtRemoveMB As System.Windows.Forms.TextBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkLimitBandwidth As System.Windows.Forms.CheckBox
    Friend WithEvents cboPackages As System.Windows.Forms.ComboBox
    Friend WithEvents rdoResetTimeMBPSWD As System.Windows.Forms.RadioButton
    Friend WithEvents rdoResetTimeMB As System.Windows.Forms.RadioButton
    Friend WithEvents rdoResetTime As System.Windows.Forms.RadioButton
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSell As System.Windows.Forms.Button
    Friend WithEvents btnRemoveMB As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTimeBalance As System.Windows.Forms.Label
    Friend WithEvents lblMBBalance As System.Windows.Forms.Label
    Friend WithEvents lblPurchaseBalance As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContractsNew))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DataGrid2 = New System.Windows.Forms.DataGrid
        Me.DataGrid3 = New System.Windows.Forms.DataGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtFurtherID = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.txtRemoveMB = New System.Windows.Forms.TextBox
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.chkLimitBandwidth = New System.Windows.Forms.CheckBox
        Me.cboPackages = New System.Windows.Forms.ComboBox
        Me.rdoResetTimeMBPSWD = New System.Windows.Forms.RadioButton
        Me.rdoResetTimeMB = New System.Windows.Forms.RadioButton
        Me.rdoResetTime = New System.Windows.Forms.RadioButton
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSell = New System.Windows.Forms.Button
        Me.btnRemoveMB = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTimeBalance = New System.Windows.Forms.Label
        Me.lblMBBalance = New System.Windows.Forms.Label
        Me.lblPurchaseBalance = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionText = "Contracts"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 8)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(872, 180)
        Me.DataGrid1.TabIndex = 25
        '
        'Label1..Label8 and the contract's fields
        '
        Me.Label1.Location = New System.Drawing.Point(8, 198)
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.Text = "First name:"
        Me.txtFirstName.Location = New System.Drawing.Point(100, 196)
        Me.txtFirstName.Size = New System.Drawing.Size(160, 20)
        Me.txtFirstName.TabIndex = 1
        Me.Label2.Location = New System.Drawing.Point(8, 222)
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.Text = "Last name:"
        Me.txtLastName.Location = New System.Drawing.Point(100, 220)
        Me.txtLastName.Size = New System.Drawing.Size(160, 20)
        Me.txtLastName.TabIndex = 2
        Me.Label3.Location = New System.Drawing.Point(8, 246)
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.Text = "Username:"
        Me.txtUsername.Location = New System.Drawing.Point(100, 244)
        Me.txtUsername.Size = New System.Drawing.Size(160, 20)
        Me.txtUsername.TabIndex = 3
        Me.Label4.Location = New System.Drawing.Point(8, 270)
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.Text = "Password:"
        Me.txtPassword.Location = New System.Drawing.Point(100, 268)
        Me.txtPassword.Size = New System.Drawing.Size(160, 20)
        Me.txtPassword.TabIndex = 4
        Me.Label5.Location = New System.Drawing.Point(8, 294)
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.Text = "Further ID:"
        Me.txtFurtherID.Location = New System.Drawing.Point(100, 292)
        Me.txtFurtherID.Size = New System.Drawing.Size(160, 20)
        Me.txtFurtherID.TabIndex = 5
        Me.Label6.Location = New System.Drawing.Point(276, 198)
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.Text = "Email:"
        Me.txtEmail.Location = New System.Drawing.Point(352, 196)
        Me.txtEmail.Size = New System.Drawing.Size(208, 20)
        Me.txtEmail.TabIndex = 6
        Me.Label7.Location = New System.Drawing.Point(276, 222)
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.Text = "Phone no:"
        Me.txtPhoneNo.Location = New System.Drawing.Point(352, 220)
        Me.txtPhoneNo.Size = New System.Drawing.Size(208, 20)
        Me.txtPhoneNo.TabIndex = 7
        Me.Label8.Location = New System.Drawing.Point(276, 246)
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.Text = "Address:"
        Me.txtAddress.Location = New System.Drawing.Point(352, 244)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Size = New System.Drawing.Size(208, 44)
        Me.txtAddress.TabIndex = 8
        '
        'chkActive
        '
        Me.chkActive.Checked = True
        Me.chkActive.Location = New System.Drawing.Point(352, 294)
        Me.chkActive.Size = New System.Drawing.Size(64, 16)
        Me.chkActive.TabIndex = 9
        Me.chkActive.Text = "Active"
        '
        'chkLimitBandwidth
        '
        Me.chkLimitBandwidth.Location = New System.Drawing.Point(420, 294)
        Me.chkLimitBandwidth.Size = New System.Drawing.Size(140, 16)
        Me.chkLimitBandwidth.TabIndex = 10
        Me.chkLimitBandwidth.Text = "Bandwidth limited"
        '
        'btnAdd, btnEdit, btnDelete
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 320)
        Me.btnAdd.Size = New System.Drawing.Size(100, 28)
        Me.btnAdd.TabIndex = 11
        Me.btnAdd.Text = "&Add new"
        Me.btnEdit.Location = New System.Drawing.Point(116, 320)
        Me.btnEdit.Size = New System.Drawing.Size(100, 28)
        Me.btnEdit.TabIndex = 12
        Me.btnEdit.Text = "&Save changes"
        Me.btnDelete.Location = New System.Drawing.Point(224, 320)
        Me.btnDelete.Size = New System.Drawing.Size(100, 28)
        Me.btnDelete.TabIndex = 13
        Me.btnDelete.Text = "&Delete"
        '
        'Label9, cboPackages, btnSell
        '
        Me.Label9.Location = New System.Drawing.Point(580, 198)
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.Text = "Package:"
        Me.cboPackages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPackages.Location = New System.Drawing.Point(640, 196)
        Me.cboPackages.Size = New System.Drawing.Size(150, 21)
        Me.cboPackages.TabIndex = 14
        Me.btnSell.Location = New System.Drawing.Point(796, 194)
        Me.btnSell.Size = New System.Drawing.Size(84, 24)
        Me.btnSell.TabIndex = 15
        Me.btnSell.Text = "Se&ll"
        '
        'Label10, txtRemoveMB, btnRemoveMB
        '
        Me.Label10.Location = New System.Drawing.Point(580, 230)
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.Text = "MB to remove:"
        Me.txtRemoveMB.Location = New System.Drawing.Point(664, 228)
        Me.txtRemoveMB.Size = New System.Drawing.Size(126, 20)
        Me.txtRemoveMB.TabIndex = 16
        Me.btnRemoveMB.Location = New System.Drawing.Point(796, 226)
        Me.btnRemoveMB.Size = New System.Drawing.Size(84, 24)
        Me.btnRemoveMB.TabIndex = 17
        Me.btnRemoveMB.Text = "&Remove MB"
        '
        'rdoResetTimeMBPSWD, rdoResetTimeMB, rdoResetTime, btnReset
        '
        Me.rdoResetTimeMBPSWD.Checked = True
        Me.rdoResetTimeMBPSWD.Location = New System.Drawing.Point(580, 262)
        Me.rdoResetTimeMBPSWD.Size = New System.Drawing.Size(210, 16)
        Me.rdoResetTimeMBPSWD.TabIndex = 18
        Me.rdoResetTimeMBPSWD.Text = "Time, MB and password (to username)"
        Me.rdoResetTimeMB.Location = New System.Drawing.Point(580, 282)
        Me.rdoResetTimeMB.Size = New System.Drawing.Size(210, 16)
        Me.rdoResetTimeMB.TabIndex = 19
        Me.rdoResetTimeMB.Text = "Time and MB"
        Me.rdoResetTime.Location = New System.Drawing.Point(580, 302)
        Me.rdoResetTime.Size = New System.Drawing.Size(210, 16)
        Me.rdoResetTime.TabIndex = 20
        Me.rdoResetTime.Text = "Time only"
        Me.btnReset.Location = New System.Drawing.Point(796, 270)
        Me.btnReset.Size = New System.Drawing.Size(84, 40)
        Me.btnReset.TabIndex = 21
        Me.btnReset.Text = "Reset &balance"
        '
        'lblTimeBalance, lblMBBalance, lblPurchaseBalance
        '
        Me.lblTimeBalance.Location = New System.Drawing.Point(8, 360)
        Me.lblTimeBalance.Size = New System.Drawing.Size(220, 16)
        Me.lblMBBalance.Location = New System.Drawing.Point(236, 360)
        Me.lblMBBalance.Size = New System.Drawing.Size(220, 16)
        Me.lblPurchaseBalance.Location = New System.Drawing.Point(464, 360)
        Me.lblPurchaseBalance.Size = New System.Drawing.Size(416, 16)
        '
        'DataGrid2
        '
        Me.DataGrid2.CaptionText = "Purchase history"
        Me.DataGrid2.DataMember = ""
        Me.DataGrid2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid2.Location = New System.Drawing.Point(8, 380)
        Me.DataGrid2.Name = "DataGrid2"
        Me.DataGrid2.ReadOnly = True
        Me.DataGrid2.Size = New System.Drawing.Size(500, 200)
        Me.DataGrid2.TabIndex = 22
        '
        'DataGrid3
        '
        Me.DataGrid3.CaptionText = "PC use history"
        Me.DataGrid3.DataMember = ""
        Me.DataGrid3.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid3.Location = New System.Drawing.Point(516, 380)
        Me.DataGrid3.Name = "DataGrid3"
        Me.DataGrid3.ReadOnly = True
        Me.DataGrid3.Size = New System.Drawing.Size(364, 200)
        Me.DataGrid3.TabIndex = 23
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(792, 588)
        Me.btnClose.Size = New System.Drawing.Size(88, 32)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "&Close"
        '
        'frmContractsNew
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(888, 628)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DataGrid1, Me.Label1, Me.txtFirstName, Me.Label2, Me.txtLastName, Me.Label3, Me.txtUsername, Me.Label4, Me.txtPassword, Me.Label5, Me.txtFurtherID, Me.Label6, Me.txtEmail, Me.Label7, Me.txtPhoneNo, Me.Label8, Me.txtAddress, Me.chkActive, Me.chkLimitBandwidth, Me.btnAdd, Me.btnEdit, Me.btnDelete, Me.Label9, Me.cboPackages, Me.btnSell, Me.Label10, Me.txtRemoveMB, Me.btnRemoveMB, Me.rdoResetTimeMBPSWD, Me.rdoResetTimeMB, Me.rdoResetTime, Me.btnReset, Me.lblTimeBalance, Me.lblMBBalance, Me.lblPurchaseBalance, Me.DataGrid2, Me.DataGrid3, Me.btnClose})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContractsNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contracts"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
