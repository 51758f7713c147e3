' Sets up a debtor session on a chosen PC. The caller must pass the PC name through setPCName
' before the form loads, because loading generates a password and shows both. OK requires a
' customer name, saves the session with the current shift and employee, then marks the button held
' in btn green with the password and closes; if saving fails, the form stays open without a
' message.
Option Explicit On

Public Class frmNewSessionPost
    Dim strPCName As String

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If txtCustName.Text = "" Then
            MsgBox("Customer's name required!", MsgBoxStyle.Critical)
            txtCustName.Focus()
        Else
            Dim connPB As clsMDBConn = New clsMDBConn()
            Dim ok As Boolean = connPB.CreateNewSessionDebtor(txtCustName.Text, lblPCName.Text, lblPswd.Text, int_ShiftID, 0, 0, g_str_employee)
            If ok Then
                btn.Text = lblPCName.Text _
                + vbLf +  _
                    "Ready for use" + vbLf + _
                    "PSWD:" + lblPswd.Text
                btn.BackColor = Color.MediumSeaGreen
                Me.Close()
            End If
        End If
    End Sub

    Public Sub Fillform()
        Dim connPB As clsMDBConn = New clsMDBConn()
        lblPswd.Text = connPB.CreatePasswordDebtor()
        ' strPCName is copied only at load, so calling setPCName after the form has loaded does
        ' not change the label.
        lblPCName.Text = strPCName

    End Sub

    Private Sub frmNewSessionPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Fillform()
    End Sub

    Public Sub setPCName(ByVal str_PCName As String)
        strPCName = str_PCName
    End Sub

    Private Sub txtCustName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustName.TextChanged

    End Sub
End Class
