''' <summary>
''' Shows a list of unprocessed payments for one PC and opens a payment form for the row the user
''' picks. Loading the form calls populateGrid. populateGrid works out the PC name, fetches the
''' rows, builds the column styles and binds the grid. It also stores the row count in
''' int_DGrowcount. Pressing Enter or double-clicking a row reads that row's password, PC name and
''' ID by column position. It then passes them to a modal frmSellDebtor and closes this list once
''' the dialog returns.
''' </summary>
Public Class FrmUnpaidAcctsPC

    ''' <summary>
    ''' Row count from the last populateGrid call; Enter and double-click act only when it is above
    ''' zero, so they must run after the grid is filled.
    ''' </summary>
    Dim int_DGrowcount As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub FrmUnpaidAcctsPC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Me.populateGrid()
        ' Focus goes to the grid after filling it, so Enter reaches the grid's key handling
        ' without a click first.
        Call DataGrid1.Select()

    End Sub
    Public Sub populateGrid()
        Dim tblStylePaid As New DataGridTableStyle
        Dim tbPass As New DataGridTextBoxColumn()
        Dim tbTimeUsed As New DataGridTextBoxColumn()
        Dim tbPCcost As New DataGridTextBoxColumn()
        Dim tbMBcost As New DataGridTextBoxColumn()
        Dim tbMBtotal As New DataGridTextBoxColumn()
        Dim tbTotalcost As New DataGridTextBoxColumn()
        Dim tbCreatime As New DataGridTextBoxColumn()
        Dim tbCusname As New DataGridTextBoxColumn()
        Dim tbEmp As New DataGridTextBoxColumn()
        Dim tbDebtAcctID As New DataGridTextBoxColumn()
        Dim tbPCname As New DataGridTextBoxColumn()
        '
        Dim objMDBConn As New clsMDBConn
        Dim str_PCname As String

        ' The DataGrid applies this style only to a bound list whose mapping name equals this
        ' value.
        tblStylePaid.MappingName = "XXX"
        ' Drops the first three characters of the name, so a name such as btn12 gives "12"; a name
        ' shorter than three characters makes Substring throw.
        str_PCname = btn.Name.Substring(3)

        str_PCname = objMDBConn.GetPCKnowingArrayPos(str_PCname)
        Me.Text = "List of PC specific unprocessed payments (PCName:" & str_PCname & ")"

        ' Only Tables(0) of this DataSet is used below, so it must contain at least one table.
        Dim ds_payBF As DataSet = objMDBConn.getDSunpaidAcctsPCSpecific(str_PCname)

        With tbPass
            .MappingName = "PPassword"
            .HeaderText = "Password"
            .Width = 90
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With tbTimeUsed
            .MappingName = "Timeused"
            .HeaderText = "Time used (H:M:S)"
            .Width = 120
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With tbPCcost
            .MappingName = "PCUseCost"
            ' Two decimals are always shown, so 3.5 displays as 3.50.
            .Format = "#0.00"
            .HeaderText = "PC use cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With tbMBtotal
            .MappingName = "MMMegabytes"
            .HeaderText = "Bandwidth (MB)"
            .Width = 120
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With tbMBcost
            .MappingName = "MBCostt"
            .HeaderText = "Bandwidth cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With


        With tbTotalcost
            .MappingName = "TotalCost"
            .HeaderText = "Total cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With tbCreatime
            .MappingName = "AcctCreationTime"
            .HeaderText = "Account creation time"
            .Width = 150
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            ' HH is the 24-hour clock, so 14:05 shows as 14:05.
            .Format = "ddd, dd-MMM-yy HH:mm"
        End With

        With tbCusname
            .MappingName = "Customername"
            .HeaderText = "Customer name"
            .Width = 120
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With
        With tbEmp
            .MappingName = "Employee"
            .HeaderText = "Employee"
            .Width = 100
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        With tbDebtAcctID
            .MappingName = "ID"
            ' Width 0 hides the ID from view while keeping it at position 10, where the handlers
            ' read it.
            .Width = 0
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        With tbPCname
            .MappingName = "PCName"
            .HeaderText = "PC Name"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        ' The order of these Adds sets the positions the handlers read: 0 is the password, 1 is
        ' the PC name and 10 is the ID, so reordering or inserting columns changes what they pass
        ' on.
        With tblStylePaid.GridColumnStyles
            .Add(tbPass)
            .Add(tbPCname)
            .Add(tbTimeUsed)
            .Add(tbTotalcost)
            .Add(tbMBtotal)
            .Add(tbMBcost)
            .Add(tbPCcost)
            .Add(tbCreatime)
            .Add(tbCusname)
            .Add(tbEmp)
            .Add(tbDebtAcctID)
        End With

        ' Clearing first lets populateGrid run more than once; adding a second style with the same
        ' mapping name would throw.
        Me.DataGrid1.TableStyles.Clear()

        Me.DataGrid1.TableStyles.Add(tblStylePaid)

        int_DGrowcount = ds_payBF.Tables(0).Rows.Count

        ' Count is never negative, so the table is bound even when it is empty.
        If int_DGrowcount >= 0 Then
            With Me.DataGrid1
                BindGrid(Me.DataGrid1, ds_payBF.Tables(0))
            End With
        End If
    End Sub

    ''' <summary>Hands Enter on the list to DataGrid1_KeyDown (see HandGridKey).</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' If HandGridKey reports Enter as handled, MyBase.ProcessCmdKey is skipped; any other key
        ' continues to the base handling.
        Return HandGridKey(DataGrid1, keyData, AddressOf DataGrid1_KeyDown, Keys.Enter) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DataGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid1.KeyDown
        Select Case e.KeyData
            Case System.Windows.Forms.Keys.Enter
                ' With no rows, CurrentCell would point at no real record, so nothing opens.
                If int_DGrowcount > 0 Then
                    Dim objSellDebtor As New frmSellDebtor()
                    objSellDebtor.myCaller = Me
                    objSellDebtor.setMode("1pc")
                    objSellDebtor.setPSWD(CStr(DataGrid1(DataGrid1.CurrentCell.RowNumber, 0)))
                    ' CInt throws if the hidden ID cell is null or not numeric.
                    objSellDebtor.setTempDebtorsID(CInt(DataGrid1(DataGrid1.CurrentCell.RowNumber, 10)))
                    objSellDebtor.Text = "Process payment (password-" & DataGrid1(DataGrid1.CurrentCell.RowNumber, 0) & ";  PC Name-" & DataGrid1(DataGrid1.CurrentCell.RowNumber, 1) & ")"
                    objSellDebtor.setPCName(CStr(DataGrid1(DataGrid1.CurrentCell.RowNumber, 1)))
                    ' ShowDialog blocks until the payment form closes. The list then disposes it
                    ' and closes itself whatever the dialog did, so its rows are not shown again
                    ' after a payment attempt.
                    objSellDebtor.ShowDialog()
                    objSellDebtor.Dispose()
                    Close()
                End If
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Repeats the Enter path in DataGrid1_KeyDown step for step, so a change to one should be made
    ''' to both.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If int_DGrowcount > 0 Then
            Dim objSellDebtor As New frmSellDebtor()
            objSellDebtor.myCaller = Me
            objSellDebtor.setMode("1pc")

            objSellDebtor.setPSWD(CStr(DataGrid1(DataGrid1.CurrentCell.RowNumber, 0)))
            objSellDebtor.setTempDebtorsID(CInt(DataGrid1(DataGrid1.CurrentCell.RowNumber, 10)))
            objSellDebtor.Text = "Process payment (password-" & DataGrid1(DataGrid1.CurrentCell.RowNumber, 0) & ";  PC Name-" & DataGrid1(DataGrid1.CurrentCell.RowNumber, 1) & ")"
            objSellDebtor.setPCName(CStr(DataGrid1(DataGrid1.CurrentCell.RowNumber, 1)))
            objSellDebtor.ShowDialog()
            objSellDebtor.Dispose()
            Close()
        End If

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub DataGrid1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub
End Class
