''' <summary>
''' Maintains the product list (name, category, price, tax percentage). populateGrid styles the
''' grid, reloads the table into dtProducts and calls showRow, which copies the current row into the
''' fields and sets str_ID; each grid cell change reruns showRow. Add, Edit and Delete pass fieldsOK
''' or the str_ID check, write through a new clsMDBConn and reload. Edit and Delete change only the
''' product whose ID showRow last stored.
''' </summary>
Public Class frmProductsandPrices

    ' The listed table. The grid cannot be sorted, so a grid row number is a row of this table.
    Private dtProducts As DataTable
    ' ID of the product shown in the fields; "" when the list is empty.
    Private str_ID As String = ""

    Private Sub frmProductsandPrices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        populateGrid()
    End Sub

    ''' <summary>
    ''' Reloads the list (the products sold in frmSellDebtor and FrmOtherProducts) and shows its
    ''' current row in the fields.
    ''' </summary>
    Sub populateGrid()
        Dim objdbconn As New clsMDBConn
        Dim tsc1 As New DataGridTextBoxColumn
        Dim tsc2 As New DataGridTextBoxColumn
        Dim tsc3 As New DataGridTextBoxColumn
        Dim tsc4 As New DataGridTextBoxColumn
        Dim ts As New DataGridTableStyle
        ' This style takes effect only when the bound table's name matches this mapping name;
        ' otherwise the grid shows default columns.
        ts.MappingName = "XXX"

        With tsc1
            .MappingName = "ProductName"
            .HeaderText = "Product name"
            .Width = 160
            .NullText = ""
        End With
        With tsc2
            .MappingName = "Category"
            .HeaderText = "Category"
            .Width = 110
            .NullText = ""
        End With
        With tsc3
            .MappingName = "Price"
            .HeaderText = "Price"
            .Width = 70
            .NullText = ""
            ' Only the price column gets a two-decimal format; the tax column shows values as
            ' stored.
            .Format = "#0.00"
        End With
        With tsc4
            .MappingName = "TaxPcnt"
            .HeaderText = "Tax (%)"
            .Width = 60
            .NullText = ""
        End With
        With ts.GridColumnStyles
            .Add(tsc1)
            .Add(tsc2)
            .Add(tsc3)
            .Add(tsc4)
        End With
        ' Clearing first means a reload does not add a second style with the same mapping name.
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts)

        dtProducts = objdbconn.getDSProductsandPrices.Tables(0)
        BindGrid(Me.DataGrid1, dtProducts)
        showRow()
    End Sub

    Sub showRow()
        ' An empty list still reports row 0, so the row number is checked against the table before
        ' a row is read.
        Dim int_row As Integer = Me.DataGrid1.CurrentCell.RowNumber
        If dtProducts Is Nothing OrElse int_row < 0 OrElse int_row >= dtProducts.Rows.Count Then
            str_ID = ""
            txtProductName.Text = ""
            txtCategory.Text = ""
            txtPrice.Text = ""
            txtTax.Text = ""
            Exit Sub
        End If
        With dtProducts.Rows(int_row)
            str_ID = CStr(.Item("ID"))
            txtProductName.Text = .Item("ProductName") & ""
            txtCategory.Text = .Item("Category") & ""
            ' The fields get the raw values without the grid's format, so a price of 5 shows as 5
            ' in the field and as 5.00 in the grid.
            txtPrice.Text = .Item("Price") & ""
            txtTax.Text = .Item("TaxPcnt") & ""
        End With
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        showRow()
    End Sub

    Function fieldsOK() As Boolean
        If Trim(txtProductName.Text) = "" Then
            MsgBox("Product name required!", MsgBoxStyle.Critical)
            txtProductName.Focus()
            Return False
        End If
        If Trim(txtCategory.Text) = "" Then
            MsgBox("Category required!", MsgBoxStyle.Critical)
            txtCategory.Focus()
            Return False
        End If
        ' Price and tax only have to pass IsNumeric. No range is checked, so any numeric text,
        ' negative numbers included, is passed on as typed.
        If Not IsNumeric(txtPrice.Text) Then
            MsgBox("Price must be numeric!", MsgBoxStyle.Critical)
            txtPrice.Focus()
            Return False
        End If
        If Not IsNumeric(txtTax.Text) Then
            MsgBox("Tax percentage must be numeric!", MsgBoxStyle.Critical)
            txtTax.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not fieldsOK() Then Exit Sub
        Dim objdbconn As New clsMDBConn
        objdbconn.AddnewProductsandPrices(Trim(txtProductName.Text), Trim(txtCategory.Text), txtPrice.Text, txtTax.Text)
        populateGrid()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If str_ID = "" Then
            MsgBox("Select a product in the list first!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not fieldsOK() Then Exit Sub
        Dim objdbconn As New clsMDBConn
        ' EditProductsandPrices takes the ID fourth, between price and tax, which is not the
        ' argument order of the add call.
        objdbconn.EditProductsandPrices(Trim(txtProductName.Text), Trim(txtCategory.Text), txtPrice.Text, str_ID, txtTax.Text)
        populateGrid()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If str_ID = "" Then
            MsgBox("Select a product in the list first!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Only Yes deletes; the question names no product, so the one deleted is the row whose ID
        ' showRow stored last.
        If MsgBox("Delete the selected product?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim objdbconn As New clsMDBConn
        objdbconn.DeleteProductsandPrices(str_ID)
        ' After the reload, str_ID comes from the row that is now current, or is "" if no products
        ' are left.
        populateGrid()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
