Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Contracts: the contracts window behind Form1's Contracts button, the balances report
''' of Reports > Contract balances report, a contract's logon from a client PC (request 8) and its
''' log-off from the box.
''' </summary>
Public Class ContractTests

    ''' <summary>
    ''' Form1 is found as the first MDI child of that type, so it only exists once a shift has been
    ''' started through MenuItem13 (as Fresh does).
    ''' </summary>
    Private Shared Function Boxes() As Form1
        Return Ui.Main().MdiChildren.OfType(Of Form1)().First()
    End Function

    ''' <summary>
    ''' A fresh database, a shift started through the main window's Start new shift (which shows
    ''' Form1), and one contract package of 10 hours and 100 MB for 50.
    ''' </summary>
    Private Shared Sub Fresh()
        ' Everything after the reset runs on the UI thread, because it clicks menu items and so
        ' opens forms.
        Ui.Reset(True)
        Ui.Run(Sub()
                   Ui.Main().MenuItem13.PerformClick()
                   ' The package sells 36000 seconds (10 hours) and 100000000 bytes for 50. The
                   ' other tests read these back: one sale gives 10:00:00 and 100.0 MB, and two
                   ' give 20:00:00 and 200.0 MB. It is added after the shift-start click in the
                   ' same UI call, so the package is booked against int_ShiftID as it stands then.
                   Call (New clsMDBConn).AddnewContracttimeandcost("10 hours", "36000", "1", "50", "Contract", "Admin", int_ShiftID, "100000000")
               End Sub)
        ' Setup can show message boxes, such as the new-shift confirmation. Clearing here leaves
        ' only the test's own messages for the Ui.Messages assertions.
        Ui.Messages.Clear()
    End Sub

    ''' <summary>
    ''' The contracts window, opened by Form1's Contracts button.
    ''' </summary>
    Private Shared Sub Contracts(ByVal work As Action(Of frmContractsNew))
        ' Dialog opens the window with the first action and hands it to work, so work can drive
        ' frmContractsNew's controls while it is open.
        Dialog(Of frmContractsNew)(Sub() Boxes().btnContracts.PerformClick(), work)
    End Sub

    ''' <summary>
    ''' Fills every field and presses Add. The grid then selects the new row, and the buttons that
    ''' follow (Sell, Delete, Reset) act on that row.
    ''' </summary>
    Private Shared Sub Add(ByVal f As frmContractsNew, ByVal strUsername As String, ByVal strPassword As String)
        f.txtFirstName.Text = "Ann"
        f.txtLastName.Text = "Dube"
        f.txtUsername.Text = strUsername
        f.txtPassword.Text = strPassword
        f.txtFurtherID.Text = "ID7"
        f.txtEmail.Text = "ann@example.com"
        f.txtPhoneNo.Text = "0821234567"
        f.txtAddress.Text = "1 Main Road"
        f.chkActive.Checked = True
        f.chkLimitBandwidth.Checked = True
        f.btnAdd.PerformClick()
    End Sub

    Private Shared Function Row(ByVal strUsername As String) As DataRow
        ' FirstOrDefault returns Nothing when no row has that username, which is what the
        ' Assert.Null checks after Delete and Edit rely on.
        Return (New clsMDBConn).getDSContractNames.Tables(0).Select("[User Name] = '" & strUsername & "'").FirstOrDefault()
    End Function

    ''' <summary>
    ''' One request of the client program to the listener on port 27923, sent from the test thread
    ''' while the UI thread idles (MDIForm's Timer1 accepts it there).
    ''' </summary>
    Private Shared Function Send(ByVal strRequest As String) As String
        ' Only the TcpClient is disposed. Disposing it closes the stream that the writer and
        ' reader share.
        Using client As New TcpClient("127.0.0.1", 27923)
            Dim writer As New BinaryWriter(client.GetStream())
            Dim reader As New BinaryReader(client.GetStream())
            ' BinaryWriter.Write(String) sends a length-prefixed string, and ReadString reads the
            ' reply framed the same way.
            writer.Write(strRequest)
            Return reader.ReadString()
        End Using
    End Function

    <Fact>
    Public Sub AddListsTheContract()
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      ' After Add, the grid's current cell sits on the new contract, whose
                      ' username is column 0.
                      Assert.Equal("ann", f.DataGrid1.Item(f.DataGrid1.CurrentCell.RowNumber, 0))
                  End Sub)
        Dim r As DataRow = Row("ann")
        Assert.Equal("Dube", r("Last Name"))
        Assert.Equal("pw1", r("ppassword"))
        Assert.Equal("0821234567", r("phoneno"))
        Assert.True(CBool(r("AActive")))
        Assert.True(CBool(r("Limitbandwidth")))
    End Sub

    <Fact>
    Public Sub EditSavesTheSelectedContract()
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      f.txtUsername.Text = "annd"
                      f.txtPassword.Text = "pw2"
                      f.chkLimitBandwidth.Checked = False
                      f.btnEdit.PerformClick()
                  End Sub)
        ' Edit renames the selected row in place: the old username is gone and no second row is
        ' added.
        Assert.Null(Row("ann"))
        Assert.Equal("pw2", Row("annd")("ppassword"))
        ' With Limit bandwidth unchecked on edit, the MB balance is stored as the text "unlimited"
        ' and not as a number.
        Assert.Equal("unlimited", Row("annd")("MBytesBalance"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedContract()
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      Add(f, "bob", "pw2")
                      ' After the second Add, bob is the selected row, so only bob is deleted and
                      ' ann stays. The confirmation text lands in Ui.Messages.
                      f.btnDelete.PerformClick()
                  End Sub)
        Assert.Null(Row("bob"))
        Assert.NotNull(Row("ann"))
        Assert.Contains("Delete the contract bob?", Ui.Messages)
    End Sub

    <Fact>
    Public Sub SellAddsThePackageAndBooksTheSaleInTheShift()
        ' These locals are filled inside the lambda on the UI thread and read afterwards on the
        ' test thread.
        Dim strTime As String = "", strMB As String = "", strLast As String = "", intPurchases As Integer
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      f.btnSell.PerformClick()
                      f.btnSell.PerformClick()
                      strTime = f.lblTimeBalance.Text
                      strMB = f.lblMBBalance.Text
                      strLast = f.lblPurchaseBalance.Text
                      intPurchases = CType(f.DataGrid2.DataSource, DataView).Count
                  End Sub)
        ' Two sales of 36000 s give 72000 s, shown as 20:00:00.
        Assert.Equal("Time balance: 20:00:00", strTime)
        ' Two sales of 100000000 bytes give 200.0 MB.
        Assert.Equal("MB balance: 200.0 MB", strMB)
        ' 72000 s / 60 = 1200 minutes.
        Assert.Equal("Minutes balance after the last purchase: 1200", strLast)
        Assert.Equal(2, intPurchases)
        Dim conn As New clsMDBConn
        Assert.NotEqual("", conn.getTopDatefromtblSales(int_ShiftID))
        ' Each sale books one tblSales row of 50 under the 'Contract' category in the open shift.
        Assert.Equal(2, conn.getDsSales.Tables(0).Select("ProductCatgry = 'Contract' and Amount = 50").Length)
        ' A package with cents, sold where the decimal separator is a comma.
        Dim culture As Globalization.CultureInfo = Nothing
        Ui.Run(Sub()
                   ' The second package costs 12.5, with a point in the stored text, and has no MB
                   ' ("0"). The culture is then switched on the UI thread, where the sale runs.
                   Call (New clsMDBConn).AddnewContracttimeandcost("1 hour", "3600", "1", "12.5", "Contract", "Admin", int_ShiftID, "0")
                   ' The previous culture is kept so the Finally block can put it back; otherwise
                   ' later tests on the same UI thread would run with a comma separator.
                   culture = Threading.Thread.CurrentThread.CurrentCulture
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
               End Sub)
        Try
            Contracts(Sub(f)
                          ' Picks the 1 hour package by its display text instead of the default
                          ' first entry.
                          f.cboPackages.SelectedIndex = f.cboPackages.FindStringExact("1 hour")
                          f.btnSell.PerformClick()
                          intPurchases = CType(f.DataGrid2.DataSource, DataView).Count
                      End Sub)
        Finally
            Ui.Run(Sub() Threading.Thread.CurrentThread.CurrentCulture = culture)
        End Try
        ' The third purchase row shows the 12.5 sale went through under de-DE.
        Assert.Equal(3, intPurchases)
    End Sub

    <Fact>
    Public Sub RemoveMBTakesItOffTheBalance()
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      f.btnSell.PerformClick()
                      f.txtRemoveMB.Text = "30"
                      f.btnRemoveMB.PerformClick()
                      f.txtRemoveMB.Text = "71"
                      f.btnRemoveMB.PerformClick()
                  End Sub)
        ' 100.0 MB from one sale minus 30 leaves 70.0. The next request of 71 exceeds 70.0, so it
        ' is refused and the balance stays.
        Assert.Equal("70.0", Row("ann")("MBytesBalance"))
        Assert.Contains("The contract has only 70.0 MB!", Ui.Messages)
    End Sub

    <Fact>
    Public Sub ResetSingleZeroesTheSelectedContract()
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      f.btnSell.PerformClick()
                      f.rdoResetTime.Checked = True
                      f.btnReset.PerformClick()
                      Add(f, "bob", "pw2")
                      f.btnSell.PerformClick()
                      f.rdoResetTimeMBPSWD.Checked = True
                      f.btnReset.PerformClick()
                  End Sub)
        ' The time-only reset zeroes Minutes but keeps ann's 100.0 MB and password pw1.
        Assert.Equal("00:00:00", Row("ann")("Minutes"))
        Assert.Equal("100.0", Row("ann")("MBytesBalance"))
        Assert.Equal("pw1", Row("ann")("ppassword"))
        Assert.Equal("00:00:00", Row("bob")("Minutes"))
        ' The full reset zeroes MB as well and sets the password to the username, so bob's becomes
        ' "bob".
        Assert.Equal("0.0", Row("bob")("MBytesBalance"))
        Assert.Equal("bob", Row("bob")("ppassword"))
    End Sub

    <Fact>
    Public Sub BalancesReportListsEveryContractAndResetsAll()
        Dim before As New List(Of String), after As New List(Of String)
        Fresh()
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      f.btnSell.PerformClick()
                      Add(f, "bob", "pw2")
                  End Sub)
        Dialog(Of frmContractBalances)(Sub() Ui.Main().MenuItem28.PerformClick(),
                                        Sub(f)
                                            For i As Integer = 0 To 1
                                                ' Columns 0, 5 and 6 hold username, time and MB. ann
                                                ' has one sale (10:00:00, 100.0) and bob has none.
                                                before.Add(f.DataGrid1.Item(i, 0) & " " & f.DataGrid1.Item(i, 5) & " " & f.DataGrid1.Item(i, 6))
                                            Next
                                            f.btnResetAll.PerformClick()
                                            For i As Integer = 0 To 1
                                                ' After Reset all, column 1 reads back the username
                                                ' on every row, the same value the single full reset
                                                ' stored as the password.
                                                after.Add(f.DataGrid1.Item(i, 0) & " " & f.DataGrid1.Item(i, 1) & " " & f.DataGrid1.Item(i, 5) & " " & f.DataGrid1.Item(i, 6))
                                            Next
                                        End Sub)
        Assert.Equal({"ann 10:00:00 100.0", "bob 00:00:00 0.0"}, before)
        Assert.Equal({"ann ann 00:00:00 0.0", "bob bob 00:00:00 0.0"}, after)
    End Sub

    <Fact>
    Public Sub ContractLogsOnFromAPCAndIsLoggedOffFromItsBox()
        Dim intPCUse As Integer, strPC As String = ""
        Fresh()
        ' Registers PC1 on box 11 with the loopback address the test client connects from.
        Ui.Run(Sub() Call (New clsMDBConn).updatePCNameandPosition("PC1", "11", "btn11", "1", "0", "127.0.0.1"))
        Contracts(Sub(f)
                      Add(f, "ann", "pw1")
                      f.btnSell.PerformClick()
                  End Sub)
        ' A wrong password is answered "Wrg,No" and nothing is started.
        Assert.Equal("Wrg,No", Send("ann,wrong,PC108dzin"))
        ' A success reply carries the contract's balance: 36000 seconds and 100000000 bytes from
        ' the one package sold.
        Assert.Equal("Yes,36000,100000000,1,0,0,0,0", Send("ann,pw1,PC108dzin"))
        Dim blue As Boolean
        ' Timer1 handles the logon asynchronously, so the test polls up to 50 times with 100 ms
        ' sleeps (about 5 s) for box 11 to turn SteelBlue.
        For i As Integer = 1 To 50
            Ui.Run(Sub() blue = (Boxes().btn11.BackColor = Color.SteelBlue))
            If blue Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.True(blue)
        Ui.Run(Sub()
                   Boxes().RDOlogoffContract.Checked = True
                   Boxes().btn11.PerformClick()
                   ' Puts Form1 back in New session mode so later clicks don't log off again.
                   Boxes().RdoNewtime.Checked = True
               End Sub)
        Assert.Contains("Contract: PC1 will be logged off. Proceed?", Ui.Messages)
        ' 1 marks the contract as logged off from the box.
        Assert.Equal(1, (New clsMDBConn).CheckIFAcctISLoggedOffContract("ann"))
        ' The client's next usage update (request 9) is told to log off.
        Assert.Equal("LLogoff,LLogoff", Send("ann,PC1,35990,0,0,0,109dzin"))
        Contracts(Sub(f)
                      ' DataGrid3 lists the contract's PC use: one row, with the PC name in column
                      ' 1.
                      intPCUse = CType(f.DataGrid3.DataSource, DataView).Count
                      strPC = f.DataGrid3.Item(0, 1)
                  End Sub)
        Assert.Equal(1, intPCUse)
        Assert.Equal("PC1", strPC)
        Ui.Run(Sub() Boxes().POPULATEBOXES())
    End Sub

    <Fact>
    Public Sub RefusalsWithMessages()
        Fresh()
        Contracts(Sub(f)
                      ' With no contract selected, each of the next five buttons gives the same
                      ' refusal, which is why that message appears five times.
                      f.btnSell.PerformClick()
                      f.btnEdit.PerformClick()
                      f.btnDelete.PerformClick()
                      f.btnReset.PerformClick()
                      f.btnRemoveMB.PerformClick()
                      ' A username of only a space counts as missing.
                      Add(f, " ", "pw1")
                      Add(f, "ann", "pw1")
                      ' "ANN" is refused as a duplicate of "ann", so the username check ignores
                      ' case.
                      Add(f, "ANN", "pw2")
                      f.txtRemoveMB.Text = "x"
                      f.btnRemoveMB.PerformClick()
                  End Sub)
        Assert.Equal({"Select a contract in the list first!", "Select a contract in the list first!", "Select a contract in the list first!",
                      "Select a contract in the list first!", "Select a contract in the list first!", "Username required!",
                      "Username already exists!", "MB to remove must be a number above 0!"}, Ui.Messages)
        ' Of the three adds, only ann's was saved.
        Assert.Single((New clsMDBConn).getDSContractNames.Tables(0).Rows)
    End Sub
End Class
