''' <summary>
''' Lists the PC sessions between the two pickers' dates, each with logon time, type, PC, h:m:s and
''' minutes, under a line with the session count and total minutes. Load styles the grid and shows
''' the pickers' starting range; Show reloads after the range changes.
''' </summary>
Public Class frmTimeUtilizeByDate

    Private Sub frmTimeUtilizeByDate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim boldStyleTable As New DataGridTableStyle
        ' getDSunpaidAccts1 names its table XXX; the grid applies this style only to it.
        boldStyleTable.MappingName = "XXX"
        With boldStyleTable.GridColumnStyles
            .Add(ReportColumn("Logontime", "Logon time", 130, "ddd, dd-MMM-yy HH:mm"))
            .Add(ReportColumn("ttype", "Type", 90))
            .Add(ReportColumn("PCName", "PC", 110))
            .Add(ReportColumn("timeHMS", "Time (h:m:s)", 90))
            .Add(ReportColumn("timeMIN", "Minutes", 70, "#0.0"))
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' Today's use is shown first.
        ShowPCUse()
    End Sub

    Private Sub ShowPCUse()
        Dim dt As DataTable = PCUseBetween(dtpFrom.Value, dtpTo.Value)

        BindGrid(DataGrid1, dt)
        ' The count is of the ungrouped rows, so each row is one session; the total adds up their
        ' timeMIN values.
        lblTotal.Text = dt.Rows.Count & " session(s)     Total minutes: " & Format(SumColumn(dt, "timeMIN"), "#0.0")
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowPCUse()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
