' Shows the debtor records for one PC in a grid and lets the operator extend, hand over or log off
' that PC's session. The caller sets the PC name through setPCName before the form loads, because
' the Load handler builds the grid from it at once. The shared button ModuleConn.btn links the
' form to the PC box that opened it: its Name gives the box index, and Extend rewrites its text
' and colour. The OK and log-off paths also call back into the Form1 held in mycaller, so that
' field must be set before either button is clicked.
Imports System.Management
Public Class frmExtendTimePost
    ''' <summary>
    ''' Filter for getTblDebtorDetails; it stays Nothing unless setPCName runs before Load.
    ''' </summary>
    Dim strPCName As String
    Dim int_DGrowcount As Int32
    Public mycaller As Form1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' On Error Resume Next comes after populateGrid, so only the read of the current row's
    ''' customer name is shielded, for example when the grid has no rows.
    ''' </summary>
    Private Sub frmExtendTimePost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        populateGrid()
        On Error Resume Next
        txtCustName.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 7)
    End Sub
    Public Sub setPCName(ByVal str_PCName As String)
        strPCName = str_PCName
    End Sub

    ''' <summary>
    ''' Builds a table style whose columns are added in the order PC name, password, time used,
    ''' total cost, MB, MB cost, PC cost, customer name, creation date, ID. That order fixes the
    ''' indices 0, 1, 7 and 9 used elsewhere for PC name, password, customer name and ID. A DataGrid
    ''' uses the style only for a bound table whose name matches its MappingName "XXX".
    ''' </summary>
    Public Sub populateGrid()
        Dim cDbaseConnection As New clsMDBConn
        Dim cGeneral As New ClsGeneral
        Dim dsGrid As New DataSet
        Dim dtcPCName As New DataGridTextBoxColumn
        Dim dtcPPwd As New DataGridTextBoxColumn
        Dim dtcTimeUsed As New DataGridTextBoxColumn
        Dim dtcPCcost As New DataGridTextBoxColumn
        Dim dtcMB As New DataGridTextBoxColumn
        Dim dtcMBCost As New DataGridTextBoxColumn
        Dim dtctotalCost As New DataGridTextBoxColumn
        Dim dtccustName As New DataGridTextBoxColumn
        Dim dtcAcctCreationTime As New DataGridTextBoxColumn
        Dim dtcID As New DataGridTextBoxColumn
        Dim myGridTableStyle As New DataGridTableStyle
        myGridTableStyle.MappingName = "XXX"
        dsGrid = cDbaseConnection.getTblDebtorDetails(strPCName)

        With dtcPCName
            .MappingName = "PCName"
            .HeaderText = "PC Name"
            .Width = 80
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With dtcPPwd
            .MappingName = "PPassword"
            .HeaderText = "Password"
            .Width = 70
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With dtcTimeUsed
            .MappingName = "Timeusedup"
            .HeaderText = "Time used (H:M:S)"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With dtcPCcost
            .MappingName = "CCCost"
            .HeaderText = "PC use Cost (Rands)"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With dtcMB
            .MappingName = "MMMegabytes"
            .HeaderText = "Bandwidth (MB)"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With


        With dtcMBCost
            .MappingName = "MBCostt"
            .HeaderText = "Bandwidth Cost (Rands)"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With dtctotalCost
            .MappingName = "totalCost"
            .HeaderText = "Total cost (Rands)"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With dtccustName
            .MappingName = "CustomerName"
            .HeaderText = "Name of customer"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With dtcAcctCreationTime
            .MappingName = "AcctCreationTime"
            .HeaderText = "Creation date"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            ' HH is the 24-hour clock.
            .Format = "ddd, dd-MMM-yy HH:mm"
        End With
        With dtcID
            .MappingName = "ID"
            .HeaderText = "ID"
            ' Width 0 hides the ID column while DataGrid1.Item(row, 9) can still read it.
            .Width = 0
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With myGridTableStyle.GridColumnStyles
            .Add(dtcPCName)
            .Add(dtcPPwd)
            .Add(dtcTimeUsed)
            .Add(dtctotalCost)
            .Add(dtcMB)
            .Add(dtcMBCost)
            .Add(dtcPCcost)
            .Add(dtccustName)
            .Add(dtcAcctCreationTime)
            .Add(dtcID)
        End With
        DataGrid1.TableStyles.Add(myGridTableStyle)

        int_DGrowcount = dsGrid.Tables(0).Rows.Count()
        If int_DGrowcount >= 0 Then
            With DataGrid1
                ' AllowNew = False removes the grid's blank new-record row, so the current row is
                ' always an existing record.
                .DataSource = New DataView(dsGrid.Tables(0)) With {.AllowNew = False}
            End With
        End If

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim cDbaseconn As New clsMDBConn
        Dim blnEditCustomer As Boolean
        Dim strBoxIndex As String
        ' The box name carries its index after a three-character prefix; for example "btn12" gives
        ' "12".
        Dim strboxRef As String = ModuleConn.btn.Name
        strBoxIndex = strboxRef.Substring(3)
        ' UCase makes the test case-insensitive, so "true" and "TRUE" both count as active.
        If UCase(cDbaseconn.GetPCActivationstatusKnowingArrayPos(strBoxIndex)) <> UCase("True") Then
            MsgBox("This PC is inactive. To activate it," & vbLf & "(i) Make sure you are logged in with the username Admin, then" & vbLf & "(ii) Select the 'Name PC' option above and click on this PC box again!", vbCritical)
        Else
            ' The laptop path saves the customer name against the record ID, stores the row's
            ' password against the box, and has the caller refresh by that password before
            ' closing. Other PCs go through Extend.
            If cDbaseconn.checkifboxisaLaptop(strBoxIndex) Then
                blnEditCustomer = cDbaseconn.EditDebtor(txtCustName.Text, _
                                                DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 9), 0, 0)
                blnEditCustomer = cDbaseconn.InsertLaptopIDinTblPCs((DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1)), strBoxIndex)
                mycaller.queryandupdatedatabase1RecordB(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1))
                Me.Close()
            Else
                Extend()
            End If
        End If
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        ' Concatenating with "" makes the text a String whatever the cell holds.
        txtCustName.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 7) & ""
    End Sub
    ''' <summary>
    ''' An empty customer name stops here with the focus back in the text box. Otherwise the name is
    ''' saved against the row's ID, and only if that save succeeds is the PC box relabelled and
    ''' turned green.
    ''' </summary>
    Public Sub Extend()
        Dim cDbaseconn As New clsMDBConn
        Dim blnEditCustomer As Boolean
        If txtCustName.Text = "" Then
            MsgBox("Customer name required!", MsgBoxStyle.Critical)
            txtCustName.Focus()
            Exit Sub
        Else
            '--Modify Database
            blnEditCustomer = cDbaseconn.EditDebtor(txtCustName.Text, _
                                            DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 9), 0, 0)
            ' EditDebtor has shown its failure; the session is not extended.
            If blnEditCustomer = False Then Exit Sub
            '--Extend Session
            ModuleConn.btn.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0) & Chr(10) & "Ready2continue" & Chr(10) & "PSWD:" & DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1)
            ModuleConn.btn.BackColor = Color.MediumSeaGreen
            MsgBox("Session extended!", MsgBoxStyle.Critical)
            Me.Close()
        End If
    End Sub

    Private Sub BtnLogOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogOff.Click
        Dim cDbaseconn As New clsMDBConn
        Dim blnEditCustomer As Boolean
        Dim struserchoice As Integer
        ' The command box for the selected PC name is looked up and its three-character prefix
        ' removed, giving the same kind of index as in btnOk_Click.
        Dim strCmndBox As String = cDbaseconn.getCmndBox(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0))
        Dim strmsg As String
        strCmndBox = strCmndBox.Substring(3)
        If cDbaseconn.checkifboxisaLaptop(strCmndBox) Then
            strmsg = "Are you sure you wan't to log off the Laptop session :  " & DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0) & "?"
            struserchoice = MsgBox(strmsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If struserchoice = MsgBoxResult.Yes Then
                ' The caller's timer interval is 30000 ms while the record is updated, logged off
                ' and freed, then 100 ms. Setting a Windows Forms timer's interval restarts its
                ' count, so the next tick comes soon after the laptop is freed.
                mycaller.TimerQueryandUpdateDatabase.Interval = 30000
                mycaller.queryandupdatedatabase1Record(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1))
                blnEditCustomer = cDbaseconn.LoggoffinDbaseDebtor(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0), DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1))
                cDbaseconn.MakeLaptopFree(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0), 0, "-1", DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1))
                mycaller.TimerQueryandUpdateDatabase.Interval = 100
                Me.Close()
            End If
        Else
            strmsg = "Are you sure you wan't to log off post payment " & DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0) & "?"
            struserchoice = MsgBox(strmsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If struserchoice = MsgBoxResult.Yes Then
                ' A non-laptop PC is logged off in the debtor table and marked not busy with 0,
                ' without the caller's refresh.
                blnEditCustomer = cDbaseconn.LoggoffinDbaseDebtor(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0), DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1))
                cDbaseconn.MakePCBusy((DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0)), 0)
                Me.Close()
            End If
        End If

    End Sub
End Class
