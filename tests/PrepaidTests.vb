Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Prepaid sessions through Form1.Prepayment: frmNewSession, frmLoginLogoff, frmTransfer and log
''' off, and the client's request 1 (prepaid logon) on the session they leave.
''' </summary>
Public Class PrepaidTests
    ''' <summary>
    ''' Captured in Start from Form1 and used by every helper, so Start (or the lookup in
    ''' NewSessionRefusals) must run before Prepay or NewSession.
    ''' </summary>
    Private f1 As Form1

    ''' <summary>
    ''' An open shift, box 11 named PC01 (active, at 127.0.0.1) and a prepaid product of one hour
    ''' for R 10, all through the program's own data calls.
    ''' </summary>
    Private Sub Start(Optional ByVal licenced As Boolean = False, Optional ByVal product As Boolean = True)
        Ui.Reset(licenced)
        Ui.Run(Sub()
                   Dim conn As New clsMDBConn
                   ' The new shift's number is read back into the global int_ShiftID so the
                   ' prepaid product below is filed under this shift.
                   conn.StartNewShift(Now, g_str_employee)
                   int_ShiftID = conn.getHighestShiftNo()
                   Assert.True(New clsMDBConn().updatePCNameandPosition("PC01", "11", "btn11", 1, 0, "127.0.0.1"))
                   ' Duration is given in seconds here: "3600" is the one hour that getAddtime
                   ' later reports for a new session and that an extension doubles to 7200.
                   If product Then Assert.True(New clsMDBConn().AddnewContracttimeandcost("1 hour", "3600", True, "10", "Prepaid", g_str_employee, int_ShiftID, "0"))
                   f1 = Ui.Main().MdiChildren.OfType(Of Form1)().First()
                   btn = f1.btn11 ' as btn11_Click does before it dispatches
               End Sub)
    End Sub

    ''' <summary>
    ''' The next modal T is driven, then closed. drive runs posted to the form's message loop, not
    ''' inside the dialog handler: Mono's timer does not tick inside its own tick, so the message
    ''' boxes the form shows would go unanswered there.
    ''' </summary>
    Private Shared Sub Drive(Of T As Form)(ByVal drive As Action(Of T))
        ' Only a handler is registered here, so callers must call Drive before the action that
        ' opens the modal; closing the form after drive returns ends ShowDialog, so the waiting
        ' code can go on.
        Ui.OnDialog(Of T)(Sub(f) f.BeginInvoke(New Action(Sub()
                                                              drive(f)
                                                              f.Close()
                                                          End Sub)))
    End Sub

    ''' <summary>Runs Prepayment for box 11 with the given mode radio checked.</summary>
    Private Sub Prepay(ByVal mode As RadioButton)
        Ui.Run(Sub()
                   mode.Checked = True
                   f1.Prepayment("11")
               End Sub)
    End Sub

    ''' <summary>A new session on box 11 through frmNewSession; returns its password.</summary>
    Private Function NewSession() As String
        ' Filled from inside the dialog handler while Prepay runs, so it holds the password once
        ' Prepay returns, and stays Nothing if frmNewSession never appears.
        Dim pswd As String = Nothing
        Drive(Of frmNewSession)(Sub(f)
                                    pswd = f.lblPswd.Text
                                    f.btnOk.PerformClick()
                                End Sub)
        ' Prepay opens frmNewSession, so the Drive call above must come first.
        Prepay(f1.RdoNewtime)
        Return pswd
    End Function

    ''' <summary>Sends one client request to the program's listener, as EvlaTra Client does.</summary>
    Private Shared Function Request(ByVal text As String) As String
        ' Each request opens its own connection, which Using closes after the single reply.
        Using client As New TcpClient("127.0.0.1", 27923)
            Dim stream As NetworkStream = client.GetStream()
            ' BinaryWriter.Write(String) sends a length-prefixed string and ReadString reads one
            ' in the same format, so the listener must answer that way.
            Call New BinaryWriter(stream).Write(text)
            Return New BinaryReader(stream).ReadString()
        End Using
    End Function

    <Fact>
    Public Sub NewSessionTurnsBoxGreenAndItsPasswordLogsOnThroughRequest1()
        Start()
        Dim pswd As String = NewSession()
        Ui.Run(Sub()
                   ' The button's caption is three lines joined with vbLf: box name, state and the
                   ' new password.
                   Assert.Equal("PC01" & vbLf & "Ready for use" & vbLf & "PSWD:" & pswd, f1.btn11.Text)
                   Assert.Equal(Color.MediumSeaGreen, f1.btn11.BackColor)
               End Sub)
        Assert.Equal(3600, New clsMDBConn().getAddtime(pswd))
        ' The request text is the password, a comma, the PC name and a fixed suffix; naming a PC
        ' other than the session's gets "No,0" and nothing is logged on.
        Assert.Equal("No,0", Request(pswd & ",PC02" & "01dzin"))
        ' An accepted logon answers "Yes," and the seconds left, here the full 3600, and marks the
        ' PC busy.
        Assert.Equal("Yes,3600", Request(pswd & ",PC01" & "01dzin"))
        Assert.Equal(1, New clsMDBConn().CheckIFPCISBusyinTblPCs("PC01"))
    End Sub

    <Fact>
    Public Sub NewSessionRefusals()
        Ui.Reset()
        ' No Start, so no PC is set up and Prepayment refuses before any dialog opens.
        Ui.Run(Sub() f1 = Ui.Main().MdiChildren.OfType(Of Form1)().First())
        Prepay(f1.RdoNewtime)
        Assert.Equal({"Prepaid: Computer name cannot be empty!"}, Ui.Messages)

        ' Start resets the UI state, which is why each later assertion on Ui.Messages sees only
        ' the messages since that call.
        Start(product:=False)
        NewSession()
        Assert.Equal({"Product name required!"}, Ui.Messages)
        ' "-1" is what getPSWDforMostRecentUser returns here when the refused dialog stored no
        ' session for PC01.
        Assert.Equal("-1", New clsMDBConn().getPSWDforMostRecentUser("PC01"))

        Start()
        Dim pswd As String = NewSession()
        ' A second new session on a box that already has one asks first; answering No leaves the
        ' old session logged on.
        Ui.Answer = DialogResult.No
        Prepay(f1.RdoNewtime)
        Assert.Equal("Prepaid: PC01 will be logged off. Proceed?", Ui.Messages.Last())
        Assert.Equal(0, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Ui.Answer = DialogResult.Yes
        Dim pswd2 As String = NewSession()
        Assert.Equal(1, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Assert.NotEqual(pswd, pswd2)
        ' The second password must not be one or two above the first, so passwords are not handed
        ' out in sequence.
        Assert.NotInRange(CLng(pswd2) - CLng(pswd), 1L, 2L)
        Request(pswd2 & ",PC01" & "01dzin")
        NewSession()
        ' Once the client has logged on, the prompt is worded without the colon, which shows the
        ' logged-on branch of Prepayment was taken.
        Assert.Equal("Prepaid PC01 will be logged off. Proceed?", Ui.Messages.Last())
        Assert.Equal(1, New clsMDBConn().CheckIFAcctISLoggedOff(pswd2))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("unexpected"))
    End Sub

    <Fact>
    Public Sub PrepaidProductMadeInTheProductWindowIsOfferedForANewSession()
        Start(product:=False)
        Drive(Of frmContractTimeCostMain)(Sub(f)
                                              f.txtProductName.Text = "Half hour"
                                              f.txtMinutes.Text = "30"
                                              f.txtCost.Text = "6"
                                              f.txtMB.Text = "0"
                                              ' Minutes are entered here, so "30" becomes 1800
                                              ' seconds on the session below.
                                              f.cboCategory.SelectedItem = "Prepaid"
                                              f.btnAdd.PerformClick()
                                          End Sub)
        ' Menu click opens the product window that the Drive above fills in and closes.
        Ui.Run(Sub() Ui.Main().MenuItem10.PerformClick())
        Dim pswd As String = NewSession()
        Assert.Equal(1800, New clsMDBConn().getAddtime(pswd))
    End Sub

    <Fact>
    Public Sub ExtendAddsTime()
        Start()
        Dim pswd As String = NewSession()
        Drive(Of frmLoginLogoff)(Sub(f)
                                     ' Index 0 is the only product, the one-hour one from Start,
                                     ' so the extension adds 3600 seconds to 3600.
                                     f.CombProductName.SelectedIndex = 0
                                     f.cmdAdd.PerformClick()
                                 End Sub)
        Prepay(f1.RdoExtendtime)
        Assert.Equal({"Session extended!"}, Ui.Messages)
        Assert.Equal(7200, New clsMDBConn().getAddtime(pswd))
    End Sub

    <Fact>
    Public Sub ExtendRefusesWithoutSessionAndOffersReloginAfterLogOff()
        Start()
        ' With no session on PC01 the extension is refused without a dialog.
        Prepay(f1.RdoExtendtime)
        Assert.Equal({"Prepaid: Session is not available!"}, Ui.Messages)
        Dim pswd As String = NewSession()
        Request(pswd & ",PC01" & "01dzin")
        ' Log off after the client logged on, so the session is in the logged-off state the
        ' relogin prompt checks for.
        Prepay(f1.RdoLogOff)
        Ui.Answer = DialogResult.No
        Prepay(f1.RdoExtendtime)
        Assert.Equal("PC01 - Prepaid session is logged off, do you want to permit relogin?", Ui.Messages.Last())
        Assert.Equal(1, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Ui.Answer = DialogResult.Yes
        ' Saying Yes opens frmLoginLogoff; closing it without adding time still permits relogin,
        ' and the client then gets the original 3600 back.
        Ui.OnDialog(Of frmLoginLogoff)(Sub(f) f.Close())
        Prepay(f1.RdoExtendtime)
        Assert.Equal(0, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Assert.Equal("Yes,3600", Request(pswd & ",PC01" & "01dzin"))
    End Sub

    <Fact>
    Public Sub TransferMovesSessionToTheChosenPC()
        Start(licenced:=True)
        g_str_employee = "Sam O'Neil"
        Ui.Run(Sub() Assert.True(New clsMDBConn().updatePCNameandPosition("PC02", "12", "btn12", 1, 0, "127.0.0.1")))
        Dim pswd As String = NewSession()
        Assert.Equal("Yes,3600", Request(pswd & ",PC01" & "01dzin"))
        Dim offered As String() = Nothing
        Drive(Of frmTransfer)(Sub(f)
                                  ' The list offered excludes the session's own PC, so only PC02
                                  ' appears.
                                  offered = f.CombPCName.Items.Cast(Of String)().ToArray()
                                  f.CombPCName.SelectedItem = "PC02"
                                  f.btnOk.PerformClick()
                              End Sub)
        Prepay(f1.RdoTransfer)
        Assert.Equal({"PC02"}, offered)
        Assert.Equal({"Prepaid: PC01 will be logged off before transfer. Proceed?", "Session transferred to PC02!"}, Ui.Messages)
        Ui.Run(Sub()
                   ' The old box reverts to its plain name in black and the new box shows the
                   ' moved session with the same password.
                   Assert.Equal({"PC01", "PC02" & vbLf & "Ready for use" & vbLf & "PSWD:" & pswd}, {f1.btn11.Text, f1.btn12.Text})
                   Assert.Equal({Color.Black, Color.MediumSeaGreen}, {f1.btn11.BackColor, f1.btn12.BackColor})
               End Sub)
        Assert.Equal("-1", New clsMDBConn().getPSWDforMostRecentUser("PC01"))
        Assert.Equal("Yes,3600", Request(pswd & ",PC02" & "01dzin"))
    End Sub

    <Fact>
    Public Sub TransferRefusals()
        Start(licenced:=True)
        Ui.Run(Sub() Assert.True(New clsMDBConn().updatePCNameandPosition("PC02", "12", "btn12", 1, 0, "127.0.0.1")))
        Drive(Of frmTransfer)(Sub(f)
                                  f.CombPCName.SelectedItem = "PC02"
                                  f.btnOk.PerformClick()
                              End Sub)
        ' Without a session on PC01, the transfer fails outright.
        Prepay(f1.RdoTransfer)
        Assert.Equal("Transfer failed!", Ui.Messages.Last())
        Dim pswd As String = NewSession()
        Ui.Answer = DialogResult.No
        Prepay(f1.RdoTransfer)
        Assert.Equal(0, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Ui.Answer = DialogResult.Yes
        ' OK with no PC selected is refused, and the session stays on PC01.
        Drive(Of frmTransfer)(Sub(f) f.btnOk.PerformClick())
        Prepay(f1.RdoTransfer)
        Assert.Equal("Select the PC to transfer to!", Ui.Messages.Last())
        Assert.Equal(pswd, New clsMDBConn().getPSWDforMostRecentUser("PC01"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("unexpected"))
    End Sub

    <Fact>
    Public Sub LogOffMarksTheSession()
        Start()
        Dim pswd As String = NewSession()
        Ui.Answer = DialogResult.No
        ' Answering No to the log-off prompt leaves the session active.
        Prepay(f1.RdoLogOff)
        Assert.Equal(0, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Ui.Answer = DialogResult.Yes
        Prepay(f1.RdoLogOff)
        Assert.Equal("Prepaid: Are you sure you wan't to log off PC01?", Ui.Messages.Last())
        Assert.Equal(1, New clsMDBConn().CheckIFAcctISLoggedOff(pswd))
        Assert.Equal("No,0", Request(pswd & ",PC01" & "01dzin"))
    End Sub
End Class
