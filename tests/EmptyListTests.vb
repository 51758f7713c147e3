''' <summary>
''' Windows whose lists are empty on a fresh database: Mono's DataGrid must survive an
''' empty list getting the focus and losing it, and End current shift with no sessions still ends
''' the shift.
''' </summary>
Public Class EmptyListTests

    ''' <summary>
    ''' Each grid gets the focus and hands it on to the other control, as a click in the grid and
    ''' then on a button would.
    ''' </summary>
    Private Shared Sub ClickAndLeave(ByVal other As Control, ByVal ParamArray grids() As Control)
        For Each grid As Control In grids
            grid.Focus()
            other.Focus()
        Next
    End Sub

    <Fact>
    Public Sub EmptyListsTakeAndLoseTheFocus()
        Ui.Reset()
        Dim main As MDIForm = Nothing
        Ui.Run(Sub() main = Ui.Main())
        ' Before the first shift, with no contracts.
        Dialog(Of frmShiftHistory)(Sub() main.MenuItem7.PerformClick(), Sub(f) ClickAndLeave(f.btnClose, f.DataGrid1))
        Dialog(Of frmContractBalances)(Sub() main.MenuItem28.PerformClick(), Sub(f) ClickAndLeave(f.btnClose, f.DataGrid1))
        Dim boxes As Form1 = Nothing
        Ui.Run(Sub()
                   main.MenuItem13.PerformClick()
                   Call (New clsMDBConn).updatePCNameandPosition("PC1", "11", "btn11", 1, 0, "127.0.0.1")
                   boxes = main.MdiChildren.OfType(Of Form1)().First()
                   boxes.RdoCharge.Checked = True
               End Sub)
        Ui.Messages.Clear()
        Dialog(Of FrmUnpaidAcctsPC)(Sub() boxes.btn11.PerformClick(), Sub(f) ClickAndLeave(f.btnClose, f.DataGrid1))
        Dialog(Of frmAllunpaidaccts)(Sub() main.MenuItem20.PerformClick(), Sub(f) ClickAndLeave(f.btnClose, f.DataGrid1))
        Dialog(Of frmEndShift)(Sub() main.MenuItem3.PerformClick(), Sub(f) ClickAndLeave(f.btnDonotendshift, f.DataGrid1))
        Dialog(Of frmInvoice)(Sub() main.MenuItem6.PerformClick(), Sub(f) ClickAndLeave(f.btnClose, f.DataGrid1))

        ' A session with no other products, and a new contract with no purchases or PC use.
        Ui.Run(Sub() Call (New clsMDBConn).CreateNewSessionDebtor("Ann", "PC1", 7, int_ShiftID, 0, 0, "Admin"))
        Ui.OnDialog(Of FrmUnpaidAcctsPC)(Sub(d) d.BeginInvoke(New MethodInvoker(Sub()
                                                                                     DoubleClick(d.DataGrid1)
                                                                                     d.Close()
                                                                                 End Sub)))
        Dialog(Of frmSellDebtor)(Sub() boxes.btn11.PerformClick(), Sub(f) ClickAndLeave(f.txtCat, f.DataGrid1))
        Dialog(Of frmContractsNew)(Sub() boxes.btnContracts.PerformClick(),
                                   Sub(f)
                                       ClickAndLeave(f.btnClose, f.DataGrid1, f.DataGrid2, f.DataGrid3)
                                       f.txtUsername.Text = "ann"
                                       f.txtPassword.Text = "pw"
                                       f.btnAdd.PerformClick()
                                       Assert.Equal(1, CType(f.DataGrid1.DataSource, DataView).Count)
                                       ClickAndLeave(f.btnClose, f.DataGrid2, f.DataGrid3)
                                   End Sub)
        Ui.Run(Sub() boxes.RdoNewtime.Checked = True)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub EndShiftWithNoSessionsClosesTheShift()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim main As MDIForm = Ui.Main()
                   Dim conn As New clsMDBConn
                   main.MenuItem13.PerformClick()
                   ' Closed with the login hidden, the main window would end the program and this run.
                   AddHandler main.FormClosing, Sub(s, e) e.Cancel = Not ModuleConn.frmLogin.Visible
                   ' A click on End the shift moves the focus there first.
                   Ui.OnDialog(Of frmEndShift)(Sub(f)
                                                   f.btnEndShift.Focus()
                                                   f.btnEndShift.PerformClick()
                                               End Sub)
                   main.MenuItem3.PerformClick()
                   ' The main window closes and the login shows again for the next operator.
                   Assert.True(main.IsDisposed)
                   Assert.True(ModuleConn.frmLogin.Visible)
                   Assert.Equal(1, conn.CheckStatusofLatestShift())
                   Assert.EndsWith("No current shift - Admin", Ui.Main().Text)
               End Sub)
        Assert.Equal({"Are you sure you wan't to start a new shift?"}, Ui.Messages.ToArray())
    End Sub
End Class
