Option Explicit On

''' <summary>
''' Prepayment - creates a new prepaid session for the PC of a box. Call setButtonNo before showing
''' it, because Load looks the PC name up from the box number.
''' </summary>
Public Class frmNewSession
    Private g_StrMybutton As String
    Private mytbl As DataTable = New DataTable

    Private Sub frmNewSession_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fillform()
    End Sub

    Sub Fillform()
        Dim myconn As New clsMDBConn
        Dim intCount As Integer
        lblPCName.Text = myconn.GetPCKnowingArrayPos(g_StrMybutton)
        lblPswd.Text = myconn.CreatePassword()
        ' Columns: 0 time in seconds, 1 cost, 2 product name, 3 category. Items are added in row
        ' order, so SelectedIndex is also the row index into mytbl.
        mytbl = myconn.getTbltimeCost()
        For intCount = 0 To mytbl.Rows.Count - 1
            CombProductName.Items.Add(mytbl.Rows(intCount).Item(2))
        Next intCount
        CombProductName.DropDownStyle = ComboBoxStyle.DropDownList
        ' The first product is chosen, so OK or Enter creates the session straight away.
        If CombProductName.Items.Count > 0 Then CombProductName.SelectedIndex = 0
    End Sub

    Private Sub CombProductName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombProductName.SelectedIndexChanged
        Dim myGeneralcls As New ClsGeneral
        lblTime.Text = myGeneralcls.hhmmssConverter(mytbl.Rows(CombProductName.SelectedIndex).Item(0))
        lblcost.Text = Format(mytbl.Rows(CombProductName.SelectedIndex).Item(1), "#0.00")
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If CombProductName.Text = "" Then
            MsgBox("Product name required!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim myconn As New clsMDBConn
        Dim myrow As DataRow = mytbl.Rows(CombProductName.SelectedIndex)
        ' On failure CreateNewSession shows the error itself and the form stays open.
        If myconn.CreateNewSession(lblPCName.Text, lblPswd.Text, myrow.Item(2), myrow.Item(3), myrow.Item(0), myrow.Item(1), g_str_employee) Then
            ' btn is the box the click handler set; the customer's password goes on its bottom line.
            btn.Text = lblPCName.Text & vbLf & "Ready for use" & vbLf & "PSWD:" & lblPswd.Text
            btn.BackColor = Color.MediumSeaGreen
            Me.Close()
        End If
    End Sub

    Public Sub setButtonNo(ByVal strButton As String)
        g_StrMybutton = strButton
    End Sub
End Class
