''' <summary>
''' Shows one sale as a tax invoice. Load sets up the grid columns and fills the company details,
''' header, footer and tax percentage from the stored settings. btnShow_Click fetches the lines for
''' the typed invoice number, binds them and shows the total with the tax it contains. Show relies
''' on dbl_TaxPcnt, which Load sets.
''' </summary>
Public Class frmInvoice
    ''' <summary>
    ''' Tax percentage from the invoice settings; Val makes it 0 when the setting is not numeric,
    ''' and the tax line then shows 0.00.
    ''' </summary>
    Dim dbl_TaxPcnt As Double

    Private Sub frmInvoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim arrCompany() As String = objdbconn.getCompanyDetails
        Dim arrTaxInv() As String = objdbconn.getTaxInvoiceSettings
        Dim boldStyleTable As New DataGridTableStyle
        ' getDsInvoice names its table XXX; the grid applies this style only to it.
        boldStyleTable.MappingName = "XXX"
        With boldStyleTable.GridColumnStyles
            .Add(ReportColumn("ProductName", "Product", 220))
            .Add(ReportColumn("qnty", "Quantity", 90))
            .Add(ReportColumn("Discount", "Discount", 90, "#0.00"))
            .Add(ReportColumn("Amount", "Amount", 90, "#0.00"))
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' Empty until Show: Mono's DataGrid fails when an unbound grid gets the focus and loses it.
        DataGrid1.DataSource = New DataView(New DataTable("XXX")) With {.AllowNew = False}

        ' Name, RegNo, TelNo, Fax, Email, Website, PostalAddress, PhysicalAddress, VatRegNo
        lblCompany.Text = arrCompany(0) & vbCrLf & arrCompany(7) & vbCrLf & arrCompany(6) & vbCrLf & _
            "Tel: " & arrCompany(2) & "   Fax: " & arrCompany(3) & "   " & arrCompany(4) & "   " & arrCompany(5) & vbCrLf & _
            "Reg. no: " & arrCompany(1) & "   VAT reg. no: " & arrCompany(8)
        ' FirststLine, SecondLine, SecondLastLine, LastLine, PrinterName, PcntTax
        lblHeader.Text = arrTaxInv(0) & vbCrLf & arrTaxInv(1)
        lblFooter.Text = arrTaxInv(2) & vbCrLf & arrTaxInv(3)
        dbl_TaxPcnt = Val(arrTaxInv(5))
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Dim objdbconn As New clsMDBConn
        ' Val reads the leading number, so "12abc" asks for invoice 12 and text that is not
        ' numeric asks for invoice 0.
        Dim dt As DataTable = WithMBCost(objdbconn.getDsInvoice(CStr(Val(nudInvoice.Text))).Tables(0))
        Dim dbl_Total As Double = SumColumn(dt, "Amount")

        ' The total is summed before this check, so for an empty result the grid and total of the
        ' previous invoice stay on screen.
        If dt.Rows.Count = 0 Then
            MsgBox("There is no sale with invoice number " & Val(nudInvoice.Text) & ".", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Text = "Tax invoice no. " & Val(nudInvoice.Text) & ", " & CDate(dt.Rows(0).Item("PaymentTime")).ToString("ddd dd MMM yy HH:mm")
        ' The tax inside a tax-inclusive total is total × rate / (100 + rate): a total of 115.00
        ' at 15% contains 115 × 15 / 115 = 15.00.
        BindGrid(DataGrid1, dt)
        ' The amounts include the tax.
        lblTotal.Text = "Total: " & g_str_currency & Format(dbl_Total, "#0.00") & vbCrLf & _
            "Includes VAT at " & dbl_TaxPcnt & "%: " & g_str_currency & Format(dbl_Total * dbl_TaxPcnt / (100 + dbl_TaxPcnt), "#0.00")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
