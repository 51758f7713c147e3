''' <summary>
''' Picks one client PC (name and IP address from tblPCs) and takes its new client override
''' password for MDIForm's Change password menu item. OK sets g_strIpNumberTHREAD,
''' g_strClientOverridePSWD and g_bl_resetClientOverridePSWD.
''' </summary>
Public Class frmChangeClientPSWD
    Dim tblPCs As DataTable

    Public Sub SetGUI(ByVal strTitle As String, ByVal strText As String)
        Me.Text = strTitle
        lblText.Text = strText
    End Sub

    Private Sub frmChangeClientPSWD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim intCount As Integer
        ' The menu item sends the password only when this flag is True, so it starts False here.
        g_bl_resetClientOverridePSWD = False
        tblPCs = objdbconn.getTblIPvsPCName()
        For intCount = 0 To tblPCs.Rows.Count - 1
            CombPCName.Items.Add(tblPCs.Rows(intCount).Item(1) & " - " & tblPCs.Rows(intCount).Item(0))
        Next
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If CombPCName.SelectedIndex < 0 Then
            MsgBox("Select a PC!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If txtPSWD.Text = "" Then
            MsgBox("Password required!", MsgBoxStyle.Critical)
            txtPSWD.Focus()
            Exit Sub
        End If
        g_strIpNumberTHREAD = tblPCs.Rows(CombPCName.SelectedIndex).Item(0)
        g_strClientOverridePSWD = txtPSWD.Text
        g_bl_resetClientOverridePSWD = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
