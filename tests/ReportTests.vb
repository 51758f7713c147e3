''' <summary>
''' The report windows of MDIForm's Reports menu, over sales made through the program's calls.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' Shift 1: printing R6, a session on PC1 (01:02:05, R10, 150 MB costing R2, discount R1.50) with a
    ''' Coke (R5, discount R0.50), ended by frmEndShift. Shift 2: printing R4, a prepaid session
    ''' R8, a session on PC1 (00:30:00, R5), ended by frmEndShift. Shift 3 (on now): no sales.
    ''' </summary>
    Private Shared Sub MakeSales()
        ' Each of the two passes opens a shift, files its sales under the shift number read back
        ' from the database, then ends it through frmEndShift's own button; on a fresh database
        ' the reports then find shifts 1 and 2 closed and shift 3 open and empty.
        Dim conn As New clsMDBConn
        For Each int_Shift As Integer In {1, 2}
            conn.StartNewShift(Now, "Admin")
            ' int_ShiftID is not declared here: it is set from the highest shift number so that
            ' the calls below file their sales under the shift just started.
            int_ShiftID = conn.getHighestShiftNo
            ' The price is 8 - 2 * int_Shift, so shift 1 prints for "6" and shift 2 for "4", the
            ' Printing figures the reports expect.
            conn.SaveprintedPages("Printing", CStr(8 - 2 * int_Shift), "3", "0", "", int_ShiftID, "Admin", "Printing", "15")
            ' The session id is 1230 + int_Shift, giving 1231 and 1232; the string ids passed
            ' below must match these for the time, discount and product to land on the right
            ' session.
            conn.CreateNewSessionDebtor("Jo", "PC1", 1230 + int_Shift, int_ShiftID, 0, -1, "Admin")
            If int_Shift = 1 Then
                ' 3725 seconds is the 01:02:05 of the summary; the reports later show this session
                ' at 12.00, the 10 for time plus the last argument's 2 for the 150 MB.
                conn.UploadtimeInTempDebtors("1231", 3725, 10, "PC1", 150000000, 0, 0, 2)
                conn.savePCUseDiscount("1.5", "regular", "1231")
                ' The product line is tied to the session by the row id looked up from its session
                ' number, so the Coke is sold on the same debtor as the PC use.
                conn.SaveproductlineDebtor(conn.getIDFromtblTempDebtors("1231"), "Coke", "5", "1", "0.5", "", int_ShiftID, "Admin", "Drinks")
            Else
                conn.UploadtimeInTempDebtors("1232", 1800, 5, "PC1", 0, 0, 0, 0)
                ' The prepaid session on PC2 is a sale of its own; the reports that list only PC
                ' use leave it out.
                conn.CreateNewSession("PC2", 555, "1 hour", "Prepaid", 3600, 8, "Admin")
            End If
            ' The shift is ended through the form's button, as a user would end it, so the sales
            ' are settled the same way.
            Dim frmEnd As New frmEndShift
            frmEnd.Show()
            frmEnd.btnEndShift.PerformClick()
        Next
        ' A third shift is opened with no sales, so every report also has an open, empty shift to
        ' show.
        conn.StartNewShift(Now, "Admin")
        int_ShiftID = conn.getHighestShiftNo
    End Sub

    ''' <summary>The grid's rows as sorted "key=value" and the total label.</summary>
    Private Shared Function Shown(ByVal dg As DataGrid, ByVal str_Key As String, ByVal str_Value As String, ByVal lblTotal As Label) As String
        ' The rows come from the view's underlying table, so the check covers every row the form
        ' bound, whatever order the grid shows.
        Dim rows = CType(dg.DataSource, DataView).Table.Rows.Cast(Of DataRow)()
        ' A null key becomes "" through the concatenation; sorting the pairs makes the result
        ' independent of row order, e.g. "Drinks=5.00,PayAfterPCUse=12.00,Printing=6.00|" followed
        ' by the label, and an empty grid leaves nothing before the "|".
        Return String.Join(",", rows.Select(Function(r) Trim(r(str_Key) & "") & "=" & Format(Num(r(str_Value)), "0.00")).OrderBy(Function(s) s)) & "|" & lblTotal.Text
    End Function

    <Fact>
    Public Sub SalesSummaryTotalsAShiftByCategory()
        Dim seen As New List(Of String)
        Ui.Reset(True)
        ' The handler runs when the menu opens the window; its first entry records the state the
        ' window opens in, before any shift is chosen.
        Ui.OnDialog(Of frmSalesSummary)(Sub(f)
                                            Try
                                                seen.Add(f.nudShift.Value & "|" & f.lblPeriod.Text)
                                                For Each int_Shift As Integer In {1, 2, 3}
                                                    f.nudShift.Value = int_Shift
                                                    f.btnShow.PerformClick()
                                                    ' The period label is only checked against the "From
                                                    ' * to *" pattern, since its times come from Now;
                                                    ' shift 3 has no sales, so it records False.
                                                    seen.Add((f.lblPeriod.Text Like "From * to *") & "|" & Shown(f.DataGrid1, "ProductCatgry", "Amount", f.lblTotal))
                                                Next
                                            Finally
                                                f.Close()
                                            End Try
                                        End Sub)
        ' MakeSales runs first so the menu opens the window on three shifts, the last one current.
        Ui.Run(Sub()
                   MakeSales()
                   Ui.Main().MenuItem5.PerformClick()
               End Sub)
        ' The window opens on shift 3. Shift 1 adds up to 5 + 12 + 6 = 23 with discounts 1.50 +
        ' 0.50 = 2; shift 2 adds up to 5 + 8 + 4 = 17 with no discount.
        Assert.Equal({"3|No sales in this shift",
                      "True|Drinks=5.00,PayAfterPCUse=12.00,Printing=6.00|Total discounts: R2.00     Grand total: R23.00",
                      "True|PayAfterPCUse=5.00,Prepaid=8.00,Printing=4.00|Total discounts: R0.00     Grand total: R17.00",
                      "False||Total discounts: R0.00     Grand total: R0.00"}, seen)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub SalesDetailedListsEveryLineOfAShift()
        Dim seen As New List(Of String)
        Ui.Reset(True)
        Ui.OnDialog(Of frmSalesDetailed2)(Sub(f)
                                              Try
                                                  ' Shift 1 has three sale lines and shift 3 none, so
                                                  ' both the filled and the empty report are checked.
                                                  For Each int_Shift As Integer In {1, 3}
                                                      f.nudShift.Value = int_Shift
                                                      f.btnShow.PerformClick()
                                                      seen.Add(f.lblPeriod.Text & "|" & Shown(f.DataGrid1, "productname", "totalcost", f.lblTotal))
                                                  Next
                                                  f.nudShift.Value = 1
                                                  f.btnShow.PerformClick()
                                                  ' Reading the MB column and passing the period label
                                                  ' in the label's place checks the 150 MB of the PC1
                                                  ' line and the line count of the same query.
                                                  seen.Add(Shown(f.DataGrid1, "productname", "mmegabytes", f.lblPeriod))
                                                  ' The grid must be bound to the typed table, not to
                                                  ' a plain DataTable.
                                                  seen.Add(CType(f.DataGrid1.DataSource, DataView).Table.GetType().Name)
                                              Finally
                                                  f.Close()
                                              End Try
                                          End Sub)
        Ui.Run(Sub()
                   MakeSales()
                   Ui.Main().MenuItem4.PerformClick()
               End Sub)
        ' Amounts R21 is Coke 5 + PC time 10 + printing 6; the MB cost of R2 brings the total to
        ' R23, matching PC1's 12.00 line of 10 + 2.
        Assert.Equal({"3 sale line(s)|Coke=5.00,PC1=12.00,Printing=6.00|Amounts: R21.00     MB cost: R2.00     Discounts: R2.00     Total: R23.00",
                      "0 sale line(s)||Amounts: R0.00     MB cost: R0.00     Discounts: R0.00     Total: R0.00",
                      "Coke=0.00,PC1=150.00,Printing=0.00|3 sale line(s)", "tblsalesdetailed2DataTable"}, seen)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub SalesDetailedShowsTheShiftTypedWithOneKey()
        Dim seen As New List(Of String)
        Ui.Reset(True)
        Ui.OnDialog(Of frmSalesDetailed2)(Sub(f)
                                              Try
                                                  ' Each number is one change of the box's own text, as one key makes it.
                                                  Dim box As TextBox = f.nudShift.Controls.OfType(Of TextBox)().First()
                                                  ' "0" and then "1" are each set as one edit of the
                                                  ' box's text; only the state after the last Show is
                                                  ' recorded.
                                                  For Each str_Shift As String In {"0", "1"}
                                                      box.Text = str_Shift
                                                      f.btnShow.PerformClick()
                                                  Next
                                                  seen.Add(f.Text & "|" & f.lblPeriod.Text)
                                              Finally
                                                  f.Close()
                                              End Try
                                          End Sub)
        Ui.Run(Sub()
                   MakeSales()
                   Ui.Main().MenuItem4.PerformClick()
               End Sub)
        ' Title and line count both follow the last typed value, shift 1, with its three sale
        ' lines.
        Assert.Equal({"Sales detailed, shift no. 1|3 sale line(s)"}, seen)
    End Sub

    <Fact>
    Public Sub SalesGroupedbyPCTotalsThePCUseOfAShift()
        Dim seen As New List(Of String)
        Ui.Reset(True)
        Ui.OnDialog(Of frmSalesGroupedbyPC)(Sub(f)
                                                Try
                                                    For Each int_Shift As Integer In {1, 2, 3}
                                                        f.nudShift.Value = int_Shift
                                                        f.btnShow.PerformClick()
                                                        seen.Add(Shown(f.DataGrid1, "ProductName", "Amount", f.lblTotal))
                                                    Next
                                                Finally
                                                    f.Close()
                                                End Try
                                            End Sub)
        Ui.Run(Sub()
                   MakeSales()
                   Ui.Main().MenuItem29.PerformClick()
               End Sub)
        ' Only PC1's own session counts: shift 1 shows R12 with the R1.50 PC-use discount but not
        ' the Coke's R0.50, and shift 2 shows R5 without the prepaid PC2 sale.
        Assert.Equal({"PC1=12.00|Total discounts: R1.50     Grand total: R12.00",
                      "PC1=5.00|Total discounts: R0.00     Grand total: R5.00",
                      "|Total discounts: R0.00     Grand total: R0.00"}, seen)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub PCUtilizationListsPCUseOfTheDates()
        Dim seen As New List(Of String)
        Ui.Reset(True)
        Ui.OnDialog(Of frmTimeUtilizeByDate)(Sub(f)
                                                 Try
                                                     ' The first entry is what the window shows on
                                                     ' opening, before any dates are chosen; it lists
                                                     ' both PC1 sessions.
                                                     seen.Add(Shown(f.DataGrid1, "PCName", "timeMIN", f.lblTotal))
                                                     ' Yesterday as both ends of the range holds none of
                                                     ' the sessions made during this run, so the list
                                                     ' must come out empty.
                                                     f.dtpFrom.Value = Today.AddDays(-1)
                                                     f.dtpTo.Value = Today.AddDays(-1)
                                                     f.btnShow.PerformClick()
                                                     seen.Add(Shown(f.DataGrid1, "PCName", "timeMIN", f.lblTotal))
                                                 Finally
                                                     f.Close()
                                                 End Try
                                             End Sub)
        Ui.Run(Sub()
                   MakeSales()
                   Ui.Main().MenuItem22.PerformClick()
               End Sub)
        ' Only PC use: the printing, Coke and prepaid sales are not listed.
        Assert.Equal({"PC1=30.00,PC1=62.10|2 session(s)     Total minutes: 92.1", "|0 session(s)     Total minutes: 0.0"}, seen)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub PCUtilizationByPCAddsUpEachPC()
        Dim seen As String = ""
        Ui.Reset(True)
        ' MDIForm.MenuItem23_Click opens it, but no menu item is joined to that handler.
        Ui.Run(Sub()
                   MakeSales()
                   Dim f As New frmTimeUtilizeByPC
                   f.Show()
                   seen = Shown(f.DataGrid1, "PCName", "timeMIN", f.lblTotal)
                   f.Close()
               End Sub)
        ' Both sessions ran on PC1, so they add into one row: 62.10 + 30.00 = 92.10.
        Assert.Equal("PC1=92.10|1 PC(s)     Total minutes: 92.1", seen)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub InvoiceShowsASaleWithCompanyAndTax()
        Dim seen As New List(Of String)
        Ui.Reset(True)
        ' MDIForm hides its Invoice menu item; the window is opened as MenuItem6_Click opens it.
        Ui.Run(Sub()
                   Dim conn As New clsMDBConn
                   ' Company details and invoice settings are saved before the sales, so the
                   ' window reads them as it loads.
                   conn.EditCompanyDetails("Evda Cafe", "R1", "011", "012", "e@x.za", "x.za", "PO Box 1", "1 Main Rd", "V9", "Admin")
                   conn.SaveTaxInvoiceSettings("Thank you", "Tax invoice", "Goods sold", "Bye", 15, "")
                   MakeSales()
                   Dim f As New frmInvoice
                   f.Show()
                   ' Only the first line of the company label is compared; the header joins the
                   ' first two settings lines and the footer the next two, each pair split by a
                   ' line break.
                   seen.Add(f.lblCompany.Text.Split(vbCr)(0) & "|" & f.lblHeader.Text & "|" & f.lblFooter.Text)
                   ' Invoice 1 is the shift 1 session: its Coke and the PC1 use, but not the
                   ' printing.
                   f.nudInvoice.Value = 1
                   f.btnShow.PerformClick()
                   seen.Add(Shown(f.DataGrid1, "ProductName", "Amount", f.lblTotal))
                   ' No sale has number 99, so this Show gives the one message the test expects.
                   f.nudInvoice.Value = 99
                   f.btnShow.PerformClick()
                   f.Close()
               End Sub)
        Assert.Equal({"Evda Cafe|Thank you" & vbCrLf & "Tax invoice|Goods sold" & vbCrLf & "Bye",
                      "Coke=5.00,PC1=12.00|Total: R17.00" & vbCrLf & "Includes VAT at 15%: R2.22"}, seen)
        Assert.Equal({"There is no sale with invoice number 99."}, Ui.Messages)
    End Sub
End Class
