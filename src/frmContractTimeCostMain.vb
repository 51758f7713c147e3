Public Class frmContractTimeCostMain

    ' The listed prepaid and contract products. The grid cannot be sorted, so a grid row number is
    ' a row of this table.
    Private dtPackages As DataTable
    ' ID of the package shown in the fields; "" when the list is empty.
    Private str_ID As String = ""

    Private Sub frmContractTimeCostMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new row is a contract package unless the operator chooses Prepaid.
        cboCategory.SelectedItem = "Contract"
        populateGrid()
    End Sub

    ''' <summary>
    ''' Reloads the list and shows its current row in the fields. tblTimeandCost holds both the
    ''' prepaid products (category "Prepaid", sold on a box) and the contract packages (category
    ''' "Contract", sold to contract customers).
    ''' </summary>
    Sub populateGrid()
        Dim objdbconn As New clsMDBConn
        Dim tsc1 As New DataGridTextBoxColumn
        Dim tsc2 As New DataGridTextBoxColumn
        Dim tsc3 As New DataGridTextBoxColumn
        Dim tsc4 As New DataGridTextBoxColumn
        Dim tsc5 As New DataGridTextBoxColumn
        Dim ts As New DataGridTableStyle
        ts.MappingName = "XXX"

        With tsc1
            .MappingName = "Productname"
            .HeaderText = "Product name"
            .Width = 110
            .NullText = ""
        End With
        With tsc2
            .MappingName = "diff"
            .HeaderText = "Time (h:m:s)"
            .Width = 80
            .NullText = ""
        End With
        With tsc3
            .MappingName = "Cost"
            .HeaderText = "Cost"
            .Width = 70
            .NullText = ""
            .Format = "#0.00"
        End With
        With tsc4
            .MappingName = "bbbytes"
            .HeaderText = "Bandwidth (MB)"
            .Width = 90
            .NullText = ""
        End With
        With tsc5
            .MappingName = "ProductCategory"
            .HeaderText = "Category"
            .Width = 60
            .NullText = ""
        End With
        With ts.GridColumnStyles
            .Add(tsc1)
            .Add(tsc2)
            .Add(tsc3)
            .Add(tsc4)
            .Add(tsc5)
        End With
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts)

        dtPackages = objdbconn.getDSContracttimeandCost.Tables(0)
        BindGrid(Me.DataGrid1, dtPackages)
        showRow()
    End Sub

    Sub showRow()
        Dim int_row As Integer = Me.DataGrid1.CurrentCell.RowNumber
        If dtPackages Is Nothing OrElse int_row < 0 OrElse int_row >= dtPackages.Rows.Count Then
            str_ID = ""
            txtProductName.Text = ""
            txtMinutes.Text = ""
            txtCost.Text = ""
            txtMB.Text = ""
            Exit Sub
        End If
        With dtPackages.Rows(int_row)
            str_ID = CStr(.Item("ID"))
            txtProductName.Text = .Item("Productname") & ""
            txtMinutes.Text = Val(.Item("ttime") & "") / 60
            txtCost.Text = .Item("Cost") & ""
            txtMB.Text = .Item("bbbytes") & ""
            cboCategory.SelectedItem = .Item("ProductCategory") & ""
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
        If Not IsNumeric(txtMinutes.Text) Then
            MsgBox("Minutes must be numeric!", MsgBoxStyle.Critical)
            txtMinutes.Focus()
            Return False
        End If
        If Not IsNumeric(txtCost.Text) Then
            MsgBox("Cost must be numeric!", MsgBoxStyle.Critical)
            txtCost.Focus()
            Return False
        End If
        If Not IsNumeric(txtMB.Text) Then
            MsgBox("Bandwidth (MB) must be numeric!", MsgBoxStyle.Critical)
            txtMB.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' tblTimeandCost keeps seconds and bytes: the minutes and MB typed are converted here (the
    ''' edit call converts the minutes itself). A new package is active, so it is offered for sale.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not fieldsOK() Then Exit Sub
        Dim objdbconn As New clsMDBConn
        objdbconn.AddnewContracttimeandcost(Trim(txtProductName.Text), CStr(Val(txtMinutes.Text) * 60), "-1", txtCost.Text, cboCategory.Text, g_str_employee, int_ShiftID, CStr(Val(txtMB.Text) * 1000000))
        populateGrid()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If str_ID = "" Then
            MsgBox("Select a contract package in the list first!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not fieldsOK() Then Exit Sub
        Dim objdbconn As New clsMDBConn
        objdbconn.EditContractTimeandCost(txtMinutes.Text, txtCost.Text, Trim(txtProductName.Text), str_ID, CStr(Val(txtMB.Text) * 1000000))
        populateGrid()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If str_ID = "" Then
            MsgBox("Select a contract package in the list first!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Delete the selected contract package?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim objdbconn As New clsMDBConn
        objdbconn.DeleteContractTimeCost(str_ID)
        populateGrid()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
