Option Strict Off
Imports Microsoft.Win32

''' <summary>
''' MDI main window of the server side. It owns the single-instance mutex, listens for client
''' connections and hands each waiting connection to a worker thread running ProcessRequest. Client
''' activity shows up on the status buttons of the child form frm1 through Writeonbox. Menu handlers
''' start and end shifts and open modal tools. They also send shut-down, reboot, log-off and
''' password commands to client PCs on background threads.
''' </summary>
Public Class MDIForm
    ''' <summary>
    ''' Shared helper whose hhmmssConverter formats the time value shown on every status box that
    ''' Writeonbox fills.
    ''' </summary>
    Dim myclsgeneral As New ClsGeneral
    ''' <summary>
    ''' Named system mutex held for the whole life of the process. While this process owns it, a
    ''' second copy fails the WaitOne test in the constructor and ends at once.
    ''' </summary>
    Private objMutex As System.Threading.Mutex
    ''' <summary>
    ''' Child form holding the grid of status buttons btn11 to btn45. It is created with this
    ''' window, shown in MDIForm_Load and changed only through Writeonbox and Writeonbox2.
    ''' </summary>
    Dim frm1 As New Form1
    ''' <summary>
    ''' Created and started in the constructor, polled by Timer1_Tick with Pending, accepted from in
    ''' ProcessRequest and stopped in MDIForm_close.
    ''' </summary>
    Private Listener As System.Net.Sockets.TcpListener
    ''' <summary>
    ''' Set only in MDIForm_close. Worker threads test it to decide whether to leave the read loop
    ''' and whether to go back to AcceptSocket after a failure.
    ''' </summary>
    Private StopListener As Boolean
    ''' <summary>
    ''' ActiveThreads counts running workers. Timer1_Tick adds one per started thread and
    ''' ProcessRequest subtracts one on its normal exit, both under ActiveThreadsLock.
    ''' </summary>
    Private ActiveThreads, ThreadIndex As Integer
    ''' <summary>
    ''' Taken around the whole handling of each tagged message. The database calls, box updates and
    ''' reply of one client therefore never interleave with another worker's.
    ''' </summary>
    Private RequestLock As New Object
    ''' <summary>
    ''' Guards only ActiveThreads. Because it is separate from RequestLock, Timer1_Tick on the UI
    ''' thread can change the count while a worker holds RequestLock and waits on the UI thread
    ''' inside Writeonbox.
    ''' </summary>
    Private ActiveThreadsLock As New Object
    ''' <summary>
    ''' Login form that opened this window. Its Visible state decides in MDIForm_close whether the
    ''' whole process ends, and proceedtoEndshift shows it again after a shift ends.
    ''' </summary>
    Public mycaller As frmLogin
    Dim myarray As Array
    ''' <summary>
    ''' Holds the most recently started command thread. Each call of ShutdownclientCaller or
    ''' ChangeClientOverridePSWDCaller replaces it, while earlier threads keep running on their own.
    ''' </summary>
    Dim trd As Threading.Thread

    ''' <summary>
    ''' The order of steps matters here. The single-instance check runs before any window or socket
    ''' exists, and getPortNo must fill int_portno before the listener is built. Timer1 is enabled
    ''' only after Listener.Start, because its Tick handler calls Pending and that needs a started
    ''' listener.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Allow only 1 instance of this app
        objMutex = New System.Threading.Mutex(False, "EvdaRex")

        ' WaitOne with a zero timeout returns at once. False means another process already owns
        ' the named mutex, so this copy releases its handle, warns and stops with End. The mutex
        ' was created unowned, so ownership comes only from this wait.
        If Not (objMutex.WaitOne(0, False)) Then
            objMutex.Close()
            objMutex = Nothing
            MsgBox("Instance of EvdaRex is already running!", MsgBoxStyle.Critical)
            End             'terminates application
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The listener uses int_portno minus one, while the outgoing commands in ShutDownClient
        ' and ChangeClientOverridePSWD connect to int_portno itself. With int_portno at 5001 the
        ' server would listen on 5000 and reach clients on 5001.
        getPortNo()

        ' Create an instance of the TcpListener class that will
        ' listen for connection requests on port n.
        Listener = New System.Net.Sockets.TcpListener(int_portno - 1)
        ' Start listening for client requests.
        Listener.Start()
        ' From here on every tick checks for a waiting connection and may start a worker.
        Timer1.Enabled = True
        'register program with registry so that it runs at every startup

        Try
            ' Adds a Run entry under the local machine hive that points to an executable in the
            ' application's startup folder, so it starts with Windows. WriteToRegistry already
            ' catches its own errors and reports them as False. That result is discarded here, so
            ' missing write rights to this hive go unnoticed.
            WriteToRegistry(RegistryHive.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Run", "RunEvdaRex ", Application.StartupPath & "\Run EvdaRex.exe")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sets the menus and frm1 from the state of the latest shift. A status of 0 is treated as an
    ''' open shift: the start-shift item MenuItem13 is hidden and the end-shift item MenuItem3
    ''' shown. Any other value gives the reverse.
    ''' </summary>
    Private Sub MDIForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyMDBUtil As New clsMDBConn
        ' intShiftStatus is a shared global, so other forms see the status read here.
        intShiftStatus = MyMDBUtil.CheckStatusofLatestShift()
        If intShiftStatus = 0 Then
            MenuItem13.Visible = False
            MenuItem3.Visible = True
        Else
            MenuItem13.Visible = True
            MenuItem3.Visible = False
        End If
        ' setFormCaption reads the shift status from the database again and may hide MenuItem18
        ' and MenuItem8 as well.
        setFormCaption()

        'instantiate form1 and show it
        frm1.mycaller = Me
        ' mycaller and MdiParent are set before Show, so frm1 opens as a child inside this window
        ' and can call back into it.
        frm1.MdiParent = Me
        frm1.Show()
        ' With an open shift the status grid is visible, and its RdoSetup option is offered only
        ' to the employee named Admin, compared case-insensitively. With no open shift frm1 stays
        ' hidden until MenuItem13_Click starts one and shows it.
        If intShiftStatus = 0 Then
            frm1.Visible = True
            If UCase(g_str_employee) = UCase("Admin") Then frm1.RdoSetup.Visible = True Else frm1.RdoSetup.Visible = False
        Else
            frm1.Visible = False

        End If
        ' The invoice item is hidden at every load, whatever the shift state.
        MenuItem6.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the caption from the product name, shift and employee. With status 0 it shows the
    ''' highest shift number; otherwise it reads "No current shift" and hides MenuItem18 and
    ''' MenuItem8. MenuItem8 is also hidden for anyone but Admin. So after MenuItem13_Click makes it
    ''' visible, a non-Admin user loses it again here.
    ''' </summary>
    Public Sub setFormCaption()
        Dim MyMDBUtil As New clsMDBConn
        If MyMDBUtil.CheckStatusofLatestShift() = 0 Then
            Me.Text = g_strProductname & " - Shift no." & MyMDBUtil.getHighestShiftNo & " - " & g_str_employee
        Else
            Me.Text = g_strProductname & " - No current shift" & " - " & g_str_employee
            ' Errors while hiding the menu items are ignored, so the caption has already been set
            ' whatever happens to the menus.
            Try
                MenuItem18.Visible = False
                MenuItem8.Visible = False
            Catch
            End Try
        End If
        If UCase(g_str_employee) <> UCase("Admin") Then
            Try
                MenuItem8.Visible = False
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Worker body started by Timer1_Tick for one waiting connection. It accepts a socket and reads
    ''' one length-prefixed string with BinaryReader.ReadString, the format
    ''' BinaryWriter.Write(String) produces. It then runs one numbered command against the database
    ''' and status grid, writes at most one reply and closes everything. The inner Do is a block
    ''' left by Exit Do after one message. The outer Do repeats only after a failure while
    ''' StopListener is False.
    ''' </summary>
    Protected Sub ProcessRequest()

        Dim clientSocket As System.Net.Sockets.Socket
        Dim dblBytes As Double
        Dim dblCost As Double
        Dim dblMBCost As Double
        Dim dblContractBytes As Double
        Dim reader As System.IO.BinaryReader
        Dim iNetworkS As System.Net.Sockets.NetworkStream
        Dim myWriter As System.IO.BinaryWriter
        Dim int_oscillator, int_bwPages, int_colourPages, int_redundantMin, int_length As Integer
        Dim int_loggedOff As Integer
        Dim strPCName As String
        ' One database helper per worker, used for every call this thread makes while handling its
        ' command.
        Dim myclsMDBConn As New clsMDBConn
        ' Starts False and is set only by the logon branches. A logon that fails before setting it
        ' therefore replies with the failure text.
        Dim ActionSuccess As Boolean = False
        Dim blnResult As Boolean
        'Variables storing the return values from varios procedures
        Dim strdownloadlimit() As String
        Dim strongoingtimes() As String
        Dim myGeneral As New ClsGeneral
        Dim strtemp2 As String
        Dim strtemp As String
        Dim strtemp3 As String
        Dim strtemp4 As String
        Dim strtype As String
        Dim strtemp5 As String
        Dim strIDD As String
        Dim strpswd, strOldPswd, strContractBytes, strnewpswd As String
        Dim bl_addTime As Boolean = False
        Dim strContractSeconds As String


        ' Normally runs once. An exception while the server is still running sends the same thread
        ' back here to wait for another connection.
        Do
            ' Accept the connection request
            Try

                ' Blocks until a client connects. Timer1_Tick starts this thread only after
                ' Pending returned True, so a connection is usually already queued.
                clientSocket = Listener.AcceptSocket   ' Used to accept a connection request
                iNetworkS = New System.Net.Sockets.NetworkStream(clientSocket)

                ' Reader and writer share one network stream, so the reply travels back on the
                ' connection the request arrived on.
                reader = New System.IO.BinaryReader(iNetworkS)
                myWriter = New System.IO.BinaryWriter(iNetworkS)
                Do Until StopListener    ' Read data from the incoming stream
                    ' A message ends with a four-character tag, preceded by a two-digit command
                    ' code, with the comma-separated body in front. For example "pw,PC01" & "01" &
                    ' "dzin" gives tag "dzin", then code "01" read as 1, then body "pw,PC01". A
                    ' string shorter than four characters makes Substring throw, ending in the
                    ' Catch below with no reply.
                    strtemp = reader.ReadString

                    ' An empty message ends the read loop without any reply.
                    If strtemp = "" Then
                        Exit Do
                    End If
                    int_length = strtemp.Length
                    ' Only the tag "dzin" leads to a command. Any other tag skips the lock and
                    ' reaches the final Exit Do, so the client gets no reply.
                    strtype = strtemp.Substring(int_length - 4)
                    If strtype = "dzin" Then
                        bl_addTime = True
                    Else
                        bl_addTime = False
                    End If
                    ' The tag is removed and the length taken again, because the code is cut from
                    ' the new end of the string.
                    strtemp = strtemp.Remove(int_length - 4, 4)
                    int_length = strtemp.Length

                    If bl_addTime Then
                        ' Everything up to End SyncLock, replies and Writeonbox calls included,
                        ' runs under RequestLock, so one worker handles a command at a time.
                        ' Writeonbox uses Invoke, so a worker holding the lock also waits for the
                        ' UI thread to finish the box update.
                        SyncLock (RequestLock)
                            ' The last two characters become the command code, and non-numeric
                            ' text throws into the Catch. Codes 1 to 12 are handled below; any
                            ' other number writes no reply.
                            int_oscillator = CType(strtemp.Substring(int_length - 2), Integer)
                            strtemp = strtemp.Remove(int_length - 2, 2)

                            ' Code 1, body "password,PCName". The PC name is everything after the
                            ' first comma. On success logonn must return text starting with YES,
                            ' then a comma and an integer. That integer is stored as the starting
                            ' time for this password on this PC.
                            If int_oscillator = 1 Then
                                'A client computer with a valid client number is requesting to logon with the
                                'password specified in phrase
                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                strPCName = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strtemp2 = (myclsMDBConn.logonn(strpswd, strPCName))
                                ' The first three characters are compared case-insensitively, so
                                ' "yes" and "YES" both pass. A logonn result under three
                                ' characters would throw here.
                                If UCase(strtemp2.Substring(0, 3)) = "YES" Then
                                    'Correct password entered
                                    ActionSuccess = myclsMDBConn.AddTime(strpswd, 0)
                                    ' Passing -1 marks the PC busy. The logoff branches pass 0 to
                                    ' free it again for other clients.
                                    myclsMDBConn.MakePCBusy(strPCName, -1)
                                    myclsMDBConn.UploadtimeInTemp(strpswd, CType(strtemp2.Substring(strtemp2.IndexOf(",") + 1), Integer), strPCName)
                                End If
                                ' The client receives logonn's own text on success and "No,0"
                                ' otherwise.
                                If ActionSuccess Then
                                    myWriter.Write(strtemp2)
                                Else
                                    myWriter.Write("No,0")
                                End If
                                Exit Do
                            ElseIf int_oscillator = 2 Then
                                'This phrase checks if the password is valid so that the client application can add time at any user-
                                'specified rate depending on their needs
                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' Code 2, body "password,PCName,time". Each step cuts off the
                                ' front field, so the PC name ends at the second comma. The
                                ' remaining text must be a whole integer or the CType throws.
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                int_redundantMin = CType(strtemp.Substring(strtemp.IndexOf(",") + 1), Integer)
                                ' The reported time is stored before any check, so usage is kept
                                ' even when the reply tells the client to log off. The checks then
                                ' run in a fixed order. Pending time from CheckAddTime wins, then
                                ' a logged-off account, then a password no longer tied to this PC.
                                ' Only when none applies does the client hear "DontAddtime,XX".
                                myclsMDBConn.UploadtimeInTemp(strpswd, int_redundantMin, strPCName)
                                'The clientapplication needs to know if the password is correct so that it can start
                                'posting the used time
                                If Not (myclsMDBConn.CheckAddTime(strpswd) = False) Then
                                    ' CheckAddTime is called again for the reply text, so its
                                    ' value is read from the database twice.
                                    strtemp5 = "Addtime," & myclsMDBConn.CheckAddTime(strpswd)
                                    myWriter.Write(strtemp5)
                                ElseIf myclsMDBConn.CheckIFAcctISLoggedOff(strpswd) = 1 Then
                                    myWriter.Write("LLogoff,LLogoff")
                                ElseIf myclsMDBConn.checkifPSWDandPCNameCoexistPrepaid(strpswd, strPCName) = False Then
                                    myWriter.Write("LLogoff,LLogoff")
                                Else

                                    ' No time to add yet, return "DontAddtime,XX"
                                    myWriter.Write("DontAddtime,XX")

                                    ' A heartbeat with nothing to change marks the PC busy again,
                                    ' keeping the PC table in step with a client that is still
                                    ' reporting.
                                    myclsMDBConn.MakePCBusy(strPCName, -1)
                                End If

                                Exit Do

                            ElseIf int_oscillator = 3 Then
                                'The client is logging off

                                'Get rid of the NOAH string at the end of the byte stream
                                strtemp = strtemp.Remove(strtemp.Length - 1, 1)

                                'Get rid of the password part of the byte stream
                                strpswd = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                ' Code 3. After the last character is dropped, the password is
                                ' everything after the first comma. AddTime is called with 0 and
                                ' no reply is written, so the client sees only the connection
                                ' close.
                                ActionSuccess = myclsMDBConn.AddTime(strpswd, 0)

                                Exit Do

                            ElseIf int_oscillator = 4 Then

                                'Used to update the 'Used' field in the database for Prepaid PC's
                                strtemp = strtemp
                                ' Code 4, body "PCName,password,time". It stores the final time,
                                ' frees the PC with 0, then marks the account logged off in the
                                ' database, in that order and without any reply.
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))

                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                int_redundantMin = CType(strtemp.Substring(strtemp.IndexOf(",") + 1), Integer)

                                myclsMDBConn.UploadtimeInTemp(strpswd, int_redundantMin, strPCName)

                                'Uploading pc is now available for other clients
                                myclsMDBConn.MakePCBusy(strPCName, 0)

                                'Setting the timestart and timestop for the triggered-off account not equal!
                                myclsMDBConn.Loggoffindatabase(strpswd, strPCName)
                                Exit Do
                            ElseIf int_oscillator = 5 Then

                                'Debtor login
                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' Code 5, debtor login with body "password,PCName,...". The PC
                                ' name is cut at the next comma, so the body needs a third field.
                                ' Without it IndexOf gives -1 and Substring throws.
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' logonnDebtor's result becomes the start of the reply and also
                                ' supplies the time and byte values shown on the box.
                                strtemp2 = (myclsMDBConn.logonnDebtor(strpswd, strPCName))
                                If UCase(strtemp2.Substring(0, 3)) = "YES" Then
                                    'Correct password entered
                                    ActionSuccess = myclsMDBConn.SetLoggedOffInTempDebtor(strpswd, 0)
                                    ' The client's address is the RemoteEndPoint text before its
                                    ' first colon, which drops the port. It is stored together
                                    ' with the busy mark.
                                    myclsMDBConn.MakePCBusyB(strPCName, -1, clientSocket.RemoteEndPoint.ToString.Substring(0, clientSocket.RemoteEndPoint.ToString.IndexOf(":")))

                                End If
                                ' On success the reply is logonnDebtor's text followed by the
                                ' price structure, first-period and fixed-rate values, discount
                                ' seconds and twelve rate values. The option B values, the
                                ' currency and the three download limits come after, all
                                ' comma-separated. Clients read these by position, so the order
                                ' must stay the same.
                                If ActionSuccess Then
                                    ' getDownloadLimit must return at least three items: free
                                    ' megabytes, block minutes and the penalty charge. They are
                                    ' kept in shared globals as well as sent.
                                    strdownloadlimit = myclsMDBConn.getDownloadLimit()
                                    strAllowedfreedownloadMB = strdownloadlimit(0)
                                    strAllowedfreedownloadBlockMin = strdownloadlimit(1)
                                    ' The penalty is normalised to two decimals, so 2.5 is sent as
                                    ' "2.50".
                                    strPenaltyChargeforExceeding = Format(CType(strdownloadlimit(2), Double), "#0.00")
                                    strtemp2 = strtemp2 & "," & str_Pricestructuretype
                                    strtemp2 = strtemp2 & "," & dbl_firstMin
                                    strtemp2 = strtemp2 & "," & dbl_firstCost
                                    strtemp2 = strtemp2 & "," & dbl_fixedratecost
                                    strtemp2 = strtemp2 & "," & dbl_fixedratemin
                                    strtemp2 = strtemp2 & "," & dbldiscountSec
                                    ' The twelve rate globals go out in fixed pairs, r1A and r1B
                                    ' first through r6A and r6B last.
                                    strtemp2 = strtemp2 & "," & gdbl_r1A & "," & gdbl_r1B & "," & gdbl_r2A & "," & gdbl_r2B & "," & gdbl_r3A & "," & gdbl_r3B & "," & gdbl_r4A & "," & gdbl_r4B & "," & gdbl_r5A & "," & gdbl_r5B & "," & gdbl_r6A & "," & gdbl_r6B
                                    strtemp2 = strtemp2 & "," & g_optBFixedCost
                                    strtemp2 = strtemp2 & "," & g_optBfixedMin
                                    strtemp2 = strtemp2 & "," & g_optBDiscountSeconds
                                    strtemp2 = strtemp2 & "," & g_str_currency
                                    strtemp2 = strtemp2 & "," & strAllowedfreedownloadMB
                                    strtemp2 = strtemp2 & "," & strAllowedfreedownloadBlockMin
                                    strtemp2 = strtemp2 & "," & strPenaltyChargeforExceeding

                                    ' The reply goes out before the box is updated.
                                    myWriter.Write(strtemp2)

                                    'Get # bytes uploaded and downloaded
                                    strtemp3 = strtemp2.Substring(strtemp2.IndexOf(",") + 1)
                                    ' The second and third comma fields of the reply come from
                                    ' logonnDebtor's result and are the time and byte values. With
                                    ' a result of "YES,120,5000000,..." the box gets 120 and
                                    ' 5000000.
                                    int_redundantMin = CType(strtemp3.Substring(0, strtemp3.IndexOf(",")), Integer)


                                    strtemp3 = strtemp3.Substring(strtemp3.IndexOf(",") + 1)
                                    dblBytes = CType(strtemp3.Substring(0, strtemp3.IndexOf(",")), Double)

                                    ' Source 1 boxes show cost lines unless the price structure
                                    ' type is "1". The costs passed here are zero at login.
                                    Writeonbox(strPCName, int_redundantMin, dblBytes, "PSWD:" & strpswd, Color.SteelBlue, 1, strpswd, 0, 0)
                                Else
                                    myWriter.Write("No,0")
                                End If
                                Exit Do
                            ElseIf int_oscillator = 6 Then
                                'Updates strSystemTime in tabletemp and displays on box
                                'and requests if account has expired and advises the client to log off
                                'accordingly
                                'Also stores incoming cost and expenses on tabletemp


                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' Code 6, debtor heartbeat with body
                                ' "password,PCName,time,bytes,bwPages,colourPages,cost,MBCost,...".
                                ' Each value is cut off in turn. MBCost is read up to a following
                                ' comma, so the client must send at least one more field after it.
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                int_redundantMin = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                dblBytes = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                int_bwPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                int_colourPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                dblCost = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                dblMBCost = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)
                                ' Bytes are rounded to two decimals through Format for display
                                ' only. UploadtimeInTempDebtors receives the unrounded value.
                                Writeonbox(strPCName, int_redundantMin, CType(Format(dblBytes, "#0.00"), Double), "PSWD:" & strpswd, Color.SteelBlue, 1, strpswd, dblCost, dblMBCost)
                                ' Usage and costs are saved before the logoff checks, so the last
                                ' report is kept even when the client is told to stop.
                                myclsMDBConn.UploadtimeInTempDebtors(strpswd, int_redundantMin, dblCost, strPCName, dblBytes, int_colourPages, int_bwPages, dblMBCost)

                                ' Unlike code 2 there is no Addtime answer here. The client hears
                                ' "LLogoff,LLogoff" when the account is logged off or no longer
                                ' tied to this PC. Otherwise it hears "DontAddtime,XX" and the PC
                                ' is marked busy again.
                                If myclsMDBConn.CheckIFAcctISLoggedOffDebtor(strpswd) = 1 Then
                                    myWriter.Write("LLogoff,LLogoff")
                                ElseIf myclsMDBConn.checkifPSWDandPCNameCoexistDebtor(strpswd, strPCName) = False Then
                                    myWriter.Write("LLogoff,LLogoff")
                                Else

                                    ' No time to add yet, return "DontAddtime,XX"
                                    myWriter.Write("DontAddtime,XX")

                                    myclsMDBConn.MakePCBusy(strPCName, -1)
                                End If

                                Exit Do

                            ElseIf int_oscillator = 7 Then
                                'Debtor logff
                                strtemp = strtemp
                                ' Code 7, debtor logoff with body
                                ' "PCName,password,time,bytes,bwPages,colourPages,cost,MBCost,...".
                                ' As in code 6, MBCost needs a field after it.
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' The logged-off state is read before LoggoffinDbaseDebtor runs,
                                ' so it tells whether the account was already logged off before
                                ' this message. Moving it below that call would change which box
                                ' text is chosen.
                                int_loggedOff = myclsMDBConn.CheckIFAcctISLoggedOffDebtor(strpswd)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                int_redundantMin = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                dblBytes = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)

                                int_bwPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                int_colourPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)

                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                dblCost = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)

                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                dblMBCost = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)

                                ' Final usage is saved, then the PC is freed and the account
                                ' closed. No reply is written.
                                myclsMDBConn.UploadtimeInTempDebtors(strpswd, int_redundantMin, dblCost, strPCName, dblBytes, int_colourPages, int_bwPages, dblMBCost)

                                'Uploading pc is now available for other clients
                                myclsMDBConn.MakePCBusy(strPCName, 0)

                                'Setting the timestart and timestop for the triggered-off account not equal!
                                myclsMDBConn.LoggoffinDbaseDebtor(strPCName, strpswd)


                                ' For an account that was still logged on, a time of 0 shows
                                ' "Denyd Disclmr" in black with no bytes, and any other time a red
                                ' "L-off:" box. For an account already logged off, the box turns
                                ' red only if the debtor account still exists. Otherwise
                                ' Writeonbox2 resets it to the bare PC name in black.
                                If int_loggedOff = 0 Then
                                    If int_redundantMin = 0 Then
                                        Writeonbox(strPCName, int_redundantMin, 0, "Denyd Disclmr", Color.Black, 1, strpswd, dblCost, dblMBCost)
                                    Else
                                        Writeonbox(strPCName, int_redundantMin, dblBytes, "L-off:" & strpswd, Color.Red, 1, strpswd, dblCost, dblMBCost)
                                    End If
                                Else
                                    If myclsMDBConn.CheckifDebtorAcctExists(strpswd) Then
                                        Writeonbox(strPCName, int_redundantMin, dblBytes, "L-off:" & strpswd, Color.Red, 1, strpswd, dblCost, dblMBCost)
                                    Else
                                        Writeonbox2(strPCName, Color.Black)
                                    End If
                                End If
                                Exit Do

                            ElseIf int_oscillator = 8 Then
                                'Contract login

                                strIDD = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' Code 8, contract login with body "ID,password,PCName". The PC
                                ' name is everything after the second comma.
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                strpswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                strPCName = strtemp.Substring(strtemp.IndexOf(",") + 1)

                                ' logonnContract runs before the PC check, but an unknown PC name
                                ' still gets only "NoPC,0".
                                strtemp2 = (myclsMDBConn.logonnContract(strpswd, strIDD))
                                If myclsMDBConn.checkifPCExistsInTblPCS(strPCName) = False Then
                                    myWriter.Write("NoPC,0")
                                    Exit Do
                                ElseIf UCase(strtemp2.Substring(0, 3)) = "YES" Then

                                    'Correct username and password entered
                                    ActionSuccess = (myclsMDBConn.TransferAddSecUpdatePCName(strPCName, strIDD))

                                    ' As in code 5, the client address without its port is stored
                                    ' with the busy mark.
                                    myclsMDBConn.MakePCBusyB(strPCName, -1, clientSocket.RemoteEndPoint.ToString.Substring(0, clientSocket.RemoteEndPoint.ToString.IndexOf(":")))
                                End If

                                ' On success a usage row is added for this contract, PC, shift and
                                ' employee before any reply. getDSSecContrID4romtblContractNames
                                ' is queried once per argument and must return at least one row.
                                ' An empty result throws here and the client gets no reply.
                                If ActionSuccess Then

                                    'Make datarow for the period of usage of the given PC by the given contract in tblcontractpcuse
                                    myclsMDBConn.InsertinTblContractPCUse(myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(1), myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(0), int_ShiftID, g_str_employee, strPCName, strIDD, myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(0), myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(2), myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(2))

                                    ' The reply is logonnContract's text with four zero fields
                                    ' appended.
                                    myWriter.Write(strtemp2 & ",0,0,0,0")
                                    ' The logon text is split by position: second field seconds,
                                    ' third field bytes, and everything after the third comma the
                                    ' contract flag. With "YES,3600,2000000,1" the box gets 3600,
                                    ' 2000000 bytes and source 2. With flag "0" it gets source 3
                                    ' and 0 bytes. Any other flag text leaves the box unchanged.
                                    strtemp2 = strtemp2.Substring(strtemp2.IndexOf(",") + 1)
                                    strContractSeconds = strtemp2.Substring(0, strtemp2.IndexOf(","))
                                    strtemp2 = strtemp2.Substring(strtemp2.IndexOf(",") + 1)
                                    strContractBytes = strtemp2.Substring(0, strtemp2.IndexOf(","))
                                    strtemp4 = strtemp2.Substring(strtemp2.IndexOf(",") + 1)
                                    If strtemp4 = "0" Then

                                        'Simulate downloading with EvlaTra's own counters for contracts only
                                        Writeonbox(strPCName, CType(strContractSeconds, Integer), 0, "Con:" & strIDD, Color.SteelBlue, 3, strIDD, 0, 0)
                                    ElseIf strtemp4 = "1" Then
                                        Writeonbox(strPCName, CType(strContractSeconds, Integer), CType(strContractBytes, Double), "Con:" & strIDD, Color.SteelBlue, 2, strIDD, 0, 0)
                                    End If

                                Else
                                    ' A failed logon replies "Exp,No" when the text starts with
                                    ' Exp in any case, and "Wrg,No" otherwise, since both later
                                    ' branches write the same reply. The nine-character comparison
                                    ' throws on a shorter text, which ends the request without a
                                    ' reply.
                                    If UCase(strtemp2.Substring(0, 3)) = UCase("Exp") Then
                                        myWriter.Write("Exp,No")
                                    ElseIf UCase(strtemp2.Substring(0, 9)) = UCase("WrongPSWD") Then
                                        myWriter.Write("Wrg,No")
                                    Else
                                        myWriter.Write("Wrg,No")
                                    End If
                                End If
                                Exit Do

                            ElseIf int_oscillator = 9 Then
                                'A contract has just come online, continue uploading time

                                strIDD = strtemp.Substring(0, strtemp.IndexOf(","))
                                ' Code 9, contract heartbeat with body
                                ' "ID,PCName,time,bytes,bwPages,colourPages,flag". The flag is
                                ' everything left after the sixth comma and must be exactly "1" or
                                ' "0" to be recorded.
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                int_redundantMin = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                dblContractBytes = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                int_bwPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                int_colourPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strtemp4 = strtemp

                                ' Usage is recorded only while the database still ties this
                                ' contract to this PC. Flag "1" stores time and bytes, and flag
                                ' "0" uses the UnlimitedMB variants. Both update the newest usage
                                ' row, which getTopIDforGivenContractID finds from the contract
                                ' key in column 1.
                                If myclsMDBConn.checkifUsernameandPCNameCoexistContract(strIDD, strPCName) = True Then
                                    'True login is done
                                    If strtemp4 = "1" Then
                                        myclsMDBConn.UploadtimeInContract(strIDD, int_redundantMin, dblContractBytes, strPCName)
                                        myclsMDBConn.UpdateinTblContractPCUse(myclsMDBConn.getTopIDforGivenContractID(myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(1)), int_redundantMin, dblContractBytes, int_colourPages, int_bwPages)

                                    ElseIf strtemp4 = "0" Then
                                        myclsMDBConn.UploadtimeInContractUnlimitedMB(strIDD, int_redundantMin, strPCName)
                                        myclsMDBConn.UpdateinTblContractPCUseUnlimitedMB(myclsMDBConn.getTopIDforGivenContractID(myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(1)), int_redundantMin, dblContractBytes, int_colourPages, int_bwPages)
                                    End If
                                    If strtemp4 = "0" Then
                                        Writeonbox(strPCName, int_redundantMin, dblContractBytes, "Con:" & strIDD, Color.SteelBlue, 3, strIDD, 0, 0)
                                    ElseIf strtemp4 = "1" Then
                                        Writeonbox(strPCName, int_redundantMin, dblContractBytes, "Con:" & strIDD, Color.SteelBlue, 2, strIDD, 0, 0)
                                    End If

                                    ' CheckAddTimeContract must return at least two values. Val
                                    ' reads empty or non-numeric text as 0, so "600" and "" sum to
                                    ' 600 and the client receives "Addtime,600,".
                                    strongoingtimes = CType(myclsMDBConn.CheckAddTimeContract(strIDD), String())

                                    ' Added time is written to the usage row before the reply, so
                                    ' both agree. Otherwise a logged-off contract gets
                                    ' "LLogoff,LLogoff", and any other case gets "DontAddtime,XX"
                                    ' with the PC marked busy again.
                                    If (Val(strongoingtimes(0)) + Val(strongoingtimes(1))) <> 0 Then

                                        strtemp5 = "Addtime," & strongoingtimes(0) & "," & strongoingtimes(1)
                                        myclsMDBConn.UpdateAddtimeinTblContractPCUse(myclsMDBConn.getTopIDforGivenContractID(myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(1)), strongoingtimes(0), strongoingtimes(1))
                                        myWriter.Write(strtemp5)
                                    ElseIf myclsMDBConn.CheckIFAcctISLoggedOffContract(strIDD) = 1 Then
                                        myWriter.Write("LLogoff,LLogoff")
                                    Else

                                        ' No time to add yet, return "DontAddtime,XX"
                                        myWriter.Write("DontAddtime,XX")

                                        myclsMDBConn.MakePCBusy(strPCName, -1)
                                    End If
                                Else
                                    ' Reached only when the contract is not tied to this PC. The
                                    ' test is repeated against the database, and when it still
                                    ' fails the client is told to log off and the box turns black
                                    ' with "Con-off:".
                                    If Not (myclsMDBConn.checkifUsernameandPCNameCoexistContract(strIDD, strPCName)) Then

                                        myWriter.Write("LLogoff,LLogoff")
                                        Writeonbox(strPCName, int_redundantMin, dblBytes, "Con-off:" & strIDD, Color.Black, 2, strIDD, 0, 0)
                                    End If
                                End If
                                Exit Do
                            ElseIf int_oscillator = 10 Then
                                'Store type of contract: either 5 hours or unlimited

                                strtemp = strtemp
                                ' Code 10, body "PCName,ID,flag,...". The flag is read up to a
                                ' following comma, so a trailing field is required. Flag "1" calls
                                ' AddTimeContract and "0" the UnlimitedMB variant, each with zero
                                ' amounts, and no reply is written.
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strIDD = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Substring(strtemp.IndexOf(",") + 1)
                                strtemp4 = strtemp.Substring(0, strtemp.IndexOf(","))

                                If strtemp4 = "1" Then
                                    ActionSuccess = myclsMDBConn.AddTimeContract(strIDD, 0, 0)
                                ElseIf strtemp4 = "0" Then
                                    ActionSuccess = myclsMDBConn.AddTimeContractUnlimitedMB(strIDD, 0)
                                End If
                                Exit Do
                            ElseIf int_oscillator = 11 Then
                                'Used to update the 'Used' field in the database for Contracts
                                strtemp = strtemp
                                ' Code 11, contract logoff with body
                                ' "PCName,ID,time,bytes,bwPages,colourPages,flag". The layout
                                ' matches code 9 except that the PC name comes first.
                                strPCName = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                strIDD = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                int_redundantMin = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                dblContractBytes = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Double)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                int_bwPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                int_colourPages = CType(strtemp.Substring(0, strtemp.IndexOf(",")), Integer)
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                strtemp4 = strtemp

                                ' For a contract still tied to this PC, the steps run in order:
                                ' store final usage, free the PC with 0, log the contract off,
                                ' update the usage row. The box then turns black with "Con-off:".
                                ' No reply is written. A contract not tied to the PC falls through
                                ' to the final Exit Do with nothing changed.
                                If myclsMDBConn.checkifUsernameandPCNameCoexistContract(strIDD, strPCName) = True Then

                                    If strtemp4 = "1" Then
                                        myclsMDBConn.UploadtimeInContract(strIDD, int_redundantMin, dblContractBytes, strPCName)
                                        myclsMDBConn.MakePCBusy(strPCName, 0)

                                        'Setting the timestart and timestop for the triggered-off account not equal!
                                        myclsMDBConn.LoggoffindatabaseContract(strIDD, strPCName)
                                        myclsMDBConn.UpdateinTblContractPCUse(myclsMDBConn.getTopIDforGivenContractID(myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(1)), int_redundantMin, dblContractBytes, int_colourPages, int_bwPages)
                                    ElseIf strtemp4 = "0" Then
                                        myclsMDBConn.UploadtimeInContractUnlimitedMB(strIDD, int_redundantMin, strPCName)
                                        myclsMDBConn.MakePCBusy(strPCName, 0)

                                        'Setting the timestart and timestop for the triggered-off account not equal!
                                        myclsMDBConn.LoggoffindatabaseContract(strIDD, strPCName)
                                        myclsMDBConn.UpdateinTblContractPCUseUnlimitedMB(myclsMDBConn.getTopIDforGivenContractID(myclsMDBConn.getDSSecContrID4romtblContractNames(strIDD).Rows(0)(1)), int_redundantMin, dblContractBytes, int_colourPages, int_bwPages)
                                    End If
                                    If strtemp4 = "0" Then
                                        Writeonbox(strPCName, int_redundantMin, dblContractBytes, "Con-off:" & strIDD, Color.Black, 3, strIDD, 0, 0)
                                    ElseIf strtemp4 = "1" Then
                                        Writeonbox(strPCName, int_redundantMin, dblContractBytes, "Con-off:" & strIDD, Color.Black, 2, strIDD, 0, 0)
                                    End If
                                    Exit Do
                                End If
                            ElseIf int_oscillator = 12 Then
                                'Change Normal (contract) password
                                strtemp = strtemp
                                ' Code 12, body "ID,oldPassword,newPassword". The new password is
                                ' everything after the second comma, so it may contain commas
                                ' while the ID and old password may not.
                                strIDD = strtemp.Substring(0, strtemp.IndexOf(","))
                                strtemp = strtemp.Remove(0, strtemp.IndexOf(",") + 1)
                                strOldPswd = strtemp.Substring(0, strtemp.IndexOf(","))
                                strnewpswd = strtemp.Substring(strtemp.IndexOf(",") + 1)

                                ' Replies are short codes ending in a comma: "2," for an unknown
                                ' username and "3," for a wrong old password. ChangePswd then
                                ' gives "1," on success and "4," on failure. The checks run in
                                ' that order and stop at the first failure.
                                blnResult = myclsMDBConn.CheckifUsernameexists(strIDD)
                                If blnResult = False Then
                                    myWriter.Write("2,")
                                    Exit Do
                                End If

                                blnResult = myclsMDBConn.CheckIFOldPswdisCorrect(strIDD, strOldPswd)
                                If blnResult = False Then
                                    myWriter.Write("3,")
                                    Exit Do
                                End If

                                blnResult = myclsMDBConn.ChangePswd(strIDD, strnewpswd)
                                If blnResult Then
                                    myWriter.Write("1,")
                                Else
                                    myWriter.Write("4,")
                                End If
                                Exit Do
                            End If
                        End SyncLock
                    End If
                    ' Leaves the one-message block on every path that has not already done so,
                    ' unknown tags and codes included.
                    Exit Do
                Loop
                ' Taken under the same lock Timer1_Tick uses when it raises the count.
                SyncLock (ActiveThreadsLock)
                    ActiveThreads = ActiveThreads - 1
                End SyncLock
                ' Writer, reader, stream and socket are closed after the reply, which ends the
                ' client's connection.
                myWriter.Close()
                reader.Close()
                iNetworkS.Close()
                clientSocket.Close()
            Catch
                ' Any of these objects may still be Nothing or already closed, depending on where
                ' the failure happened, so errors here are ignored.
                Try
                    myWriter.Close()
                    reader.Close()
                    iNetworkS.Close()
                    clientSocket.Close()
                Catch
                End Try
                ' While the server runs, the thread goes back to AcceptSocket for a new
                ' connection. Once MDIForm_close has set StopListener it falls through and ends.
                If Not StopListener Then Continue Do
            End Try
            ' After one served connection the thread ends.
            Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Polls the listener without blocking and starts at most one new worker per tick when a
    ''' connection is waiting. The timer is switched off while the thread starts and switched on
    ''' again afterwards.
    ''' </summary>
    Protected Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Checks if there are any incoming calls
        If Listener.Pending() = False Then Exit Sub ' No incoming calls at this time
        Timer1.Enabled = False

        ' Start a new AsyncListener thread.
        Dim myThreadDelegate As New System.Threading.ThreadStart(AddressOf ProcessRequest)
        Dim myThread As New System.Threading.Thread(myThreadDelegate)
        ' Each worker runs ProcessRequest with its own locals. Only the listener, the locks, the
        ' counters and the shared globals are common to all workers.
        myThread.Start()
        SyncLock (ActiveThreadsLock)
            ActiveThreads = ActiveThreads + 1
        End SyncLock

        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' End stops the process at once, so MDIForm_close and its listener shutdown do not run.
    ''' </summary>
    Private Sub itmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles itmClose.Click
        End        'terminates application
    End Sub

    ''' <summary>
    ''' StopListener is set before Listener.Stop. Workers blocked in AcceptSocket then fail, see the
    ''' flag and end instead of looping. When the login form is hidden the whole process ends. When
    ''' proceedtoEndshift has shown it again, only this window is disposed. A missing mycaller
    ''' throws and also ends the process.
    ''' </summary>
    Private Sub MDIForm_close(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Try
            StopListener = True
            Listener.Stop()
            If Not mycaller.Visible Then End 'terminates application, unless the shift ended and the login shows again
            Me.Dispose()
        Catch
            End        'terminates application
        End Try

    End Sub

    ''' <summary>
    ''' Maps the RegistryHive value to the matching Registry root, opens the subkey writable,
    ''' creates it when absent and sets the value. Any exception on the way is reported as False
    ''' instead of being thrown to the caller.
    ''' </summary>
    Public Function WriteToRegistry( _
    ByVal ParentKeyHive As RegistryHive, _
    ByVal SubKeyName As String, _
    ByVal ValueName As String, _
    ByVal Value As Object) As Boolean   'function returns True if successful

        Try
            'get the correct registry hive
            Dim HiveKey As RegistryKey
            Select Case ParentKeyHive
                Case RegistryHive.ClassesRoot
                    HiveKey = Registry.ClassesRoot
                Case RegistryHive.CurrentConfig
                    HiveKey = Registry.CurrentConfig
                Case RegistryHive.CurrentUser
                    HiveKey = Registry.CurrentUser
                Case RegistryHive.DynData
                    HiveKey = Registry.DynData
                Case RegistryHive.LocalMachine
                    HiveKey = Registry.LocalMachine
                Case RegistryHive.PerformanceData
                    HiveKey = Registry.PerformanceData
                Case RegistryHive.Users
                    HiveKey = Registry.Users
            End Select

            'open the sub key as writable
            Dim RegKey As RegistryKey = HiveKey.OpenSubKey(SubKeyName, True)

            'if the subkey doesn't exist, create it
            If RegKey Is Nothing Then
                ' CreateSubKey returns the new key already open for writing, so SetValue works on
                ' either path.
                RegKey = HiveKey.CreateSubKey(SubKeyName)
            End If

            'write the new value
            RegKey.SetValue(ValueName, Value)

            'return success
            Return True

        Catch ex As Exception

            'return failure
            Return False

        End Try
    End Function
    ''' <summary>
    ''' Sends a one-shot log-off command to the client at the given address and port. A failed
    ''' Connect is ignored; GetStream then throws on the unconnected client, and the second Catch
    ''' only closes it. A client that cannot be reached is skipped silently.
    ''' </summary>
    Public Sub LogOffClient(ByVal str_ipno As String, ByVal portNo As String)
        Dim mytcpclient As New System.Net.Sockets.TcpClient
        Try
            mytcpclient.Connect(str_ipno, CInt(portNo))
        Catch
        End Try
        Try
            Dim iNetworkStream As System.Net.Sockets.NetworkStream = mytcpclient.GetStream
            Dim myownstring As String
            Dim myWriter As New System.IO.BinaryWriter(iNetworkStream)
            ' Uses the same layout the server parses from clients: command text, a two-digit code
            ' and a four-character suffix, written length-prefixed by BinaryWriter.
            myownstring = "LogOff01noah"
            myWriter.Write((myownstring))
            myWriter.Close()
            iNetworkStream.Close()
            mytcpclient.Close()
        Catch
            mytcpclient.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Updates the status box assigned to a PC. Calls from worker threads are forwarded to the UI
    ''' thread with Invoke, which waits until the update is done. getCmndBox maps the PC name to one
    ''' of twenty button names, btn11 to btn45. Any other name, or an intSource other than 1, 2 or
    ''' 3, leaves the grid unchanged. Errors are ignored, so a failed box update does not stop
    ''' request handling.
    ''' </summary>
    Public Sub Writeonbox(ByVal strPCName As String, ByVal intusedTime As Integer, ByVal dblBytes As Double, ByVal strType As String, ByVal strColour As System.Drawing.Color, ByVal intSource As Integer, ByVal strPSWDD As String, ByVal dbl_Cost As Double, ByVal dbl_MBCost As Double)
        Dim cmdstring As String
        Try
            If Me.InvokeRequired Then
                ' The lambda calls this method again on the UI thread, where InvokeRequired is
                ' False and the real update runs.
                Me.Invoke(New MethodInvoker(Sub() Writeonbox(strPCName, intusedTime, dblBytes, strType, strColour, intSource, strPSWDD, dbl_Cost, dbl_MBCost)))
                Exit Sub
            End If
            Dim clsmcachebox As New clsMDBConn
            ' A fresh database helper per call, because the call may arrive from any worker.
            cmdstring = clsmcachebox.getCmndBox(strPCName)

            Select Case cmdstring
                Case "btn11"
                    If intSource = 1 Then
                        ' Source 1 shows cost lines unless the price structure type is "1". Bytes
                        ' are divided by 1,000,000 and shown with one decimal. With dblBytes
                        ' 2,500,000, dbl_Cost 3.5 and dbl_MBCost 1.25 the lines read "/R 3.50",
                        ' "2.5 MB/R 1.25" and "Total: R 4.75".
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn11.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn11.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn11.BackColor = strColour
                    ElseIf intSource = 2 Then
                        ' Source 2 shows time and megabytes without costs. Source 3 on the next
                        ' branch adds the "Used:" prefix to the megabyte line.
                        frm1.btn11.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn11.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn11.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn11.BackColor = strColour
                    End If

                ' Every further case repeats the btn11 layout for its own button, so a change to
                ' the box text must be made in all twenty cases.
                Case "btn12"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn12.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn12.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn12.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn12.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn12.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn12.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn12.BackColor = strColour
                    End If
                Case "btn13"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn13.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn13.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn13.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn13.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn13.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn13.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn13.BackColor = strColour
                    End If
                Case "btn14"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn14.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn14.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn14.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn14.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn14.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn14.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn14.BackColor = strColour
                    End If
                Case "btn15"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn15.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn15.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn15.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn15.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn15.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn15.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn15.BackColor = strColour
                    End If
                Case "btn21"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn21.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn21.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn21.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn21.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn21.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn21.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn21.BackColor = strColour
                    End If

                Case "btn22"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn22.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn22.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn22.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn22.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn22.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn22.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn22.BackColor = strColour
                    End If

                Case "btn23"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn23.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn23.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn23.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn23.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn23.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn23.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn23.BackColor = strColour
                    End If
                Case "btn24"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn24.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn24.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn24.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn24.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn24.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn24.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn24.BackColor = strColour
                    End If
                Case "btn25"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn25.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn25.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn25.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn25.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn25.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn25.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn25.BackColor = strColour
                    End If
                Case "btn31"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn31.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn31.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn31.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn31.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn31.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn31.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn31.BackColor = strColour
                    End If
                Case "btn32"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn32.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn32.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn32.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn32.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn32.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn32.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn32.BackColor = strColour
                    End If
                Case "btn33"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn33.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn33.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn33.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn33.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn33.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn33.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn33.BackColor = strColour
                    End If
                Case "btn34"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn34.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn34.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn34.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn34.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn34.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn34.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn34.BackColor = strColour
                    End If
                Case "btn35"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn35.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn35.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If

                        frm1.btn35.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn35.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn35.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn35.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn35.BackColor = strColour
                    End If
                Case "btn41"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn41.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn41.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn41.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn41.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn41.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn41.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn41.BackColor = strColour
                    End If
                Case "btn42"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn42.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn42.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn42.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn42.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn42.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn42.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn42.BackColor = strColour
                    End If
                Case "btn43"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn43.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn43.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn43.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn43.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn43.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn43.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn43.BackColor = strColour
                    End If
                Case "btn44"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn44.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn44.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn44.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn44.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn44.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn44.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn44.BackColor = strColour
                    End If
                Case "btn45"
                    If intSource = 1 Then
                        If str_Pricestructuretype <> "1" Then
                            frm1.btn45.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & "/R " & Format(dbl_Cost, "#0.00") & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB/R " & Format(dbl_MBCost, "#0.00") & vbLf & "Total: R " & Format(dbl_Cost + dbl_MBCost, "#0.00") & vbLf & strType
                        Else
                            frm1.btn45.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        End If
                        frm1.btn45.BackColor = strColour
                    ElseIf intSource = 2 Then
                        frm1.btn45.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn45.BackColor = strColour
                    ElseIf intSource = 3 Then
                        frm1.btn45.Text = strPCName & vbLf & myclsgeneral.hhmmssConverter(intusedTime) & vbLf & "Used: " & Format(dblBytes / 1000000, "#0.0") & " MB" & vbLf & strType
                        frm1.btn45.BackColor = strColour
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Resets a PC's box to just the PC name and the given colour. It uses the same UI-thread
    ''' forwarding and getCmndBox lookup as Writeonbox. Code 7 calls it when a debtor account no
    ''' longer exists.
    ''' </summary>
    Public Sub Writeonbox2(ByVal strPCName As String, ByVal strColour As System.Drawing.Color)
        Dim cmdstring As String
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New MethodInvoker(Sub() Writeonbox2(strPCName, strColour)))
                Exit Sub
            End If
            Dim clsmcachebox As New clsMDBConn
            cmdstring = clsmcachebox.getCmndBox(strPCName)

            ' Unknown button names are ignored, as in Writeonbox.
            Select Case cmdstring
                Case "btn11"

                    frm1.btn11.Text = strPCName
                    frm1.btn11.BackColor = strColour
                Case "btn12"

                    frm1.btn12.Text = strPCName
                    frm1.btn12.BackColor = strColour
                Case "btn13"

                    frm1.btn13.Text = strPCName
                    frm1.btn13.BackColor = strColour

                Case "btn14"

                    frm1.btn14.Text = strPCName
                    frm1.btn14.BackColor = strColour

                Case "btn15"

                    frm1.btn15.Text = strPCName
                    frm1.btn15.BackColor = strColour

                Case "btn21"

                    frm1.btn21.Text = strPCName
                    frm1.btn21.BackColor = strColour


                Case "btn22"

                    frm1.btn22.Text = strPCName
                    frm1.btn22.BackColor = strColour

                Case "btn23"

                    frm1.btn23.Text = strPCName
                    frm1.btn23.BackColor = strColour

                Case "btn24"

                    frm1.btn24.Text = strPCName
                    frm1.btn24.BackColor = strColour
                Case "btn25"

                    frm1.btn25.Text = strPCName
                    frm1.btn25.BackColor = strColour
                Case "btn31"

                    frm1.btn31.Text = strPCName
                    frm1.btn31.BackColor = strColour
                Case "btn32"
                    frm1.btn32.Text = strPCName
                    frm1.btn32.BackColor = strColour
                Case "btn33"

                    frm1.btn33.Text = strPCName
                    frm1.btn33.BackColor = strColour


                Case "btn34"

                    frm1.btn34.Text = strPCName
                    frm1.btn34.BackColor = strColour
                Case "btn35"
                    frm1.btn35.Text = strPCName
                    frm1.btn35.BackColor = strColour
                Case "btn41"
                    frm1.btn41.Text = strPCName
                    frm1.btn41.BackColor = strColour


                Case "btn42"
                    frm1.btn42.Text = strPCName
                    frm1.btn42.BackColor = strColour

                Case "btn43"
                    frm1.btn43.Text = strPCName
                    frm1.btn43.BackColor = strColour


                Case "btn44"
                    frm1.btn44.Text = strPCName
                    frm1.btn44.BackColor = strColour

                Case "btn45"
                    frm1.btn45.Text = strPCName
                    frm1.btn45.BackColor = strColour

            End Select

        Catch
        End Try
    End Sub

    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Modal tool windows are disposed after ShowDialog returns, because a form shown with
    ''' ShowDialog is only hidden when it closes. The other menu handlers follow the same pattern.
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Try
            Dim frmToolZ As New frmAllunpaidaccts
            frmToolZ.ShowDialog()
            frmToolZ.Dispose()


        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Starts a shift after confirmation. On success the end-shift and related items appear and
    ''' frm1 is shown. int_ShiftID takes the new highest shift number, which ProcessRequest writes
    ''' into contract usage rows. On failure the menus go back to the no-shift state.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim mintresponse As Integer
        Dim MyMDBUtil As New clsMDBConn
        Dim STR_MSG As String
        STR_MSG = "Are you sure you wan't to start a new shift?"
        mintresponse = MsgBox(STR_MSG, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        ' MsgBox returns the button pressed; only Yes proceeds.
        If mintresponse = vbYes Then

            If MyMDBUtil.StartNewShift(Now, g_str_employee) Then
                MenuItem13.Visible = False
                MenuItem3.Visible = True
                MenuItem18.Visible = True
                MenuItem8.Visible = True
                int_ShiftID = MyMDBUtil.getHighestShiftNo
                frm1.Show()
                setFormCaption()
                ' Under Mono the bar of a maximized Form1 is a copy of MainMenu1, made once: make it anew
                Dim bar As Menu = CType(sender, MenuItem).GetMainMenu()
                ' Every item after the first is removed from the copied bar before MainMenu1 is
                ' merged in again, so the new visibility of the shift items appears in the copy.
                If bar IsNot MainMenu1 Then
                    While bar.MenuItems.Count > 1 : bar.MenuItems.RemoveAt(1) : End While
                    bar.MergeMenu(MainMenu1)
                End If
            Else
                MenuItem13.Visible = True
                MenuItem3.Visible = False
                setFormCaption()
            End If


        End If
    End Sub

    ''' <summary>
    ''' The global bl_Proceedtoendshift is cleared before the dialog, so the shift ends only when
    ''' frmEndShift sets it. The flag is read after the dialog has closed.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click


        bl_Proceedtoendshift = False
        Dim frmEndShift As New frmEndShift
        frmEndShift.ShowDialog()
        frmEndShift.Dispose()

        If bl_Proceedtoendshift Then proceedtoEndshift()


    End Sub
    ''' <summary>
    ''' Ends the highest-numbered shift. On success the login form is made visible before Me.Close,
    ''' because MDIForm_close ends the whole process whenever that form is hidden. Exit Sub then
    ''' skips the caption update on the closing window. On failure the end-shift item stays
    ''' available.
    ''' </summary>
    Public Sub proceedtoEndshift()

        Dim MyMDBUtil As New clsMDBConn

        If MyMDBUtil.EndShift(MyMDBUtil.getHighestShiftNo, Now, g_str_employee) Then

            MenuItem13.Visible = True
            MenuItem3.Visible = False
            MenuItem18.Visible = False
            MenuItem8.Visible = False
            mycaller.setVisible()
            Me.Close()
            Exit Sub

        Else
            MenuItem13.Visible = False
            MenuItem3.Visible = True


        End If
        setFormCaption()


    End Sub
    ''' <summary>
    ''' Closing runs MDIForm_close, which ends the process unless the login form is visible.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        Me.Close()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim frmToolZ As New frmShiftHistory
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim frmToolZ As New FrmChangeServerPSWD
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmToolZ As New frmEmployees
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim frmToolZ As New frmContractTimeCostMain
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim frmToolZ As New frmProductsandPrices
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim frmToolZ As New frmCompanyDetails
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim frmToolZ As New frmSalesSummary
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()

    End Sub

    ''' <summary>
    ''' Opens a DAO database with the old password and sets a new one. The second argument opens it
    ''' exclusively and the third keeps it writable, which changing a database password requires.
    ''' The function has no declared type, so under Option Strict Off it returns Object: True when
    ''' NewPassword raised no error.
    ''' </summary>
    Public Function ChangePassword(ByVal Database As String, ByVal NewPassword As String, ByVal OldPassword As String)

        Dim dbe As New DAO.DBEngine
        Dim db As DAO.Database

        ' Open the database with the DBEngineClass and make sure it isn't read-only
        db = dbe.OpenDatabase(Database, True, False, ";pwd=" & OldPassword)

        ' If no error opening database
        If (Err.Number = 0) Then

            ' Change the password
            db.NewPassword(OldPassword, NewPassword)

            ' Return True if password changed OK
            ChangePassword = (Err.Number = 0)

            ' Close the database
            db.Close()
        End If
    End Function

    Private Sub MenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim frmToolZ As New frmSalesDetailed2
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim frmToolZ As New frmInvoice
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim frmHelpTopic As New frmAbout()
        frmHelpTopic.ShowDialog()
        frmHelpTopic.Dispose()
        Dim myclsMDBUtil As New clsMDBConn
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim mintresponse As Integer
        Dim myclsMDBUtil As New clsMDBConn
        Dim STR_MSG As String = "Are all PC's free so that passwords can be reset without disrupting customers?"

        mintresponse = MsgBox(STR_MSG, MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If mintresponse = vbYes Then
            'resetting PSWDs and IP addresses
            myclsMDBUtil.RefreshDebtorPSWDS()
            Me.Close()


        End If
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frmToolZ As New frmTimeUtilizeByDate
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmToolZ As New frmTimeUtilizeByPC
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()

    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim frmToolZ As New frmDownloadSetting
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click

        Dim frmToolZ As New frmDownloadCoasting
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim frmToolZ As New PCUsePriceSetup
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmToolZ As New TaxInvoiceSettings
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim frmToolZ As New frmContractBalances
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub
    Public Sub minimizeMDI()
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim frmToolZ As New frmSalesGroupedbyPC
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        Dim frmnameofcomputer As New frmNameofThisComputer
        frmnameofcomputer.ShowDialog()
        frmnameofcomputer.Dispose()

    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim frmToolZ As New frmSalesDetailed2
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim frmToolZ As New frmTimeUtilizeByDate
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem23_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click

    End Sub

    Private Sub MenuItem10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

    End Sub

    Private Sub MenuItem21_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim frmToolZ As New TaxInvoiceSettings
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim frmToolZ As New frmEmployees
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem25_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim frmToolZ As New frmDownloadSetting
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Dim frmToolZ As New frmPrintMonitorSettings
        frmToolZ.ShowDialog()
        frmToolZ.Dispose()
    End Sub

    ''' <summary>
    ''' Sends the shut-down code "02" to every PC returned by getPCsForShuttingDown, using the
    ''' address in column 1 of each row.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim intResponse, i As Integer
        Dim myclsMDBConn As clsMDBConn
        Dim Str_msg As String
        Dim dttempipaddresses As New DataTable

        myclsMDBConn = New clsMDBConn
        Str_msg = "All PC's will be shut down, proceed?"
        intResponse = MsgBox(Str_msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If intResponse = vbYes Then
            ' An empty table skips the loop and sends nothing.
            dttempipaddresses = myclsMDBConn.getPCsForShuttingDown()
            For i = 0 To dttempipaddresses.Rows.Count - 1
                ' The code reaches ShutDownClient only through the shared global
                ' g_strparameterTHREAD, which is read when the thread runs. It is therefore set
                ' before every thread starts, and all threads of this loop use the same code.
                g_strparameterTHREAD = "02"
                ShutdownclientCaller(dttempipaddresses.Rows(i)(1))
            Next
        End If
    End Sub

    ''' <summary>
    ''' frmShutDownClient sets g_bl_ShutDownPCs and g_strIpNumberTHREAD when the user confirms.
    ''' Clearing the flag first means a cancelled dialog sends nothing.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        g_bl_ShutDownPCs = False
        Dim frmshutdownpc As New frmShutDownClient()
        frmshutdownpc.SetGUI("Shut down", "Shut down a specific client PC")
        frmshutdownpc.ShowDialog()
        frmshutdownpc.Dispose()
        g_strparameterTHREAD = "02"
        ' The address comes from the global the dialog filled, not from the dialog object, which
        ' is already disposed.
        If g_bl_ShutDownPCs Then ShutdownclientCaller(g_strIpNumberTHREAD)
    End Sub

    ''' <summary>
    ''' Same flow as MenuItem35_Click, with the reboot code "03".
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        g_bl_ShutDownPCs = False
        Dim frmshutdownpc As New frmShutDownClient()
        frmshutdownpc.SetGUI("Reboot", "Reboot a specific client PC")
        frmshutdownpc.ShowDialog()
        frmshutdownpc.Dispose()
        g_strparameterTHREAD = "03"
        If g_bl_ShutDownPCs Then ShutdownclientCaller(g_strIpNumberTHREAD)
    End Sub

    ''' <summary>
    ''' Same flow as MenuItem36_Click, sending the reboot code "03" to every PC.
    ''' </summary>
    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim intResponse, i As Integer
        Dim myclsMDBConn As clsMDBConn
        Dim Str_msg As String
        Dim dttempipaddresses As New DataTable

        myclsMDBConn = New clsMDBConn
        Str_msg = "All PC's will be rebooted, proceed?"
        intResponse = MsgBox(Str_msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If intResponse = vbYes Then
            dttempipaddresses = myclsMDBConn.getPCsForShuttingDown()
            For i = 0 To dttempipaddresses.Rows.Count - 1
                g_strparameterTHREAD = "03"
                ShutdownclientCaller(dttempipaddresses.Rows(i)(1))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same flow with code "01", which logs off the Windows session on the chosen PC.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        g_bl_ShutDownPCs = False
        Dim frmshutdownpc As New frmShutDownClient()
        frmshutdownpc.SetGUI("Log Off", "Log Off Windows for a specific client PC")
        frmshutdownpc.ShowDialog()
        frmshutdownpc.Dispose()
        g_strparameterTHREAD = "01"
        If g_bl_ShutDownPCs Then ShutdownclientCaller(g_strIpNumberTHREAD)
    End Sub
    ''' <summary>
    ''' Sends "Shutdown", then the current g_strparameterTHREAD code, then the four-character suffix
    ''' to the client's command port int_portno. With code "02" the text is "Shutdown" followed by
    ''' "02" and the suffix. Connection or write failures are ignored, and the client is closed
    ''' either way.
    ''' </summary>
    Public Sub ShutDownClient(ByVal strIPAddress As String)
        Dim mytcpclient As New System.Net.Sockets.TcpClient
        Try
            mytcpclient.Connect(strIPAddress, int_portno)
        Catch
        End Try
        Try
            Dim iNetworkStream As System.Net.Sockets.NetworkStream = mytcpclient.GetStream
            Dim myownstring As String
            Dim myWriter As New System.IO.BinaryWriter(iNetworkStream)
            myownstring = "Shutdown" & g_strparameterTHREAD & "noah"
            myWriter.Write(myownstring)
            myWriter.Close()
            iNetworkStream.Close()
            mytcpclient.Close()
        Catch ex As Exception
            mytcpclient.Close()

        End Try
    End Sub
    ''' <summary>
    ''' Runs ShutDownClient on a background thread, so the UI does not wait for slow or absent
    ''' clients and the thread cannot keep the process alive. Option Strict Off lets the
    ''' String-parameter method serve as the start routine, and Start passes the address through.
    ''' </summary>
    Public Sub ShutdownclientCaller(ByVal strIPAddress As String)
        trd = New Threading.Thread(AddressOf ShutDownClient)
        trd.IsBackground = True
        trd.Start(strIPAddress)
    End Sub


    ''' <summary>
    ''' Unlike the other all-PC loops, this one also stores each address in g_strIpNumberTHREAD
    ''' before starting its thread with the log-off code "01".
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Dim intResponse, i As Integer
        Dim myclsMDBConn As clsMDBConn
        Dim Str_msg As String
        Dim dttempipaddresses As New DataTable

        myclsMDBConn = New clsMDBConn
        Str_msg = "All PC's will be logged off, proceed?"
        intResponse = MsgBox(Str_msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If intResponse = vbYes Then
            dttempipaddresses = myclsMDBConn.getPCsForShuttingDown()
            For i = 0 To dttempipaddresses.Rows.Count - 1
                g_strIpNumberTHREAD = dttempipaddresses.Rows(i)(1)
                g_strparameterTHREAD = "01"
                ShutdownclientCaller(g_strIpNumberTHREAD)
            Next
        End If
    End Sub

    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Sends code "04" with the override password to one PC. The send happens only when the dialog
    ''' leaves g_bl_resetClientOverridePSWD True, with g_strIpNumberTHREAD holding the chosen
    ''' address.
    ''' </summary>
    Private Sub MenuItem44_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        g_bl_ShutDownPCs = False
        Dim frmshutdownpc As New frmChangeClientPSWD()
        frmshutdownpc.SetGUI("Change password", "Change client override password for a specific client PC")
        frmshutdownpc.ShowDialog()
        frmshutdownpc.Dispose()
        g_strparameterTHREAD = "04"
        If g_bl_resetClientOverridePSWD Then ChangeClientOverridePSWDCaller(g_strIpNumberTHREAD)
    End Sub

    ''' <summary>
    ''' Asks once for a new override password. When frmNewClientOverridePSWD confirms through
    ''' g_bl_resetClientOverridePSWD, it sends that password to every PC from getPCsForShuttingDown.
    ''' </summary>
    Private Sub MenuItem45_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        Dim i As Integer
        Dim dttempipaddresses As New DataTable
        Dim myclsMDBConn As New clsMDBConn
        g_bl_resetClientOverridePSWD = False
        Dim frmNewOverridePSWD As New frmNewClientOverridePSWD
        frmNewOverridePSWD.ShowDialog()
        frmNewOverridePSWD.Dispose()
        ' Cancelling leaves the flag False and nothing is sent.
        If g_bl_resetClientOverridePSWD = False Then Exit Sub
        dttempipaddresses = myclsMDBConn.getPCsForShuttingDown()
        For i = 0 To dttempipaddresses.Rows.Count - 1

            g_strparameterTHREAD = "04"
            ChangeClientOverridePSWDCaller(dttempipaddresses.Rows(i)(1))
        Next

    End Sub
    ''' <summary>
    ''' Same background-thread pattern as ShutdownclientCaller, here starting
    ''' ChangeClientOverridePSWD with the address.
    ''' </summary>
    Public Sub ChangeClientOverridePSWDCaller(ByVal strIPAddress As String)

        trd = New Threading.Thread(AddressOf ChangeClientOverridePSWD)
        trd.IsBackground = True
        trd.Start(strIPAddress)
    End Sub
    ''' <summary>
    ''' The message is the password from g_strClientOverridePSWD, then the code, then the
    ''' four-character suffix, so "abc" with code "04" is sent as "abc04" plus the suffix. The
    ''' variable-length part leads and the fixed-width parts trail, the same layout ProcessRequest
    ''' parses from the end. Failures are ignored as in ShutDownClient.
    ''' </summary>
    Public Sub ChangeClientOverridePSWD(ByVal strIPAddress As String)
        Dim mytcpclient As New System.Net.Sockets.TcpClient
        Try
            mytcpclient.Connect(strIPAddress, int_portno)
        Catch
        End Try
        Try
            Dim iNetworkStream As System.Net.Sockets.NetworkStream = mytcpclient.GetStream
            Dim myownstring As String
            Dim myWriter As New System.IO.BinaryWriter(iNetworkStream)
            myownstring = g_strClientOverridePSWD & g_strparameterTHREAD & "noah"
            myWriter.Write(myownstring)
            myWriter.Close()
            iNetworkStream.Close()
            mytcpclient.Close()
        Catch ex As Exception
            mytcpclient.Close()

        End Try
    End Sub
End Class
