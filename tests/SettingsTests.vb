''' <summary>
''' The settings and staff windows, opened from MDIForm's menus, each driven through its
''' own handlers on a fresh database and read back through the data calls the other screens use.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Clicks the menu item of the main window; the modal form it opens is handed to drive, then
    ''' closed. drive runs posted to the form's message loop, not inside the dialog handler (Mono's
    ''' timer does not tick again inside its own tick, so message boxes would go unanswered there).
    ''' A failed assertion inside drive is thrown here.
    ''' </summary>
    Private Shared Sub OpenFromMenu(Of T As Form)(ByVal item As Func(Of MDIForm, MenuItem), ByVal drive As Action(Of T))
        ' failure carries an exception out of the posted delegate, where it would otherwise
        ' surface in the message loop instead of in the test.
        Dim failure As Exception = Nothing
        Ui.OnDialog(Of T)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                               Try
                                                                   drive(f)
                                                               Catch ex As Exception
                                                                   failure = ex
                                                               End Try
                                                               ' The form is closed even after a failure, so the
                                                               ' modal dialog returns and Ui.Run can finish before
                                                               ' the failure is thrown again.
                                                               f.Close()
                                                           End Sub)))
        Ui.Run(Sub() item(Ui.Main()).PerformClick())
        ' The original exception is kept as the inner exception, so its stack trace is not lost.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Shared Function RowOf(ByVal dt As DataTable, ByVal column As String, ByVal value As String) As Integer
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Returns the index of the first row whose value, converted to a string, matches; -1
            ' when no row does.
            If CStr(dt.Rows(i).Item(column)) = value Then Return i
        Next
        Return -1
    End Function

    <Fact>
    Public Sub EmployeesAddEditDeleteAndRefusals()
        Ui.Reset()
        OpenFromMenu(Of frmEmployees)(Function(m) m.MenuItem11,
            Sub(f)
                ' The empty full name is refused first; "ADMIN" is then refused because Admin
                ' already exists, so the name check ignores case.
                f.txtUsername.Text = "zola"
                f.txtPassword.Text = "pw1"
                f.txtFullname.Text = ""
                f.btnAdd.PerformClick()
                f.txtFullname.Text = "Zola M"
                f.txtUsername.Text = "ADMIN"
                f.btnAdd.PerformClick()
                f.txtUsername.Text = "zola"
                f.btnAdd.PerformClick()
                Assert.True(New clsMDBConn().CheckIFEmployeePswdCorrect("zola", "pw1"))

                ' Setting the current cell on the employee's row loads that row into the text
                ' boxes, which is what the full name check shows.
                f.DataGrid1.CurrentCell = New DataGridCell(RowOf(New clsMDBConn().getDSEmployees.Tables(0), "Username", "zola"), 0)
                Assert.Equal("Zola M", f.txtFullname.Text)
                ' Renaming to "admin" is refused as a duplicate, the third message; the rename
                ' that follows then replaces both username and password.
                f.txtUsername.Text = "admin"
                f.btnEdit.PerformClick()
                f.txtUsername.Text = "zolam"
                f.txtPassword.Text = "pw2"
                f.btnEdit.PerformClick()
                Assert.True(New clsMDBConn().CheckIFEmployeePswdCorrect("zolam", "pw2"))
                Assert.False(New clsMDBConn().CheckifEmployeeUsernameexists("zola"))

                f.DataGrid1.CurrentCell = New DataGridCell(RowOf(New clsMDBConn().getDSEmployees.Tables(0), "Username", "zolam"), 0)
                ' Deleting asks for confirmation, the fourth message; afterwards only the selected
                ' employee is gone and Admin remains.
                f.btnDelete.PerformClick()
                Assert.False(New clsMDBConn().CheckifEmployeeUsernameexists("zolam"))
                Assert.True(New clsMDBConn().CheckifEmployeeUsernameexists("Admin"))
            End Sub)
        Assert.Equal({"Full name required!", "Username already exists!", "Username already exists!", "Delete employee zolam?"}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub ServerPasswordChangedOnlyWithTheOldOne()
        Ui.Reset()
        OpenFromMenu(Of FrmChangeServerPSWD)(Function(m) m.MenuItem17,
            Sub(f)
                ' The wrong old password is refused before the new and confirmation fields are
                ' compared.
                f.txtOldPswd.Text = "wrong"
                f.txtNewPswd.Text = "new1"
                f.txtConfirmPswd.Text = "new1"
                f.btnSave.PerformClick()
                ' "ADMIN" passes as the old password while the stored one is "admin", so this
                ' check also ignores case; the confirmation then differs.
                f.txtOldPswd.Text = "ADMIN"
                f.txtConfirmPswd.Text = "new2"
                f.btnSave.PerformClick()
                ' After the two refusals the stored password is still unchanged.
                Assert.Equal("admin", New clsMDBConn().getPSWDserver("Admin"))
                f.txtConfirmPswd.Text = "new1"
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal({"Old password is wrong!", "New password and confirmation differ!", "Password changed."}, Ui.Messages.ToArray())
        ' The changed password is the one the login check now accepts.
        Assert.True(New clsMDBConn().CheckIFEmployeePswdCorrect("Admin", "new1"))
    End Sub

    <Fact>
    Public Sub ProductsAddEditDeleteAndRefusals()
        Ui.Reset()
        OpenFromMenu(Of frmProductsandPrices)(Function(m) m.MenuItem12,
            Sub(f)
                f.txtProductName.Text = "Coke"
                f.txtCategory.Text = "Drinks"
                ' A non-numeric price is refused; an empty tax percentage is then refused too, so
                ' both fields must hold numbers before a product is added.
                f.txtPrice.Text = "abc"
                f.txtTax.Text = "15"
                f.btnAdd.PerformClick()
                f.txtPrice.Text = "8.50"
                f.txtTax.Text = ""
                f.btnAdd.PerformClick()
                f.txtTax.Text = "15"
                f.btnAdd.PerformClick()
                Dim sold As DataTable = New clsMDBConn().getProductandPrice
                ' Only the third attempt was saved, so there is one product at 8.50.
                Assert.Equal(1, sold.Rows.Count)
                Assert.Equal(8.5, CDbl(sold.Rows(0).Item("price")))

                ' Selecting a cell loads the product into the boxes, which the following edit
                ' changes.
                f.DataGrid1.CurrentCell = New DataGridCell(0, 1)
                Assert.Equal("Coke", f.txtProductName.Text)
                f.txtPrice.Text = "9"
                f.txtTax.Text = "0"
                f.btnEdit.PerformClick()
                Dim row As DataRow = New clsMDBConn().getDSProductsandPrices.Tables(0).Rows(0)
                Assert.Equal(9.0, CDbl(row.Item("Price")))
                Assert.Equal(0.0, CDbl(row.Item("TaxPcnt")))

                f.btnDelete.PerformClick()
                Assert.Equal(0, New clsMDBConn().getDSProductsandPrices.Tables(0).Rows.Count)
                ' After the delete nothing is selected, so Edit shows the last expected message
                ' instead of changing a row.
                f.btnEdit.PerformClick()
            End Sub)
        Assert.Equal({"Price must be numeric!", "Tax percentage must be numeric!", "Delete the selected product?", "Select a product in the list first!"}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub ContractPackagesAddEditDeleteAndRefusals()
        Ui.Reset()
        OpenFromMenu(Of frmContractTimeCostMain)(Function(m) m.MenuItem10,
            Sub(f)
                f.txtProductName.Text = "Gold"
                ' Minutes written in words are refused; only the second attempt, with 60, is
                ' saved.
                f.txtMinutes.Text = "an hour"
                f.txtCost.Text = "50"
                f.txtMB.Text = "500"
                f.btnAdd.PerformClick()
                f.txtMinutes.Text = "60"
                f.btnAdd.PerformClick()
                ' Offered to contract customers: active, in minutes and MB.
                Dim sold As DataTable = New clsMDBConn().getTbltimeCostContract
                Assert.Equal(1, sold.Rows.Count)
                Assert.Equal(60.0, CDbl(sold.Rows(0).Item("Minutes")))
                Assert.Equal(500.0, CDbl(sold.Rows(0).Item("MB")))
                ' After a successful add the name stays in the box, so the following edit acts on
                ' the same package.
                Assert.Equal("Gold", f.txtProductName.Text)

                f.txtMinutes.Text = "120"
                f.txtMB.Text = "1000"
                f.btnEdit.PerformClick()
                sold = New clsMDBConn().getTbltimeCostContract
                ' The package time is stored in seconds: 120 minutes * 60 = 7200, which the grid
                ' shows as 02:00:00.
                Assert.Equal(7200, CInt(sold.Rows(0).Item("ttime")))
                Assert.Equal(1000.0, CDbl(sold.Rows(0).Item("MB")))
                Assert.Equal("02:00:00", CStr(f.DataGrid1.Item(0, 1)))

                f.btnDelete.PerformClick()
                Assert.Equal(0, New clsMDBConn().getTbltimeCostContract.Rows.Count)
            End Sub)
        Assert.Equal({"Minutes must be numeric!", "Delete the selected contract package?"}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub CompanyDetailsSavedAndReadBack()
        Ui.Reset()
        OpenFromMenu(Of frmCompanyDetails)(Function(m) m.MenuItem14,
            Sub(f)
                ' A save with only the registration number is refused for the missing name, and
                ' the second save keeps the number typed before it.
                f.txtRegNo.Text = "2020/1"
                f.btnSave.PerformClick()
                f.txtName.Text = "Net Cafe"
                f.txtVatRegNo.Text = "4123"
                f.txtPostalAddress.Text = "PO Box 1"
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal({"Company name required!"}, Ui.Messages.ToArray())
        Dim details() As String = New clsMDBConn().getCompanyDetails
        ' Indexes 0, 1, 6, 8 and 9 of the details are name, registration number, postal address,
        ' VAT number and the user who saved them.
        Assert.Equal({"Net Cafe", "2020/1", "PO Box 1", "4123", "Admin"}, {details(0), details(1), details(6), details(8), details(9)})
    End Sub

    <Fact>
    Public Sub TaxInvoiceSettingsSavedForTheSellWindow()
        Ui.Reset()
        OpenFromMenu(Of TaxInvoiceSettings)(Function(m) m.MenuItem21,
            Sub(f)
                f.txtFirstLine.Text = "Net Cafe"
                f.txtLastLine.Text = "Thank you"
                f.txtPrinterName.Text = "Slips"
                ' The word "fifteen" is refused; the second save, with 14, stores every field.
                f.txtTaxPcnt.Text = "fifteen"
                f.chkPrintSlip.Checked = True
                f.btnSave.PerformClick()
                f.txtTaxPcnt.Text = "14"
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal({"Tax percentage must be numeric!"}, Ui.Messages.ToArray())
        Dim settings() As String = New clsMDBConn().getTaxInvoiceSettings
        ' The two middle lines were never filled, so they come back empty between the first and
        ' last lines and the printer name.
        Assert.Equal({"Net Cafe", "", "", "Thank you", "Slips"}, settings.Take(5).ToArray())
        Assert.Equal(14.0, CDbl(settings(5)))
        ' The checked box is stored as 1.
        Assert.Equal(1, New clsMDBConn().getPrintSlip())
    End Sub

    <Fact>
    Public Sub DownloadLimitSavedForLogonAndSimulator()
        Ui.Reset()
        OpenFromMenu(Of frmDownloadSetting)(Function(m) m.MenuItem25,
            Sub(f)
                ' A fresh database opens the window on 100 MB.
                Assert.Equal("100", f.txtMB.Text)
                f.txtMB.Text = "20"
                f.txtMinutes.Text = "30"
                ' An empty charge per MB is refused; the second save keeps the MB and minutes
                ' already typed.
                f.txtCostperMB.Text = ""
                f.btnSave.PerformClick()
                f.txtCostperMB.Text = "0.5"
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal({"Charge per MB must be numeric!"}, Ui.Messages.ToArray())
        Assert.Equal({"20", "30", "0.5"}, CType(New clsMDBConn().getDownloadLimit, String()).Take(3).ToArray())
        ' Saving also updates the global free download allowance, as a string.
        Assert.Equal("20", strAllowedfreedownloadMB)
        ' The simulator opens on the saved parameters and works the example of its comments.
        OpenFromMenu(Of frmDownloadCoasting)(Function(m) m.MenuItem26,
            Sub(f)
                ' The simulator shows the saved charge formatted to two decimals.
                Assert.Equal({"20", "30", "0.50"}, {f.txtMB.Text, f.txtMinutes.Text, f.txtCostperMB.Text})
                f.txtTimeSpentbycustomer.Text = "97"
                f.txttotalMBDownloaded.Text = "95.3"
                ' 97 minutes is four started blocks of 30, allowing 4 * 20 = 80 MB; 95.3 MB counts
                ' as 96, so 16 MB are charged at 0.50 = 8.00.
                f.btnCalculate.PerformClick()
                Assert.Equal("8.00", f.lblcalculatedcost.Text)
                Assert.Equal("16", f.txtExcessMBtochargefor.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DownloadCostRules()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As New frmDownloadCoasting
                   ' Within the allowance of 4 blocks of 20 MB nothing is charged; a part MB counts whole.
                   Assert.Equal(0.0, f.CalculatebandwithCost(97, 80, 30, 20, 0.5))
                   Assert.Equal(0.5, f.CalculatebandwithCost(97, 80.1, 30, 20, 0.5))
                   ' A block length of 0 charges every MB.
                   Assert.Equal(48.0, f.CalculatebandwithCost(97, 95.3, 0, 20, 0.5))
                   ' The excess box is set by the calculation itself: all 96 MB with no allowance.
                   Assert.Equal("96", f.txtExcessMBtochargefor.Text)
                   f.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintControlSettingsAppliedByStartPrinters()
        Ui.Reset(True)
        OpenFromMenu(Of frmPrintMonitorSettings)(Function(m) m.MenuItem33,
            Sub(f)
                ' The first two saves are refused, for the missing printer 1 name and then for
                ' "R1", so only the third save is stored.
                f.cboNoOfPrinters.SelectedIndex = 1
                f.txtP1Cost.Text = "1.5"
                f.txtP2Cost.Text = "0"
                f.btnSave.PerformClick()
                f.txtPrinter1.Text = "Laser"
                f.txtP1Cost.Text = "R1"
                f.btnSave.PerformClick()
                f.txtP1Cost.Text = "1.5"
                f.chkShowPopup.Checked = True
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal({"Printer 1 name required!", "Printer 1 cost per page must be numeric!"}, Ui.Messages.ToArray())
        Assert.Equal({"Laser", "1.5", "", "0", "1", "1"}, CType(New clsMDBConn().getPrintControlSettings, String()).Take(6).ToArray())
        ' The save also sets the printer globals; printer 2 reads "-1" while its stored name stays
        ' empty.
        Assert.Equal({"Laser", "-1"}, {g_strPrinter1, g_strPrinter2})
        Assert.Equal(1.5, g_dblPrinter1Cost)
        Assert.Equal(1, g_intPrintingShowPopup)
        ' startPrinters runs on a fresh Ui state with the saved settings; the test only requires
        ' that it runs without failing.
        Ui.Reset()
        Ui.Run(Sub() startPrinters())
    End Sub

    <Fact>
    Public Sub PCUsePricingSavesEachOption()
        Ui.Reset()
        OpenFromMenu(Of PCUsePriceSetup)(Function(m) m.MenuItem27,
            Sub(f)
                ' A fresh database opens the window with option A selected.
                Assert.True(f.RdoptA.Checked)
                f.txtOptAmin.Text = "six"
                f.btnSave.PerformClick()
                f.txtOptAmin.Text = "6"
                f.txtOptABlockcost.Text = "4"
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal({"First cost must be numeric!"}, Ui.Messages.ToArray())
        ' Option A is stored as type "2"; its saved row holds 6 as the first cost and 4 as the
        ' block cost.
        Assert.Equal("2", New clsMDBConn().getPriceStructureType())
        Assert.Equal({"30", "6", "0", "4", "30"}, CType(New clsMDBConn().getOptionApriceStructure, String()).Take(5).ToArray())
        Assert.Equal(4.0, dbl_fixedratecost)

        OpenFromMenu(Of PCUsePriceSetup)(Function(m) m.MenuItem27,
            Sub(f)
                ' A second row of 10 minutes is refused as shorter than the first row; 45 is
                ' saved, as type "3".
                f.RdOptB.Checked = True
                f.txtOptB2ndBlock.Text = "10"
                f.btnSave.PerformClick()
                f.txtOptB2ndBlock.Text = "45"
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal("2nd row minutes must be equal to or greater than first row minutes!", Ui.Messages.Last())
        Assert.Equal("3", New clsMDBConn().getPriceStructureType())
        Assert.Equal("45", CType(New clsMDBConn().getOptionBpriceStructure, String())(1))
        ' Saving option B also updates the global for its second row.
        Assert.Equal(45.0, gdbl_r2A)

        OpenFromMenu(Of PCUsePriceSetup)(Function(m) m.MenuItem27,
            Sub(f)
                ' The window reopens on the saved option B; choosing C stores type "1".
                Assert.True(f.RdOptB.Checked)
                f.RDOptC.Checked = True
                f.btnSave.PerformClick()
            End Sub)
        Assert.Equal("1", New clsMDBConn().getPriceStructureType())
    End Sub

    <Fact>
    Public Sub HelpMenuShowsProductAndComputerName()
        Ui.Reset()
        Dim shown As New List(Of String)
        OpenFromMenu(Of frmAbout)(Function(m) m.MenuItem16, Sub(f) shown.Add(f.lblProduct.Text))
        OpenFromMenu(Of frmNameofThisComputer)(Function(m) m.MenuItem30, Sub(f) shown.Add(f.lblComputerName.Text))
        ' The about window shows the global product name and the other window the machine's name
        ' as the system reports it.
        Assert.Equal({g_strProductname, SystemInformation.ComputerName}, shown.ToArray())
    End Sub
End Class
