Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The client PCs' requests through a real socket to MDIForm's listener (port 27923), and the
''' commands the server sends to the client PCs (port 27924).
''' </summary>
Public Class ClientTests

    ' One request as the client sends it; returns the first reply, or "" when there is none. It
    ' reads on until the server closes the connection, so the server's work is done on return.
    ' Meanwhile a box changed off the UI thread throws, as under the .NET debugger.
    Private Shared Function Send(ByVal message As String) As String
        ' Setting CheckForIllegalCrossThreadCalls to True makes any control touched from a worker
        ' thread throw while the request is served. The Finally sets it back to False, so the
        ' setting does not carry into the rest of the test.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            ' A 20-second ReceiveTimeout makes a read fail with an IOException if the server
            ' neither replies nor closes. Without it, a stuck server would hang the test.
            Using client As New TcpClient("127.0.0.1", 27923)
                client.ReceiveTimeout = 20000
                Dim writer As New BinaryWriter(client.GetStream())
                Dim reader As New BinaryReader(client.GetStream())
                ' BinaryWriter.Write(String) sends a length prefix followed by UTF-8 bytes.
                ' Replies are read back the same way with ReadString.
                writer.Write(message)
                Dim reply As String = ""
                ' The first ReadString is the reply. The loop throws away any further strings
                ' until EndOfStreamException, which comes when the server closes the stream. If
                ' the server closes without writing anything, the first read throws and reply
                ' stays "".
                Try
                    reply = reader.ReadString()
                    Do
                        reader.ReadString()
                    Loop
                Catch ex As EndOfStreamException
                End Try
                Return reply
            End Using
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
    End Function

    ' The commands that reach a client PC at 127.0.0.1 while the action runs on the UI thread.
    Private Shared Function Commands(ByVal count As Integer, ByVal action As Action) As List(Of String)
        ' The listener takes the port the server sends PC commands to. It is started before the
        ' action, so connections made while the action runs wait in the backlog and are not
        ' refused.
        Dim listener As New TcpListener(IPAddress.Loopback, 27924)
        Dim received As New List(Of String)
        listener.Start()
        Try
            Ui.Run(action)
            ' The 10-second deadline ends the loop when too few commands arrive. The caller's
            ' equality assert then reports the shortfall.
            Dim deadline As DateTime = Now.AddSeconds(10)
            Do While received.Count < count AndAlso Now < deadline
                ' Pending polls without blocking, so the deadline is checked about every 50 ms.
                If listener.Pending() Then
                    Using client As TcpClient = listener.AcceptTcpClient()
                        ' Each command comes on its own connection, and only the first string of
                        ' each connection is read.
                        received.Add(New BinaryReader(client.GetStream()).ReadString())
                    End Using
                Else
                    Threading.Thread.Sleep(50)
                End If
            Loop
            ' After the expected count has arrived, the 300 ms wait lets a surplus command connect
            ' before Pending is checked. With count 0 the loop is skipped entirely, so this wait
            ' alone proves that nothing was sent.
            Threading.Thread.Sleep(300)
            Assert.False(listener.Pending(), "more commands than expected")
        Finally
            listener.Stop()
        End Try
        Return received
    End Function

    ' Runs open on the UI thread; work runs on the next modal T once it shows, outside the timer
    ' that answers dialogs (so the message boxes it raises are answered), then T is closed and
    ' disposed.
    Private Shared Sub Dialog(Of T As Form)(ByVal open As Action, ByVal work As Action(Of T))
        ' The lambda fills in both locals, and they are read only after open returns.
        Dim shown As T = Nothing, failure As Exception = Nothing
        ' BeginInvoke queues the work on the dialog's message loop, so it runs once the form is
        ' live and after the callback has returned. Exceptions from work are caught there and
        ' stored, not raised inside the message loop.
        Ui.OnDialog(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                      shown = f
                                                                      Try
                                                                          work(f)
                                                                      Catch ex As Exception
                                                                          failure = ex
                                                                      End Try
                                                                      ' Close runs even when work failed. This ends the
                                                                      ' modal loop so that open() can return.
                                                                      f.Close()
                                                                  End Sub)))
        open()
        ' shown stays Nothing when no T appeared, and then nothing is disposed.
        If shown IsNot Nothing Then shown.Dispose()
        ' The original exception is kept as InnerException, so its stack trace from inside the
        ' dialog survives the rethrow.
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Shared Function Box11() As Button
        ' First throws InvalidOperationException when no Form1 is among the MDI children.
        Return Ui.Main().MdiChildren.OfType(Of Form1)().First().btn11
    End Function

    ' A fresh database, a shift started through the main window's Start new shift (which shows
    ' Form1), and box 11 named PC01 at 127.0.0.1, as FrmSetup saves it.
    Private Shared Sub Start(Optional ByVal licenced As Boolean = False)
        Ui.Reset(licenced)
        Ui.Run(Sub()
                   Ui.Main().MenuItem13.PerformClick()
                   Assert.True((New clsMDBConn).updatePCNameandPosition("PC01", "11", "btn11", 1, 0, "127.0.0.1"))
               End Sub)
        ' Messages is cleared here, so the list compared at the end of a test holds only that
        ' test's own messages.
        Ui.Messages.Clear()
    End Sub

    Private Shared Sub NewContract()
        ' The third and seventh arguments, "jane" and "secret", are the user and password the
        ' contract tests send later.
        Ui.Run(Sub() Assert.True((New clsMDBConn).AddnewContract("Jane", "Doe", "jane", "", True, "Admin", "secret", False, "", "", "")))
    End Sub

    <Fact>
    Public Sub PostpaidSessionOpenedOnBoxLogsOnReportsUsageAndLogsOff()
        Start()
        Dim pswd As String = ""
        Ui.Run(Sub()
                   Dim frm1 = Ui.Main().MdiChildren.OfType(Of Form1)().First()
                   frm1.RdoNewtime.Checked = True
                   Dialog(Of frmNewSessionPost)(Sub() frm1.btn11.PerformClick(), Sub(f)
                                                                                    pswd = f.lblPswd.Text
                                                                                    f.txtCustName.Text = "Noah"
                                                                                    f.btnOk.PerformClick()
                                                                                End Sub)
               End Sub)
        ' Each request is comma-separated fields followed directly by a two-digit code and "dzin".
        ' This code-05 logon ends its fields with a trailing comma.
        Assert.StartsWith("Yes,0,0,0,0,2,", Send(pswd & ",PC01," & "05dzin"))

        ' A worked example of the box text: 120 shows as 00:02:00, 2500000 as 2.5 MB and 2.5 as R
        ' 2.50. The 0 charge gives R 0.00, so the total is R 2.50.
        Assert.Equal("DontAddtime,XX", Send(pswd & ",PC01,120,2500000,0,0,2.5,0," & "06dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.SteelBlue, Box11().BackColor)
                   Assert.Equal("PC01" & vbLf & "00:02:00/R 2.50" & vbLf & "2.5 MB/R 0.00" & vbLf & "Total: R 2.50" & vbLf & "PSWD:" & pswd, Box11().Text)
               End Sub)

        ' Code 07 puts the PC name before the password and gets no reply. Here 180 gives 00:03:00,
        ' 3000000 gives 3.0 MB, and 5 plus 0.5 gives Total: R 5.50, with the box turning red and
        ' showing L-off.
        Assert.Equal("", Send("PC01," & pswd & ",180,3000000,0,0,5,0.5," & "07dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.Red, Box11().BackColor)
                   Assert.Equal("PC01" & vbLf & "00:03:00/R 5.00" & vbLf & "3.0 MB/R 0.50" & vbLf & "Total: R 5.50" & vbLf & "L-off:" & pswd, Box11().Text)
               End Sub)
        Assert.Equal(1, (New clsMDBConn).CheckIFAcctISLoggedOffDebtor(pswd))
    End Sub

    <Fact>
    Public Sub PrepaidSessionLogsOnAndUploadsItsTime()
        Start()
        Dim conn As New clsMDBConn
        Dim pswd As Integer
        Ui.Run(Sub()
                   ' CreatePassword returns an Integer, which is joined into the request string.
                   pswd = conn.CreatePassword()
                   Assert.True(conn.CreateNewSession("PC01", pswd, "1 hour", "Prepaid", 3600, 10, "Admin"))
               End Sub)
        ' The code-01 request has no comma before its code. The 3600 in the reply is the value
        ' passed to CreateNewSession.
        Assert.Equal("Yes,3600", Send(pswd & ",PC01" & "01dzin"))
        Assert.Equal("DontAddtime,XX", Send(pswd & ",PC01,3500" & "02dzin"))
        ' No reply is expected, and afterwards both the account and PC01 are checked in the
        ' database.
        Assert.Equal("", Send("PC01," & pswd & ",3400" & "04dzin"))
        Assert.Equal(1, conn.CheckIFAcctISLoggedOff(pswd))
        Assert.Equal(0, conn.CheckIFPCISBusyinTblPCs("PC01"))
    End Sub

    <Fact>
    Public Sub ContractLogsOnUploadsAndLogsOff()
        Start()
        NewContract()
        ' These 3600 seconds are what the logon at the next step reports back.
        Assert.True((New clsMDBConn).AddTimeContract("jane", 3600, 0))

        ' Here 3600 seconds shows as 01:00:00.
        Assert.Equal("Yes,3600,0,0,0,0,0,0", Send("jane,secret,PC01" & "08dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.SteelBlue, Box11().BackColor)
                   Assert.Equal("PC01" & vbLf & "01:00:00" & vbLf & "Used: 0.0 MB" & vbLf & "Con:jane", Box11().Text)
               End Sub)
        Assert.Equal("", Send("PC01,jane,0," & "10dzin"))
        ' Here 3000 gives 00:50:00 and 1500000 gives Used: 1.5 MB.
        Assert.Equal("DontAddtime,XX", Send("jane,PC01,3000,1500000,0,0,0" & "09dzin"))
        Ui.Run(Sub() Assert.Equal("PC01" & vbLf & "00:50:00" & vbLf & "Used: 1.5 MB" & vbLf & "Con:jane", Box11().Text))

        ' Here 2900 seconds is 48 minutes 20 seconds, shown as 00:48:20. The box turns black and
        ' shows Con-off.
        Assert.Equal("", Send("PC01,jane,2900,1600000,0,0,0" & "11dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.Black, Box11().BackColor)
                   Assert.Equal("PC01" & vbLf & "00:48:20" & vbLf & "Used: 1.6 MB" & vbLf & "Con-off:jane", Box11().Text)
               End Sub)
        ' A fresh logon reports the 2900 sent at logoff, which shows the remaining time was
        ' stored.
        Assert.StartsWith("Yes,2900,", (New clsMDBConn).logonnContract("secret", "jane"))
        Assert.Equal(1, (New clsMDBConn).CheckIFAcctISLoggedOffContract("jane"))
    End Sub

    <Fact>
    Public Sub ContractPasswordIsChangedFromTheClient()
        Start()
        NewContract()
        ' The replies are 2 for an unknown user, 3 for a wrong old password and 1 for success. The
        ' check that follows confirms that "new" was stored.
        Assert.Equal("2,", Send("nobody,secret,new" & "12dzin"))
        Assert.Equal("3,", Send("jane,wrong,new" & "12dzin"))
        Assert.Equal("1,", Send("jane,secret,new" & "12dzin"))
        Assert.True((New clsMDBConn).CheckIFOldPswdisCorrect("jane", "new"))
    End Sub

    <Fact>
    Public Sub LogonsAreRefused()
        Start()
        NewContract()
        ' A postpaid password with no open session on this PC.
        Assert.Equal("No,0", Send("123456,PC01," & "05dzin"))
        ' A PC that is not in tblPCs.
        Assert.Equal("NoPC,0", Send("jane,secret,PC99" & "08dzin"))
        ' A contract with no time left.
        Assert.Equal("Exp,No", Send("jane,secret,PC01" & "08dzin"))
    End Sub

    <Fact>
    Public Sub CommandsReachTheChosenPCOrEveryPC()
        Start(True)
        ' PC02 has the same address as PC01, so a command sent to every PC reaches this one
        ' listener twice.
        Ui.Run(Sub() Assert.True((New clsMDBConn).updatePCNameandPosition("PC02", "12", "btn12", 1, 0, "127.0.0.1")))
        Dim main As MDIForm = Nothing
        Ui.Run(Sub() main = Ui.Main())

        ' Choosing index 1 in the combo sends to a single PC, so exactly one command is expected.
        Assert.Equal({"Shutdown02noah"}, Commands(1, Sub() Dialog(Of frmShutDownClient)(Sub() main.MenuItem35.PerformClick(), Sub(f)
                                                                                                                          f.CombPCName.SelectedIndex = 1
                                                                                                                          f.cmdOK.PerformClick()
                                                                                                                      End Sub)))
        ' Two identical strings arrive because both PCs are at 127.0.0.1.
        Assert.Equal({"Shutdown03noah", "Shutdown03noah"}, Commands(2, Sub() main.MenuItem39.PerformClick()))
        Assert.Equal({"Shutdown01noah", "Shutdown01noah"}, Commands(2, Sub() main.MenuItem42.PerformClick()))
        ' Nothing in the program calls LogOffClient; it is the server's only sender of this command.
        Assert.Equal({"LogOff01noah"}, Commands(1, Sub() main.LogOffClient("127.0.0.1", "27924")))

        ' Index 0 with password "abc" gives one command, which starts with the typed password.
        Assert.Equal({"abc04noah"}, Commands(1, Sub() Dialog(Of frmChangeClientPSWD)(Sub() main.MenuItem44.PerformClick(), Sub(f)
                                                                                                                         f.CombPCName.SelectedIndex = 0
                                                                                                                         f.txtPSWD.Text = "abc"
                                                                                                                         f.cmdOK.PerformClick()
                                                                                                                     End Sub)))
        ' The override password goes to both PCs, so it arrives twice.
        Assert.Equal({"xyz04noah", "xyz04noah"}, Commands(2, Sub() Dialog(Of frmNewClientOverridePSWD)(Sub() main.MenuItem45.PerformClick(), Sub(f)
                                                                                                                                           f.txtPSWD.Text = "xyz"
                                                                                                                                           f.txtConfirm.Text = "xyz"
                                                                                                                                           f.cmdOK.PerformClick()
                                                                                                                                       End Sub)))
    End Sub

    <Fact>
    Public Sub ClientPCFormsRefuseAndCancelSendsNothing()
        Start(True)
        Dim main As MDIForm = Nothing
        Ui.Run(Sub() main = Ui.Main())
        ' A count of 0 means only the final 300 ms Pending check runs, so any command at all fails
        ' the test.
        Assert.Empty(Commands(0, Sub()
                                     ' OK with no PC chosen gives "Select a PC!".
                                     Dialog(Of frmShutDownClient)(Sub() main.MenuItem35.PerformClick(), Sub(f) f.cmdOK.PerformClick())
                                     Dialog(Of frmChangeClientPSWD)(Sub() main.MenuItem44.PerformClick(), Sub(f)
                                                                                                              f.CombPCName.SelectedIndex = 0
                                                                                                              f.cmdOK.PerformClick()
                                                                                                          End Sub)
                                     Dialog(Of frmNewClientOverridePSWD)(Sub() main.MenuItem45.PerformClick(), Sub(f)
                                                                                                                   ' This first OK, with both boxes empty, gives
                                                                                                                   ' "Password required!". The later OK with "a" and
                                                                                                                   ' "b" gives "Passwords do not match!".
                                                                                                                   f.cmdOK.PerformClick()
                                                                                                                   f.txtPSWD.Text = "a"
                                                                                                                   f.txtConfirm.Text = "b"
                                                                                                                   f.cmdOK.PerformClick()
                                                                                                               End Sub)
                                 End Sub))
        ' The messages are listed in the order the three dialogs raised them.
        Assert.Equal({"Select a PC!", "Password required!", "Password required!", "Passwords do not match!"}, Ui.Messages)
    End Sub
End Class
