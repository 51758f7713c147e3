''' <summary>
''' Validates a discount amount and reason for a client's PC use and saves them through clsMDBConn,
''' keyed by the stored client password. The caller should set the password and myCaller first; a
''' successful save refreshes the caller and closes this form.
''' </summary>
Public Class frmPCUseDiscount
    Public str_ClientPSWD As String
    Public myCaller As frmSellDebtor
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '
        'Closes the Frm
        '

        If txtDiscount.Text = "" Then
            MsgBox("Discount required!", MsgBoxStyle.Critical)
            txtDiscount.Focus()
        ElseIf Not IsNumeric(txtDiscount.Text) Then
            MsgBox("Discount must be numeric!", MsgBoxStyle.Critical)
            txtDiscount.Focus()
        ElseIf Val(txtDiscount.Text) < 0 Then
            MsgBox("Discount cannot be negative!", MsgBoxStyle.Critical)
            txtDiscount.Focus()
        ElseIf Val(txtDiscount.Text) > Val(lblCostbeforediscount.Text) Then
            MsgBox("Discount cannot be greater than cost before discount!", MsgBoxStyle.Critical)
            txtDiscount.Focus()
        ElseIf txtReasonfordiscount.Text = "" Then
            MsgBox("Reason for discount required!", MsgBoxStyle.Critical)
            txtReasonfordiscount.Focus()
        Else
            Dim boolSaved As Boolean
            Dim clsMDBuse As clsMDBConn
            clsMDBuse = New clsMDBConn
            ' If the save returns False, the form stays open and this handler shows no message.
            boolSaved = clsMDBuse.savePCUseDiscount(txtDiscount.Text, txtReasonfordiscount.Text, str_ClientPSWD)
            If boolSaved = True Then
                myCaller.FillTimeusedandAcctCreated()
                Me.Close()
            End If
        End If
    End Sub
    Public Sub setClientPSWD(ByVal strPSWD As String)
        '
        'Sets the client password values
        '
        str_ClientPSWD = strPSWD

    End Sub
    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscount.TextChanged
        '
        'Fills netcost
        '
        lblNetCost.Text = Format(Val(lblCostbeforediscount.Text) - Val(txtDiscount.Text), "#0.00")

    End Sub

    Private Sub frmPCUseDiscount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
