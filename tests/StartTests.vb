''' <summary>
''' Starting the program: licence window, login, the main window's shifts, shift history, naming a
''' box, and the rules of ClsGeneral the jobs rest on.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub UnlicensedStartShowsLicenceWindowAndTrialContinues()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim gen As New ClsGeneral
                   Dim conn As New clsMDBConn
                   ' main opens the licence window when the stored pin does not fit this machine.
                   Assert.NotEqual(gen.ConvertSerialtoPin(gen.getSerialNo()), conn.getLicencepinFromdatabase())
                   Dim f As New frmLicence
                   f.Show()
                   Assert.Equal(gen.getSerialNo(), f.lblSerial.Text)
                   ' Choosing the trial closes the window without a message and leaves the program
                   ' unlicensed.
                   f.btnTrial.PerformClick()
                   Assert.True(f.IsDisposed)
               End Sub)
        Assert.False(bl_licenced)
        Assert.Empty(Ui.Messages)
    End Sub

    <Fact>
    Public Sub LicenceTakesOnlyThePinOfThisSerial()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim gen As New ClsGeneral
                   Dim conn As New clsMDBConn
                   Dim f As New frmLicence
                   f.Show()
                   ' An empty pin and then the pin of another serial (the serial with "X" added)
                   ' are both refused; the window stays open and nothing is stored.
                   f.txtPin.Text = ""
                   f.btnRegister.PerformClick()
                   f.txtPin.Text = gen.ConvertSerialtoPin(f.lblSerial.Text & "X")
                   f.btnRegister.PerformClick()
                   Assert.False(bl_licenced)
                   Assert.False(f.IsDisposed)
                   Assert.Equal("", conn.getLicencepinFromdatabase())

                   ' The program's own rule gives the pin the form must accept.
                   f.txtPin.Text = gen.ConvertSerialtoPin(f.lblSerial.Text)
                   f.btnRegister.PerformClick()
                   Assert.True(bl_licenced)
                   Assert.True(f.IsDisposed)
                   Assert.Equal(gen.ConvertSerialtoPin(gen.getSerialNo()), conn.getLicencepinFromdatabase())
               End Sub)
        ' bl_licenced is shared, so it is reset here, or later tests would run licensed.
        bl_licenced = False
        Assert.Equal(3, Ui.Messages.Count)
        Assert.Equal("Pin required!", Ui.Messages(0))
        Assert.Equal("Wrong pin!", Ui.Messages(1))
        Assert.Contains("restart", Ui.Messages(2))
    End Sub

    <Fact>
    Public Sub LoginRefusesUnknownUserAndWrongPassword()
        Ui.Reset()
        Ui.Run(Sub()
                   ' The count of main windows is taken first, so a login that fails can be shown
                   ' to open none.
                   Dim mains As Integer = Application.OpenForms.OfType(Of MDIForm)().Count()
                   Dim f As New frmLogin
                   f.Show()
                   f.txtUsername.Text = "Nobody"
                   f.txtPassword.Text = "admin"
                   f.btnLogin.PerformClick()
                   f.txtUsername.Text = "Admin"
                   f.txtPassword.Text = "wrong"
                   f.btnLogin.PerformClick()
                   ' After both refusals the login window is still showing.
                   Assert.True(f.Visible)
                   Assert.Equal(mains, Application.OpenForms.OfType(Of MDIForm)().Count())
                   f.Close()
               End Sub)
        Assert.Equal({"Username does not exist!", "Wrong password!"}, Ui.Messages.ToArray())
    End Sub

    <Fact>
    Public Sub LoginOpensTheMainWindow()
        Ui.Reset()
        Ui.Run(Sub()
                   ' The run's one main window is opened by logging in as Admin (Ui.Main).
                   Dim main As MDIForm = Ui.Main()
                   Assert.Single(Application.OpenForms.OfType(Of MDIForm)())
                   ' The main window keeps the login form as its caller and the login form is
                   ' hidden.
                   Assert.Same(ModuleConn.frmLogin, main.mycaller)
                   Assert.False(ModuleConn.frmLogin.Visible)
                   Assert.True(main.Visible)

                   ' Its box grid names the boxes from tblPCs when it loads.
                   Dim conn As New clsMDBConn
                   ' Positions "11" and "45" are named, so the grid must show them on btn11 and
                   ' btn45 and leave btn12 blank.
                   conn.updatePCNameandPosition("PC01", "11", "btn11", 1, 0, "127.0.0.1")
                   conn.updatePCNameandPosition("PC20", "45", "btn45", 1, 0, "127.0.0.1")
                   Dim boxes As New Form1
                   boxes.Show()
                   Assert.Equal("PC01", boxes.btn11.Text)
                   Assert.Equal("PC20", boxes.btn45.Text)
                   Assert.Equal("", boxes.btn12.Text)
                   boxes.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ShiftStartsAndEndsFromTheFileMenu()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim main As MDIForm = Ui.Main()
                   Dim conn As New clsMDBConn
                   ' Starting a shift from the menu leaves the latest shift open (status 0) and
                   ' points int_ShiftID at it.
                   main.MenuItem13.PerformClick()
                   Assert.Equal(0, conn.CheckStatusofLatestShift())
                   Assert.Equal(CStr(conn.getHighestShiftNo()), CStr(int_ShiftID))

                   conn.updatePCNameandPosition("PC01", "11", "btn11", 1, 0, "127.0.0.1")
                   ' An unpaid session is made so that ending the shift has something to settle.
                   conn.CreateNewSessionDebtor("Jane", "PC01", 1, int_ShiftID, 0, 0, "Admin")
                   ' Ending the shift closes the main window and shows the login again: keep the window open.
                   Dim keepOpen As FormClosingEventHandler = Sub(s, e) e.Cancel = True
                   AddHandler main.FormClosing, keepOpen
                   ' The end shift window is answered by pressing its own button, as in MakeSales.
                   Ui.OnDialog(Of frmEndShift)(Sub(f) f.btnEndShift.PerformClick())
                   main.MenuItem3.PerformClick()
                   RemoveHandler main.FormClosing, keepOpen
                   ' Ending the shift shows the login window again; hiding it leaves the run as it
                   ' was.
                   ModuleConn.frmLogin.Hide()

                   ' The shift is now closed (status 1), no unpaid session is left, and the
                   ' session became one PayAfterPCUse sale.
                   Assert.Equal(1, conn.CheckStatusofLatestShift())
                   Assert.Equal(0, conn.AllUnpaidsessionsforendshiftdisplay().Tables(0).Rows.Count)
                   Dim sales As DataTable = conn.getDsSales().Tables(0)
                   Assert.Equal(1, sales.Rows.Count)
                   Assert.Equal("PayAfterPCUse", sales.Rows(0)(0))
               End Sub)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("unexpected"))
    End Sub

    <Fact>
    Public Sub EndShiftListShowsEachSessionsCostAndMB()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim conn As New clsMDBConn
                   conn.CreateNewSessionDebtor("Jane", "PC01", 7, int_ShiftID, 0, 0, "Admin")
                   ' 600 seconds at 2.5 and 2500000 bytes; the grid's cost column shows 2.50 and
                   ' its MB column 2.5.
                   conn.UploadtimeInTempDebtors("7", 600, 2.5, "PC01", 2500000, 0, 0, 0)
                   Dim f As New frmEndShift
                   f.Show()
                   Assert.Equal({"2.50", "2.5"}, {CStr(f.DataGrid1.Item(0, 4)), CStr(f.DataGrid1.Item(0, 5))})
                   f.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' End current shift and the payment form open their own connection. With database.mdb a
    ''' folder, each shows its message and ends the program; so each is opened in a second run of
    ''' this test, named by EVDAREX_OPEN, which prints the messages it was shown as it ends.
    ''' </summary>
    <Fact>
    Public Sub AFormThatCannotOpenTheDatabaseShowsItsMessageAndEnds()
        ' When the variable is set this is the child run: it opens the named form and prints the
        ' messages as the process ends, since the form ends the program itself.
        Dim formName As String = Environment.GetEnvironmentVariable("EVDAREX_OPEN")
        If formName IsNot Nothing Then
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e) Console.WriteLine("Messages: " & String.Join(" | ", Ui.Messages))
            ' The form is looked up by name in the program's assembly, so the parent can choose it
            ' through the variable alone.
            Ui.Run(Sub() Activator.CreateInstance(GetType(frmEndShift).Assembly.GetType("EvdaRex." & formName)))
            Return
        End If
        Dim database As String = IO.Path.Combine(Application.StartupPath, "database.mdb")
        For Each formName In {"frmEndShift", "frmSellDebtor"}
            Dim output As String
            ' Any database file is removed first, so the directory can take its name and opening
            ' it fails.
            IO.File.Delete(database)
            IO.Directory.CreateDirectory(database)
            Try
                ' The same test is run in a child process, so the form ending the program does not
                ' end this run.
                Dim run As New Diagnostics.ProcessStartInfo("mono", "xunit.console.exe EvdaRex.Tests.dll -noappdomain -method EvdaRex.Tests.StartTests.AFormThatCannotOpenTheDatabaseShowsItsMessageAndEnds") With {
                    .WorkingDirectory = Application.StartupPath, .UseShellExecute = False, .RedirectStandardOutput = True}
                run.EnvironmentVariables("EVDAREX_OPEN") = formName
                Using child As Diagnostics.Process = Diagnostics.Process.Start(run)
                    output = child.StandardOutput.ReadToEnd()
                    child.WaitForExit()
                End Using
            Finally
                ' The folder is removed even when the child fails, so later tests do not find a
                ' directory in the database's place.
                IO.Directory.Delete(database, True)
            End Try
            ' The text after the separator shows that at least one further message followed the
            ' expected one.
            Assert.Contains("Messages: EvlaTra won't start. EvlaTra.mdb must be configured correctly! | ", output)
        Next
    End Sub

    <Fact>
    Public Sub ShiftHistoryListsTheShifts()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim conn As New clsMDBConn
                   conn.StartNewShift(Now, "Admin")
                   Dim rows As Integer = -1
                   Ui.OnDialog(Of frmShiftHistory)(Sub(f)
                                                       ' Only the shift started above exists, so the
                                                       ' history lists one row.
                                                       rows = CType(f.DataGrid1.DataSource, DataView).Count
                                                       f.Close()
                                                   End Sub)
                   Ui.Main().MenuItem7.PerformClick()
                   Assert.Equal(1, rows)
               End Sub)
    End Sub

    <Fact>
    Public Sub AdminNamesBoxElevenInTrialButNotBoxTwelve()
        Ui.Reset()
        Ui.Run(Sub()
                   Dim conn As New clsMDBConn
                   Dim main As MDIForm = Ui.Main()
                   ' The box grid is the main window's MDI child, put into setup mode so that
                   ' clicking a box opens FrmSetup.
                   Dim boxes As Form1 = main.MdiChildren.OfType(Of Form1)().First()
                   boxes.Show()
                   boxes.RdoSetup.Checked = True
                   Ui.OnDialog(Of FrmSetup)(Sub(f)
                                                f.txtPCName.Text = "PC01"
                                                f.txtIPAddress.Text = "127.0.0.1"
                                                f.chkActive.Checked = True
                                                f.cmdSave.PerformClick()
                                            End Sub)
                   ' Saving through FrmSetup names position 11 and its button.
                   boxes.btn11.PerformClick()
                   Assert.Equal("PC01", conn.GetPCKnowingArrayPos("11"))
                   Assert.Equal("PC01", boxes.btn11.Text)
                   ' In trial mode box 12 is refused with the one trial message and stays unnamed.
                   boxes.btn12.PerformClick()
                   Assert.Equal("", conn.GetPCKnowingArrayPos("12"))
               End Sub)
        Assert.Single(Ui.Messages)
        Assert.StartsWith("This is a trial version", Ui.Messages(0))
    End Sub

    <Fact>
    Public Sub HhmmssConverterRule()
        Dim gen As New ClsGeneral
        ' 3725 seconds is 1 hour, 2 minutes and 5 seconds; 99999 seconds gives 27 hours, since the
        ' hours do not wrap at 24.
        Assert.Equal("01:02:05", gen.hhmmssConverter(3725))
        Assert.Equal("00:00:00", gen.hhmmssConverter(0))
        Assert.Equal("27:46:39", gen.hhmmssConverter(99999))
    End Sub

    Private Function Cost(ByVal type As String, ByVal minutes As Double) As Double
        ' Option A: first 30 min cost 5, then 2 per 10-minute block, 60 grace seconds.
        ' Option B: up to 10/20/30/40/50/60 min cost 2..7, then 1 per 15-minute block, 30 grace seconds.
        Return New ClsGeneral().getOptionACost(type, minutes, 30, 5, 2, 10, 60,
            10, 2, 20, 3, 30, 4, 40, 5, 50, 6, 60, 7, 1, 15, 30)
    End Function

    <Fact>
    Public Sub OptionCostRules()
        ' Type "1" charges nothing, whatever the minutes.
        Assert.Equal(0, Cost("1", 500))
        ' Option A
        Assert.Equal(5, Cost("2", 0))
        ' 30.9 minutes is 54 seconds over the first 30, within the 60 grace seconds, so 5; 31.5 is
        ' 90 seconds over, one block, 7.
        Assert.Equal(5, Cost("2", 30.9))
        Assert.Equal(7, Cost("2", 31.5))
        ' 41 minutes is 660 seconds over, one 10-minute block plus 60 grace seconds, so 7; at 41.5
        ' a second block starts, 9.
        Assert.Equal(7, Cost("2", 41))
        Assert.Equal(9, Cost("2", 41.5))
        ' Option B
        Assert.Equal(2, Cost("3", 10.4))
        Assert.Equal(3, Cost("3", 10.6))
        ' 60.5 is within grace of 60, so 7; 75.5 is 930 seconds over, one 15-minute block plus
        ' grace, 8; 76 starts a second block, 9.
        Assert.Equal(7, Cost("3", 60.5))
        Assert.Equal(8, Cost("3", 75.5))
        Assert.Equal(9, Cost("3", 76))
    End Sub

    <Fact>
    Public Sub PinOfOneSerialDoesNotFitAnother()
        Dim gen As New ClsGeneral
        ' The same serial always gives the same pin, and a changed digit or order gives another.
        Assert.Equal(gen.ConvertSerialtoPin("WD-1234"), gen.ConvertSerialtoPin("WD-1234"))
        Assert.NotEqual(gen.ConvertSerialtoPin("WD-1234"), gen.ConvertSerialtoPin("WD-1235"))
        Assert.NotEqual(gen.ConvertSerialtoPin("WD-1234"), gen.ConvertSerialtoPin("WD-4321"))
        ' An empty serial still gives a pin that is neither empty nor "-1".
        Assert.NotEqual("", gen.ConvertSerialtoPin(""))
        Assert.NotEqual("-1", gen.ConvertSerialtoPin(""))
    End Sub
End Class
