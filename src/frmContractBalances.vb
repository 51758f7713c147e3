''' <summary>
''' Reports > Contract balances report: every contract's time and MB balance with the data needed
''' to set it up again (hence "useful for backing up contract data"), and the reset of all
''' balances.
''' </summary>
Public Class frmContractBalances

    Private Sub frmContractBalances_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ts As New DataGridTableStyle
        ' getDSContractNames names its table "XXX".
        ts.MappingName = "XXX"
        addColumn(ts, "User Name", "Username", 80)
        addColumn(ts, "ppassword", "Password", 70)
        addColumn(ts, "First Name", "First name", 80)
        addColumn(ts, "Last Name", "Last name", 80)
        addColumn(ts, "Further ID", "Further ID", 70)
        addColumn(ts, "Minutes", "Time balance (H:M:S)", 110)
        addColumn(ts, "MBytesBalance", "MB balance", 70)
        addColumn(ts, "AActive", "Active", 45)
        addColumn(ts, "email", "Email", 100)
        addColumn(ts, "phoneno", "Phone no", 80)
        addColumn(ts, "address", "Address", 100)
        DataGrid1.TableStyles.Add(ts)
        populateGrid()
    End Sub

    Private Sub addColumn(ByVal ts As DataGridTableStyle, ByVal strMappingName As String, ByVal strHeader As String, ByVal intWidth As Integer)
        Dim col As New DataGridTextBoxColumn
        With col
            .MappingName = strMappingName
            .HeaderText = strHeader
            .Width = intWidth
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        ts.GridColumnStyles.Add(col)
    End Sub

    Public Sub populateGrid()
        Dim objdbconn As New clsMDBConn
        Dim dt As DataTable = objdbconn.getDSContractNames.Tables(0)
        ' A view that adds no new row, as in frmShiftHistory: Mono's DataGrid fails when a grid bound
        ' to an empty table, or left unbound, gets the focus and loses it.
        BindGrid(DataGrid1, dt)
    End Sub

    ''' <summary>
    ''' Time, MB and password: resetAllContract (an audit record and a payment row per contract);
    ''' the same recorded in the shift's sales: resetAllContractbalances (a "Resetting of contract"
    ''' sale row per contract); time and MB: resetAllContractbalancesB (as resetAllContract, the
    ''' passwords stay).
    ''' </summary>
    Private Sub btnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAll.Click
        Dim objdbconn As New clsMDBConn
        Dim strWhat As String
        If rdoAllTimeMB.Checked Then
            strWhat = "the time and MB balances of ALL contracts to zero?"
        Else
            strWhat = "the time and MB balances of ALL contracts to zero and their passwords to their usernames?"
        End If
        If MsgBox("Reset " & strWhat, MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        If rdoAllTimeMB.Checked Then
            objdbconn.resetAllContractbalancesB()
        ElseIf rdoAllTimeMBPSWDSales.Checked Then
            objdbconn.resetAllContractbalances()
        Else
            objdbconn.resetAllContract()
        End If
        populateGrid()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
