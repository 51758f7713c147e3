''' <summary>
''' Moves the open post-pay session of one PC to another free PC. Call setPCName before showing it,
''' because Load reads the session of that PC.
''' </summary>
Public Class frmtransferPost
    Dim strPCName As String

    Public Sub setPCName(ByVal str_PCName As String)
        strPCName = str_PCName
    End Sub

    Private Sub frmtransferPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdb As New clsMDBConn
        Dim tblFreePCs As DataTable = objdb.getPCs
        Dim x As Integer
        lblPCName.Text = strPCName
        ' The PC's account that is not logged off, "-1" when it has none: a newer account may be
        ' logged off and waiting for payment.
        lblPswd.Text = "-1"
        For Each r As DataRow In objdb.getTblDebtorDetails(strPCName).Tables(0).Rows
            If objdb.CheckIFAcctISLoggedOffDebtor(r.Item("PPassword")) = 0 Then lblPswd.Text = r.Item("PPassword") : Exit For
        Next
        ' Laptop boxes are not offered.
        For x = 0 To tblFreePCs.Rows.Count - 1
            If UCase(tblFreePCs.Rows(x).Item(0)) <> UCase(strPCName) AndAlso Not isLaptop(tblFreePCs.Rows(x).Item(0)) Then cboPCName.Items.Add(tblFreePCs.Rows(x).Item(0))
        Next
    End Sub

    ''' <summary>Whether the named PC's box is used as a laptop box.</summary>
    Private Function isLaptop(ByVal str_PCName As String) As Boolean
        Dim objdb As New clsMDBConn
        Return objdb.checkifboxisaLaptop(objdb.getCmndBox(str_PCName).Substring(3))
    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim objdb As New clsMDBConn
        Dim strTarget As String = Trim(cboPCName.Text)
        If lblPswd.Text = "-1" Then
            MsgBox("No session available to transfer!", MsgBoxStyle.Critical)
        ElseIf strTarget = "" Then
            MsgBox("PC to transfer to required!", MsgBoxStyle.Critical)
            cboPCName.Focus()
        ElseIf objdb.CheckIFPCISBusyinTblPCs(strTarget) = -1 Then
            MsgBox(strTarget & " is not a named PC!", MsgBoxStyle.Critical)
            cboPCName.Focus()
        ElseIf isLaptop(strTarget) Then
            MsgBox("Cannot transfer to a laptop!", MsgBoxStyle.Critical)
            cboPCName.Focus()
        ElseIf objdb.CheckIFPCISBusyinTblPCs(strTarget) <> 0 Then
            MsgBox(strTarget & " is busy!", MsgBoxStyle.Critical)
            cboPCName.Focus()
        ElseIf objdb.changePCNameintblTempDebtors(strTarget, objdb.getIDFromtblTempDebtors(lblPswd.Text)) Then
            ' The target is held busy for the customer; this PC is free again.
            objdb.MakePCBusy(strPCName, 0)
            objdb.MakePCBusy(strTarget, -1)
            btn.Text = strPCName
            btn.BackColor = Color.Black
            ' WriteonboxLaptop writes any box by its two-digit key.
            CType(btn.FindForm, Form1).WriteonboxLaptop(CInt(objdb.getCmndBox(strTarget).Substring(3)), strTarget & vbLf & "Ready for use" & vbLf & "PSWD:" & lblPswd.Text, Color.MediumSeaGreen)
            Me.Close()
        End If
    End Sub
End Class
