''' <summary>
''' Counter sale of products not tied to a PC. The lines wait in tblTempSalesImmidiate until the
''' payment is taken; they are then posted to tblSales for the current shift and cleared.
''' </summary>
Public Class FrmOtherProducts
    ''' <summary>
    ''' Product list from getProductandPrice, rebuilt by each fillcombo call; a combo index is a row
    ''' index here, so the combo must only ever be filled from this table.
    ''' </summary>
    Dim mytbl As New DataTable
    ''' <summary>
    ''' Waiting lines as last loaded by populateGrid. Delete, the empty check and Savetransaction
    ''' all read it, so it is reloaded after every change to tblTempSalesImmidiate.
    ''' </summary>
    Dim dtLines As DataTable
    ''' <summary>
    ''' Category of the product last picked in the combo, saved with the line; it keeps its old
    ''' value until another product is picked.
    ''' </summary>
    Dim strCategory As String

    Private Sub FrmOtherProducts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fillcombo()
        populateGrid()
    End Sub

    Sub fillcombo()
        Dim myreader As New clsMDBConn
        Dim x As Integer
        CombProductName.Items.Clear()
        ' Columns are 0 name, 1 price, 2 category; the combo index is the row index.
        mytbl = myreader.getProductandPrice
        For x = 0 To mytbl.Rows.Count - 1
            CombProductName.Items.Add(mytbl.Rows(x).Item(0))
        Next
    End Sub

    Sub populateGrid()
        Dim myreader As New clsMDBConn
        Dim TS As New DataGridTableStyle
        Dim names() As String = {"ProductName", "Price", "Quantity", "Discount", "Amount", "Comment", "ID"}
        Dim headers() As String = {"Product name", "Price", "QTY", "Disc", "Amount", "Reason for discount", "ID"}
        ' Width 0 hides the ID column while DataGrid1.Item can still read it as column 6 for
        ' Delete.
        Dim widths() As Integer = {169, 70, 50, 70, 80, 160, 0}
        Dim formats() As String = {"", "#0.00", "", "#0.00", "#0.00", "", ""}
        Dim x As Integer
        Dim dblSum As Double = 0
        ' The column order fixes the indexes read below: 6 is the line's ID.
        TS.MappingName = "XXX"
        For x = 0 To 6
            Dim col As New DataGridTextBoxColumn
            col.MappingName = names(x)
            col.HeaderText = headers(x)
            col.Width = widths(x)
            col.Format = formats(x)
            col.NullText = ""
            TS.GridColumnStyles.Add(col)
        Next
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(TS)
        dtLines = myreader.getDSOtherproductsImmidiate.Tables(0)
        BindGrid(DataGrid1, dtLines)
        ' Val turns each Amount into a number, e.g. lines of 35.50 and 10.00 give 45.50, shown
        ' with two decimals.
        For x = 0 To dtLines.Rows.Count - 1
            dblSum = dblSum + Val(dtLines.Rows(x).Item("Amount"))
        Next
        lbltotalAmntOwed.Text = Format(dblSum, "#0.00")
    End Sub

    Private Sub CombProductName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombProductName.SelectedIndexChanged
        If CombProductName.SelectedIndex < 0 Then Exit Sub
        ' Price and category come from the same row as the chosen name; the quantity starts at 1
        ' for each new pick.
        txtprice.Text = Format(mytbl.Rows(CombProductName.SelectedIndex).Item(1), "#0.00")
        strCategory = mytbl.Rows(CombProductName.SelectedIndex).Item(2)
        txtQty.Text = 1
    End Sub

    ''' <summary>
    ''' The checks of frmSellDebtor's save, in its order.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim myreader As New clsMDBConn
        ' The reason box is visible whenever txtDisc holds anything but exactly "0", so a discount
        ' needs a reason before any other check runs.
        If txtCommentOther.Visible = True And txtCommentOther.Text = "" Then
            MsgBox("Reason for discount required!", MsgBoxStyle.Critical)
            txtCommentOther.Focus()
        ElseIf CombProductName.Text = "" Then
            MsgBox("Product name required!", MsgBoxStyle.Critical)
            CombProductName.Focus()
        ElseIf txtQty.Text = "" Then
            MsgBox("Quantity required!", MsgBoxStyle.Critical)
            txtQty.Focus()
        ElseIf txtDisc.Text = "" Then
            MsgBox("Discount required!", MsgBoxStyle.Critical)
            txtDisc.Focus()
        ElseIf Not (IsNumeric(txtQty.Text)) Then
            MsgBox("Quantity must be numeric!", MsgBoxStyle.Critical)
            txtQty.Focus()
        ElseIf Not (IsNumeric(txtDisc.Text)) Then
            MsgBox("Discount must be numeric!", MsgBoxStyle.Critical)
            txtDisc.Focus()
        ElseIf Val(txtDisc.Text) > (Val(txtQty.Text) * Val(txtprice.Text)) Then
            MsgBox("Discount cannot be greater than cost price!", MsgBoxStyle.Critical)
            txtDisc.Focus()
        ElseIf myreader.SaveproductlineImmidiate(CombProductName.Text, txtprice.Text, txtQty.Text, txtDisc.Text, txtCommentOther.Text, int_ShiftID, g_str_employee, strCategory) Then
            Clearproductline()
            populateGrid()
            CombProductName.Focus()
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Clearproductline()
    End Sub

    Sub Clearproductline()
        ' Refilling the combo clears its selection; setting txtDisc to 0 fires
        ' txtDisc_TextChanged, which hides the reason box again.
        fillcombo()
        txtprice.Text = ""
        txtQty.Text = ""
        txtDisc.Text = 0
        txtCommentOther.Text = ""
    End Sub

    Private Sub txtDisc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisc.TextChanged
        ' Only the exact text "0" hides the box, so "0.00" or an empty box still shows it and
        ' demands a reason.
        txtCommentOther.Visible = (txtDisc.Text <> "0")
        lblcommentother.Visible = (txtDisc.Text <> "0")
    End Sub

    ''' <summary>Hands Delete on the list to DataGrid1_KeyDown (see HandGridKey).</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Return HandGridKey(DataGrid1, keyData, AddressOf DataGrid1_KeyDown, Keys.Delete) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DataGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid1.KeyDown
        Dim myreader As New clsMDBConn
        ' Column 6 of the current row is the hidden line ID; the row count check keeps an empty
        ' list from being read.
        If e.KeyData = Keys.Delete And dtLines.Rows.Count > 0 Then
            myreader.DeleteOtherProductlineImmidiate(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 6))
            populateGrid()
        End If
    End Sub

    Private Sub btnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment.Click
        Dim myreader As New clsMDBConn
        If dtLines.Rows.Count < 1 Then
            MsgBox("No data to process!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The amount shown is the total populateGrid put in the label, not a fresh sum.
        If MsgBox("Amount owed by customer: R " & lbltotalAmntOwed.Text & vbLf & "Accept payment?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' tblTempSalesImmidiate is emptied only after posting succeeded; on failure the lines stay
        ' listed so payment can be tried again.
        If Savetransaction() Then
            myreader.RefreshTempSalesImmidiate()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Posts every line to tblSales under one invoice number, all or none.
    ''' </summary>
    Function Savetransaction() As Boolean
        Dim myreader As New clsMDBConn
        Dim cmd As New OleDb.OleDbCommand
        ' Read before the connection is opened below, because getHighestIDinTblSales opens and
        ' closes the same connection itself. With 41 as highest ID the invoice is "42", and with
        ' an empty tblSales it is "1".
        Dim strInvoiceID As String = myreader.getHighestIDinTblSales() + 1
        Dim x As Integer
        myreader.MyOleDbConnection1.Open()
        ' Every insert runs in this transaction, so a failure on any line undoes the lines already
        ' posted.
        Dim trans As OleDb.OleDbTransaction = myreader.MyOleDbConnection1.BeginTransaction()
        cmd.Connection = myreader.MyOleDbConnection1
        cmd.Transaction = trans
        cmd.CommandText = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,InvoiceID,employee,Reasonfordiscount) VALUES (?,?,?,?,?,?,?,?)"
        Try
            For x = 0 To dtLines.Rows.Count - 1
                ' OleDb placeholders are matched by position, so the previous line's values must
                ' be cleared before the eight are added again in column order.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@shiftID", int_ShiftID)
                cmd.Parameters.AddWithValue("@ProductName", dtLines.Rows(x).Item("ProductName"))
                cmd.Parameters.AddWithValue("@ProductCatGry", dtLines.Rows(x).Item("Category"))
                cmd.Parameters.AddWithValue("@qnty", CStr(dtLines.Rows(x).Item("Quantity")))
                cmd.Parameters.AddWithValue("@Amount", dtLines.Rows(x).Item("Amount"))
                cmd.Parameters.AddWithValue("@InvoiceID", strInvoiceID)
                cmd.Parameters.AddWithValue("@employee", g_str_employee)
                cmd.Parameters.AddWithValue("@Reasonfordiscount", dtLines.Rows(x).Item("Comment"))
                cmd.ExecuteNonQuery()
            Next
            trans.Commit()
            myreader.MyOleDbConnection1.Close()
            Return True
        Catch myException As Exception
            ' The rollback leaves tblSales as it was; returning False keeps the window open with
            ' its lines.
            trans.Rollback()
            myreader.MyOleDbConnection1.Close()
            MsgBox(myException.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Class
