''' <summary>
''' Lists every sale line of one shift with its megabytes and their cost. Load sets up the grid
''' style, caps the shift picker at the highest shift number and shows the current shift. ShowShift
''' copies each sales row of the chosen shift into a new typed table, turning the time into text and
''' adding a total per line, then binds that table and sums the money columns. Show reruns ShowShift
''' for the shift that has been picked.
''' </summary>
Public Class frmSalesDetailed2

    Private Sub frmSalesDetailed2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim boldStyleTable As New DataGridTableStyle
        ' The grid applies this style only to the typed table, whose name this is.
        boldStyleTable.MappingName = "tblsalesdetailed2"
        With boldStyleTable.GridColumnStyles
            .Add(ReportColumn("Paymenttime", "Payment time", 120))
            .Add(ReportColumn("productname", "Product", 140))
            .Add(ReportColumn("productcatgry", "Category", 100))
            .Add(ReportColumn("qnty", "Quantity", 70))
            .Add(ReportColumn("amount", "Amount", 70, "#0.00"))
            .Add(ReportColumn("mmegabytes", "MB", 60, "#0.0"))
            .Add(ReportColumn("mbcost", "MB cost", 70, "#0.00"))
            .Add(ReportColumn("discount", "Discount", 70, "#0.00"))
            .Add(ReportColumn("totalcost", "Total", 70, "#0.00"))
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' The shift on now is shown first.
        nudShift.Maximum = objdbconn.getHighestShiftNo
        nudShift.Value = Val(int_ShiftID)
        ShowShift()
    End Sub

    Private Sub ShowShift()
        Dim objdbconn As New clsMDBConn
        ' A new typed data set on each call, so showing another shift replaces the rows instead of
        ' adding to them.
        Dim dsDetailed As New DataSetSalesDetailed2
        ' Reads the text rather than Value, so a number typed but not yet committed is used; Val
        ' gives 0 for text that is not numeric.
        Dim str_Shift As String = CStr(Val(nudShift.Text))

        ' The MB column holds the stored value divided by 1,000,000 (2,500,000 shows as 2.5); a
        ' line with amount 10.00 and MB cost 2.50 gets a total of 12.50.
        For Each row As DataRow In objdbconn.getDsSalesofShift(str_Shift).Tables(0).Rows
            ' The total of a line is its amount and the cost of its megabytes.
            dsDetailed.tblsalesdetailed2.Addtblsalesdetailed2Row(CDate(row("PaymentTime")).ToString("ddd dd MMM yy HH:mm"), _
                Num(row("Amount")), Num(row("MMegabytes")) / 1000000, Num(row("MBCost")), Num(row("Amount")) + Num(row("MBCost")), Num(row("Discount")), _
                row("ProductCatgry") & "", row("ProductName") & "", row("qnty") & "", Num(row("ID")), row("ShiftID") & "")
        Next

        Me.Text = "Sales detailed, shift no. " & str_Shift
        ' Counts lines, not sales, since each row of the shift's sales becomes one line.
        lblPeriod.Text = dsDetailed.tblsalesdetailed2.Rows.Count & " sale line(s)"
        BindGrid(DataGrid1, dsDetailed.tblsalesdetailed2)
        ' Each figure sums one column of the typed table, so Total always equals Amounts plus MB
        ' cost; Discounts is reported beside them.
        lblTotal.Text = "Amounts: " & g_str_currency & Format(SumColumn(dsDetailed.tblsalesdetailed2, "amount"), "#0.00") & _
            "     MB cost: " & g_str_currency & Format(SumColumn(dsDetailed.tblsalesdetailed2, "mbcost"), "#0.00") & _
            "     Discounts: " & g_str_currency & Format(SumColumn(dsDetailed.tblsalesdetailed2, "discount"), "#0.00") & _
            "     Total: " & g_str_currency & Format(SumColumn(dsDetailed.tblsalesdetailed2, "totalcost"), "#0.00")
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowShift()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
