''' <summary>
''' Shows the sales of one shift in a grid of category, discount and amount, with the shift's time
''' span and the totals of discounts and amounts beneath it. Load styles the grid and sets up the
''' shift spinner before the first ShowShift call. ShowShift reads, sums and binds the data, and the
''' Show button repeats it for another shift.
''' </summary>
Public Class frmSalesSummary

    Private Sub frmSalesSummary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim boldStyleTable As New DataGridTableStyle
        ' The grid applies this style only to the table ShowShift binds, which has this name.
        boldStyleTable.MappingName = "Summary"
        With boldStyleTable.GridColumnStyles
            .Add(ReportColumn("ProductCatgry", "Category", 240))
            .Add(ReportColumn("Discount", "Discount", 120, "#0.00"))
            .Add(ReportColumn("Amount", "Amount", 120, "#0.00"))
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' The shift on now is shown first.
        nudShift.Maximum = objdbconn.getHighestShiftNo
        nudShift.Value = Val(int_ShiftID)
        ShowShift()
    End Sub

    Private Sub ShowShift()
        Dim objdbconn As New clsMDBConn
        ' The shift is read from the text, so a number typed but not yet committed to Value still
        ' counts; Val gives 0 for text without a leading number.
        Dim str_Shift As String = CStr(Val(nudShift.Text))
        Dim sums As DataTable = SumByKey(WithMBCost(objdbconn.getDsSalesofShift(str_Shift).Tables(0)), "Summary", "ProductCatgry", "Discount", "Amount")

        Me.Text = "Sales summary of shift no. " & str_Shift
        If sums.Rows.Count > 0 Then
            lblPeriod.Text = "From " & objdbconn.getBottomDatefromtblSales(str_Shift) & " to " & objdbconn.getTopDatefromtblSales(str_Shift)
        Else
            lblPeriod.Text = "No sales in this shift"
        End If
        BindGrid(DataGrid1, sums)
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
