<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginLogoff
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

    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcost As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblPCName As System.Windows.Forms.Label
    Friend WithEvents chkReverse As System.Windows.Forms.CheckBox
    Friend WithEvents label As System.Windows.Forms.Label
    Friend WithEvents lbloriglogontime As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents CombProductName As System.Windows.Forms.ComboBox
    Friend WithEvents labell As System.Windows.Forms.Label
    Friend WithEvents lblTimetoAdd As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblpassword As System.Windows.Forms.Label
    Friend WithEvents lblProductcategory As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLoginLogoff))
        Me.lbltime = New System.Windows.Forms.Label
        Me.CombProductName = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.labell = New System.Windows.Forms.Label
        Me.lblcost = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblPCName = New System.Windows.Forms.Label
        Me.chkReverse = New System.Windows.Forms.CheckBox
        Me.lbloriglogontime = New System.Windows.Forms.Label
        Me.label = New System.Windows.Forms.Label
        Me.lblTimetoAdd = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblProductcategory = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.lblpassword = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbltime
        '
        Me.lbltime.BackColor = System.Drawing.Color.Yellow
        Me.lbltime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltime.ForeColor = System.Drawing.Color.Black
        Me.lbltime.Location = New System.Drawing.Point(128, 72)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(88, 18)
        Me.lbltime.TabIndex = 0
        Me.lbltime.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CombProductName
        '
        Me.CombProductName.BackColor = System.Drawing.Color.Yellow
        Me.CombProductName.Location = New System.Drawing.Point(128, 104)
        Me.CombProductName.Name = "CombProductName"
        Me.CombProductName.Size = New System.Drawing.Size(232, 21)
        Me.CombProductName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(20, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Time left (hh:mm ss):"
        '
        'labell
        '
        Me.labell.BackColor = System.Drawing.Color.Yellow
        Me.labell.ForeColor = System.Drawing.Color.Black
        Me.labell.Location = New System.Drawing.Point(44, 112)
        Me.labell.Name = "labell"
        Me.labell.Size = New System.Drawing.Size(96, 16)
        Me.labell.TabIndex = 3
        Me.labell.Text = "Product Name:"
        '
        'lblcost
        '
        Me.lblcost.BackColor = System.Drawing.Color.Blue
        Me.lblcost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcost.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcost.ForeColor = System.Drawing.Color.Red
        Me.lblcost.Location = New System.Drawing.Point(128, 200)
        Me.lblcost.Name = "lblcost"
        Me.lblcost.Size = New System.Drawing.Size(120, 36)
        Me.lblcost.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Yellow
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(52, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Cost (Rands):"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Yellow
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(68, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "PC Name:"
        '
        'cmdAdd
        '
        Me.cmdAdd.ForeColor = System.Drawing.Color.Black
        Me.cmdAdd.Location = New System.Drawing.Point(16, 272)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(64, 32)
        Me.cmdAdd.TabIndex = 8
        Me.cmdAdd.Text = "&Extend"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.Color.Black
        Me.cmdCancel.Location = New System.Drawing.Point(88, 272)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 32)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "&Cancel"
        '
        'lblPCName
        '
        Me.lblPCName.BackColor = System.Drawing.Color.Yellow
        Me.lblPCName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPCName.ForeColor = System.Drawing.Color.Black
        Me.lblPCName.Location = New System.Drawing.Point(128, 12)
        Me.lblPCName.Name = "lblPCName"
        Me.lblPCName.Size = New System.Drawing.Size(232, 18)
        Me.lblPCName.TabIndex = 10
        Me.lblPCName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'chkReverse
        '
        Me.chkReverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReverse.Location = New System.Drawing.Point(38, 240)
        Me.chkReverse.Name = "chkReverse"
        Me.chkReverse.Size = New System.Drawing.Size(104, 16)
        Me.chkReverse.TabIndex = 11
        Me.chkReverse.TabStop = False
        Me.chkReverse.Text = "&Reverse                 "
        Me.chkReverse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbloriglogontime
        '
        Me.lbloriglogontime.BackColor = System.Drawing.Color.Yellow
        Me.lbloriglogontime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbloriglogontime.ForeColor = System.Drawing.Color.Black
        Me.lbloriglogontime.Location = New System.Drawing.Point(128, 40)
        Me.lbloriglogontime.Name = "lbloriglogontime"
        Me.lbloriglogontime.Size = New System.Drawing.Size(192, 18)
        Me.lbloriglogontime.TabIndex = 12
        Me.lbloriglogontime.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'label
        '
        Me.label.BackColor = System.Drawing.Color.Yellow
        Me.label.ForeColor = System.Drawing.Color.Black
        Me.label.Location = New System.Drawing.Point(28, 45)
        Me.label.Name = "label"
        Me.label.Size = New System.Drawing.Size(104, 16)
        Me.label.TabIndex = 13
        Me.label.Text = "Original logon time:"
        '
        'lblTimetoAdd
        '
        Me.lblTimetoAdd.BackColor = System.Drawing.Color.Yellow
        Me.lblTimetoAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTimetoAdd.ForeColor = System.Drawing.Color.Black
        Me.lblTimetoAdd.Location = New System.Drawing.Point(128, 168)
        Me.lblTimetoAdd.Name = "lblTimetoAdd"
        Me.lblTimetoAdd.Size = New System.Drawing.Size(88, 18)
        Me.lblTimetoAdd.TabIndex = 14
        Me.lblTimetoAdd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Yellow
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 174)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 16)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Time to add (hh:mm ss):"
        '
        'lblProductcategory
        '
        Me.lblProductcategory.BackColor = System.Drawing.Color.Yellow
        Me.lblProductcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProductcategory.ForeColor = System.Drawing.Color.Black
        Me.lblProductcategory.Location = New System.Drawing.Point(128, 136)
        Me.lblProductcategory.Name = "lblProductcategory"
        Me.lblProductcategory.Size = New System.Drawing.Size(192, 18)
        Me.lblProductcategory.TabIndex = 16
        Me.lblProductcategory.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'label6
        '
        Me.label6.BackColor = System.Drawing.Color.Yellow
        Me.label6.ForeColor = System.Drawing.Color.Black
        Me.label6.Location = New System.Drawing.Point(32, 142)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(99, 16)
        Me.label6.TabIndex = 17
        Me.label6.Text = "Product category:"
        '
        'lblpassword
        '
        Me.lblpassword.BackColor = System.Drawing.Color.Yellow
        Me.lblpassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpassword.ForeColor = System.Drawing.Color.Black
        Me.lblpassword.Location = New System.Drawing.Point(280, 72)
        Me.lblpassword.Name = "lblpassword"
        Me.lblpassword.Size = New System.Drawing.Size(80, 18)
        Me.lblpassword.TabIndex = 18
        Me.lblpassword.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Yellow
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(224, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Password:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(32, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Original logon time:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Yellow
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(72, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "PC Name:"
        '
        'frmLoginLogoff
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(384, 321)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblpassword, Me.Label7, Me.lblProductcategory, Me.label6, Me.lblTimetoAdd, Me.Label5, Me.lbloriglogontime, Me.label, Me.chkReverse, Me.lblPCName, Me.cmdCancel, Me.cmdAdd, Me.lblcost, Me.CombProductName, Me.lbltime, Me.labell, Me.Label3, Me.Label4, Me.Label1, Me.Label2, Me.Label8})
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginLogoff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Prepayment - Extend current or most recent session"
        Me.TransparencyKey = System.Drawing.Color.Olive
        Me.ResumeLayout(False)

    End Sub

End Class
