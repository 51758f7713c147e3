Option Explicit On

''' <summary>
''' Prepayment - moves the prepaid session of a box (the password in g_strtempPaswd, which
''' Form1.Prepayment sets) to another free, active PC. Call setButtonNo before showing it.
''' </summary>
Public Class frmTransfer
    Private g_StrMybutton As String

    Private Sub frmTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myconn As New clsMDBConn
        Dim mytbl As DataTable
        Dim intCount As Integer
        lblPCName.Text = myconn.GetPCKnowingArrayPos(g_StrMybutton)
        lblpassword.Text = g_strtempPaswd
        mytbl = myconn.getPCs()
        For intCount = 0 To mytbl.Rows.Count - 1
            ' The session's own PC is not offered.
            If UCase(mytbl.Rows(intCount).Item(0)) <> UCase(lblPCName.Text) Then CombPCName.Items.Add(mytbl.Rows(intCount).Item(0))
        Next intCount
        CombPCName.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If CombPCName.Text = "" Then
            MsgBox("Select the PC to transfer to!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim myconn As New clsMDBConn
        ' The record is written again under the highest ID, so it is the most recent session of the
        ' new PC. A session already used keeps its time left in duration with Addtime 0, which the
        ' client's logon refuses; ReloginAcct moves the time left back into Addtime, as for a relogin.
        If myconn.TransferRecordToHighestID(g_strtempPaswd, CombPCName.Text) AndAlso myconn.setPCNameinTemp(g_strtempPaswd, CombPCName.Text) _
            AndAlso myconn.ReloginAcct(g_strtempPaswd, CombPCName.Text) Then
            ' Both boxes are redrawn, as frmtransferPost does: this PC is free, the new one ready.
            btn.Text = lblPCName.Text
            btn.BackColor = Color.Black
            CType(btn.FindForm, Form1).WriteonboxLaptop(CInt(myconn.getCmndBox(CombPCName.Text).Substring(3)), CombPCName.Text & vbLf & "Ready for use" & vbLf & "PSWD:" & g_strtempPaswd, Color.MediumSeaGreen)
            MsgBox("Session transferred to " & CombPCName.Text & "!", MsgBoxStyle.Exclamation)
            Me.Close()
        Else
            MsgBox("Transfer failed!", MsgBoxStyle.Critical)
        End If
    End Sub

    Public Sub setButtonNo(ByVal strButton As String)
        g_StrMybutton = strButton
    End Sub
End Class
