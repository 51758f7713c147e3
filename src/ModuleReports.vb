'What the report windows (frmSales*, frmTimeUtilize*, frmInvoice) share
Module ModuleReports

    'A read-only text column of a report grid; the format applies to numbers and dates
    Public Function ReportColumn(ByVal str_Mapping As String, ByVal str_Header As String, ByVal int_Width As Integer, Optional ByVal str_Format As String = "") As DataGridTextBoxColumn
        Dim col As New DataGridTextBoxColumn
        With col
            .MappingName = str_Mapping
            .HeaderText = str_Header
            .Width = int_Width
            .Format = str_Format
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        Return col
    End Function

    'A figure of the database, 0 when empty
    Public Function Num(ByVal obj_Value As Object) As Double
        If IsDBNull(obj_Value) OrElse obj_Value Is Nothing Then Return 0
        Return Val(obj_Value)
    End Function

    Public Function SumColumn(ByVal dt As DataTable, ByVal str_Column As String) As Double
        Dim dbl_Sum As Double = 0
        For Each row As DataRow In dt.Rows
            dbl_Sum += Num(row(str_Column))
        Next
        Return dbl_Sum
    End Function

    'One row per value of str_Key (case ignored, as Access compares text), the columns str_Sums added up;
    'the table is named str_Name for its DataGridTableStyle
    Public Function SumByKey(ByVal dt As DataTable, ByVal str_Name As String, ByVal str_Key As String, ByVal ParamArray str_Sums() As String) As DataTable
        Dim sums As New DataTable(str_Name)
        sums.Columns.Add(str_Key)
        For Each str_Sum As String In str_Sums
            sums.Columns.Add(str_Sum, GetType(Double)).DefaultValue = 0.0
        Next
        sums.PrimaryKey = New DataColumn() {sums.Columns(0)}
        For Each row As DataRow In dt.Rows
            Dim sumrow As DataRow = sums.Rows.Find(row(str_Key) & "")
            If sumrow Is Nothing Then
                sumrow = sums.NewRow()
                sumrow(0) = row(str_Key) & ""
                sums.Rows.Add(sumrow)
            End If
            For Each str_Sum As String In str_Sums
                sumrow(str_Sum) += Num(row(str_Sum))
            Next
        Next
        Return sums
    End Function

    'Each line's amount with the cost of its megabytes, as the detailed report totals a line
    Public Function WithMBCost(ByVal dt As DataTable) As DataTable
        For Each row As DataRow In dt.Rows
            row("Amount") = Num(row("Amount")) + Num(row("MBCost"))
        Next
        Return dt
    End Function

    'PC use (contracts and pay-after-PC-use sales) logged on from dte_From to dte_To, both days included
    Public Function PCUseBetween(ByVal dte_From As Date, ByVal dte_To As Date) As DataTable
        Dim objdbconn As New clsMDBConn
        Dim ds As DataSet = objdbconn.getDSunpaidAccts1
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return New DataTable("XXX")
        Dim dt As DataTable = ds.Tables(0)
        For x As Integer = dt.Rows.Count - 1 To 0 Step -1
            Dim dte_Logon As Date = CDate(dt.Rows(x).Item("Logontime")).Date
            If dte_Logon < dte_From.Date Or dte_Logon > dte_To.Date Then dt.Rows.RemoveAt(x)
        Next
        Return dt
    End Function

End Module
