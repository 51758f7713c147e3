Imports System.Data.OleDb

Partial Public Class clsMDBConn

    'The sale lines of one shift, for the sales reports (table "XXX")
    Public Function getDsSalesofShift(ByVal str_ShiftID As String) As DataSet
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As New DataSet

        Try
            ' The ? is a positional OleDb placeholder, so the parameter added below fills it by
            ' order, not by its name.
            Dim SQlString As String = "Select PaymentTime, Amount, MMegabytes, MBCost, Discount, ProductCatgry, ProductName, qnty, ID, ShiftID from tblSales where ShiftID = ? order by ID"
            ' MyOleDbConnection1 is a class field, opened here and closed on both paths so the
            ' next call can open it again.
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(SQlString, MyOleDbConnection1)
            DataAdapt1.SelectCommand.Parameters.AddWithValue("?", str_ShiftID)
            ' Fill creates the table "XXX" in Ds1; a shift with no sales still gives that table,
            ' with no rows.
            DataAdapt1.Fill(Ds1, "XXX")
            MyOleDbConnection1.Close()
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " getDsSalesofShift", MsgBoxStyle.Critical)
        End Try
        ' After a failure the message has already been shown, and Ds1 may hold no table at all.
        Return Ds1
    End Function

    'The sale lines paid under one invoice number (table "XXX")
    Public Function getDsInvoice(ByVal str_InvoiceID As String) As DataSet
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As New DataSet

        Try
            ' The same open, fill and close pattern as getDsSalesofShift, keyed on InvoiceID
            ' instead of ShiftID.
            Dim SQlString As String = "Select ProductName, qnty, Amount, MBCost, Discount, PaymentTime from tblSales where InvoiceID = ? order by ID"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(SQlString, MyOleDbConnection1)
            DataAdapt1.SelectCommand.Parameters.AddWithValue("?", str_InvoiceID)
            DataAdapt1.Fill(Ds1, "XXX")
            MyOleDbConnection1.Close()
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " getDsInvoice", MsgBoxStyle.Critical)
        End Try
        Return Ds1
    End Function

End Class
