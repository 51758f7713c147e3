''' <summary>
''' Totals PC use by PC over the picked date range. The sessions PCUseBetween returns pass through
''' SumByKey with PCName as the key and timeMIN summed, into the table named PCs that the grid style
''' maps.
''' </summary>
Public Class frmTimeUtilizeByPC

    Private Sub frmTimeUtilizeByPC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim boldStyleTable As New DataGridTableStyle
        ' The grid applies this style only to the table ShowPCUse binds, which has this name.
        boldStyleTable.MappingName = "PCs"
        With boldStyleTable.GridColumnStyles
            .Add(ReportColumn("PCName", "PC", 240))
            .Add(ReportColumn("timeMIN", "Minutes", 120, "#0.0"))
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' Today's use is shown first.
        ShowPCUse()
    End Sub

    Private Sub ShowPCUse()
        Dim sums As DataTable = SumByKey(PCUseBetween(dtpFrom.Value, dtpTo.Value), "PCs", "PCName", "timeMIN")

        BindGrid(DataGrid1, sums)
        ' These rows are the grouped ones, so the count is of distinct PCs, not of sessions.
        lblTotal.Text = sums.Rows.Count & " PC(s)     Total minutes: " & Format(SumColumn(sums, "timeMIN"), "#0.0")
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowPCUse()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
