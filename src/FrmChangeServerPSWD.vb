''' <summary>
''' Lets the logged-on employee change their logon password. The old password must match the stored
''' one, the new one must be non-empty and typed identically twice, and the window closes only when
''' savePSWDServer reports success. On any failed check it stays open with the offending box
''' focused.
''' </summary>
Public Class FrmChangeServerPSWD

    ''' <summary>
    ''' Changes the logon password of the employee logged on (g_str_employee). The old password is
    ''' compared ignoring case, as frmLogin's check does.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim objdbconn As New clsMDBConn
        If UCase(txtOldPswd.Text) <> UCase(objdbconn.getPSWDserver(g_str_employee)) Then
            MsgBox("Old password is wrong!", MsgBoxStyle.Critical)
            txtOldPswd.Focus()
            Exit Sub
        End If
        ' Only emptiness is checked here. The confirmation check below compares exactly, so a
        ' difference only in case is refused, unlike the old-password check.
        If txtNewPswd.Text = "" Then
            MsgBox("New password required!", MsgBoxStyle.Critical)
            txtNewPswd.Focus()
            Exit Sub
        End If
        If txtNewPswd.Text <> txtConfirmPswd.Text Then
            MsgBox("New password and confirmation differ!", MsgBoxStyle.Critical)
            txtConfirmPswd.Focus()
            Exit Sub
        End If
        Dim objdbconn2 As New clsMDBConn
        If objdbconn2.savePSWDServer(txtNewPswd.Text, g_str_employee) Then
            MsgBox("Password changed.", MsgBoxStyle.Information)
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
