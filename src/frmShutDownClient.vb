''' <summary>
''' Picks one client PC (name and IP address from tblPCs) for MDIForm's Shut down, Reboot and Log
''' Off Windows menu items. OK sets g_strIpNumberTHREAD and g_bl_ShutDownPCs.
''' </summary>
Public Class frmShutDownClient
    Dim tblPCs As DataTable

    Public Sub SetGUI(ByVal strTitle As String, ByVal strText As String)
        Me.Text = strTitle
        lblText.Text = strText
        cmdOK.Text = strTitle
    End Sub

    Private Sub frmShutDownClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim intCount As Integer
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
        g_strIpNumberTHREAD = tblPCs.Rows(CombPCName.SelectedIndex).Item(0)
        g_bl_ShutDownPCs = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
