<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PCUsePriceSetup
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

    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GBOptionA As System.Windows.Forms.GroupBox
    Friend WithEvents GBOptionB As System.Windows.Forms.GroupBox
    Friend WithEvents RdOptB As System.Windows.Forms.RadioButton
    Friend WithEvents RDOptC As System.Windows.Forms.RadioButton
    Friend WithEvents RdoptA As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtOptAmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptADiscountSeconds As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB6thmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB6thblock As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB5thmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB5thblock As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB4thmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB4thblock As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB3rdmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB3rdBlock As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB2ndmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB2ndBlock As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB1stmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptB1stblock As System.Windows.Forms.TextBox
    Friend WithEvents txtoptBfixedblockmin As System.Windows.Forms.TextBox
    Friend WithEvents txtOptBfixedblockCost As System.Windows.Forms.TextBox
    Friend WithEvents txtOptABlockcost As System.Windows.Forms.TextBox
    Friend WithEvents txtOptAfixedblockmin As System.Windows.Forms.TextBox
    Friend WithEvents txtoptAfirstcost As System.Windows.Forms.TextBox
    Friend WithEvents txtOptBsecondsdiscount As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PCUsePriceSetup))
        Me.RdOptB = New System.Windows.Forms.RadioButton
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GBOptionA = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtOptAfixedblockmin = New System.Windows.Forms.TextBox
        Me.txtOptADiscountSeconds = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOptABlockcost = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOptAmin = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtoptAfirstcost = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GBOptionB = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtoptBfixedblockmin = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtOptBsecondsdiscount = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtOptBfixedblockCost = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtOptB6thmin = New System.Windows.Forms.TextBox
        Me.txtOptB6thblock = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtOptB5thmin = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtOptB5thblock = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtOptB4thmin = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtOptB4thblock = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtOptB3rdmin = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtOptB3rdBlock = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtOptB2ndmin = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtOptB2ndBlock = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtOptB1stmin = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtOptB1stblock = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.RDOptC = New System.Windows.Forms.RadioButton
        Me.RdoptA = New System.Windows.Forms.RadioButton
        Me.lblNote = New System.Windows.Forms.Label
        Me.GBOptionA.SuspendLayout()
        Me.GBOptionB.SuspendLayout()
        Me.SuspendLayout()
        '
        'RdOptB
        '
        Me.RdOptB.Location = New System.Drawing.Point(32, 40)
        Me.RdOptB.Name = "RdOptB"
        Me.RdOptB.Size = New System.Drawing.Size(560, 24)
        Me.RdOptB.TabIndex = 1
        Me.RdOptB.Text = "Use option B: Price structure that changes up to 6 times before becoming constant at higher PC use time"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(32, 472)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 48)
        Me.btnSave.TabIndex = 24
        Me.btnSave.Text = "&Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(144, 472)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 48)
        Me.btnCancel.TabIndex = 25
        Me.btnCancel.Text = "&Cancel"
        '
        'GBOptionA
        '
        Me.GBOptionA.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label13, Me.txtOptAfixedblockmin, Me.txtOptADiscountSeconds, Me.Label5, Me.txtOptABlockcost, Me.Label4, Me.Label3, Me.txtOptAmin, Me.Label2, Me.txtoptAfirstcost, Me.Label1, Me.Label9, Me.Label10})
        Me.GBOptionA.Location = New System.Drawing.Point(32, 104)
        Me.GBOptionA.Name = "GBOptionA"
        Me.GBOptionA.Size = New System.Drawing.Size(544, 144)
        Me.GBOptionA.TabIndex = 84
        Me.GBOptionA.TabStop = False
        Me.GBOptionA.Text = "Option A"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(448, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "minutes"
        '
        'txtOptAfixedblockmin
        '
        Me.txtOptAfixedblockmin.Location = New System.Drawing.Point(376, 64)
        Me.txtOptAfixedblockmin.Name = "txtOptAfixedblockmin"
        Me.txtOptAfixedblockmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptAfixedblockmin.TabIndex = 35
        Me.txtOptAfixedblockmin.Text = ""
        '
        'txtOptADiscountSeconds
        '
        Me.txtOptADiscountSeconds.Location = New System.Drawing.Point(176, 96)
        Me.txtOptADiscountSeconds.Name = "txtOptADiscountSeconds"
        Me.txtOptADiscountSeconds.Size = New System.Drawing.Size(64, 20)
        Me.txtOptADiscountSeconds.TabIndex = 33
        Me.txtOptADiscountSeconds.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(248, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 24)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Rands for every block of "
        '
        'txtOptABlockcost
        '
        Me.txtOptABlockcost.Location = New System.Drawing.Point(176, 64)
        Me.txtOptABlockcost.Name = "txtOptABlockcost"
        Me.txtOptABlockcost.Size = New System.Drawing.Size(64, 20)
        Me.txtOptABlockcost.TabIndex = 30
        Me.txtOptABlockcost.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 24)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Thereafter rate becomes fixed at "
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(408, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Rands"
        '
        'txtOptAmin
        '
        Me.txtOptAmin.Location = New System.Drawing.Point(336, 32)
        Me.txtOptAmin.Name = "txtOptAmin"
        Me.txtOptAmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptAmin.TabIndex = 27
        Me.txtOptAmin.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(256, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 24)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "minutes cost"
        '
        'txtoptAfirstcost
        '
        Me.txtoptAfirstcost.Location = New System.Drawing.Point(176, 32)
        Me.txtoptAfirstcost.Name = "txtoptAfirstcost"
        Me.txtoptAfirstcost.Size = New System.Drawing.Size(64, 20)
        Me.txtoptAfirstcost.TabIndex = 25
        Me.txtoptAfirstcost.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(144, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "First:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(48, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 16)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Give a discount/grace of"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(248, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(288, 24)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "seconds to every customer to slightly delay price change"
        '
        'GBOptionB
        '
        Me.GBOptionB.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label39, Me.txtoptBfixedblockmin, Me.Label40, Me.txtOptBsecondsdiscount, Me.Label41, Me.txtOptBfixedblockCost, Me.Label42, Me.Label27, Me.txtOptB6thmin, Me.txtOptB6thblock, Me.Label24, Me.txtOptB5thmin, Me.Label25, Me.txtOptB5thblock, Me.Label26, Me.Label21, Me.txtOptB4thmin, Me.Label22, Me.txtOptB4thblock, Me.Label23, Me.Label18, Me.txtOptB3rdmin, Me.Label19, Me.txtOptB3rdBlock, Me.Label20, Me.Label15, Me.txtOptB2ndmin, Me.Label16, Me.txtOptB2ndBlock, Me.Label17, Me.Label11, Me.txtOptB1stmin, Me.Label12, Me.txtOptB1stblock, Me.Label14, Me.Label43, Me.Label8, Me.Label6})
        Me.GBOptionB.Location = New System.Drawing.Point(32, 104)
        Me.GBOptionB.Name = "GBOptionB"
        Me.GBOptionB.Size = New System.Drawing.Size(544, 344)
        Me.GBOptionB.TabIndex = 85
        Me.GBOptionB.TabStop = False
        Me.GBOptionB.Text = "Option B"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(448, 240)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(88, 32)
        Me.Label39.TabIndex = 120
        Me.Label39.Text = "minutes above 6th row minutes"
        '
        'txtoptBfixedblockmin
        '
        Me.txtoptBfixedblockmin.Location = New System.Drawing.Point(376, 232)
        Me.txtoptBfixedblockmin.Name = "txtoptBfixedblockmin"
        Me.txtoptBfixedblockmin.Size = New System.Drawing.Size(64, 20)
        Me.txtoptBfixedblockmin.TabIndex = 119
        Me.txtoptBfixedblockmin.Text = ""
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(224, 288)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(304, 24)
        Me.Label40.TabIndex = 118
        Me.Label40.Text = "seconds to every customer to allow for settling"
        '
        'txtOptBsecondsdiscount
        '
        Me.txtOptBsecondsdiscount.Location = New System.Drawing.Point(152, 280)
        Me.txtOptBsecondsdiscount.Name = "txtOptBsecondsdiscount"
        Me.txtOptBsecondsdiscount.Size = New System.Drawing.Size(64, 20)
        Me.txtOptBsecondsdiscount.TabIndex = 117
        Me.txtOptBsecondsdiscount.Text = ""
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(248, 240)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(128, 24)
        Me.Label41.TabIndex = 115
        Me.Label41.Text = "Rands for every block of"
        '
        'txtOptBfixedblockCost
        '
        Me.txtOptBfixedblockCost.Location = New System.Drawing.Point(176, 232)
        Me.txtOptBfixedblockCost.Name = "txtOptBfixedblockCost"
        Me.txtOptBfixedblockCost.Size = New System.Drawing.Size(64, 20)
        Me.txtOptBfixedblockCost.TabIndex = 114
        Me.txtOptBfixedblockCost.Text = ""
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(8, 240)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(168, 24)
        Me.Label42.TabIndex = 113
        Me.Label42.Text = "Thereafter rate becomes fixed at "
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(416, 192)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 24)
        Me.Label27.TabIndex = 112
        Me.Label27.Text = "Rands"
        '
        'txtOptB6thmin
        '
        Me.txtOptB6thmin.Location = New System.Drawing.Point(344, 184)
        Me.txtOptB6thmin.Name = "txtOptB6thmin"
        Me.txtOptB6thmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB6thmin.TabIndex = 111
        Me.txtOptB6thmin.Text = ""
        '
        'txtOptB6thblock
        '
        Me.txtOptB6thblock.Location = New System.Drawing.Point(152, 184)
        Me.txtOptB6thblock.Name = "txtOptB6thblock"
        Me.txtOptB6thblock.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB6thblock.TabIndex = 110
        Me.txtOptB6thblock.Text = ""
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(416, 160)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(64, 24)
        Me.Label24.TabIndex = 109
        Me.Label24.Text = "Rands"
        '
        'txtOptB5thmin
        '
        Me.txtOptB5thmin.Location = New System.Drawing.Point(344, 152)
        Me.txtOptB5thmin.Name = "txtOptB5thmin"
        Me.txtOptB5thmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB5thmin.TabIndex = 108
        Me.txtOptB5thmin.Text = ""
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(232, 160)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 24)
        Me.Label25.TabIndex = 107
        Me.Label25.Text = "minutes or less cost"
        '
        'txtOptB5thblock
        '
        Me.txtOptB5thblock.Location = New System.Drawing.Point(152, 152)
        Me.txtOptB5thblock.Name = "txtOptB5thblock"
        Me.txtOptB5thblock.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB5thblock.TabIndex = 106
        Me.txtOptB5thblock.Text = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 192)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(192, 16)
        Me.Label26.TabIndex = 105
        Me.Label26.Text = "6th row:                         First"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(416, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 24)
        Me.Label21.TabIndex = 104
        Me.Label21.Text = "Rands"
        '
        'txtOptB4thmin
        '
        Me.txtOptB4thmin.Location = New System.Drawing.Point(344, 120)
        Me.txtOptB4thmin.Name = "txtOptB4thmin"
        Me.txtOptB4thmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB4thmin.TabIndex = 103
        Me.txtOptB4thmin.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(232, 128)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 24)
        Me.Label22.TabIndex = 102
        Me.Label22.Text = "minutes or less cost"
        '
        'txtOptB4thblock
        '
        Me.txtOptB4thblock.Location = New System.Drawing.Point(152, 120)
        Me.txtOptB4thblock.Name = "txtOptB4thblock"
        Me.txtOptB4thblock.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB4thblock.TabIndex = 101
        Me.txtOptB4thblock.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 160)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(208, 16)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "5th row:                         First"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(416, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 24)
        Me.Label18.TabIndex = 99
        Me.Label18.Text = "Rands"
        '
        'txtOptB3rdmin
        '
        Me.txtOptB3rdmin.Location = New System.Drawing.Point(344, 88)
        Me.txtOptB3rdmin.Name = "txtOptB3rdmin"
        Me.txtOptB3rdmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB3rdmin.TabIndex = 98
        Me.txtOptB3rdmin.Text = ""
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(232, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 24)
        Me.Label19.TabIndex = 97
        Me.Label19.Text = "minutes or less cost"
        '
        'txtOptB3rdBlock
        '
        Me.txtOptB3rdBlock.Location = New System.Drawing.Point(152, 88)
        Me.txtOptB3rdBlock.Name = "txtOptB3rdBlock"
        Me.txtOptB3rdBlock.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB3rdBlock.TabIndex = 96
        Me.txtOptB3rdBlock.Text = ""
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 128)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(168, 16)
        Me.Label20.TabIndex = 95
        Me.Label20.Text = "4th row:                         First"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(416, 64)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 24)
        Me.Label15.TabIndex = 94
        Me.Label15.Text = "Rands"
        '
        'txtOptB2ndmin
        '
        Me.txtOptB2ndmin.Location = New System.Drawing.Point(344, 56)
        Me.txtOptB2ndmin.Name = "txtOptB2ndmin"
        Me.txtOptB2ndmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB2ndmin.TabIndex = 93
        Me.txtOptB2ndmin.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(232, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 24)
        Me.Label16.TabIndex = 92
        Me.Label16.Text = "minutes or less  cost"
        '
        'txtOptB2ndBlock
        '
        Me.txtOptB2ndBlock.Location = New System.Drawing.Point(152, 56)
        Me.txtOptB2ndBlock.Name = "txtOptB2ndBlock"
        Me.txtOptB2ndBlock.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB2ndBlock.TabIndex = 91
        Me.txtOptB2ndBlock.Text = ""
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 96)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(200, 16)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "3rd row:                         First"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(416, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 24)
        Me.Label11.TabIndex = 89
        Me.Label11.Text = "Rands"
        '
        'txtOptB1stmin
        '
        Me.txtOptB1stmin.Location = New System.Drawing.Point(344, 24)
        Me.txtOptB1stmin.Name = "txtOptB1stmin"
        Me.txtOptB1stmin.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB1stmin.TabIndex = 88
        Me.txtOptB1stmin.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(232, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 24)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = "minutes or less cost"
        '
        'txtOptB1stblock
        '
        Me.txtOptB1stblock.Location = New System.Drawing.Point(152, 24)
        Me.txtOptB1stblock.Name = "txtOptB1stblock"
        Me.txtOptB1stblock.Size = New System.Drawing.Size(64, 20)
        Me.txtOptB1stblock.TabIndex = 86
        Me.txtOptB1stblock.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(216, 16)
        Me.Label14.TabIndex = 85
        Me.Label14.Text = "2nd row:                        First"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(16, 288)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(168, 16)
        Me.Label43.TabIndex = 116
        Me.Label43.Text = "Give a discount/grace of"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(192, 16)
        Me.Label8.TabIndex = 84
        Me.Label8.Text = "1st row:                         First "
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(232, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 24)
        Me.Label6.TabIndex = 121
        Me.Label6.Text = "minutes or less cost"
        '
        'RDOptC
        '
        Me.RDOptC.Location = New System.Drawing.Point(32, 72)
        Me.RDOptC.Name = "RDOptC"
        Me.RDOptC.Size = New System.Drawing.Size(344, 24)
        Me.RDOptC.TabIndex = 86
        Me.RDOptC.Text = "Use option C: Do not calculate PC Use cost"
        '
        'RdoptA
        '
        Me.RdoptA.Location = New System.Drawing.Point(32, 8)
        Me.RdoptA.Name = "RdoptA"
        Me.RdoptA.Size = New System.Drawing.Size(480, 24)
        Me.RdoptA.TabIndex = 87
        Me.RdoptA.Text = "Use option A: Certain cost for the first X minutes thereafter per time block billing"
        '
        'lblNote
        '
        Me.lblNote.ForeColor = System.Drawing.Color.Firebrick
        Me.lblNote.Location = New System.Drawing.Point(256, 488)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(400, 32)
        Me.lblNote.TabIndex = 88
        Me.lblNote.Text = "(Note: All client PC's must be logged off before saving any changes)"
        '
        'PCUsePriceSetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(600, 549)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblNote, Me.RdoptA, Me.RDOptC, Me.btnCancel, Me.RdOptB, Me.btnSave, Me.GBOptionB, Me.GBOptionA})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PCUsePriceSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Post pay PC use price formula setup"
        Me.GBOptionA.ResumeLayout(False)
        Me.GBOptionB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
