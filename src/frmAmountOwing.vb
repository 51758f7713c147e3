''' <summary>
''' Shows what the customer owes before frmSellDebtor posts the sale. Only Accept payment sets
''' g_blCompleteTransaction; Cancel closes and leaves everything as it was. Set myCaller and call
''' setPCUseTimeandPSWD before showing it.
''' </summary>
Public Class frmAmountOwing
    Public myCaller As frmSellDebtor
    Dim strPCUseTime As String
    Dim intTempDebtorsID As Integer

    ''' <summary>
    ''' An empty time means the PC was not used (products only).
    ''' </summary>
    Public Sub setPCUseTimeandPSWD(ByVal str_PCUseTime As String, ByVal int_TempDebtorsID As Integer)
        strPCUseTime = str_PCUseTime
        intTempDebtorsID = int_TempDebtorsID
    End Sub

    Private Sub frmAmountOwing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Amount owing (account " & intTempDebtorsID & ")"
        If strPCUseTime = "" Then
            lblPCUseTime.Text = "PC was not used"
        Else
            lblPCUseTime.Text = strPCUseTime
        End If
        lblAmountOwed.Text = myCaller.lbltotalAmntOwed.Text
    End Sub

    Private Sub btnPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPay.Click
        g_blCompleteTransaction = True
        Me.Close()
    End Sub
End Class
