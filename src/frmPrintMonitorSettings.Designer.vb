<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintMonitorSettings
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
    Friend WithEvents cboNoOfPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtP1Cost As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPrinter2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtP2Cost As System.Windows.Forms.TextBox
    Friend WithEvents chkShowPopup As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintMonitorSettings))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboNoOfPrinters = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPrinter1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtP1Cost = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPrinter2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtP2Cost = New System.Windows.Forms.TextBox
        Me.chkShowPopup = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 16)
        Me.Label1.Text = "Number of printers under control:"
        '
        'cboNoOfPrinters
        '
        Me.cboNoOfPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNoOfPrinters.Items.AddRange(New Object() {"0", "1", "2"})
        Me.cboNoOfPrinters.Location = New System.Drawing.Point(210, 16)
        Me.cboNoOfPrinters.Name = "cboNoOfPrinters"
        Me.cboNoOfPrinters.Size = New System.Drawing.Size(60, 21)
        Me.cboNoOfPrinters.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 16)
        Me.Label2.Text = "Printer 1 name:"
        '
        'txtPrinter1
        '
        Me.txtPrinter1.Location = New System.Drawing.Point(210, 46)
        Me.txtPrinter1.Name = "txtPrinter1"
        Me.txtPrinter1.Size = New System.Drawing.Size(200, 20)
        Me.txtPrinter1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 16)
        Me.Label3.Text = "Printer 1 cost per page:"
        '
        'txtP1Cost
        '
        Me.txtP1Cost.Location = New System.Drawing.Point(210, 72)
        Me.txtP1Cost.Name = "txtP1Cost"
        Me.txtP1Cost.Size = New System.Drawing.Size(80, 20)
        Me.txtP1Cost.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 16)
        Me.Label4.Text = "Printer 2 name:"
        '
        'txtPrinter2
        '
        Me.txtPrinter2.Location = New System.Drawing.Point(210, 102)
        Me.txtPrinter2.Name = "txtPrinter2"
        Me.txtPrinter2.Size = New System.Drawing.Size(200, 20)
        Me.txtPrinter2.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 16)
        Me.Label5.Text = "Printer 2 cost per page:"
        '
        'txtP2Cost
        '
        Me.txtP2Cost.Location = New System.Drawing.Point(210, 128)
        Me.txtP2Cost.Name = "txtP2Cost"
        Me.txtP2Cost.Size = New System.Drawing.Size(80, 20)
        Me.txtP2Cost.TabIndex = 4
        '
        'chkShowPopup
        '
        Me.chkShowPopup.Location = New System.Drawing.Point(16, 158)
        Me.chkShowPopup.Name = "chkShowPopup"
        Me.chkShowPopup.Size = New System.Drawing.Size(400, 20)
        Me.chkShowPopup.TabIndex = 5
        Me.chkShowPopup.Text = "Bring the print control window to the front when a job arrives"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(16, 190)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 32)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(96, 190)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 32)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "&Cancel"
        '
        'frmPrintMonitorSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(430, 238)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cboNoOfPrinters, Me.Label2, Me.txtPrinter1, Me.Label3, Me.txtP1Cost, Me.Label4, Me.txtPrinter2, Me.Label5, Me.txtP2Cost, Me.chkShowPopup, Me.btnSave, Me.btnCancel})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintMonitorSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print control settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
