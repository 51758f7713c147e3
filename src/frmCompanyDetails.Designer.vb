<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyDetails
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
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtVatRegNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelNo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPostalAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPhysicalAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblLastUpdatedBy As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyDetails))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRegNo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVatRegNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtTelNo = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWebsite = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPostalAddress = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPhysicalAddress = New System.Windows.Forms.TextBox
        Me.lblLastUpdatedBy = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 16)
        Me.Label1.Text = "Company name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(160, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(260, 20)
        Me.txtName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 16)
        Me.Label2.Text = "Registration number:"
        '
        'txtRegNo
        '
        Me.txtRegNo.Location = New System.Drawing.Point(160, 42)
        Me.txtRegNo.Name = "txtRegNo"
        Me.txtRegNo.Size = New System.Drawing.Size(260, 20)
        Me.txtRegNo.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 16)
        Me.Label3.Text = "VAT registration number:"
        '
        'txtVatRegNo
        '
        Me.txtVatRegNo.Location = New System.Drawing.Point(160, 68)
        Me.txtVatRegNo.Name = "txtVatRegNo"
        Me.txtVatRegNo.Size = New System.Drawing.Size(260, 20)
        Me.txtVatRegNo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 16)
        Me.Label4.Text = "Telephone:"
        '
        'txtTelNo
        '
        Me.txtTelNo.Location = New System.Drawing.Point(160, 94)
        Me.txtTelNo.Name = "txtTelNo"
        Me.txtTelNo.Size = New System.Drawing.Size(260, 20)
        Me.txtTelNo.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 16)
        Me.Label5.Text = "Fax:"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(160, 120)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(260, 20)
        Me.txtFax.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 16)
        Me.Label6.Text = "E-mail:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(160, 146)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(260, 20)
        Me.txtEmail.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 16)
        Me.Label7.Text = "Website:"
        '
        'txtWebsite
        '
        Me.txtWebsite.Location = New System.Drawing.Point(160, 172)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(260, 20)
        Me.txtWebsite.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 16)
        Me.Label8.Text = "Postal address:"
        '
        'txtPostalAddress
        '
        Me.txtPostalAddress.Multiline = True
        Me.txtPostalAddress.Location = New System.Drawing.Point(160, 198)
        Me.txtPostalAddress.Name = "txtPostalAddress"
        Me.txtPostalAddress.Size = New System.Drawing.Size(260, 48)
        Me.txtPostalAddress.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(140, 16)
        Me.Label9.Text = "Physical address:"
        '
        'txtPhysicalAddress
        '
        Me.txtPhysicalAddress.Multiline = True
        Me.txtPhysicalAddress.Location = New System.Drawing.Point(160, 254)
        Me.txtPhysicalAddress.Name = "txtPhysicalAddress"
        Me.txtPhysicalAddress.Size = New System.Drawing.Size(260, 48)
        Me.txtPhysicalAddress.TabIndex = 8
        '
        'lblLastUpdatedBy
        '
        Me.lblLastUpdatedBy.Location = New System.Drawing.Point(16, 314)
        Me.lblLastUpdatedBy.Name = "lblLastUpdatedBy"
        Me.lblLastUpdatedBy.Size = New System.Drawing.Size(400, 16)
        Me.lblLastUpdatedBy.Text = ""
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(16, 338)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 32)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(96, 338)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 32)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "&Cancel"
        '
        'frmCompanyDetails
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(436, 386)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.txtName, Me.Label2, Me.txtRegNo, Me.Label3, Me.txtVatRegNo, Me.Label4, Me.txtTelNo, Me.Label5, Me.txtFax, Me.Label6, Me.txtEmail, Me.Label7, Me.txtWebsite, Me.Label8, Me.txtPostalAddress, Me.Label9, Me.txtPhysicalAddress, Me.lblLastUpdatedBy, Me.btnSave, Me.btnCancel})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanyDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Company details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
