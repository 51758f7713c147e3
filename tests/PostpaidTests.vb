Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' Postpaid work on Form1's boxes: sessions, extend, transfer, payment, other products, laptops.
''' </summary>
Public Class PostpaidTests
    Implements IDisposable

    ''' <summary>The dialogs handled, disposed after the test: Mono's finalizer of an undisposed
    ''' dialog lays out its owner from the finalizer thread and can end the process.</summary>
    Private ReadOnly dialogs As New List(Of Form)

    ''' <summary>
    ''' Disposal runs on the UI thread, which created the dialogs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() dialogs.ForEach(Sub(d) d.Dispose()))
    End Sub

    ''' <summary>
    ''' An open shift through MDIForm's start-shift menu, box 11 named PC1 (a laptop when asked),
    ''' when asked box 12 named PC2, and one product. Returns Form1. Runs on the UI thread.
    ''' </summary>
    Private Function Prepare(Optional ByVal laptop As Integer = 0, Optional ByVal pc2 As Boolean = False) As Form1
        ' Runs on the UI thread, as it clicks the start-shift menu and reads Form1.
        Dim db As New clsMDBConn
        Ui.Main().MenuItem13.PerformClick()
        ' The laptop argument is the fifth parameter: 1 makes PC1 a laptop and 0 a PC.
        db.updatePCNameandPosition("PC1", "11", "btn11", 1, laptop, "127.0.0.1")
        If pc2 Then db.updatePCNameandPosition("PC2", "12", "btn12", 1, 0, "127.0.0.1")
        db.AddnewProductsandPrices("Coke", "Drinks", "12.50", "15")
        ' Clears the start-shift confirmation, so message assertions see only the test's own
        ' messages.
        Ui.Messages.Clear()
        ' Form1 exists only after the start-shift click above.
        Return Ui.Main().MdiChildren.OfType(Of Form1)().First()
    End Function

    ''' <summary>Clicks a box in a mode, then puts the mode back to New session.</summary>
    Private Sub ClickBox(ByVal f As Form1, ByVal mode As RadioButton, ByVal box As Button)
        ' A box click does whatever the checked mode radio button selects.
        mode.Checked = True
        Try
            box.PerformClick()
        Finally
            ' Restored in Finally, so an exception in the click does not leave later steps in the
            ' wrong mode.
            f.RdoNewtime.Checked = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs the action on a dialog once the dialog handler has returned, then closes the dialog: the
    ''' test support answers dialogs from a timer that, under Mono, does not tick again while its
    ''' handler runs, so message boxes and dialogs opened inside the handler would wait forever.
    ''' </summary>
    Private Sub Later(ByVal d As Form, ByVal act As Action)
        ' Recorded for Dispose, so even a dialog the test never closes gets disposed on the UI
        ' thread.
        dialogs.Add(d)
        ' BeginInvoke queues the action until the dialog handler has returned and the dialog's
        ' message loop is running.
        d.BeginInvoke(New MethodInvoker(Sub()
                                            Try
                                                act()
                                            Finally
                                                ' Closing in Finally ends the modal dialog even when
                                                ' act throws, so the box click returns.
                                                d.Close()
                                            End Try
                                        End Sub))
    End Sub

    Private Sub OpenSession(ByVal f As Form1, ByVal name As String)
        ' An empty name is refused with "Customer's name required!" and no session row is written.
        Ui.OnDialog(Of frmNewSessionPost)(Sub(d) Later(d, Sub()
                                                              d.txtCustName.Text = name
                                                              d.btnOk.PerformClick()
                                                          End Sub))
        ClickBox(f, f.RdoNewtime, f.btn11)
    End Sub

    ''' <summary>A session on PC1 with half an hour used for R 5, as the client reports it.</summary>
    Private Function UsedSession(ByVal f As Form1) As String
        Dim db As New clsMDBConn
        OpenSession(f, "Ann")
        ' Index 0 of getlatestDebtorNameID is the session password, used here as its key.
        Dim pswd As String = db.getlatestDebtorNameID("PC1")(0)
        ' 1800 s (00:30:00) at cost 5, as a client usage report would store them.
        db.UploadtimeInTempDebtors(pswd, 1800, 5, "PC1", 0, 0, 0, 0)
        ' Marks PC1 busy; CheckIFPCISBusyinTblPCs then reports 1 for it.
        db.MakePCBusy("PC1", -1)
        Return pswd
    End Function

    ''' <summary>Edit cost on box 11, a double click on its row, then the payment form's action.</summary>
    Private Sub EditCost(ByVal f As Form1, ByVal pay As Action(Of frmSellDebtor))
        ' The double click on the unpaid row is what opens frmSellDebtor, so both handlers must be
        ' registered before the box click.
        Ui.OnDialog(Of FrmUnpaidAcctsPC)(Sub(d) Later(d, Sub() DoubleClick(d.DataGrid1)))
        Ui.OnDialog(Of frmSellDebtor)(Sub(d) Later(d, Sub() pay(d)))
        ClickBox(f, f.RdoCharge, f.btn11)
    End Sub

    Private Function Rows(ByVal sql As String) As DataTable
        Dim t As New DataTable
        ' Reads the database file directly through SQLite, bypassing clsMDBConn, to check what was
        ' actually stored.
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(Application.StartupPath, "database.mdb"))
            conn.Open()
            Using a As New SqliteDataAdapter(sql, conn)
                a.Fill(t)
            End Using
        End Using
        Return t
    End Function

    Private Function Row(ByVal sql As String, Optional ByVal n As Integer = 0) As String()
        ' Each field of row n becomes a string, so tests compare whole rows as string arrays.
        Return Rows(sql).Rows(n).ItemArray.Select(Function(x) CStr(x)).ToArray()
    End Function

    <Fact>
    Public Sub NewSessionShowsOnBoxAndInTblTempDebtors()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   OpenSession(f, "")
                   ' The first attempt with no name only shows the refusal.
                   Assert.Equal({"Customer's name required!"}, Ui.Messages.ToArray())
                   Assert.Equal(0, Rows("select * from tblTempDebtors").Rows.Count)
                   OpenSession(f, "Ann")
                   Dim r() As String = Row("select CustomerName, PPassword, LoggedOff, ShiftID from tblTempDebtors where PCName = 'PC1'")
                   ' r(1) is the generated password, compared with itself because its value is not
                   ' known in advance. A new session is not logged off and belongs to the open
                   ' shift.
                   Assert.Equal({"Ann", r(1), "False", int_ShiftID}, r)
                   Assert.Equal("PC1" & vbLf & "Ready for use" & vbLf & "PSWD:" & r(1), f.btn11.Text)
                   ' MediumSeaGreen is a session waiting for its first logon.
                   Assert.Equal(Color.MediumSeaGreen, f.btn11.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogOffStopsTheTimeAndExtendAddsItAgain()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   Dim db As New clsMDBConn
                   OpenSession(f, "Ann")
                   Dim pswd As String = db.getlatestDebtorNameID("PC1")(0)
                   Ui.OnDialog(Of frmExtendTimePost)(Sub(d) Later(d, Sub() d.BtnLogOff.PerformClick()))
                   ' Log off from the extend dialog stops the session.
                   ClickBox(f, f.RdoLogOff, f.btn11)
                   ' The client's usage report, stored as MDIForm stores it.
                   db.UploadtimeInTempDebtors(pswd, 600, 5, "PC1", 0, 0, 0, 0)
                   ' The 600 s uploaded after log-off are not stored, so the time used stays 0.
                   Assert.Equal(0, db.getTimeusedfromtempDebtorsknowingPSWD(pswd))
                   Ui.OnDialog(Of frmExtendTimePost)(Sub(d) Later(d, Sub() d.btnOk.PerformClick()))
                   ClickBox(f, f.RdoLogOff, f.btn11)
                   ' OK on the extend dialog reopens the session, and the box shows
                   ' Ready2continue.
                   Assert.Equal("Session extended!", Ui.Messages.Last())
                   Assert.Equal("PC1" & vbLf & "Ready2continue" & vbLf & "PSWD:" & pswd, f.btn11.Text)
                   db.UploadtimeInTempDebtors(pswd, 600, 5, "PC1", 0, 0, 0, 0)
                   ' Once extended, the same 600 s upload is stored.
                   Assert.Equal(600, db.getTimeusedfromtempDebtorsknowingPSWD(pswd))
               End Sub)
    End Sub

    <Fact>
    Public Sub TransferMovesTheSessionToAFreePC()
        Ui.Reset(True)
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare(0, True)
                   Dim db As New clsMDBConn
                   Dim offered() As String = Nothing
                   UsedSession(f)
                   Ui.OnDialog(Of frmtransferPost)(Sub(d) Later(d, Sub()
                                                                       ' Only PC2 is offered: the source PC1 is not in the
                                                                       ' list.
                                                                       offered = d.cboPCName.Items.Cast(Of String)().ToArray()
                                                                       d.cboPCName.Text = "PC2"
                                                                       d.btnOk.PerformClick()
                                                                   End Sub))
                   ClickBox(f, f.RdoTransfer, f.btn11)
                   Assert.Equal({"PC2"}, offered)
                   ' The session moves to PC2 with its 1800 s used intact.
                   Assert.Equal({"PC2", "1800"}, Row("select PCName, Timeusedup from tblTempDebtors"))
                   Assert.Equal(0, db.CheckIFPCISBusyinTblPCs("PC1"))
                   Assert.Equal(1, db.CheckIFPCISBusyinTblPCs("PC2"))
                   ' PC1's box goes back to its bare name, and PC1 is freed while PC2 becomes
                   ' busy.
                   Assert.Equal("PC1", f.btn11.Text)
                   Assert.StartsWith("PC2" & vbLf & "Ready for use", f.btn12.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TransferMovesThePCsOpenAccountNotANewerLoggedOffOne()
        Ui.Reset(True)
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare(0, True)
                   Dim db As New clsMDBConn
                   ' Two sessions on PC2 with password 5 (Ann) and then 6 (Bob). The flag
                   ' arguments differ, and Bob's row has the higher ID.
                   db.CreateNewSessionDebtor("Ann", "PC2", 5, int_ShiftID, 0, -1, "Admin")
                   db.CreateNewSessionDebtor("Bob", "PC2", 6, int_ShiftID, -1, 0, "Admin")
                   Ui.OnDialog(Of frmtransferPost)(Sub(d) Later(d, Sub()
                                                                       d.cboPCName.Text = "PC1"
                                                                       d.btnOk.PerformClick()
                                                                   End Sub))
                   ClickBox(f, f.RdoTransfer, f.btn12)
                   ' Ann's row moves to PC1 and Bob's stays on PC2, so the transfer is not simply
                   ' picking the highest ID.
                   Assert.Equal({"PC1", "PC2"}, {Row("select PCName from tblTempDebtors where PPassword = 5")(0), Row("select PCName from tblTempDebtors where PPassword = 6")(0)})
               End Sub)
    End Sub

    <Fact>
    Public Sub TransferIsRefusedForALaptopAndABusyOrMissingTarget()
        Ui.Reset(True)
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare(0, True)
                   Dim db As New clsMDBConn
                   Dim offered As Integer = -1
                   OpenSession(f, "Ann")
                   ' PC2 becomes a laptop after the session is opened, so it is missing from the
                   ' list.
                   db.updatePCNameandPosition("PC2", "12", "btn12", 1, 1, "127.0.0.1")
                   Ui.OnDialog(Of frmtransferPost)(Sub(d) Later(d, Sub()
                                                                       offered = d.cboPCName.Items.Count
                                                                       ' OK with no PC chosen gives "PC to transfer to
                                                                       ' required!".
                                                                       d.btnOk.PerformClick()
                                                                       d.cboPCName.Text = "PC2"
                                                                       ' PC2 typed in by hand is still refused, because it
                                                                       ' is a laptop.
                                                                       d.btnOk.PerformClick()
                                                                       db.updatePCNameandPosition("PC2", "12", "btn12", 1, 0, "127.0.0.1")
                                                                       db.MakePCBusy("PC2", -1)
                                                                       ' PC2 is now a PC but busy, so the third refusal
                                                                       ' follows.
                                                                       d.btnOk.PerformClick()
                                                                   End Sub))
                   ClickBox(f, f.RdoTransfer, f.btn11)
                   Assert.Equal(0, offered)
                   Assert.Equal({"PC to transfer to required!", "Cannot transfer to a laptop!", "PC2 is busy!"}, Ui.Messages.ToArray())
                   ' None of the three attempts moved the session.
                   Assert.Equal("PC1", Row("select PCName from tblTempDebtors")(0))
                   ' With PC1 itself now a laptop, the transfer is refused at the box click.
                   db.updatePCNameandPosition("PC1", "11", "btn11", 1, 1, "127.0.0.1")
                   ClickBox(f, f.RdoTransfer, f.btn11)
                   Assert.Equal("Cannot transfer a laptop!", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub PaymentAcceptedPostsToTblSalesAndFreesThePC()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   Dim db As New clsMDBConn
                   Dim picked As String = Nothing
                   Dim owing() As String = Nothing
                   UsedSession(f)
                   ' Typing in the category box opens the product list; the pick comes back.
                   Ui.OnDialog(Of frmCategory)(Sub(d) Later(d, Sub() d.btnOk.PerformClick()))
                   Ui.OnDialog(Of frmAmountOwing)(Sub(d) Later(d, Sub()
                                                                      ' 00:30:00 is the 1800 s used. 17.50 is Coke 12.50
                                                                      ' plus the PC use of 5.
                                                                      owing = {d.lblPCUseTime.Text, d.lblAmountOwed.Text}
                                                                      d.btnPay.PerformClick()
                                                                  End Sub))
                   EditCost(f, Sub(d)
                                   d.txtCat.Text = "d"
                                   picked = d.CombProductName.Text
                                   d.btnSave.PerformClick()
                                   d.btnPayment.PerformClick()
                               End Sub)
                   Assert.Equal("Coke", picked)
                   Assert.Equal({"00:30:00", "17.50"}, owing)
                   Dim sql As String = "select ProductName, ProductCatGry, Amount, ShiftID from tblSales order by ID"
                   ' The product row is stored with a trailing space after "Coke" and the amount
                   ' 12.5.
                   Assert.Equal({"Coke ", "Drinks", "12.5", int_ShiftID}, Row(sql))
                   ' The PC use is booked as PayAfterPCUse under the PC name, for 5.
                   Assert.Equal({"PC1", "PayAfterPCUse", "5", int_ShiftID}, Row(sql, 1))
                   Assert.Equal(0, Rows("select * from tblTempDebtors").Rows.Count)
                   Assert.Equal(0, db.CheckIFPCISBusyinTblPCs("PC1"))
                   Assert.Equal("PC1", f.btn11.Text)
                   ' After payment the session row is gone, PC1 is free and its box shows the bare
                   ' name in black.
                   Assert.Equal(Color.Black, f.btn11.BackColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub PaymentFromTheUnprocessedListFreesThePCOfThatSession()
        Ui.Reset(True)
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare(0, True)
                   Dim db As New clsMDBConn
                   Ui.OnDialog(Of frmNewSessionPost)(Sub(d) Later(d, Sub()
                                                                         d.txtCustName.Text = "Bob"
                                                                         d.btnOk.PerformClick()
                                                                     End Sub))
                   ' Bob's session on PC2 is opened first and given 600 s, then Ann's on PC1, so
                   ' Ann's is newest.
                   ClickBox(f, f.RdoNewtime, f.btn12)
                   db.UploadtimeInTempDebtors(db.getlatestDebtorNameID("PC2")(0), 600, 5, "PC2", 0, 0, 0, 0)
                   db.MakePCBusy("PC2", -1)
                   UsedSession(f)
                   ' The list shows the newest session first; the second row, picked in the margin, is PC2's.
                   ' Once paid, the shorter list takes a click.
                   Dim left As Integer
                   Ui.OnDialog(Of frmAllunpaidaccts)(Sub(d) Later(d, Sub()
                                                                         ' Enter on row 1 picks PC2's session, because the
                                                                         ' list shows the newest first.
                                                                         Ui.Press(d.DataGrid1, 1, Keys.Enter)
                                                                         ' A click on the list after the payment has shrunk
                                                                         ' it to one row must not fail. The count left is 1.
                                                                         Ui.MouseDown(d.DataGrid1)
                                                                         left = CType(d.DataGrid1.DataSource, DataView).Count
                                                                     End Sub))
                   Ui.OnDialog(Of frmSellDebtor)(Sub(d) Later(d, Sub() d.btnPayment.PerformClick()))
                   Ui.OnDialog(Of frmAmountOwing)(Sub(d) Later(d, Sub() d.btnPay.PerformClick()))
                   Ui.Main().MenuItem20.PerformClick()
                   Assert.Equal(1, left)
                   ' Only the session that was paid is removed: PC2 is freed and its box cleared,
                   ' while PC1 stays busy.
                   Assert.Equal({"PC1"}, Row("select PCName from tblTempDebtors"))
                   Assert.Equal(0, db.CheckIFPCISBusyinTblPCs("PC2"))
                   Assert.Equal(1, db.CheckIFPCISBusyinTblPCs("PC1"))
                   Assert.Equal("PC2", f.btn12.Text)
                   Assert.StartsWith("PC1" & vbLf & "Ready for use", f.btn11.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteVoidsTheSelectedLineAndEscapeClosesProcessPayment()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   Dim totals As New List(Of String)
                   Dim open As Boolean = True
                   UsedSession(f)
                   Ui.OnDialog(Of frmCategory)(Sub(d) Later(d, Sub() d.btnOk.PerformClick()))
                   EditCost(f, Sub(d)
                                   d.txtCat.Text = "d"
                                   d.btnSave.PerformClick()
                                   totals.Add(d.lbltotalAmntOwed.Text)
                                   ' Delete on row 0 voids the Coke line, so the total drops from
                                   ' 17.50 to 5.00, the PC use alone.
                                   Ui.Press(d.DataGrid1, 0, Keys.Delete)
                                   totals.Add(d.lbltotalAmntOwed.Text)
                                   ' Escape closes the payment form.
                                   Ui.Press(d.DataGrid1, 0, Keys.Escape)
                                   open = d.Visible
                               End Sub)
                   Assert.Equal({"17.50", "5.00"}, totals)
                   Assert.False(open)
                   Dim sql As String = "select Quantity, void from tblTempDebtorSales order by ID"
                   ' The void keeps the original line of quantity 1 and adds a -1 line, both
                   ' flagged void.
                   Assert.Equal({"1", "True"}, Row(sql))
                   Assert.Equal({"-1", "True"}, Row(sql, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub EnterInTheQuantityBoxAsksTheReasonForADiscountAsSaveDoes()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   UsedSession(f)
                   EditCost(f, Sub(d)
                                   d.CombProductName.SelectedIndex = 0
                                   d.txtDisc.Text = "2"
                                   ' OnKeyDown is protected, so reflection delivers the Enter key
                                   ' to the quantity box, as a key press would.
                                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.txtQty, {New KeyEventArgs(Keys.Enter)})
                               End Sub)
                   ' A discount of 2 with no reason is refused on Enter, as Save refuses it, and
                   ' no sale line is written.
                   Assert.Equal({"Reason for discount required!"}, Ui.Messages.ToArray())
                   Assert.Equal(0, Rows("select * from tblTempDebtorSales").Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub LogoffOrExtendShowsAnOlderSessionWithNoCustomerName()
        Ui.Reset()
        Dim f As Form1 = Nothing
        Ui.Run(Sub()
                   f = Prepare()
                   Dim db As New clsMDBConn
                   ' Ann's session is created first and then has its name set to null with raw
                   ' SQL. Bob's newer session follows.
                   db.CreateNewSessionDebtor("Ann", "PC1", 5, int_ShiftID, -1, 0, "Admin")
                   Using conn As New SqliteConnection("Data Source=" & Path.Combine(Application.StartupPath, "database.mdb"))
                       conn.Open()
                       Using blank As New SqliteCommand("update tblTempDebtors set CustomerName = null", conn)
                           blank.ExecuteNonQuery()
                       End Using
                   End Using
                   db.CreateNewSessionDebtor("Bob", "PC1", 6, int_ShiftID, 0, 0, "Admin")
               End Sub)
        Dim names As New List(Of String)
        ' The newest session is first; the second row is the one with no name.
        Ui.Dialog(Of frmExtendTimePost)(Sub() ClickBox(f, f.RdoLogOff, f.btn11), Sub(d)
                                                                                     names.Add(d.txtCustName.Text)
                                                                                     ' Moving to row 1 shows Ann's session. Its null name
                                                                                     ' comes out as an empty text box.
                                                                                     d.DataGrid1.CurrentRowIndex = 1
                                                                                     names.Add(d.txtCustName.Text)
                                                                                 End Sub)
        Assert.Equal({"Bob", ""}, names)
    End Sub

    <Fact>
    Public Sub EnterOnASelectedRowOfTheUnprocessedListOpensProcessPayment()
        Ui.Reset()
        Ui.Run(Sub()
                   OpenSession(Prepare(), "Ann")
                   Dim title As String = Nothing
                   ' Enter on the first, selected row opens the payment form for that session.
                   Ui.OnDialog(Of frmAllunpaidaccts)(Sub(d) Later(d, Sub() Ui.Press(d.DataGrid1, 0, Keys.Enter)))
                   Ui.OnDialog(Of frmSellDebtor)(Sub(d) Later(d, Sub() title = d.Text))
                   Ui.Main().MenuItem20.PerformClick()
                   Assert.StartsWith("Process payment (password-", title)
               End Sub)
    End Sub

    <Fact>
    Public Sub PaymentCancelledLeavesEverythingAsItWas()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   Dim db As New clsMDBConn
                   Dim shown As Boolean = False
                   UsedSession(f)
                   Ui.OnDialog(Of frmAmountOwing)(Sub(d) Later(d, Sub()
                                                                      shown = True
                                                                      ' Cancel on the amount-owing dialog must leave no
                                                                      ' sale, keep the session row and keep PC1 busy.
                                                                      d.btnCancel.PerformClick()
                                                                  End Sub))
                   EditCost(f, Sub(d) d.btnPayment.PerformClick())
                   Assert.True(shown)
                   Assert.Equal(0, Rows("select * from tblSales").Rows.Count)
                   Assert.Equal(1, Rows("select * from tblTempDebtors").Rows.Count)
                   Assert.Equal(1, db.CheckIFPCISBusyinTblPCs("PC1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PaymentIsRefusedForANonNumericChargeOrNoData()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   OpenSession(f, "Ann")
                   ' Nothing used and nothing sold, taken from the Operations menu's list.
                   Ui.OnDialog(Of frmAllunpaidaccts)(Sub(d) Later(d, Sub() DoubleClick(d.DataGrid1)))
                   Ui.OnDialog(Of frmSellDebtor)(Sub(d) Later(d, Sub() d.btnPayment.PerformClick()))
                   Ui.Main().MenuItem20.PerformClick()
                   Assert.Equal({"No data to process!"}, Ui.Messages.ToArray())
                   UsedSession(f)
                   EditCost(f, Sub(d)
                                   ' A charge that is not a number stops the payment before
                                   ' anything reaches tblSales.
                                   d.txtCharge.Text = "five"
                                   d.btnPayment.PerformClick()
                               End Sub)
                   Assert.Equal("PC Use charge must be numeric!", Ui.Messages.Last())
                   Assert.Equal(0, Rows("select * from tblSales").Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub OtherProductsEndInTblSalesForTheShift()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   Dim total As String = Nothing
                   Ui.OnDialog(Of FrmOtherProducts)(Sub(d) Later(d, Sub()
                                                                        ' Payment with no lines gives "No data to process!".
                                                                        d.btnPayment.PerformClick()
                                                                        d.CombProductName.SelectedIndex = 0
                                                                        ' Quantity "two" is refused as non-numeric.
                                                                        d.txtQty.Text = "two"
                                                                        d.btnSave.PerformClick()
                                                                        d.txtQty.Text = "2"
                                                                        ' A discount of 30 is more than the line's cost of 2
                                                                        ' × 12.50 = 25, so it is refused even with a reason
                                                                        ' given.
                                                                        d.txtDisc.Text = "30"
                                                                        d.txtCommentOther.Text = "promo"
                                                                        d.btnSave.PerformClick()
                                                                        d.txtDisc.Text = "0"
                                                                        d.txtCommentOther.Text = ""
                                                                        ' With no discount, one line of 2 × 12.50 = 25 is
                                                                        ' saved.
                                                                        d.btnSave.PerformClick()
                                                                        ' A second line, first in the list, taken off again with the Delete key.
                                                                        d.CombProductName.SelectedIndex = 0
                                                                        ' txtQty still holds "2", so a second line of 25 is
                                                                        ' added, shown first, and removed by Delete, which
                                                                        ' leaves 25.00.
                                                                        d.btnSave.PerformClick()
                                                                        Ui.Press(d.DataGrid1, 0, Keys.Delete)
                                                                        total = d.lbltotalAmntOwed.Text
                                                                        d.btnPayment.PerformClick()
                                                                    End Sub))
                   f.btnSellother.PerformClick()
                   Assert.Equal("25.00", total)
                   Assert.Equal({"No data to process!", "Quantity must be numeric!", "Discount cannot be greater than cost price!", "Amount owed by customer: R 25.00" & vbLf & "Accept payment?"}, Ui.Messages.ToArray())
                   ' One sale row of quantity 2 and amount 25 is booked, and the immediate-sales
                   ' table is emptied.
                   Assert.Equal({"Coke ", "2", "25", int_ShiftID}, Row("select ProductName, qnty, Amount, ShiftID from tblSales"))
                   Assert.Equal(0, Rows("select * from tblTempSalesImmidiate").Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickAfterTheLastLineIsDeletedLeavesTheOtherLines()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim f As Form1 = Prepare()
                   Dim left As Integer
                   Dim total As String = Nothing
                   Ui.OnDialog(Of FrmOtherProducts)(Sub(d) Later(d, Sub()
                                                                        ' Three lines with quantities 1, 2 and 3 cost 12.50,
                                                                        ' 25.00 and 37.50.
                                                                        For qty As Integer = 1 To 3
                                                                            d.CombProductName.SelectedIndex = 0
                                                                            d.txtQty.Text = CStr(qty)
                                                                            d.btnSave.PerformClick()
                                                                        Next
                                                                        ' The newest line is first; the last one, Coke x1, goes.
                                                                        Ui.Press(d.DataGrid1, 2, Keys.Delete)
                                                                        ' A click on the grid after the last row is deleted
                                                                        ' must leave the other two lines.
                                                                        Ui.MouseDown(d.DataGrid1)
                                                                        left = CType(d.DataGrid1.DataSource, DataView).Count
                                                                        total = d.lbltotalAmntOwed.Text
                                                                    End Sub))
                   f.btnSellother.PerformClick()
                   Assert.Equal(2, left)
                   ' 25.00 + 37.50 = 62.50 remain.
                   Assert.Equal("62.50", total)
               End Sub)
    End Sub

    <Fact>
    Public Sub LaptopBoxTimeGrowsByOneIncrementPerTimerRound()
        Ui.Reset()
        Ui.Run(Sub()
                   ' A laptop box opens its session through frmNewSessionPostLaptop and shows
                   ' Gray.
                   Dim f As Form1 = Prepare(1)
                   Dim db As New clsMDBConn
                   Ui.OnDialog(Of frmNewSessionPostLaptop)(Sub(d) Later(d, Sub()
                                                                               d.txtCustName.Text = "Ben"
                                                                               d.btnOk.PerformClick()
                                                                           End Sub))
                   ClickBox(f, f.RdoNewtime, f.btn11)
                   Dim pswd As String = db.getlatestDebtorNameID("PC1")(0)
                   Assert.Equal(Color.Gray, f.btn11.BackColor)
                   Dim before As Integer = db.getTimeusedfromtempDebtorsknowingPSWD(pswd)
                   ' Each timer round adds 15 seconds to the laptop session's time used: +15 after
                   ' one round, +30 after two.
                   f.queryandupdatedatabase()
                   Assert.Equal(before + 15, db.getTimeusedfromtempDebtorsknowingPSWD(pswd))
                   f.queryandupdatedatabase()
                   Assert.Equal(before + 30, db.getTimeusedfromtempDebtorsknowingPSWD(pswd))
                   Dim used() As String = db.getLaptoptimeusedfromtbltempdebtors(pswd).Split(","c)
                   ' The box text is built from the "time,cost" pair that
                   ' getLaptoptimeusedfromtbltempdebtors returns: the time through
                   ' hhmmssConverter, the cost as R with two decimals, then the laptop ID.
                   Assert.Equal("PC1" & vbLf & New ClsGeneral().hhmmssConverter(CInt(used(0))) & vbLf & "R " & Format(CDbl(used(1)), "#0.00") & vbLf & "LaptopID:" & pswd, f.btn11.Text)
                   Assert.Equal(Color.Gray, f.btn11.BackColor)
               End Sub)
    End Sub
End Class
