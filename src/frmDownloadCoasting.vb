''' <summary>
''' Shows a download-charge calculator: on load it fills the free-MB-per-block, minutes-per-block
''' and cost-per-MB boxes from the values clsMDBConn.getDownloadLimit returns. On Calculate, it
''' passes the customer's minutes and MB and those three settings to CalculatebandwithCost, which
''' writes the excess MB into txtExcessMBtochargefor and returns the cost shown in
''' lblcalculatedcost. The free allowance grows by one MB block for each started block of minutes.
''' deleteme and deleteme2 compute similar figures straight from the text boxes.
''' </summary>
Public Class frmDownloadCoasting

    Private Sub frmDownloadCoasting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objMDBConn As New clsMDBConn
        ' The array is read by position: index 0 is free MB per block, 1 is block length in
        ' minutes, 2 is cost per MB.
        Dim arrDownloadLimit() As String = objMDBConn.getDownloadLimit
        txtMB.Text = arrDownloadLimit(0)
        txtMinutes.Text = arrDownloadLimit(1)
        ' CDbl throws if the stored cost is not numeric; the cost is then shown with two decimals.
        txtCostperMB.Text = Format(CDbl(arrDownloadLimit(2)), "#0.00")
    End Sub
    Sub deleteme()
        ' The branches are tried in order and the first match wins, so a case that fits several
        ' conditions takes the earliest one; each branch sets the excess MB first and then prices
        ' it at the cost per MB.
        If Val(txtMB.Text) / Val(txtMinutes.Text) >= Val(txttotalMBDownloaded.Text) / Val(txtTimeSpentbycustomer.Text) _
            And Val(txtTimeSpentbycustomer.Text) > 0 Then
            'total band width per minute >= total bandwith per minute
            txtExcessMBtochargefor.Text = 0
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        ElseIf Val(txtMB.Text) >= Val(txttotalMBDownloaded.Text) _
            And Val(txtMinutes.Text) >= Val(txtTimeSpentbycustomer.Text) _
            And Val(txtTimeSpentbycustomer.Text) > 0 Then
            'mb download limit >=mb downloaded,
            'and downloadtime limit >= time spent on internet
            txtExcessMBtochargefor.Text = 0
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        ElseIf Val(txtMinutes.Text) > Val(txtTimeSpentbycustomer.Text) _
            And Val(txttotalMBDownloaded.Text) > Val(txtMB.Text) _
            And Val(txtTimeSpentbycustomer.Text) > 0 Then
            'if time spent by customer is less than the limit,but
            'the total customer download  of mb is more than the set limits.
            txtExcessMBtochargefor.Text = Val(txttotalMBDownloaded.Text) - Val(txtMB.Text)
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        ElseIf (Math.Ceiling(Val(txtTimeSpentbycustomer.Text) / Val(txtMinutes.Text)) * Val(txtMB.Text)) <= Val(txttotalMBDownloaded.Text) Then
            txtExcessMBtochargefor.Text = 0
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        ElseIf (Math.Ceiling(Val(txtTimeSpentbycustomer.Text) / Val(txtMinutes.Text)) * Val(txtMB.Text)) > Val(txttotalMBDownloaded.Text) Then
            txtExcessMBtochargefor.Text = Val(txttotalMBDownloaded.Text) - (Math.Ceiling(Val(txtTimeSpentbycustomer.Text) / Val(txtMinutes.Text)) * Val(txtMB.Text))
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        ElseIf Val(txtTimeSpentbycustomer.Text) > 0 Then
            'total band width per minute >= total bandwith per minute
            txtExcessMBtochargefor.Text = Format(((Val(txttotalMBDownloaded.Text) / Val(txtTimeSpentbycustomer.Text) - Val(txtMB.Text) / Val(txtMinutes.Text)) * Val(txtTimeSpentbycustomer.Text)), "#0.00")
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        Else
            txtExcessMBtochargefor.Text = 0
            lblcalculatedcost.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Free allowance is whole started blocks times MB per block; e.g. 45 minutes with 30-minute
    ''' blocks and 20 MB gives Ceiling(1.5)*20 = 40 MB.
    ''' </summary>
    Sub deleteme2()
        Dim dblAllowedfreedownloads, dblActualdownloads As Double
        dblAllowedfreedownloads = (Math.Ceiling(Val(txtTimeSpentbycustomer.Text) / Val(txtMinutes.Text))) * Val(txtMB.Text)
        dblActualdownloads = Val(txttotalMBDownloaded.Text)

        ' With no free MB per block, every downloaded MB is charged.
        If txtMB.Text = 0 Then
            lblcalculatedcost.Text = dblActualdownloads * Val(txtCostperMB.Text)
            txtExcessMBtochargefor.Text = dblActualdownloads
            Exit Sub
        End If

        If dblAllowedfreedownloads >= dblActualdownloads Then
            txtExcessMBtochargefor.Text = 0
            lblcalculatedcost.Text = Format(Val(txtExcessMBtochargefor.Text) * Val(txtCostperMB.Text), "#0.00")

        ElseIf dblAllowedfreedownloads < dblActualdownloads Then
            txtExcessMBtochargefor.Text = dblActualdownloads - dblAllowedfreedownloads
            lblcalculatedcost.Text = Format((dblActualdownloads - dblAllowedfreedownloads) * Val(txtCostperMB.Text), "#0.00")

        End If
    End Sub
    ''' <summary>
    ''' Returns the cost of MB beyond the free allowance and, as a side effect, shows the excess MB
    ''' in txtExcessMBtochargefor.
    ''' </summary>
    Function CalculatebandwithCost(ByVal dbl_TimeSpentbycustomer As Double, ByVal dbl_ActualBandwithbyCustomerMB As Double, ByVal dbl_AllowedfreedownloadBlockMin As Double, ByVal dbl_AllowedfreedownloadMB As Double, ByVal dbl_PenaltyChargeforExceeding As Double) As Double
        Dim dblAllowedfreedownloads, dblActualdownloads, dblExcessdownload, dblCalculatedCost As Double
        ' Rounds downloads up to whole MB, so 95.3 MB counts as 96; with 97 minutes at 20 MB per
        ' 30 minutes, the excess is 96 - 80 = 16 MB.
        dbl_ActualBandwithbyCustomerMB = Math.Ceiling(dbl_ActualBandwithbyCustomerMB)
        'every 30 min can get 20MB   (97 / 30) * 20 = 80
        dblAllowedfreedownloads = (Math.Ceiling(dbl_TimeSpentbycustomer / dbl_AllowedfreedownloadBlockMin)) * dbl_AllowedfreedownloadMB
        ' The value is already whole after Ceiling, so this format-and-parse round trip leaves it
        ' unchanged.
        dblActualdownloads = Val(Format(dbl_ActualBandwithbyCustomerMB, "#0.0"))

        ' A zero block length charges every downloaded MB at the full rate, whatever the allowance
        ' computed above.
        If dbl_AllowedfreedownloadBlockMin = 0 Then
            dblCalculatedCost = dblActualdownloads * dbl_PenaltyChargeforExceeding
            txtExcessMBtochargefor.Text = dblActualdownloads
            CalculatebandwithCost = dblCalculatedCost
            Exit Function

        End If

        ' Downloads within the allowance cost nothing, and the excess box shows 0.
        If dblAllowedfreedownloads >= dblActualdownloads Then
            txtExcessMBtochargefor.Text = 0
            Return 0
        ElseIf dblAllowedfreedownloads < dblActualdownloads Then
            dblExcessdownload = dblActualdownloads - dblAllowedfreedownloads
            txtExcessMBtochargefor.Text = dblExcessdownload
            dblCalculatedCost = dblExcessdownload * dbl_PenaltyChargeforExceeding
            CalculatebandwithCost = dblCalculatedCost
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Text boxes are read with Val, so empty or non-numeric input counts as 0; the result is shown
    ''' with two decimals.
    ''' </summary>
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        lblcalculatedcost.Text = Format(CalculatebandwithCost(Val(txtTimeSpentbycustomer.Text), Val(txttotalMBDownloaded.Text), Val(txtMinutes.Text), Val(txtMB.Text), Val(txtCostperMB.Text)), "#0.00")
    End Sub
End Class
