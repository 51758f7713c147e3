<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lblhint As System.Windows.Forms.Label
    Friend WithEvents lblPCName As System.Windows.Forms.LinkLabel
    Friend WithEvents BtnPrintControl As System.Windows.Forms.Button
    Friend WithEvents RdoSetup As System.Windows.Forms.RadioButton
    Friend WithEvents RdoExtendtime As System.Windows.Forms.RadioButton
    Friend WithEvents RdoTransfer As System.Windows.Forms.RadioButton
    Friend WithEvents RdoNewtime As System.Windows.Forms.RadioButton
    Friend WithEvents RdoLogOff As System.Windows.Forms.RadioButton
    Friend WithEvents CHKPaymenttype As System.Windows.Forms.CheckBox
    Friend WithEvents RdoCharge As System.Windows.Forms.RadioButton
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RDOlogoffContract As System.Windows.Forms.RadioButton
    Friend WithEvents groupbox1 As System.Windows.Forms.Panel
    Friend WithEvents btn45 As System.Windows.Forms.Button
    Friend WithEvents btn44 As System.Windows.Forms.Button
    Friend WithEvents btn43 As System.Windows.Forms.Button
    Friend WithEvents btn42 As System.Windows.Forms.Button
    Friend WithEvents btn35 As System.Windows.Forms.Button
    Friend WithEvents btn34 As System.Windows.Forms.Button
    Friend WithEvents btn33 As System.Windows.Forms.Button
    Friend WithEvents btn32 As System.Windows.Forms.Button
    Friend WithEvents btn25 As System.Windows.Forms.Button
    Friend WithEvents btn24 As System.Windows.Forms.Button
    Friend WithEvents btn23 As System.Windows.Forms.Button
    Friend WithEvents btn22 As System.Windows.Forms.Button
    Friend WithEvents btn41 As System.Windows.Forms.Button
    Friend WithEvents btn31 As System.Windows.Forms.Button
    Friend WithEvents btn21 As System.Windows.Forms.Button
    Friend WithEvents btn15 As System.Windows.Forms.Button
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents btn11 As System.Windows.Forms.Button
    Friend WithEvents btn13 As System.Windows.Forms.Button
    Friend WithEvents btn14 As System.Windows.Forms.Button
    Friend WithEvents btnContracts As System.Windows.Forms.Button
    Friend WithEvents btnSellother As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerQueryandUpdateDatabase As System.Windows.Forms.Timer
    Friend WithEvents btnminimize As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.RdoNewtime = New System.Windows.Forms.RadioButton
        Me.RdoSetup = New System.Windows.Forms.RadioButton
        Me.RdoExtendtime = New System.Windows.Forms.RadioButton
        Me.RdoTransfer = New System.Windows.Forms.RadioButton
        Me.RdoLogOff = New System.Windows.Forms.RadioButton
        Me.CHKPaymenttype = New System.Windows.Forms.CheckBox
        Me.RdoCharge = New System.Windows.Forms.RadioButton
        Me.lblMode = New System.Windows.Forms.Label
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RDOlogoffContract = New System.Windows.Forms.RadioButton
        Me.groupbox1 = New System.Windows.Forms.Panel
        Me.BtnPrintControl = New System.Windows.Forms.Button
        Me.lblPCName = New System.Windows.Forms.LinkLabel
        Me.btnminimize = New System.Windows.Forms.Button
        Me.btn45 = New System.Windows.Forms.Button
        Me.btn44 = New System.Windows.Forms.Button
        Me.btn43 = New System.Windows.Forms.Button
        Me.btn42 = New System.Windows.Forms.Button
        Me.btn12 = New System.Windows.Forms.Button
        Me.btn13 = New System.Windows.Forms.Button
        Me.btn14 = New System.Windows.Forms.Button
        Me.btn11 = New System.Windows.Forms.Button
        Me.btn35 = New System.Windows.Forms.Button
        Me.btn34 = New System.Windows.Forms.Button
        Me.btn33 = New System.Windows.Forms.Button
        Me.btn32 = New System.Windows.Forms.Button
        Me.btn25 = New System.Windows.Forms.Button
        Me.btn24 = New System.Windows.Forms.Button
        Me.btn23 = New System.Windows.Forms.Button
        Me.btn22 = New System.Windows.Forms.Button
        Me.btn41 = New System.Windows.Forms.Button
        Me.btn31 = New System.Windows.Forms.Button
        Me.btn21 = New System.Windows.Forms.Button
        Me.btnContracts = New System.Windows.Forms.Button
        Me.btnSellother = New System.Windows.Forms.Button
        Me.btn15 = New System.Windows.Forms.Button
        Me.lblhint = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerQueryandUpdateDatabase = New System.Windows.Forms.Timer(Me.components)
        Me.groupbox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RdoNewtime
        '
        Me.RdoNewtime.BackColor = System.Drawing.Color.Black
        Me.RdoNewtime.Checked = True
        Me.RdoNewtime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdoNewtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoNewtime.ForeColor = System.Drawing.Color.White
        Me.RdoNewtime.Location = New System.Drawing.Point(32, 8)
        Me.RdoNewtime.Name = "RdoNewtime"
        Me.RdoNewtime.Size = New System.Drawing.Size(88, 16)
        Me.RdoNewtime.TabIndex = 72
        Me.RdoNewtime.TabStop = True
        Me.RdoNewtime.Text = "New &session"
        Me.RdoNewtime.UseVisualStyleBackColor = False
        '
        'RdoSetup
        '
        Me.RdoSetup.BackColor = System.Drawing.Color.Black
        Me.RdoSetup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdoSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoSetup.ForeColor = System.Drawing.Color.White
        Me.RdoSetup.Location = New System.Drawing.Point(468, 4)
        Me.RdoSetup.Name = "RdoSetup"
        Me.RdoSetup.Size = New System.Drawing.Size(104, 24)
        Me.RdoSetup.TabIndex = 74
        Me.RdoSetup.Text = "Computer &naming"
        Me.RdoSetup.UseVisualStyleBackColor = False
        '
        'RdoExtendtime
        '
        Me.RdoExtendtime.BackColor = System.Drawing.Color.Black
        Me.RdoExtendtime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdoExtendtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoExtendtime.ForeColor = System.Drawing.Color.White
        Me.RdoExtendtime.Location = New System.Drawing.Point(184, 0)
        Me.RdoExtendtime.Name = "RdoExtendtime"
        Me.RdoExtendtime.Size = New System.Drawing.Size(152, 24)
        Me.RdoExtendtime.TabIndex = 75
        Me.RdoExtendtime.Text = "&Extend session"
        Me.RdoExtendtime.UseVisualStyleBackColor = False
        Me.RdoExtendtime.Visible = False
        '
        'RdoTransfer
        '
        Me.RdoTransfer.BackColor = System.Drawing.Color.Black
        Me.RdoTransfer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdoTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoTransfer.ForeColor = System.Drawing.Color.White
        Me.RdoTransfer.Location = New System.Drawing.Point(368, 4)
        Me.RdoTransfer.Name = "RdoTransfer"
        Me.RdoTransfer.Size = New System.Drawing.Size(112, 24)
        Me.RdoTransfer.TabIndex = 76
        Me.RdoTransfer.Text = "&Transfer customer"
        Me.RdoTransfer.UseVisualStyleBackColor = False
        '
        'RdoLogOff
        '
        Me.RdoLogOff.BackColor = System.Drawing.Color.Black
        Me.RdoLogOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdoLogOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoLogOff.ForeColor = System.Drawing.Color.White
        Me.RdoLogOff.Location = New System.Drawing.Point(120, 4)
        Me.RdoLogOff.Name = "RdoLogOff"
        Me.RdoLogOff.Size = New System.Drawing.Size(146, 24)
        Me.RdoLogOff.TabIndex = 77
        Me.RdoLogOff.Text = "&Logoff or Extend post payer"
        Me.RdoLogOff.UseVisualStyleBackColor = False
        '
        'CHKPaymenttype
        '
        Me.CHKPaymenttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHKPaymenttype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CHKPaymenttype.Location = New System.Drawing.Point(296, 16)
        Me.CHKPaymenttype.Name = "CHKPaymenttype"
        Me.CHKPaymenttype.Size = New System.Drawing.Size(136, 24)
        Me.CHKPaymenttype.TabIndex = 78
        Me.CHKPaymenttype.Text = "&Post pay"
        Me.CHKPaymenttype.Visible = False
        '
        'RdoCharge
        '
        Me.RdoCharge.BackColor = System.Drawing.Color.Black
        Me.RdoCharge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RdoCharge.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdoCharge.ForeColor = System.Drawing.Color.White
        Me.RdoCharge.Location = New System.Drawing.Point(568, 4)
        Me.RdoCharge.Name = "RdoCharge"
        Me.RdoCharge.Size = New System.Drawing.Size(120, 24)
        Me.RdoCharge.TabIndex = 79
        Me.RdoCharge.Text = "E&dit cost"
        Me.RdoCharge.UseVisualStyleBackColor = False
        '
        'lblMode
        '
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.ForeColor = System.Drawing.Color.White
        Me.lblMode.Location = New System.Drawing.Point(336, 24)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(136, 16)
        Me.lblMode.TabIndex = 84
        Me.lblMode.Text = "Prepay mode"
        Me.lblMode.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Black
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.White
        Me.RadioButton1.Location = New System.Drawing.Point(96, 104)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(88, 24)
        Me.RadioButton1.TabIndex = 72
        Me.RadioButton1.Text = "&New session"
        Me.RadioButton1.UseVisualStyleBackColor = False
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Black
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.White
        Me.RadioButton2.Location = New System.Drawing.Point(40, 0)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(104, 24)
        Me.RadioButton2.TabIndex = 77
        Me.RadioButton2.Text = "&Log off"
        Me.RadioButton2.UseVisualStyleBackColor = False
        Me.RadioButton2.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Black
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.White
        Me.RadioButton3.Location = New System.Drawing.Point(232, -8)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(144, 24)
        Me.RadioButton3.TabIndex = 75
        Me.RadioButton3.Text = "&Extend session"
        Me.RadioButton3.UseVisualStyleBackColor = False
        Me.RadioButton3.Visible = False
        '
        'RDOlogoffContract
        '
        Me.RDOlogoffContract.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RDOlogoffContract.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDOlogoffContract.ForeColor = System.Drawing.Color.White
        Me.RDOlogoffContract.Location = New System.Drawing.Point(264, 8)
        Me.RDOlogoffContract.Name = "RDOlogoffContract"
        Me.RDOlogoffContract.Size = New System.Drawing.Size(112, 16)
        Me.RDOlogoffContract.TabIndex = 86
        Me.RDOlogoffContract.Text = "Log off &contract"
        '
        'groupbox1
        '
        Me.groupbox1.Controls.Add(Me.BtnPrintControl)
        Me.groupbox1.Controls.Add(Me.lblPCName)
        Me.groupbox1.Controls.Add(Me.btnminimize)
        Me.groupbox1.Controls.Add(Me.btn45)
        Me.groupbox1.Controls.Add(Me.btn44)
        Me.groupbox1.Controls.Add(Me.btn43)
        Me.groupbox1.Controls.Add(Me.btn42)
        Me.groupbox1.Controls.Add(Me.btn12)
        Me.groupbox1.Controls.Add(Me.btn13)
        Me.groupbox1.Controls.Add(Me.btn14)
        Me.groupbox1.Controls.Add(Me.btn11)
        Me.groupbox1.Controls.Add(Me.btn35)
        Me.groupbox1.Controls.Add(Me.btn34)
        Me.groupbox1.Controls.Add(Me.btn33)
        Me.groupbox1.Controls.Add(Me.btn32)
        Me.groupbox1.Controls.Add(Me.btn25)
        Me.groupbox1.Controls.Add(Me.btn24)
        Me.groupbox1.Controls.Add(Me.btn23)
        Me.groupbox1.Controls.Add(Me.btn22)
        Me.groupbox1.Controls.Add(Me.btn41)
        Me.groupbox1.Controls.Add(Me.btn31)
        Me.groupbox1.Controls.Add(Me.btn21)
        Me.groupbox1.Controls.Add(Me.btnContracts)
        Me.groupbox1.Controls.Add(Me.btnSellother)
        Me.groupbox1.Controls.Add(Me.btn15)
        Me.groupbox1.Controls.Add(Me.lblhint)
        Me.groupbox1.Location = New System.Drawing.Point(5, 34)
        Me.groupbox1.Name = "groupbox1"
        Me.groupbox1.Size = New System.Drawing.Size(613, 573)
        Me.groupbox1.TabIndex = 87
        '
        'BtnPrintControl
        '
        Me.BtnPrintControl.BackColor = System.Drawing.Color.Black
        Me.BtnPrintControl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPrintControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrintControl.ForeColor = System.Drawing.SystemColors.Window
        Me.BtnPrintControl.Location = New System.Drawing.Point(7, 3)
        Me.BtnPrintControl.Name = "BtnPrintControl"
        Me.BtnPrintControl.Size = New System.Drawing.Size(138, 43)
        Me.BtnPrintControl.TabIndex = 134
        Me.BtnPrintControl.Text = "&Print control"
        Me.BtnPrintControl.UseVisualStyleBackColor = False
        '
        'lblPCName
        '
        Me.lblPCName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPCName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPCName.LinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPCName.Location = New System.Drawing.Point(4, 530)
        Me.lblPCName.Name = "lblPCName"
        Me.lblPCName.Size = New System.Drawing.Size(600, 45)
        Me.lblPCName.TabIndex = 133
        Me.lblPCName.TabStop = True
        Me.lblPCName.Text = "lblPCName"
        '
        'btnminimize
        '
        Me.btnminimize.BackColor = System.Drawing.Color.Black
        Me.btnminimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnminimize.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnminimize.ForeColor = System.Drawing.SystemColors.Window
        Me.btnminimize.Location = New System.Drawing.Point(463, 3)
        Me.btnminimize.Name = "btnminimize"
        Me.btnminimize.Size = New System.Drawing.Size(141, 43)
        Me.btnminimize.TabIndex = 111
        Me.btnminimize.TabStop = False
        Me.btnminimize.Text = "&Minimize"
        Me.btnminimize.UseVisualStyleBackColor = False
        '
        'btn45
        '
        Me.btn45.BackColor = System.Drawing.Color.Black
        Me.btn45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn45.ForeColor = System.Drawing.SystemColors.Window
        Me.btn45.Location = New System.Drawing.Point(460, 443)
        Me.btn45.Name = "btn45"
        Me.btn45.Size = New System.Drawing.Size(144, 84)
        Me.btn45.TabIndex = 130
        Me.btn45.TabStop = False
        Me.btn45.Text = "DESKPC                    00:00"
        Me.btn45.UseVisualStyleBackColor = False
        '
        'btn44
        '
        Me.btn44.BackColor = System.Drawing.Color.Black
        Me.btn44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn44.ForeColor = System.Drawing.SystemColors.Window
        Me.btn44.Location = New System.Drawing.Point(308, 443)
        Me.btn44.Name = "btn44"
        Me.btn44.Size = New System.Drawing.Size(144, 84)
        Me.btn44.TabIndex = 129
        Me.btn44.TabStop = False
        Me.btn44.Text = "DESKPC                    00:00"
        Me.btn44.UseVisualStyleBackColor = False
        '
        'btn43
        '
        Me.btn43.BackColor = System.Drawing.Color.Black
        Me.btn43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn43.ForeColor = System.Drawing.SystemColors.Window
        Me.btn43.Location = New System.Drawing.Point(156, 443)
        Me.btn43.Name = "btn43"
        Me.btn43.Size = New System.Drawing.Size(144, 84)
        Me.btn43.TabIndex = 128
        Me.btn43.TabStop = False
        Me.btn43.Text = "DESKPC                    00:00"
        Me.btn43.UseVisualStyleBackColor = False
        '
        'btn42
        '
        Me.btn42.BackColor = System.Drawing.Color.Black
        Me.btn42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn42.ForeColor = System.Drawing.SystemColors.Window
        Me.btn42.Location = New System.Drawing.Point(4, 443)
        Me.btn42.Name = "btn42"
        Me.btn42.Size = New System.Drawing.Size(144, 84)
        Me.btn42.TabIndex = 127
        Me.btn42.TabStop = False
        Me.btn42.Text = "3"
        Me.btn42.UseVisualStyleBackColor = False
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.Black
        Me.btn12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn12.ForeColor = System.Drawing.SystemColors.Window
        Me.btn12.Location = New System.Drawing.Point(156, 73)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(144, 84)
        Me.btn12.TabIndex = 114
        Me.btn12.TabStop = False
        Me.btn12.Text = "NETCAFE01                    00:00               Contract"
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.Black
        Me.btn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn13.ForeColor = System.Drawing.SystemColors.Window
        Me.btn13.Location = New System.Drawing.Point(308, 73)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(144, 84)
        Me.btn13.TabIndex = 112
        Me.btn13.TabStop = False
        Me.btn13.Text = "PC1                    00:00               Contract"
        Me.btn13.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.Black
        Me.btn14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn14.ForeColor = System.Drawing.SystemColors.Window
        Me.btn14.Location = New System.Drawing.Point(460, 73)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(144, 84)
        Me.btn14.TabIndex = 111
        Me.btn14.TabStop = False
        Me.btn14.Text = "DESKPC                    00:00"
        Me.btn14.UseVisualStyleBackColor = False
        '
        'btn11
        '
        Me.btn11.BackColor = System.Drawing.Color.Black
        Me.btn11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn11.ForeColor = System.Drawing.SystemColors.Window
        Me.btn11.Location = New System.Drawing.Point(4, 73)
        Me.btn11.Name = "btn11"
        Me.btn11.Size = New System.Drawing.Size(144, 84)
        Me.btn11.TabIndex = 113
        Me.btn11.TabStop = False
        Me.btn11.Text = "netcafe01                    00:00               Contract"
        Me.btn11.UseVisualStyleBackColor = False
        '
        'btn35
        '
        Me.btn35.BackColor = System.Drawing.Color.Black
        Me.btn35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn35.ForeColor = System.Drawing.SystemColors.Window
        Me.btn35.Location = New System.Drawing.Point(308, 350)
        Me.btn35.Name = "btn35"
        Me.btn35.Size = New System.Drawing.Size(144, 84)
        Me.btn35.TabIndex = 126
        Me.btn35.TabStop = False
        Me.btn35.Text = "DESKPC                    00:00"
        Me.btn35.UseVisualStyleBackColor = False
        '
        'btn34
        '
        Me.btn34.BackColor = System.Drawing.Color.Black
        Me.btn34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn34.ForeColor = System.Drawing.SystemColors.Window
        Me.btn34.Location = New System.Drawing.Point(156, 350)
        Me.btn34.Name = "btn34"
        Me.btn34.Size = New System.Drawing.Size(144, 84)
        Me.btn34.TabIndex = 125
        Me.btn34.TabStop = False
        Me.btn34.Text = "DESKPC                    00:00"
        Me.btn34.UseVisualStyleBackColor = False
        '
        'btn33
        '
        Me.btn33.BackColor = System.Drawing.Color.Black
        Me.btn33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn33.ForeColor = System.Drawing.SystemColors.Window
        Me.btn33.Location = New System.Drawing.Point(4, 350)
        Me.btn33.Name = "btn33"
        Me.btn33.Size = New System.Drawing.Size(144, 84)
        Me.btn33.TabIndex = 124
        Me.btn33.TabStop = False
        Me.btn33.Text = "DESKPC                    00:00"
        Me.btn33.UseVisualStyleBackColor = False
        '
        'btn32
        '
        Me.btn32.BackColor = System.Drawing.Color.Black
        Me.btn32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn32.ForeColor = System.Drawing.SystemColors.Window
        Me.btn32.Location = New System.Drawing.Point(460, 257)
        Me.btn32.Name = "btn32"
        Me.btn32.Size = New System.Drawing.Size(144, 84)
        Me.btn32.TabIndex = 123
        Me.btn32.TabStop = False
        Me.btn32.Text = "DESKPC                    00:00"
        Me.btn32.UseVisualStyleBackColor = False
        '
        'btn25
        '
        Me.btn25.BackColor = System.Drawing.Color.Black
        Me.btn25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn25.ForeColor = System.Drawing.SystemColors.Window
        Me.btn25.Location = New System.Drawing.Point(156, 257)
        Me.btn25.Name = "btn25"
        Me.btn25.Size = New System.Drawing.Size(144, 84)
        Me.btn25.TabIndex = 122
        Me.btn25.TabStop = False
        Me.btn25.Text = "DESKPC                    00:00"
        Me.btn25.UseVisualStyleBackColor = False
        '
        'btn24
        '
        Me.btn24.BackColor = System.Drawing.Color.Black
        Me.btn24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn24.ForeColor = System.Drawing.SystemColors.Window
        Me.btn24.Location = New System.Drawing.Point(4, 257)
        Me.btn24.Name = "btn24"
        Me.btn24.Size = New System.Drawing.Size(144, 84)
        Me.btn24.TabIndex = 121
        Me.btn24.TabStop = False
        Me.btn24.Text = "DESKPC                    00:00"
        Me.btn24.UseVisualStyleBackColor = False
        '
        'btn23
        '
        Me.btn23.BackColor = System.Drawing.Color.Black
        Me.btn23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn23.ForeColor = System.Drawing.SystemColors.Window
        Me.btn23.Location = New System.Drawing.Point(460, 165)
        Me.btn23.Name = "btn23"
        Me.btn23.Size = New System.Drawing.Size(144, 84)
        Me.btn23.TabIndex = 120
        Me.btn23.TabStop = False
        Me.btn23.Text = "DESKPC                    00:00"
        Me.btn23.UseVisualStyleBackColor = False
        '
        'btn22
        '
        Me.btn22.BackColor = System.Drawing.Color.Black
        Me.btn22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn22.ForeColor = System.Drawing.SystemColors.Window
        Me.btn22.Location = New System.Drawing.Point(308, 165)
        Me.btn22.Name = "btn22"
        Me.btn22.Size = New System.Drawing.Size(144, 84)
        Me.btn22.TabIndex = 119
        Me.btn22.TabStop = False
        Me.btn22.Text = "DESKPC                    00:00"
        Me.btn22.UseVisualStyleBackColor = False
        '
        'btn41
        '
        Me.btn41.BackColor = System.Drawing.Color.Black
        Me.btn41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn41.ForeColor = System.Drawing.SystemColors.Window
        Me.btn41.Location = New System.Drawing.Point(460, 350)
        Me.btn41.Name = "btn41"
        Me.btn41.Size = New System.Drawing.Size(144, 84)
        Me.btn41.TabIndex = 118
        Me.btn41.TabStop = False
        Me.btn41.Text = "PC1                    00:00               Contract"
        Me.btn41.UseVisualStyleBackColor = False
        '
        'btn31
        '
        Me.btn31.BackColor = System.Drawing.Color.Black
        Me.btn31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn31.ForeColor = System.Drawing.SystemColors.Window
        Me.btn31.Location = New System.Drawing.Point(308, 257)
        Me.btn31.Name = "btn31"
        Me.btn31.Size = New System.Drawing.Size(144, 84)
        Me.btn31.TabIndex = 117
        Me.btn31.TabStop = False
        Me.btn31.Text = "PC1                    00:00               Contract"
        Me.btn31.UseVisualStyleBackColor = False
        '
        'btn21
        '
        Me.btn21.BackColor = System.Drawing.Color.Black
        Me.btn21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn21.ForeColor = System.Drawing.SystemColors.Window
        Me.btn21.Location = New System.Drawing.Point(156, 165)
        Me.btn21.Name = "btn21"
        Me.btn21.Size = New System.Drawing.Size(144, 84)
        Me.btn21.TabIndex = 116
        Me.btn21.TabStop = False
        Me.btn21.Text = "PC1                    00:00               Contract"
        Me.btn21.UseVisualStyleBackColor = False
        '
        'btnContracts
        '
        Me.btnContracts.BackColor = System.Drawing.Color.Black
        Me.btnContracts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContracts.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContracts.ForeColor = System.Drawing.SystemColors.Window
        Me.btnContracts.Location = New System.Drawing.Point(322, 3)
        Me.btnContracts.Name = "btnContracts"
        Me.btnContracts.Size = New System.Drawing.Size(130, 43)
        Me.btnContracts.TabIndex = 110
        Me.btnContracts.Text = "&Contracts"
        Me.btnContracts.UseVisualStyleBackColor = False
        '
        'btnSellother
        '
        Me.btnSellother.BackColor = System.Drawing.Color.Black
        Me.btnSellother.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSellother.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSellother.ForeColor = System.Drawing.SystemColors.Window
        Me.btnSellother.Location = New System.Drawing.Point(156, 3)
        Me.btnSellother.Name = "btnSellother"
        Me.btnSellother.Size = New System.Drawing.Size(153, 43)
        Me.btnSellother.TabIndex = 109
        Me.btnSellother.Text = "Sell &other products"
        Me.btnSellother.UseVisualStyleBackColor = False
        '
        'btn15
        '
        Me.btn15.BackColor = System.Drawing.Color.Black
        Me.btn15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn15.ForeColor = System.Drawing.SystemColors.Window
        Me.btn15.Location = New System.Drawing.Point(4, 165)
        Me.btn15.Name = "btn15"
        Me.btn15.Size = New System.Drawing.Size(144, 84)
        Me.btn15.TabIndex = 115
        Me.btn15.TabStop = False
        Me.btn15.Text = "PC1                    00:00               Contract"
        Me.btn15.UseVisualStyleBackColor = False
        '
        'lblhint
        '
        Me.lblhint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhint.Location = New System.Drawing.Point(4, 45)
        Me.lblhint.Name = "lblhint"
        Me.lblhint.Size = New System.Drawing.Size(600, 32)
        Me.lblhint.TabIndex = 131
        Me.lblhint.Text = resources.GetString("lblhint.Text")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(622, 608)
        Me.Controls.Add(Me.RdoCharge)
        Me.Controls.Add(Me.RdoSetup)
        Me.Controls.Add(Me.RdoTransfer)
        Me.Controls.Add(Me.RDOlogoffContract)
        Me.Controls.Add(Me.groupbox1)
        Me.Controls.Add(Me.RdoLogOff)
        Me.Controls.Add(Me.RdoNewtime)
        Me.Controls.Add(Me.RdoExtendtime)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.CHKPaymenttype)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Black
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.groupbox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
