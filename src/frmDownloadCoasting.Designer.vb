<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadCoasting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMinutes As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtCostperMB As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeSpentbycustomer As System.Windows.Forms.TextBox
    Friend WithEvents txttotalMBDownloaded As System.Windows.Forms.TextBox
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents lblcalculatedcost As System.Windows.Forms.Label
    Friend WithEvents txtExcessMBtochargefor As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadCoasting))
        Me.txttotalMBDownloaded = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMinutes = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMB = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCostperMB = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblcalculatedcost = New System.Windows.Forms.Label
        Me.txtTimeSpentbycustomer = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.txtExcessMBtochargefor = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txttotalMBDownloaded
        '
        Me.txttotalMBDownloaded.Location = New System.Drawing.Point(264, 112)
        Me.txttotalMBDownloaded.Name = "txttotalMBDownloaded"
        Me.txttotalMBDownloaded.Size = New System.Drawing.Size(120, 20)
        Me.txttotalMBDownloaded.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(84, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Total downloaded by customer (MB):"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(392, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "minutes"
        '
        'txtMinutes
        '
        Me.txtMinutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinutes.Location = New System.Drawing.Point(312, 32)
        Me.txtMinutes.Name = "txtMinutes"
        Me.txtMinutes.Size = New System.Drawing.Size(72, 20)
        Me.txtMinutes.TabIndex = 1
        Me.txtMinutes.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(200, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "MB in every block of"
        '
        'txtMB
        '
        Me.txtMB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMB.Location = New System.Drawing.Point(112, 32)
        Me.txtMB.Name = "txtMB"
        Me.txtMB.Size = New System.Drawing.Size(80, 20)
        Me.txtMB.TabIndex = 0
        Me.txtMB.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 24)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Download limit: "
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(32, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 24)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Excess download to be charged for  (MB):"
        '
        'txtCostperMB
        '
        Me.txtCostperMB.Location = New System.Drawing.Point(264, 184)
        Me.txtCostperMB.Name = "txtCostperMB"
        Me.txtCostperMB.Size = New System.Drawing.Size(120, 20)
        Me.txtCostperMB.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(152, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 24)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Cost per MB (Rands):"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Brown
        Me.Label7.Location = New System.Drawing.Point(16, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(242, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Calculated cost of excess download (Rands):"
        '
        'lblcalculatedcost
        '
        Me.lblcalculatedcost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcalculatedcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcalculatedcost.ForeColor = System.Drawing.Color.Brown
        Me.lblcalculatedcost.Location = New System.Drawing.Point(264, 232)
        Me.lblcalculatedcost.Name = "lblcalculatedcost"
        Me.lblcalculatedcost.Size = New System.Drawing.Size(120, 16)
        Me.lblcalculatedcost.TabIndex = 16
        '
        'txtTimeSpentbycustomer
        '
        Me.txtTimeSpentbycustomer.Location = New System.Drawing.Point(264, 72)
        Me.txtTimeSpentbycustomer.Name = "txtTimeSpentbycustomer"
        Me.txtTimeSpentbycustomer.Size = New System.Drawing.Size(120, 20)
        Me.txtTimeSpentbycustomer.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(48, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(272, 24)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Total time customer spent on PC (minutes):"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(120, 288)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 48)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "Clos&e"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(16, 288)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(96, 48)
        Me.btnCalculate.TabIndex = 21
        Me.btnCalculate.Text = "Calcula&te"
        '
        'txtExcessMBtochargefor
        '
        Me.txtExcessMBtochargefor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExcessMBtochargefor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcessMBtochargefor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtExcessMBtochargefor.Location = New System.Drawing.Point(264, 152)
        Me.txtExcessMBtochargefor.Name = "txtExcessMBtochargefor"
        Me.txtExcessMBtochargefor.Size = New System.Drawing.Size(120, 16)
        Me.txtExcessMBtochargefor.TabIndex = 22
        '
        'frmDownloadCoasting
        '
        Me.AcceptButton = Me.btnCalculate
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(488, 342)
        Me.Controls.Add(Me.txtExcessMBtochargefor)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtTimeSpentbycustomer)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblcalculatedcost)
        Me.Controls.Add(Me.txtCostperMB)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMinutes)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMB)
        Me.Controls.Add(Me.txttotalMBDownloaded)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownloadCoasting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Costing of excessive downloading"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
