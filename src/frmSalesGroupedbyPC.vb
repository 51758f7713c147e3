''' <summary>
''' Totals one shift's pay-after-PC-use sales for each PC. ShowShift passes the shift's sales
''' through WithMBCost, drops every row of any other category, and groups the rest by product name
''' with SumByKey into the table it binds. The sums of discount and amount appear below the grid.
''' Load sets up the grid and the shift picker and shows the current shift first.
''' </summary>
Public Class frmSalesGroupedbyPC

    Private Sub frmSalesGroupedbyPC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim boldStyleTable As New DataGridTableStyle
        ' The grid applies this style only to the table ShowShift binds, which has this name.
        boldStyleTable.MappingName = "PCs"
        With boldStyleTable.GridColumnStyles
            .Add(ReportColumn("ProductName", "PC", 240))
            .Add(ReportColumn("Discount", "Discount", 120, "#0.00"))
            .Add(ReportColumn("Amount", "Amount", 120, "#0.00"))
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' The shift on now is shown first.
        nudShift.Maximum = objdbconn.getHighestShiftNo
        ' Maximum must already be set, because NumericUpDown throws when Value exceeds it.
        nudShift.Value = Val(int_ShiftID)
        ShowShift()
    End Sub

    Private Sub ShowShift()
        Dim objdbconn As New clsMDBConn
        Dim str_Shift As String = CStr(Val(nudShift.Text))
        Dim dt As DataTable = WithMBCost(objdbconn.getDsSalesofShift(str_Shift).Tables(0))

        ' A pay-after-PC-use sale carries the PC's name as its product name.
        For x As Integer = dt.Rows.Count - 1 To 0 Step -1
            ' Rows are removed from the end backwards, so each removal leaves the indexes of the
            ' rows not yet visited unchanged; the category comparison ignores case.
            If UCase(dt.Rows(x).Item("ProductCatgry") & "") <> UCase("PayAfterPCUse") Then dt.Rows.RemoveAt(x)
        Next
        Dim sums As DataTable = SumByKey(dt, "PCs", "ProductName", "Discount", "Amount")

        Me.Text = "Sales grouped by PC, shift no. " & str_Shift
        lblPeriod.Text = sums.Rows.Count & " PC(s)"
        BindGrid(DataGrid1, sums)
        ' Both figures are sums over the grouped rows, so they cover only pay-after-PC-use sales.
        lblTotal.Text = "Total discounts: " & g_str_currency & Format(SumColumn(sums, "Discount"), "#0.00") & _
            "     Grand total: " & g_str_currency & Format(SumColumn(sums, "Amount"), "#0.00")
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowShift()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
