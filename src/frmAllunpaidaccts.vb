' Loads unpaid accounts from clsMDBConn.getDSunpaidAccts into DataGrid1 through a table style that
' fixes the column order. Pressing Enter or double-clicking a row opens frmSellDebtor for that
' account. Both actions read the password, PC name and ID by column position, so they depend on
' the order in which populateGrid adds the column styles. After the payment dialog closes, the
' grid is rebuilt from the database. int_DGrowcount keeps the row count from the last rebuild and
' decides whether the dialog may open.
Option Explicit On 

Public Class frmAllunpaidaccts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row count from the latest populateGrid. While it is zero, neither Enter nor double-click
    ''' opens the payment dialog, because there is no data row to read.
    ''' </summary>
    Private int_DGrowcount As Integer
    Private Sub frmAllunpaidaccts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.populateGrid()


        ' Both branches set btnDelete hidden, so it ends up invisible whichever employee is logged
        ' in.
        If UCase(g_str_employee) = UCase("ADMIN") Then
            Me.btnDelete.Visible = False
        Else
            Me.btnDelete.Visible = False
        End If

    End Sub
    Public Sub populateGrid()
        Dim cDB As New clsMDBConn

        Dim tsc1 As New DataGridTextBoxColumn
        Dim tsc2 As New DataGridTextBoxColumn
        Dim tsc3 As New DataGridTextBoxColumn
        Dim tsc4 As New DataGridTextBoxColumn
        Dim tsc5 As New DataGridTextBoxColumn
        Dim tsc6 As New DataGridTextBoxColumn
        Dim tsc7 As New DataGridTextBoxColumn
        Dim tsc8 As New DataGridTextBoxColumn
        Dim tsc9 As New DataGridTextBoxColumn
        Dim tsc10 As New DataGridTextBoxColumn
        Dim tsc11 As New DataGridTextBoxColumn

        Dim ts As New DataGridTableStyle

        ' A DataGrid applies a table style only to a bound table whose TableName equals this
        ' MappingName, so these headers, widths and formats appear only if the first table from
        ' getDSunpaidAccts is named XXX.
        ts.MappingName = "XXX"

        Dim DS As DataSet = cDB.getDSunpaidAccts


        With tsc1
            .MappingName = "PPassword"
            .HeaderText = "Password"
            .Width = 64
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With tsc2
            .MappingName = "Timeused"
            .HeaderText = "Time used (H:M:S)"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With tsc3
            .MappingName = "PCUseCost"
            .HeaderText = "PC use cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        With tsc4
            .MappingName = "MMMegabytes"
            .HeaderText = "Bandwidth (MB)"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With tsc5
            .MappingName = "MBCostt"
            .HeaderText = "Bandwidth cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With tsc6
            .MappingName = "TotalCost"
            .HeaderText = "Total cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With tsc7
            .MappingName = "AcctCreationTime"
            .HeaderText = "Account creation time"
            .Width = 130
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            ' HH is the 24-hour clock, so 02:30 and 14:30 display apart.
            .Format = "ddd, dd-MMM-yy HH:mm"
        End With

        With tsc8
            .MappingName = "Customername"
            .HeaderText = "Customer name"
            .Width = 100
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        With tsc9
            .MappingName = "Employee"
            .HeaderText = "Employee"
            .Width = 81
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        With tsc10

            .MappingName = "ID"

            ' Width 0 hides the ID from view but keeps it as column index 10, where the Enter and
            ' double-click handlers read the debtor ID.
            .Width = 0
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        With tsc11
            .MappingName = "PCName"
            .HeaderText = "PC Name"
            .Width = 84
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With


        ' This Add order sets the grid's column indexes: password 0, PC name 1, and so on up to ID
        ' 10. The handlers read cells by these indexes, so reordering these calls would pass the
        ' wrong values to frmSellDebtor.
        With ts.GridColumnStyles
            .Add(tsc1)
            .Add(tsc11)
            .Add(tsc2)
            .Add(tsc6)
            .Add(tsc4)
            .Add(tsc5)
            .Add(tsc3)
            .Add(tsc7)
            .Add(tsc8)
            .Add(tsc9)
            .Add(tsc10)
        End With

        ' populateGrid runs again after every payment dialog, so the old style is cleared first.
        ' Adding a second style with the same MappingName would throw.
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts)


        int_DGrowcount = DS.Tables(0).Rows.Count
        ' A row count is never negative, so the table is always bound. An empty result still
        ' replaces the old rows, for example after the last account is paid.
        If int_DGrowcount >= 0 Then
            With Me.DataGrid1
                BindGrid(Me.DataGrid1, DS.Tables(0))

            End With
        End If

    End Sub

    ''' <summary>Hands Enter on the list to DataGrid1_KeyDown (see HandGridKey).</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Return HandGridKey(DataGrid1, keyData, AddressOf DataGrid1_KeyDown, Keys.Enter) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DataGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid1.KeyDown
        Select Case e.KeyData
            Case Keys.Enter   '( key code 13)
                ' With zero rows, CurrentCell has no data row behind it, so nothing opens.
                If Me.int_DGrowcount > 0 Then
                    Dim frm As New frmSellDebtor

                    frm.mycaller2 = Me
                    frm.setMode("AllPcs")
                    ' CurrentCell.RowNumber picks the selected row, and column 0 holds its
                    ' password.
                    frm.setPSWD(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0))
                    frm.setTempDebtorsID(CInt(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 10)))
                    frm.Text = "Process payment (password-" & Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0) & ";  PC Name-" & Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 1) & ")"
                    frm.setPCName(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 1))
                    ' ShowDialog blocks until the payment form closes, so the refresh below sees
                    ' whatever it recorded. Dispose is needed because a modal form is not disposed
                    ' when it closes.
                    frm.ShowDialog()
                    frm.Dispose()

                    Me.populateGrid()
                End If
                Exit Select
        End Select
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        ' Same steps as the Enter case in DataGrid1_KeyDown, so a change to one should be mirrored
        ' in the other.
        If Me.int_DGrowcount > 0 Then
            Dim frm As New frmSellDebtor

            frm.mycaller2 = Me
            frm.setMode("AllPcs")
            frm.setPSWD(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0))
            frm.setTempDebtorsID(CInt(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 10)))
            frm.Text = "Process payment (password-" & Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 0) & ";  PC Name-" & Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 1) & ")"
            frm.setPCName(Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 1))
            frm.ShowDialog()
            frm.Dispose()

            Me.populateGrid()
        End If
    End Sub
    'this is obsolete
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim result As MsgBoxResult
        result = MsgBox("All unpaid accounts will be completely deleted and all postpay customers will be disruptively logged off, proceed?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo)

        ' Any answer other than Yes returns without touching the data.
        If result <> MsgBoxResult.Yes Then
            Exit Sub
        Else
            Dim cDB As New clsMDBConn
            ' The deletion runs first, and the grid is then rebuilt so it shows the emptied list.
            cDB.DeleteAllUnpaidAcctsDebtor()
            populateGrid()
        End If

    End Sub

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
