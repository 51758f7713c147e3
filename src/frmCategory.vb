''' <summary>
''' Lists the products for sale by category (getProductandPrice, the rows and order of
''' frmSellDebtor's product box). The row picked becomes the product of the open frmSellDebtor,
''' whose own handler then fills price, category, tax and quantity.
''' </summary>
Public Class frmCategory
    Dim mytbl As New DataTable
    Dim myCaller As frmSellDebtor

    Private Sub frmCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myreader As New clsMDBConn
        Dim TS As New DataGridTableStyle
        Dim dtcCategory As New DataGridTextBoxColumn
        Dim dtcProduct As New DataGridTextBoxColumn
        Dim dtcPrice As New DataGridTextBoxColumn
        ' frmSellDebtor opens this form without passing itself; it is the sale form open.
        myCaller = Application.OpenForms.OfType(Of frmSellDebtor)().Last()
        mytbl = myreader.getProductandPrice
        TS.MappingName = mytbl.TableName
        With dtcCategory
            .MappingName = "category"
            .HeaderText = "Category"
            .Width = 120
            .NullText = ""
        End With
        With dtcProduct
            .MappingName = "productname"
            .HeaderText = "Product name"
            .Width = 170
            .NullText = ""
        End With
        With dtcPrice
            .MappingName = "price"
            .HeaderText = "Price (Rands)"
            .Width = 90
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            .Format = "#0.00"
        End With
        With TS.GridColumnStyles
            .Add(dtcCategory)
            .Add(dtcProduct)
            .Add(dtcPrice)
        End With
        DataGrid1.TableStyles.Add(TS)
        DataGrid1.DataSource = New DataView(mytbl) With {.AllowNew = False}
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        pick()
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        pick()
    End Sub

    Sub pick()
        If mytbl.Rows.Count = 0 Then
            MsgBox("No products for sale!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The product box holds the same rows in the same order, so the row number is its index.
        myCaller.CombProductName.SelectedIndex = DataGrid1.CurrentCell.RowNumber
        Me.Close()
    End Sub
End Class
