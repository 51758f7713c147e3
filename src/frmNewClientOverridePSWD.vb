''' <summary>
''' Takes the new client override password for all PCs, typed twice, for MDIForm's menu item that
''' sends it to every PC. OK sets g_strClientOverridePSWD and g_bl_resetClientOverridePSWD.
''' </summary>
Public Class frmNewClientOverridePSWD

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If txtPSWD.Text = "" Then
            MsgBox("Password required!", MsgBoxStyle.Critical)
            txtPSWD.Focus()
            Exit Sub
        End If
        If txtPSWD.Text <> txtConfirm.Text Then
            MsgBox("Passwords do not match!", MsgBoxStyle.Critical)
            txtConfirm.Focus()
            Exit Sub
        End If
        g_strClientOverridePSWD = txtPSWD.Text
        g_bl_resetClientOverridePSWD = True
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
