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
    Private Shared Function Send(ByVal message As String) As String
        Using client As New TcpClient("127.0.0.1", 27923)
            client.ReceiveTimeout = 20000
            Dim writer As New BinaryWriter(client.GetStream())
            Dim reader As New BinaryReader(client.GetStream())
            writer.Write(message)
            Dim reply As String = ""
            Try
                reply = reader.ReadString()
                Do
                    reader.ReadString()
                Loop
            Catch ex As EndOfStreamException
            End Try
            Return reply
        End Using
    End Function

    ' The commands that reach a client PC at 127.0.0.1 while the action runs on the UI thread.
    Private Shared Function Commands(ByVal count As Integer, ByVal action As Action) As List(Of String)
        Dim listener As New TcpListener(IPAddress.Loopback, 27924)
        Dim received As New List(Of String)
        listener.Start()
        Try
            Ui.Run(action)
            Dim deadline As DateTime = Now.AddSeconds(10)
            Do While received.Count < count AndAlso Now < deadline
                If listener.Pending() Then
                    Using client As TcpClient = listener.AcceptTcpClient()
                        received.Add(New BinaryReader(client.GetStream()).ReadString())
                    End Using
                Else
                    Threading.Thread.Sleep(50)
                End If
            Loop
            Threading.Thread.Sleep(300)
            Assert.False(listener.Pending(), "more commands than expected")
        Finally
            listener.Stop()
        End Try
        Return received
    End Function

    Private Shared Function Box(ByVal name As String) As Button
        Return Ui.Main().MdiChildren.OfType(Of Form1)().First().Controls.Find(name, True).OfType(Of Button)().First()
    End Function

    ' Names box btnNN as a client PC at 127.0.0.1, as FrmSetup does.
    Private Shared Sub NamePC(ByVal boxNo As String, ByVal pcName As String)
        Dim conn As New clsMDBConn
        Assert.True(conn.updatePCNameandPosition(pcName, boxNo, "btn" & boxNo, 1, 0, "127.0.0.1"))
    End Sub

    <Fact>
    Public Sub PostpaidSessionOpenedOnBoxLogsOnReportsUsageAndLogsOff()
        Ui.Reset()
        Dim pswd As String = ""
        Ui.Run(Sub()
                   NamePC("11", "PC01")
                   Dim frm1 = Ui.Main().MdiChildren.OfType(Of Form1)().First()
                   frm1.RdoNewtime.Checked = True
                   Ui.OnDialog(Of frmNewSessionPost)(Sub(f)
                                                        f.txtCustName.Text = "Noah"
                                                        pswd = f.lblPswd.Text
                                                        f.btnOk.PerformClick()
                                                    End Sub)
                   frm1.btn11.PerformClick()
               End Sub)
        Assert.StartsWith("Yes,0,0,0,0,", Send(pswd & ",PC01,05dzin"))

        Assert.Equal("DontAddtime,XX", Send(pswd & ",PC01,120,2500000,0,0,2.5,0,06dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.SteelBlue, Box("btn11").BackColor)
                   Assert.Contains("00:02:00/R 2.50", Box("btn11").Text)
                   Assert.Contains("2.5 MB/R 0.00", Box("btn11").Text)
                   Assert.Contains("PSWD:" & pswd, Box("btn11").Text)
               End Sub)

        Assert.Equal("", Send("PC01," & pswd & ",180,3000000,0,0,5,0,07dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.Red, Box("btn11").BackColor)
                   Assert.Contains("00:03:00/R 5.00", Box("btn11").Text)
                   Assert.Contains("L-off:" & pswd, Box("btn11").Text)
               End Sub)
        Dim conn As New clsMDBConn
        Assert.Equal(1, conn.CheckIFAcctISLoggedOffDebtor(pswd))
        Assert.Equal("No,0", Send(pswd & ",PC01,05dzin"))
    End Sub

    <Fact>
    Public Sub PrepaidSessionLogsOnAndUploadsItsTime()
        Ui.Reset()
        Dim conn As New clsMDBConn
        Dim pswd As Integer
        Ui.Run(Sub()
                   NamePC("11", "PC01")
                   Ui.Main()
                   pswd = conn.CreatePassword()
                   Assert.True(conn.CreateNewSession("PC01", pswd, "1 hour", "Prepaid", 3600, 10, "Admin"))
               End Sub)

        Assert.Equal("Yes,3600", Send(pswd & ",PC01" & "01dzin"))
        Assert.Equal("DontAddtime,XX", Send(pswd & ",PC01,3500" & "02dzin"))
        Assert.Equal("", Send("PC01," & pswd & ",3400" & "04dzin"))
        Assert.Equal(1, conn.CheckIFAcctISLoggedOff(pswd))
        Assert.Equal("No,0", Send(pswd & ",PC01" & "01dzin"))
    End Sub

    <Fact>
    Public Sub ContractLogsOnUploadsAndLogsOff()
        Ui.Reset()
        Dim conn As New clsMDBConn
        Ui.Run(Sub()
                   NamePC("11", "PC01")
                   Ui.Main()
                   Assert.True(conn.AddnewContract("Jane", "Doe", "jane", "", True, "Admin", "secret", False, "", "", ""))
                   Assert.True(conn.AddTimeContract("jane", 3600, 0))
               End Sub)

        Assert.Equal("Yes,3600,0,0,0,0,0,0", Send("jane,secret,PC01" & "08dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.SteelBlue, Box("btn11").BackColor)
                   Assert.Contains("01:00:00", Box("btn11").Text)
                   Assert.Contains("Con:jane", Box("btn11").Text)
               End Sub)
        Assert.Equal("", Send("PC01,jane,0," & "10dzin"))
        Assert.Equal("DontAddtime,XX", Send("jane,PC01,3000,1500000,0,0,0" & "09dzin"))
        Ui.Run(Sub() Assert.Contains("00:50:00" & vbLf & "Used: 1.5 MB", Box("btn11").Text))

        Assert.Equal("", Send("PC01,jane,2900,1600000,0,0,0" & "11dzin"))
        Ui.Run(Sub()
                   Assert.Equal(Color.Black, Box("btn11").BackColor)
                   Assert.Contains("Con-off:jane", Box("btn11").Text)
               End Sub)
        Assert.StartsWith("Yes,2900,", conn.logonnContract("secret", "jane"))
    End Sub

    <Fact>
    Public Sub ContractPasswordIsChangedFromTheClient()
        Ui.Reset()
        Dim conn As New clsMDBConn
        Ui.Run(Sub()
                   Ui.Main()
                   Assert.True(conn.AddnewContract("Jane", "Doe", "jane", "", True, "Admin", "secret", False, "", "", ""))
               End Sub)
        Assert.Equal("2,", Send("nobody,secret,new" & "12dzin"))
        Assert.Equal("3,", Send("jane,wrong,new" & "12dzin"))
        Assert.Equal("1,", Send("jane,secret,new" & "12dzin"))
        Assert.True(conn.CheckIFOldPswdisCorrect("jane", "new"))
    End Sub

    <Fact>
    Public Sub RequestsAreRefused()
        Ui.Reset()
        Dim conn As New clsMDBConn
        Ui.Run(Sub()
                   NamePC("11", "PC01")
                   Ui.Main()
                   Assert.True(conn.AddnewContract("Jane", "Doe", "jane", "", True, "Admin", "secret", False, "", "", ""))
               End Sub)
        ' Wrong password, prepaid and postpaid.
        Assert.Equal("No,0", Send("123456,PC01" & "01dzin"))
        Assert.Equal("No,0", Send("123456,PC01," & "05dzin"))
        ' A PC that is not in tblPCs.
        Assert.Equal("NoPC,0", Send("jane,secret,PC99" & "08dzin"))
        ' A contract with no time left.
        Assert.Equal("Exp,No", Send("jane,secret,PC01" & "08dzin"))
        Assert.True(conn.AddTimeContract("jane", 600, 0))
        Assert.Equal("Wrg,No", Send("jane,wrong,PC01" & "08dzin"))
    End Sub

    <Fact>
    Public Sub CommandsReachTheChosenPCOrEveryPC()
        Ui.Reset(True)
        Ui.Run(Sub()
                   NamePC("11", "PC01")
                   NamePC("12", "PC02")
                   Ui.Main()
               End Sub)
        Dim main As MDIForm = Nothing
        Ui.Run(Sub() main = Ui.Main())

        Assert.Equal({"Shutdown02noah"}, Commands(1, Sub()
                                                         Ui.OnDialog(Of frmShutDownClient)(Sub(f)
                                                                                               f.CombPCName.SelectedIndex = 1
                                                                                               f.cmdOK.PerformClick()
                                                                                           End Sub)
                                                         main.MenuItem35.PerformClick()
                                                     End Sub))
        Assert.Equal({"Shutdown03noah", "Shutdown03noah"}, Commands(2, Sub() main.MenuItem39.PerformClick()))
        Assert.Equal({"LogOff01noah"}, Commands(1, Sub() main.LogOffClient("127.0.0.1", "27924")))

        Assert.Equal({"abc04noah"}, Commands(1, Sub()
                                                    Ui.OnDialog(Of frmChangeClientPSWD)(Sub(f)
                                                                                            f.CombPCName.SelectedIndex = 0
                                                                                            f.txtPSWD.Text = "abc"
                                                                                            f.cmdOK.PerformClick()
                                                                                        End Sub)
                                                    main.MenuItem44.PerformClick()
                                                End Sub))
        Assert.Equal({"xyz04noah", "xyz04noah"}, Commands(2, Sub()
                                                                  Ui.OnDialog(Of frmNewClientOverridePSWD)(Sub(f)
                                                                                                               f.txtPSWD.Text = "xyz"
                                                                                                               f.txtConfirm.Text = "xyz"
                                                                                                               f.cmdOK.PerformClick()
                                                                                                           End Sub)
                                                                  main.MenuItem45.PerformClick()
                                                              End Sub))
    End Sub

    <Fact>
    Public Sub ClientPCFormsRefuseAndCancelSendsNothing()
        Ui.Reset(True)
        Ui.Run(Sub() NamePC("11", "PC01"))
        Dim main As MDIForm = Nothing
        Ui.Run(Sub() main = Ui.Main())
        Assert.Empty(Commands(0, Sub()
                                     Ui.OnDialog(Of frmShutDownClient)(Sub(f)
                                                                           f.cmdOK.PerformClick()
                                                                           f.cmdCancel.PerformClick()
                                                                       End Sub)
                                     main.MenuItem35.PerformClick()
                                     Ui.OnDialog(Of frmChangeClientPSWD)(Sub(f)
                                                                             f.CombPCName.SelectedIndex = 0
                                                                             f.cmdOK.PerformClick()
                                                                             f.cmdCancel.PerformClick()
                                                                         End Sub)
                                     main.MenuItem44.PerformClick()
                                     Ui.OnDialog(Of frmNewClientOverridePSWD)(Sub(f)
                                                                                  f.cmdOK.PerformClick()
                                                                                  f.txtPSWD.Text = "a"
                                                                                  f.txtConfirm.Text = "b"
                                                                                  f.cmdOK.PerformClick()
                                                                                  f.cmdCancel.PerformClick()
                                                                              End Sub)
                                     main.MenuItem45.PerformClick()
                                 End Sub))
        Assert.Equal({"Select a PC!", "Password required!", "Password required!", "Passwords do not match!"}, Ui.Messages)
    End Sub
End Class
