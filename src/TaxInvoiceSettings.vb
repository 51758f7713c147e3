Public Class TaxInvoiceSettings

    ''' <summary>
    ''' getTaxInvoiceSettings returns the first line, second line, second last line, last line,
    ''' printer name and tax percentage in slots 0 to 5, "-1" in each when they cannot be read.
    ''' frmSellDebtor reads the same settings when it opens.
    ''' </summary>
    Private Sub TaxInvoiceSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim arrSettings() As String = objdbconn.getTaxInvoiceSettings
        If arrSettings(0) <> "-1" Then
            txtFirstLine.Text = arrSettings(0)
            txtSecondLine.Text = arrSettings(1)
            txtSecondLastLine.Text = arrSettings(2)
            txtLastLine.Text = arrSettings(3)
            txtPrinterName.Text = arrSettings(4)
            txtTaxPcnt.Text = arrSettings(5)
        End If
        Dim objdbconn2 As New clsMDBConn
        chkPrintSlip.Checked = (objdbconn2.getPrintSlip() = 1)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not IsNumeric(txtTaxPcnt.Text) Then
            MsgBox("Tax percentage must be numeric!", MsgBoxStyle.Critical)
            txtTaxPcnt.Focus()
            Exit Sub
        End If
        Dim objdbconn As New clsMDBConn
        If objdbconn.SaveTaxInvoiceSettings(txtFirstLine.Text, txtSecondLine.Text, txtSecondLastLine.Text, txtLastLine.Text, CDbl(txtTaxPcnt.Text), Trim(txtPrinterName.Text)) Then
            Dim objdbconn2 As New clsMDBConn
            objdbconn2.setPrintSlip(If(chkPrintSlip.Checked, 1, 0))
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
