''' <summary>
''' The contracts window (Form1's Contracts button): the contract customers of tblContractNames,
''' who log on at the client PCs with their username and password (requests 8-11). The list's
''' current row is the selected contract: its fields fill the text boxes, and the sale, MB removal,
''' reset, balances and histories all act on it.
''' </summary>
Public Class frmContractsNew
    ''' <summary>
    ''' tblContractNames.ID of the selected contract; "" when the list is empty.
    ''' </summary>
    Dim str_ContractID As String = ""
    ''' <summary>
    ''' Limitbandwidth of the selected contract as stored, which SellContract records.
    ''' </summary>
    Dim bl_Limitbandwidth As Boolean

    Private Sub frmContractsNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        ' The packages are the active tblTimeandCost rows of category 'Contract'.
        cboPackages.DataSource = objdbconn.getTbltimeCostContract
        cboPackages.DisplayMember = "productname"

        Dim ts1 As New DataGridTableStyle
        ts1.MappingName = "XXX"
        ' The add order fixes the column indexes read in showContract: 0 username, 1 first name,
        ' 2 last name, 3 further ID, 6 active, 7 limited, 8 email, 9 phone, 10 address,
        ' 11 password, 13 ID.
        addColumn(ts1, "User Name", "Username", 80)
        addColumn(ts1, "First Name", "First name", 80)
        addColumn(ts1, "Last Name", "Last name", 80)
        addColumn(ts1, "Further ID", "Further ID", 70)
        addColumn(ts1, "Minutes", "Time balance (H:M:S)", 110)
        addColumn(ts1, "MBytesBalance", "MB balance", 70)
        addColumn(ts1, "AActive", "Active", 45)
        addColumn(ts1, "Limitbandwidth", "MB limited", 65)
        addColumn(ts1, "email", "Email", 100)
        addColumn(ts1, "phoneno", "Phone no", 80)
        addColumn(ts1, "address", "Address", 100)
        addColumn(ts1, "ppassword", "Password", 0)
        addColumn(ts1, "employee", "Employee", 70)
        addColumn(ts1, "ID", "ID", 0)
        DataGrid1.TableStyles.Add(ts1)

        Dim ts2 As New DataGridTableStyle
        ts2.MappingName = "YYY"
        addColumn(ts2, "Date", "Date", 110, "dd-MMM-yy HH:mm")
        addColumn(ts2, "Minutes bought", "Time bought (H:M:S)", 110)
        addColumn(ts2, "Mbbytes", "MB bought", 65)
        addColumn(ts2, "Cost(Rands)", "Cost (Rands)", 70)
        addColumn(ts2, "Minutes balance", "Time balance (H:M:S)", 110)
        addColumn(ts2, "MBBalancee", "MB balance", 65)
        addColumn(ts2, "employee", "Employee", 70)
        DataGrid2.TableStyles.Add(ts2)

        Dim ts3 As New DataGridTableStyle
        ts3.MappingName = "ZZZ"
        addColumn(ts3, "Logontime", "Logon time", 110, "dd-MMM-yy HH:mm")
        addColumn(ts3, "PCName", "PC Name", 70)
        ' getDSPCUseHistory names the time used in the session balanceMin.
        addColumn(ts3, "balanceMin", "Time used (H:M:S)", 100)
        addColumn(ts3, "MMMegabytes", "MB used", 60)
        addColumn(ts3, "Employee", "Employee", 70)
        DataGrid3.TableStyles.Add(ts3)

        populateGrid("")
    End Sub

    Private Sub addColumn(ByVal ts As DataGridTableStyle, ByVal strMappingName As String, ByVal strHeader As String, ByVal intWidth As Integer, Optional ByVal strFormat As String = "")
        Dim col As New DataGridTextBoxColumn
        With col
            .MappingName = strMappingName
            .HeaderText = strHeader
            .Width = intWidth
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .Format = strFormat
        End With
        ts.GridColumnStyles.Add(col)
    End Sub

    ''' <summary>
    ''' Reloads the list and selects the row of strUsername (else the first row).
    ''' </summary>
    Public Sub populateGrid(ByVal strUsername As String)
        Dim objdbconn As New clsMDBConn
        Dim ds As DataSet = objdbconn.getDSContractNames
        Dim i As Integer
        BindGrid(DataGrid1, ds.Tables(0))
        For i = 0 To ds.Tables(0).Rows.Count - 1
            If UCase(DataGrid1.Item(i, 0)) = UCase(strUsername) Then DataGrid1.CurrentCell = New DataGridCell(i, 0)
        Next
        showContract()
    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        showContract()
    End Sub

    ''' <summary>
    ''' Fills the fields, balances and histories from the list's current row.
    ''' </summary>
    Private Sub showContract()
        Dim objdbconn As New clsMDBConn
        Dim objgeneral As New ClsGeneral
        Dim str_balance As String
        If CType(DataGrid1.DataSource, DataView).Count = 0 Then
            str_ContractID = ""
            BindGrid(DataGrid2, objdbconn.getDSPurchaseHistory("0").Tables(0))
            BindGrid(DataGrid3, objdbconn.getDSPCUseHistory("0").Tables(0))
            lblTimeBalance.Text = ""
            lblMBBalance.Text = ""
            lblPurchaseBalance.Text = ""
            Exit Sub
        End If
        Dim intRow As Integer = DataGrid1.CurrentCell.RowNumber
        txtUsername.Text = DataGrid1.Item(intRow, 0) & ""
        txtFirstName.Text = DataGrid1.Item(intRow, 1) & ""
        txtLastName.Text = DataGrid1.Item(intRow, 2) & ""
        txtFurtherID.Text = DataGrid1.Item(intRow, 3) & ""
        chkActive.Checked = DataGrid1.Item(intRow, 6)
        bl_Limitbandwidth = DataGrid1.Item(intRow, 7)
        chkLimitBandwidth.Checked = bl_Limitbandwidth
        txtEmail.Text = DataGrid1.Item(intRow, 8) & ""
        txtPhoneNo.Text = DataGrid1.Item(intRow, 9) & ""
        txtAddress.Text = DataGrid1.Item(intRow, 10) & ""
        txtPassword.Text = DataGrid1.Item(intRow, 11) & ""
        str_ContractID = DataGrid1.Item(intRow, 13)

        BindGrid(DataGrid2, objdbconn.getDSPurchaseHistory(str_ContractID).Tables(0))
        BindGrid(DataGrid3, objdbconn.getDSPCUseHistory(str_ContractID).Tables(0))
        lblTimeBalance.Text = "Time balance: " & objgeneral.hhmmssConverter(objdbconn.getSecondsBalanceContract(CInt(str_ContractID)))
        lblMBBalance.Text = "MB balance: " & Format(objdbconn.getMBBalanceContract(CInt(str_ContractID)) / 1000000, "#0.0") & " MB"
        str_balance = objdbconn.getContractPCuseBalance(str_ContractID)
        If str_balance = "-1" Then str_balance = "no purchase yet"
        lblPurchaseBalance.Text = "Minutes balance after the last purchase: " & str_balance
    End Sub

    ''' <summary>
    ''' False, with a message, when nothing is selected.
    ''' </summary>
    Private Function contractSelected() As Boolean
        If str_ContractID = "" Then
            MsgBox("Select a contract in the list first!", MsgBoxStyle.Critical)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The username must be given and must not belong to another contract (strOldUsername is
    ''' the contract's own, "" for a new one).
    ''' </summary>
    Private Function usernameOK(ByVal strOldUsername As String) As Boolean
        Dim objdbconn As New clsMDBConn
        If Trim(txtUsername.Text) = "" Then
            MsgBox("Username required!", MsgBoxStyle.Critical)
            txtUsername.Focus()
            Return False
        End If
        If UCase(Trim(txtUsername.Text)) <> UCase(strOldUsername) And objdbconn.CheckifUsernameexists(Trim(txtUsername.Text)) Then
            MsgBox("Username already exists!", MsgBoxStyle.Critical)
            txtUsername.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim objdbconn As New clsMDBConn
        If Not usernameOK("") Then Exit Sub
        If objdbconn.AddnewContract(Trim(txtFirstName.Text), Trim(txtLastName.Text), Trim(txtUsername.Text), Trim(txtFurtherID.Text), IIf(chkActive.Checked, "1", "0"), g_str_employee, txtPassword.Text, IIf(chkLimitBandwidth.Checked, "1", "0"), Trim(txtEmail.Text), Trim(txtPhoneNo.Text), Trim(txtAddress.Text)) Then
            populateGrid(Trim(txtUsername.Text))
        End If
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim objdbconn As New clsMDBConn
        If Not contractSelected() Then Exit Sub
        Dim strOldUsername As String = objdbconn.getContractUsernameknowingID(str_ContractID)
        If Not usernameOK(strOldUsername) Then Exit Sub
        If objdbconn.EditContracts(Trim(txtFirstName.Text), Trim(txtLastName.Text), Trim(txtUsername.Text), Trim(txtFurtherID.Text), IIf(chkActive.Checked, "1", "0"), str_ContractID, g_str_employee, txtPassword.Text, IIf(chkLimitBandwidth.Checked, "1", "0"), strOldUsername, Trim(txtEmail.Text), Trim(txtPhoneNo.Text), Trim(txtAddress.Text)) Then
            populateGrid(Trim(txtUsername.Text))
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objdbconn As New clsMDBConn
        If Not contractSelected() Then Exit Sub
        Dim strUsername As String = objdbconn.getContractUsernameknowingID(str_ContractID)
        If MsgBox("Delete the contract " & strUsername & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            objdbconn.DeleteContractNames(strUsername)
            populateGrid("")
        End If
    End Sub

    ''' <summary>
    ''' Adds the package's time and MB to the selected contract; SellContract writes the sale into
    ''' tblSales for the current shift, the payment into tblContractPayments and the audit record.
    ''' </summary>
    Private Sub btnSell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSell.Click
        Dim objdbconn As New clsMDBConn
        If Not contractSelected() Then Exit Sub
        If cboPackages.SelectedIndex < 0 Then
            MsgBox("Select a contract package! (Settings > Contract time, bandwidth and cost)", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim drPackage As DataRowView = cboPackages.SelectedItem
        Dim strUsername As String = objdbconn.getContractUsernameknowingID(str_ContractID)
        Dim intSecondsBought As Integer = drPackage("ttime")
        Dim dblMBBought As Double = drPackage("MB")
        If MsgBox("Sell " & drPackage("productname") & " to " & strUsername & " for " & g_str_currency & Format(drPackage("cost"), "#0.00") & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        objdbconn.SellContract(CInt(str_ContractID), drPackage("productname"), drPackage("productCategory"), drPackage("cost"), intSecondsBought, _
            objdbconn.getSecondsBalanceContract(CInt(str_ContractID)) + intSecondsBought, g_str_employee, strUsername, dblMBBought, _
            objdbconn.getMBBalanceContract(CInt(str_ContractID)) / 1000000 + dblMBBought, bl_Limitbandwidth)
        populateGrid(strUsername)
    End Sub

    Private Sub btnRemoveMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveMB.Click
        Dim objdbconn As New clsMDBConn
        If Not contractSelected() Then Exit Sub
        If Not IsNumeric(txtRemoveMB.Text) OrElse CDbl(txtRemoveMB.Text) <= 0 Then
            MsgBox("MB to remove must be a number above 0!", MsgBoxStyle.Critical)
            txtRemoveMB.Focus()
            Exit Sub
        End If
        Dim dtBalance As DataTable = objdbconn.gettblContractmbbalance(str_ContractID)
        Dim dblMB As Double = CDbl(txtRemoveMB.Text)
        Dim dblBalance As Double = dtBalance.Rows(0)("MBytesBalance")
        If dblMB > dblBalance Then
            MsgBox("The contract has only " & Format(dblBalance, "#0.0") & " MB!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If MsgBox("Remove " & dblMB & " MB from " & dtBalance.Rows(0)("Username") & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' A removal is booked as a free sale of minus the MB, with no time.
        objdbconn.RemoveMB(CInt(str_ContractID), "Removing of MB", 0, 0, objdbconn.getSecondsBalanceContract(CInt(str_ContractID)), g_str_employee, dtBalance.Rows(0)("Username"), -dblMB, dblBalance - dblMB)
        txtRemoveMB.Text = ""
        populateGrid(dtBalance.Rows(0)("Username"))
    End Sub

    ''' <summary>
    ''' Time, MB and password: resetSingleContract (a "Resetting of contract" sale row, the password
    ''' becomes the username); time and MB: resetSingleContractB; time only: resetSingleContractC
    ''' (both with an audit record and a payment row).
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim objdbconn As New clsMDBConn
        If Not contractSelected() Then Exit Sub
        Dim strUsername As String = objdbconn.getContractUsernameknowingID(str_ContractID)
        Dim strWhat As String
        If rdoResetTime.Checked Then
            strWhat = "the time"
        ElseIf rdoResetTimeMB.Checked Then
            strWhat = "the time and MB"
        Else
            strWhat = "the time and MB, and set the password to the username,"
        End If
        If MsgBox("Reset " & strWhat & " of " & strUsername & " to zero?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        If rdoResetTime.Checked Then
            objdbconn.resetSingleContractC(strUsername)
        ElseIf rdoResetTimeMB.Checked Then
            objdbconn.resetSingleContractB(strUsername)
        Else
            objdbconn.resetSingleContract(strUsername)
        End If
        populateGrid(strUsername)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
