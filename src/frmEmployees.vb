''' <summary>
''' Keeps the employee accounts (username, password, full name) in a grid and a set of edit fields.
''' populateGrid styles the grid, reloads the table into dtEmployees and calls showRow, which copies
''' the current grid row into the fields and sets str_ID and str_Username. Every grid cell change
''' calls showRow again. Add, Edit and Delete each validate, write through a new clsMDBConn and then
''' call populateGrid, so the list and fields show the stored data after each change. Edit and
''' Delete act on str_ID, so they need a row to be selected.
''' </summary>
Public Class frmEmployees

    ' The listed table. The grid cannot be sorted, so a grid row number is a row of this table.
    Private dtEmployees As DataTable
    ' ID and username of the employee shown in the fields; "" when the list is empty.
    Private str_ID As String = ""
    Private str_Username As String = ""

    Private Sub frmEmployees_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        populateGrid()
    End Sub

    ''' <summary>
    ''' Reloads the list and shows its current row in the fields. Passwords are not listed.
    ''' </summary>
    Sub populateGrid()
        Dim objdbconn As New clsMDBConn
        Dim tsc1 As New DataGridTextBoxColumn
        Dim tsc2 As New DataGridTextBoxColumn
        Dim ts As New DataGridTableStyle
        ' The grid applies this style only to a bound table whose name matches this mapping name;
        ' any other table gets the grid's default columns.
        ts.MappingName = "XXX"

        With tsc1
            .MappingName = "Username"
            .HeaderText = "Username"
            .Width = 150
            .NullText = ""
        End With
        With tsc2
            .MappingName = "Fullname"
            .HeaderText = "Full name"
            .Width = 240
            .NullText = ""
        End With
        ts.GridColumnStyles.Add(tsc1)
        ts.GridColumnStyles.Add(tsc2)
        ' Clearing first means a reload does not add a second style with the same mapping name,
        ' which the styles collection would reject.
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts)

        dtEmployees = objdbconn.getDSEmployees.Tables(0)
        BindGrid(Me.DataGrid1, dtEmployees)
        showRow()
    End Sub

    Sub showRow()
        ' With an empty list the row number is 0 but there is no row 0, so the row number is
        ' range-checked before any row is read.
        Dim int_row As Integer = Me.DataGrid1.CurrentCell.RowNumber
        If dtEmployees Is Nothing OrElse int_row < 0 OrElse int_row >= dtEmployees.Rows.Count Then
            str_ID = ""
            str_Username = ""
            txtUsername.Text = ""
            txtPassword.Text = ""
            txtFullname.Text = ""
            Exit Sub
        End If
        With dtEmployees.Rows(int_row)
            str_ID = CStr(.Item("ID"))
            ' Appending "" turns a DBNull field into an empty string instead of failing the
            ' conversion.
            str_Username = .Item("Username") & ""
            txtUsername.Text = str_Username
            txtPassword.Text = .Item("PPassword") & ""
            txtFullname.Text = .Item("Fullname") & ""
        End With
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        showRow()
    End Sub

    Function fieldsOK() As Boolean
        ' Username and full name are trimmed before the check, so spaces alone fail; the password
        ' is checked as typed, so a password of spaces passes.
        If Trim(txtUsername.Text) = "" Then
            MsgBox("Username required!", MsgBoxStyle.Critical)
            txtUsername.Focus()
            Return False
        End If
        If txtPassword.Text = "" Then
            MsgBox("Password required!", MsgBoxStyle.Critical)
            txtPassword.Focus()
            Return False
        End If
        If Trim(txtFullname.Text) = "" Then
            MsgBox("Full name required!", MsgBoxStyle.Critical)
            txtFullname.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not fieldsOK() Then Exit Sub
        Dim objdbconn As New clsMDBConn
        ' The lookup and the insert both use the trimmed username, which is the text that gets
        ' saved.
        If objdbconn.CheckifEmployeeUsernameexists(Trim(txtUsername.Text)) Then
            MsgBox("Username already exists!", MsgBoxStyle.Critical)
            txtUsername.Focus()
            Exit Sub
        End If
        Dim objdbconn2 As New clsMDBConn
        objdbconn2.AddnewEmployee(Trim(txtUsername.Text), txtPassword.Text, Trim(txtFullname.Text))
        populateGrid()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If str_ID = "" Then
            MsgBox("Select an employee in the list first!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Not fieldsOK() Then Exit Sub
        ' A changed username must not be another employee's.
        Dim objdbconn As New clsMDBConn
        ' The comparison with the loaded username ignores case, so an unchanged name, even recased
        ' (anna to ANNA), skips the lookup; otherwise the lookup would report the employee's own
        ' record.
        If UCase(Trim(txtUsername.Text)) <> UCase(str_Username) AndAlso objdbconn.CheckifEmployeeUsernameexists(Trim(txtUsername.Text)) Then
            MsgBox("Username already exists!", MsgBoxStyle.Critical)
            txtUsername.Focus()
            Exit Sub
        End If
        Dim objdbconn2 As New clsMDBConn
        objdbconn2.EditEmployees(str_ID, Trim(txtUsername.Text), txtPassword.Text, Trim(txtFullname.Text))
        populateGrid()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If str_ID = "" Then
            MsgBox("Select an employee in the list first!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Only a Yes answer deletes; No or closing the box leaves the record in place.
        If MsgBox("Delete employee " & str_Username & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim objdbconn As New clsMDBConn
        objdbconn.DeleteEmployees(str_ID)
        ' After the reload, showRow takes str_ID from whichever row is current, or sets it to ""
        ' if the list is now empty.
        populateGrid()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
