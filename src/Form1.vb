Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Shows the client PCs as 20 boxes. Each box name is "btn" plus a two-digit key, with tens 1 to 4
''' and units 1 to 5. That key is what clsMDBConn lookups and WriteonboxLaptop use.
''' </summary>
Public Class Form1
#Region "Program Global Declarations"
    Private connection As Socket 'connection to a client
    Private readThread As Thread 'reads transferred data
    Private output As NetworkStream 'connection stream
    Private writer As BinaryWriter 'writes transferred data
    Private reader As BinaryReader 'reads transferred data
    Dim str_message As String

#End Region
    Dim toolTip1 As New ToolTip()
    Dim int_DGrowcount As Integer
    Public mycaller As MDIForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '--------------------------------------------------------------------------------------------------
    'type: Form1 click
    'thread safe: yes
    'NOTES: finds out which box was clicked and shows appropriate dialogue window given the mode in 
    '       which the rdoMode radio button is set
    Private Sub btn13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn13.Click
        ' Key "13". The steps below are repeated in every box handler, so a change to one must be
        ' copied to all of them.
        btn = btn13
        ' In the trial version every box except btn11 stops here.
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            ' Reached only for New session on a PC whose status is not "True".
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            ' The laptop dialog receives both the PC name and the box key.
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub
    ''' <summary>
    ''' Branches on the checked mode radio. Every branch first works out the PC name and the most
    ''' recent user's password for the clicked box.
    ''' </summary>
    Sub Prepayment(ByVal str_Mybutton As String)
        '--------------------------------------------------------------------------------------------------
        'type: Function
        'thread safe: Received strMybutton which a box was clicked
        'returns: nothing 
        'NOTES: handles the prepayment mode in parallel to the post payment mode
        Dim objbDatabase As New clsMDBConn
        Dim objGeneral As New ClsGeneral
        Dim strMybutton As String
        Dim response As Integer
        strMybutton = str_Mybutton
        Dim msg As String
        ' A PC name of "-1" means no PC is stored at this position.
        Dim Str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(strMybutton)
        Dim str_question As String
        Dim str_latestuser As String = objbDatabase.getPSWDTimeforMostRecentUser(Str_Pcname)
        ' The text must contain a comma, or Substring(0, -1) throws. The no-user value "-1,-1,-1"
        ' gives a password of "-1".
        Dim str_Pswd As String = str_latestuser.Substring(0, str_latestuser.IndexOf(","))
        ' This is set before any branch, so it changes in every mode, Setup included.
        g_strtempPaswd = str_Pswd 'the global  variable as declared in the main MDI

        If RdoExtendtime.Checked Then
            Dim objLoginLogOff As New frmLoginLogoff
            objLoginLogOff.setButtonNo(strMybutton)
            'let us first check whether the session is available 
            If Str_Pcname <> "-1" AndAlso str_latestuser <> "-1,-1,-1" Then
                ' A result of 0 means the account is still logged on, so the dialog opens straight
                ' away. Any other value leads to the relogin offer.
                Dim str_stat As Integer = objbDatabase.CheckIFAcctISLoggedOff(str_Pswd)
                If str_stat = 0 Then
                    objLoginLogOff.ShowDialog()
                    objLoginLogOff.Dispose()
                Else
                    msg = Str_Pcname & " - Prepaid session is logged off, do you want to permit relogin?"
                    response = MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    If response = vbYes Then
                        ' ReloginAcct runs before the dialog opens. On No, neither runs.
                        objbDatabase.ReloginAcct(str_Pswd, Str_Pcname)
                        objLoginLogOff.ShowDialog()
                        objLoginLogOff.Dispose()
                    End If
                End If
            Else
                MsgBox("Prepaid: Session is not available!", MsgBoxStyle.Critical)
            End If
        ElseIf RdoNewtime.Checked Then
            Dim objnewsession As New frmNewSession
            objnewsession.setButtonNo(strMybutton)
            'ensure that the name of the Prepay session cannot be empty
            If Str_Pcname = "" Then
                MsgBox("Prepaid: Computer name cannot be empty!", MsgBoxStyle.Critical)
                Exit Sub
            End If
            'ensure that user cannot log on more than one client using the same database account
            If objbDatabase.CheckIFPCISBusyinTblPCs(Str_Pcname) <> 0 Then
                msg = "Prepaid " & Str_Pcname & " will be logged off. Proceed?"
                response = MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If response = vbYes Then
                    ' The password is looked up again here rather than reusing str_Pswd.
                    objbDatabase.Loggoffindatabase(objbDatabase.getPSWDforMostRecentUser(Str_Pcname), Str_Pcname)
                    objnewsession.ShowDialog()
                    objnewsession.Dispose()
                End If
            Else
                ' Only 1 means the last session is logged off. Any other value is treated as still
                ' running and needs the log-off prompt first.
                If objbDatabase.checkiflastsessionisloggedoff(Str_Pcname) <> 1 Then
                    msg = "Prepaid: " & Str_Pcname & " will be logged off. Proceed?"
                    response = MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    If response = vbYes Then
                        objbDatabase.Loggoffindatabase(objbDatabase.getPSWDforMostRecentUser(Str_Pcname), Str_Pcname)
                        objnewsession.ShowDialog()
                        objnewsession.Dispose()
                    End If
                Else
                    objnewsession.ShowDialog()
                    objnewsession.Dispose()
                End If
            End If
        ElseIf RdoTransfer.Checked Then
            Dim objfrmnew As frmTransfer
            ' Or evaluates both database calls. A log-off is offered when the account is not
            ' logged off or the PC is busy; if neither holds, the transfer dialog opens directly.
            If objbDatabase.CheckIFAcctISLoggedOff(str_Pswd) <> 1 Or objbDatabase.CheckIFPCISBusyinTblPCs(Str_Pcname) <> 0 Then
                str_question = "Prepaid: " & Str_Pcname & " will be logged off before transfer. Proceed?"
                response = MsgBox(str_question, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                If response = vbYes Then
                    Dim lng_Response As Integer = objbDatabase.Loggoffindatabase(str_Pswd, Str_Pcname)
                ElseIf response = vbNo Then
                    Exit Sub
                End If
            End If
            objfrmnew = New frmTransfer
            objfrmnew.setButtonNo(strMybutton)
            objfrmnew.ShowDialog()
            objfrmnew.Dispose()
        ElseIf RdoLogOff.Checked Then
            ' Log off here changes only the database; this method does not call LogOffClient.
            str_question = "Prepaid: Are you sure you wan't to log off " & Str_Pcname & "?"

            response = MsgBox(str_question, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If response = vbYes Then
                objbDatabase.Loggoffindatabase(str_Pswd, Str_Pcname)
            End If
        ElseIf RdoSetup.Checked Then
            Dim objNameandSetup As New FrmSetup
            ' This gives FrmSetup a reference back to this form.
            objNameandSetup.mycaller7 = Me
            objNameandSetup.setButtonNo(strMybutton)
            objNameandSetup.ShowDialog()
            objNameandSetup.Dispose()
        End If
    End Sub
    Private Sub btnContracts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContracts.Click
        ' Opens the contracts dialog modally, with no box or PC passed in.
        Dim objnewContract As New frmContractsNew
        objnewContract.ShowDialog()
        objnewContract.Dispose()
    End Sub
    ''' <summary>
    ''' This sends one message and closes; nothing is returned to the caller. Every failure is
    ''' swallowed, including a port that CInt cannot convert and a host that cannot be reached.
    ''' TcpClient.Connect is synchronous, so the caller waits until the connection succeeds or
    ''' fails.
    ''' </summary>
    Public Sub LogOffClient(ByVal str_ipno As String, ByVal portNo As String)
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: accepts IPNO of the PC to be logged off as well as the portNo used to listen for server connections
        'returns: nothing 
        'NOTES: Sends a message to the appropriate Client to log off 
        Dim sendclient As New TcpClient
        Try
            sendclient.Connect(str_ipno, CInt(portNo))
        Catch
        End Try
        Try
            ' GetStream throws InvalidOperationException when Connect failed above. The Catch
            ' below absorbs it and closes the client, so nothing is sent and nothing is reported.
            Dim stream As NetworkStream = sendclient.GetStream() 'get serverstream for reading and writing
            Dim clientwriter As New BinaryWriter(stream) 'creates BinaryWriter for writing
            Dim message As String = "LogOff01noah"
            ' BinaryWriter.Write(String) sends a length prefix followed by the UTF-8 bytes, so the
            ' receiver must read it with BinaryReader.ReadString or the same framing.
            clientwriter.Write(message)
            ' Closing the BinaryWriter also closes the NetworkStream under it.
            clientwriter.Close()
            stream.Close()
            sendclient.Close()
        Catch
            sendclient.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The order of steps matters. The price structure is read first because queryandupdatedatabase
    ''' uses str_Pricestructuretype to decide whether a cost line is shown. POPULATEBOXES runs
    ''' before the query because it resets every box to its name in Black, which would wipe any
    ''' laptop times the query had already drawn.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objChecking As New clsMDBConn
        ' This is read once, at load. "2" runs SetOptionAVariables, "3" runs SetOptionBVariables,
        ' and "1" sets nothing more. Any other value is kept as read with no option variables set,
        ' and the boxes will still show a cost line, because only "1" hides it.
        str_Pricestructuretype = objChecking.getPriceStructureType 'Get  Pricestructuretype from config table from database
        If str_Pricestructuretype = "2" Then ' If Pricestructuretype is Option A
            'populate array with those options for option A
            SetOptionAVariables()
        ElseIf str_Pricestructuretype = "3" Then 'If Pricestructuretype is Option B
            'populate array with those options for option B
            SetOptionBVariables()
            '-------------------------------------------------------------------------------------------------
        ElseIf str_Pricestructuretype = "1" Then ' If Pricestructuretype is Option C
            str_Pricestructuretype = "1"
        End If
        '-----------------------------------------------------------------------------------------------------------------------
        'Display boxes to represent pc's
        POPULATEBOXES()
        '-------------------------------------------------------------------------------------------------------------------------
        'Timer enabled
        Timer1.Enabled = True
        '------------------------------------------------------------------------------------------------------------------------
        queryandupdatedatabase()
        '------------------------------------------------------------------------------------------------------------------------
        If bl_Showhelp = True Then
            ' The text shows the local machine name from SystemInformation.ComputerName together
            ' with the getting-started hint window.
            lblPCName.Text = "This computer is called:  " & SystemInformation.ComputerName & "    All EvlaTra client installations must be manually configured to point to this computer name. Click here for help."
            lblhint.Visible = True
            Dim frm_Gettingstarted As New frmGettingStartedHints
            frm_Gettingstarted.Show()
        Else
            lblhint.Visible = False
            ' This is cleared so the designer's placeholder text "lblPCName" never shows.
            Me.lblPCName.Text = ""
        End If

    End Sub
    Private Sub btnSellOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSellother.Click
        Dim objFormSellOrderedProducts As New FrmOtherProducts
        objFormSellOrderedProducts.ShowDialog()
        objFormSellOrderedProducts.Dispose()
    End Sub

    ''' <summary>
    ''' CHKPaymenttype and lblMode both start hidden in the designer, so this runs only when code
    ''' changes Checked, as lblMode_Click does. Checked shows "Postpay mode" on Black; unchecked
    ''' shows "Prepay mode" on MediumSeaGreen.
    ''' </summary>
    Private Sub CHKPaymenttype_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHKPaymenttype.CheckedChanged
        If CHKPaymenttype.Checked = True Then
            lblMode.Text = "Postpay mode"
            changeBackColor(Color.Black)
        Else
            lblMode.Text = "Prepay mode"
            lblMode.BackColor = Color.Red
            changeBackColor(Color.MediumSeaGreen)
        End If

        'makes the post payment option appear and disappear according to the checkbox
        If CHKPaymenttype.Checked = True Then
            ' In this state Edit cost is shown and Log off is hidden. If Edit cost is already
            ' checked, the whole box panel is hidden.
            RdoCharge.Visible = True
            RdoExtendtime.Text = "Extend session/Log off"
            RdoLogOff.Visible = False
            If RdoCharge.Checked = True Then
                groupbox1.Visible = False
            End If
        Else
            RdoExtendtime.Text = "Extend Session"
            RdoCharge.Visible = False
            RdoLogOff.Visible = True
            ' The panel is always shown again when the box is unchecked.
            groupbox1.Visible = True
            If RdoCharge.Checked = False Then
                groupbox1.Visible = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Each mode radio is a direct child of the form, so exactly one is checked at a time; this
    ''' If/ElseIf chain relies on that. Every error in here is swallowed, so a failed lookup makes
    ''' the click do nothing.
    ''' </summary>
    Public Sub Postpayment(ByVal str_Mybutton As String)
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: Received strMybutton which a box was clicked
        'returns: nothing 
        'NOTES: Handles the post payment mode in parallel to prepayment mode
        Try
            Dim objbDatabase As New clsMDBConn
            Dim strMybutton As String
            strMybutton = str_Mybutton 'get box array pos
            Dim Str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(strMybutton)
            ' This is fetched for every mode but only read for Log off. Element 3 equal to "-1"
            ' means there is no record. The array must have at least four elements; otherwise the
            ' index throws and the Catch below swallows it.
            Dim object_latestDebtorNameID() As String = objbDatabase.getlatestDebtorNameID(Str_Pcname)
            If RdoNewtime.Checked Then
                Dim objnewsession As New frmNewSessionPost
                objnewsession.setPCName(Str_Pcname)
                objnewsession.ShowDialog()
                objnewsession.Dispose()
            ElseIf RdoLogOff.Checked Then
                If object_latestDebtorNameID(3) = "-1" Then
                    MsgBox("No record available to extend/logoff!", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim objextendtime As New frmExtendTimePost
                ' This gives frmExtendTimePost a reference back to this form.
                objextendtime.mycaller = Me
                objextendtime.setPCName(Str_Pcname)
                objextendtime.ShowDialog()
                objextendtime.Dispose()
            ElseIf RdoSetup.Checked Then
                Dim objsetup As New FrmSetup
                objsetup.setButtonNo(strMybutton)
                objsetup.ShowDialog()
                objsetup.Dispose()
            ElseIf RdoTransfer.Checked Then
                'we cannot transfer laptops, display appropriate message
                If objbDatabase.checkifboxisaLaptop(strMybutton) = True Then
                    MsgBox("Cannot transfer a laptop!", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                Dim objtransfer As New frmtransferPost
                objtransfer.setPCName(Str_Pcname)
                objtransfer.ShowDialog()
                objtransfer.Dispose()
            ElseIf RdoCharge.Checked Then
                ' No PC name or box is passed, so Edit cost is not tied to the box that was
                ' clicked.
                Dim objEditUnpaidAccts As New FrmUnpaidAcctsPC
                objEditUnpaidAccts.ShowDialog()
                objEditUnpaidAccts.Dispose()

            End If
        Catch
        End Try
    End Sub

    Private Sub btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn14.Click
        ' Key "14". These are the same steps as btn13_Click, including the trial stop.
        btn = btn14
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub
    ''' <summary>
    ''' This is the shared path for every box click except a New session on a laptop. The contract
    ''' log-off check comes first and ends the click, so it takes priority over all payment modes.
    ''' </summary>
    Public Sub PrepayPostPayRoutine(ByVal PCposition As String, ByVal btnName As System.Windows.Forms.Button)
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: Received PCposition, which box was clicked
        'returns: nothing 
        'NOTES: handles the standard PC mode
        Dim objbDatabase As New clsMDBConn
        ' Every click resets the box's fore colour to that of btnContracts, which the designer
        ' sets to SystemColors.Window.
        btnName.ForeColor = btnContracts.ForeColor
        '-----------------------------------------------------------------------------
        'if the button is steel blue logoff due to contract
        Dim str_question As String = "Contract: " & objbDatabase.GetPCKnowingArrayPos(PCposition) & " will be logged off. Proceed?"
        Dim response As Integer
        Dim blResponse As Boolean
        ' The colours are compared by hash code. A box coloured with Color.SteelBlue matches, but
        ' a colour built from the same ARGB value need not. And evaluates both sides. The contract
        ' path is taken only when the box is steel blue and RDOlogoffContract is checked.
        If btnName.BackColor.GetHashCode = Color.SteelBlue.GetHashCode And RDOlogoffContract.Checked = True Then
            response = MsgBox(str_question, MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If response = vbYes Then
                blResponse = objbDatabase.LoggoffindatabaseContractB(objbDatabase.GetPCKnowingArrayPos(PCposition))
            End If
            ' This exits whether the answer was Yes or No, so a steel-blue box clicked in contract
            ' mode never reaches Postpayment.
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        If CHKPaymenttype.Checked = False Then
            ' Postpayment runs only while CHKPaymenttype is unchecked, which is its designer
            ' default; when it is checked, a click on a non-contract box does nothing here. With
            ' RDOlogoffContract checked on a box that is not steel blue, Postpayment matches none
            ' of its branches and also does nothing.
            Postpayment(PCposition)
        End If
    End Sub

    ''' <summary>
    ''' Toggling the checkbox raises CHKPaymenttype_CheckedChanged, which updates the label and
    ''' colours.
    ''' </summary>
    Private Sub lblMode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMode.Click
        If CHKPaymenttype.Checked = False Then
            CHKPaymenttype.Checked = True
        Else
            CHKPaymenttype.Checked = False
        End If

    End Sub

    Sub changeBackColor(ByVal strColor As Color)
        Me.RadioButton1.BackColor = strColor
        Me.RadioButton2.BackColor = strColor
        Me.RadioButton3.BackColor = strColor
        Me.RdoCharge.BackColor = strColor
        Me.RdoExtendtime.BackColor = strColor
        Me.RdoLogOff.BackColor = strColor
        Me.RdoNewtime.BackColor = strColor
        Me.RdoSetup.BackColor = strColor
        Me.RdoTransfer.BackColor = strColor
        Me.lblMode.BackColor = strColor
        ' The form's TransparencyKey is Black. Black here therefore makes the form background
        ' see-through, while MediumSeaGreen stays opaque.
        Me.BackColor = strColor
        Me.groupbox1.BackColor = strColor
    End Sub
    ''' <summary>
    ''' Every box is reset to the name from the database, with no time, in Black. Laptop times stay
    ''' hidden until the next queryandupdatedatabase run redraws them.
    ''' </summary>
    Sub POPULATEBOXES()
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: nothing
        'returns: nothing 
        'NOTES: gets the computer names of the PC's and populates the buttons
        '11-15
        Dim objMDBDatabase As New clsMDBConn
        ' These keys are the same two digits that the click handlers take from the button names
        ' with Substring(3).
        Dim str_Pcname As String = objMDBDatabase.GetPCKnowingArrayPos("11")
        btn11.Text = str_Pcname
        btn11.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("12")
        btn12.Text = str_Pcname
        btn12.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("13")
        btn13.Text = str_Pcname
        btn13.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("14")
        btn14.Text = str_Pcname
        btn14.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("15")
        btn15.Text = str_Pcname
        btn15.BackColor = Color.Black
        '21-25
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("21")
        btn21.Text = str_Pcname
        btn21.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("22")
        btn22.Text = str_Pcname
        btn22.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("23")
        btn23.Text = str_Pcname
        btn23.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("24")
        btn24.Text = str_Pcname
        btn24.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("25")
        btn25.Text = str_Pcname
        btn25.BackColor = Color.Black
        '-----------------------------------------------------------------------------------------------------------------------
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("31")
        btn31.Text = str_Pcname
        btn31.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("32")
        btn32.Text = str_Pcname
        btn32.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("33")
        btn33.Text = str_Pcname
        btn33.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("34")
        btn34.Text = str_Pcname
        btn34.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("35")
        btn35.Text = str_Pcname
        btn35.BackColor = Color.Black
        '41-45
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("41")
        btn41.Text = str_Pcname
        btn41.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("42")
        btn42.Text = str_Pcname
        btn42.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("43")
        btn43.Text = str_Pcname
        btn43.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("44")
        btn44.Text = str_Pcname
        btn44.BackColor = Color.Black
        str_Pcname = objMDBDatabase.GetPCKnowingArrayPos("45")
        btn45.Text = str_Pcname
        btn45.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' This writes to btn, the box last assigned by a click handler, not to the box that
    ''' strButtonNo names. Only the text changes; the back colour is kept.
    ''' </summary>
    Public Sub populatebox(ByVal strButtonNo As String)
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: yes
        'returns: nothing
        'NOTES: repopulates pc names in boxes on form
        Dim objMDBDatabase As New clsMDBConn
        Dim str_Pcname As String = objMDBDatabase.GetPCKnowingArrayPos(strButtonNo)
        btn.Text = str_Pcname
    End Sub

    Private Sub btn11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn11.Click
        ' btn must be set first, because populatebox writes to whichever box btn holds. This is
        ' the only box handler without the bl_licenced check, which is what keeps this first box
        ' usable in the trial version.
        btn = btn11
        ' Substring(3) drops "btn", so "btn11" gives "11". Renaming a box changes its key.
        Dim str_indexnumber As String = btn.Name.ToString()
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12.Click
        ' Key "12". These are the same steps as btn13_Click.
        btn = btn12
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn15.Click
        ' Key "15". These are the same steps as btn13_Click.
        btn = btn15
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If

    End Sub

    Private Sub btn21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn21.Click
        ' Key "21". These are the same steps as btn13_Click.
        btn = btn21
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn22.Click
        ' Key "22". These are the same steps as btn13_Click.
        btn = btn22
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn23.Click
        ' Key "23". These are the same steps as btn13_Click.
        btn = btn23
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn24.Click
        ' Key "24". These are the same steps as btn13_Click.
        btn = btn24
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn25.Click
        ' Key "25". These are the same steps as btn13_Click.
        btn = btn25
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn31.Click
        ' Key "31". These are the same steps as btn13_Click.
        btn = btn31
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn32.Click
        ' Key "32". These are the same steps as btn13_Click.
        btn = btn32
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn33.Click
        ' Key "33". These are the same steps as btn13_Click.
        btn = btn33
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn34.Click
        ' Key "34". These are the same steps as btn13_Click.
        btn = btn34
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn35.Click
        ' Key "35". These are the same steps as btn13_Click.
        btn = btn35
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn41.Click
        ' Key "41". These are the same steps as btn13_Click.
        btn = btn41
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn42.Click
        ' Key "42". These are the same steps as btn13_Click.
        btn = btn42
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn43.Click
        ' Key "43". These are the same steps as btn13_Click.
        btn = btn43
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn44.Click
        ' Key "44". These are the same steps as btn13_Click.
        btn = btn44
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub

    Private Sub btn45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn45.Click
        ' Key "45". These are the same steps as btn13_Click.
        btn = btn45
        If Not (bl_licenced) Then
            MsgBox("This is a trial version and restricts you to the use of one client pc represented by the first box!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim str_indexnumber As String = btn.Name.ToString
        Dim PCPosition As String = str_indexnumber.Substring(3) 'get the numerical position of the PC with array offset
        Dim objbDatabase As New clsMDBConn
        '-----------------------------------------------------------------------------
        'ensure that a inactive pc cannot be log on by this method 
        If RdoNewtime.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
            "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
            "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        'ensure that inactive PC cannot be logged off
        If RdoLogOff.Checked = True And UCase(objbDatabase.GetPCActivationstatusKnowingArrayPos(PCPosition)) <> UCase("True") Then
            Dim strmsg As String = "This PC is inactive. To activate it," & vbLf & _
             "(i) Make sure you are logged in with the username Admin, then" & vbLf & _
             "(ii) Select the 'Computer naming' option above and click on this PC box again!"
            MsgBox(strmsg, MsgBoxStyle.Critical)
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        'now we have to determine whether the PC is a normal PC or a laptop
        If objbDatabase.checkifboxisaLaptop(PCPosition) = True Then
            If RdoNewtime.Checked = True Then
                Dim str_Pcname As String = objbDatabase.GetPCKnowingArrayPos(PCPosition)
                Dim objNewSessionPostLaptop As New frmNewSessionPostLaptop
                objNewSessionPostLaptop.setPCName(str_Pcname)
                objNewSessionPostLaptop.setbuttonNumber(PCPosition)
                objNewSessionPostLaptop.ShowDialog()
                objNewSessionPostLaptop.Dispose()
            Else
                PrepayPostPayRoutine(PCPosition, btn)
            End If
        Else
            PrepayPostPayRoutine(PCPosition, btn)
        End If
    End Sub
    ''' <summary>
    ''' Timer1 ticks every 1000 ms, as set in the designer, so the counter reaches 15 after about 15
    ''' seconds. At that point it arms TimerQueryandUpdateDatabase instead of querying here, and
    ''' resets the counter to 0. The counter is global, and queryandupdatedatabase1RecordB reads
    ''' whatever value it holds at the time.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = True
        g_int_15mincounter = g_int_15mincounter + 1

        If g_int_15mincounter = 15 Then
            TimerQueryandUpdateDatabase.Enabled = True
            g_int_15mincounter = 0
        End If
    End Sub
    ''' <summary>
    ''' This timer turns itself off before querying, so each arming from Timer1_Tick gives exactly
    ''' one query. Its Interval is left at the default of 100 ms, so the query runs about a tenth of
    ''' a second after being armed. Both are Windows Forms timers, so the database work and the box
    ''' updates run on the UI thread and may set control properties directly.
    ''' </summary>
    Private Sub TimerQueryandUpdateDatabase_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerQueryandUpdateDatabase.Tick
        TimerQueryandUpdateDatabase.Enabled = False
        queryandupdatedatabase()
    End Sub
    ''' <summary>
    ''' For every busy laptop this adds one increment to its stored time, reads the new total and
    ''' cost back, and redraws its box in Gray. It runs once at load and again each time
    ''' TimerQueryandUpdateDatabase fires. The 15 passed to UploadLaptopDeltaTimeInTempDebtors is
    ''' the same number as the tick threshold in Timer1_Tick that schedules this call, but nothing
    ''' in code links them, so changing one leaves the other as it is.
    ''' </summary>
    Sub queryandupdatedatabase()
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: yes
        'returns: nothing 
        'NOTES:  queries databased and delta time of pc's and updates them
        Dim objMDBDatabase As New clsMDBConn
        Dim objGeneral As New ClsGeneral
        Dim arraysessionstimedetails As Array = objMDBDatabase.getAllLaptopsthatarebusy
        Dim strbuffer As String
        Dim strLaptopID As String
        Dim strTimeused As Integer
        Dim strPCposition As String
        Dim strTimeCalculated As String
        Dim memberOfsessions As Integer
        Dim intBoxposition As Integer
        Dim counter1 As Integer
        Dim result As Boolean

        ' Only this exact text counts as "no busy laptops"; any other text is parsed below. The
        ' array needs at least one element, or indexing element 0 throws. Indexing a variable
        ' typed as Array is late-bound, so this file relies on Option Strict Off.
        If arraysessionstimedetails(0) = "0,-1,-1,-1" Then Exit Sub ' If no sessions are found return null values 
        strbuffer = (arraysessionstimedetails(0))
        ' The session count comes only from the first field of element 0. The loop then reads
        ' elements 0 to count-1, so the array must hold at least that many elements, and every
        ' element must still start with a field the loop skips. Example element "2,7,L1,9,23":
        ' count 2, laptop ID "7", strPCposition "L1", the "9" is skipped, box 23.
        memberOfsessions = CInt(strbuffer.Substring(0, strbuffer.IndexOf(",")))
        'Loop for the array, getting all values in the Array
        For counter1 = 0 To memberOfsessions - 1
            'get the sessions block for one session
            strbuffer = (arraysessionstimedetails(counter1))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1) 'get the laptopID
            strLaptopID = strbuffer.Substring(0, strbuffer.IndexOf(","))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1)
            strPCposition = strbuffer.Substring(0, strbuffer.IndexOf(","))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1)
            ' The fourth field is passed over by taking everything after the next comma, so the
            ' box position must be the last field and a whole number, or CInt throws.
            intBoxposition = CInt(strbuffer.Substring(strbuffer.IndexOf(",") + 1)) 'get the box position
            'Update the tbltempdebtor for this particular laptopID
            'you are adding up the difference between the single registered time and what it should be i.e. one time increment
            result = objMDBDatabase.UploadLaptopDeltaTimeInTempDebtors(15, strPCposition, strLaptopID, 0.0, 0, 0, 0)
            'display the same value and add both of them
            If result = True Then
                'get the new time used 
                strbuffer = objMDBDatabase.getLaptoptimeusedfromtbltempdebtors(strLaptopID)
                ' The text read back is "timeused,cost". The time used comes before the first
                ' comma and must convert with CInt; everything after that comma is the cost.
                ' Because the increment was uploaded just before, the total read here already
                ' includes it.
                strTimeused = CInt(strbuffer.Substring(0, strbuffer.IndexOf(",")))
                strTimeCalculated = (strbuffer.Substring(strbuffer.IndexOf(",") + 1)) 'get the cost per time used and increment
                'write timeused and increment to button inclusive of pc name
                If str_Pricestructuretype <> "1" Then
                    ' CDbl parses with the current culture, so the cost text must use the
                    ' machine's decimal separator. The "#0.00" format always gives two decimals
                    ' and at least one whole digit: 12.5 shows as "12.50" and 0.456 as "0.46". The
                    ' box text replaces everything on the button, so the PC name has to be written
                    ' again each time.
                    WriteonboxLaptop(intBoxposition, strPCposition & vbLf & objGeneral.hhmmssConverter(strTimeused) & vbLf & "R " & Format(CDbl(strTimeCalculated), "#0.00") & vbLf & "LaptopID:" & strLaptopID, System.Drawing.Color.Gray)
                Else
                    ' Price structure "1" leaves the cost line off the box; every other value
                    ' shows it.
                    WriteonboxLaptop(intBoxposition, strPCposition & vbLf & objGeneral.hhmmssConverter(strTimeused) & vbLf & "LaptopID:" & strLaptopID, System.Drawing.Color.Gray)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' This parses the same element format as queryandupdatedatabase, but only for the laptop found
    ''' by str_PSWD. It uploads a delta of 0, so no time is added; the upload must still return True
    ''' for the box to be redrawn. The box shows the total with an "L-Off:" prefix in Black.
    ''' </summary>
    Sub queryandupdatedatabase1Record(ByVal str_PSWD As String)
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: yes
        'returns: nothing 
        'NOTES:  queries databased and delta time of pc's and updates them
        Dim objMDBDatabase As New clsMDBConn
        Dim objGeneral As New ClsGeneral
        Dim arraysessionstimedetails As Array = objMDBDatabase.get1LaptopthatIsBusy(str_PSWD)
        Dim strbuffer As String
        Dim strLaptopID As String
        Dim strTimeused As Integer
        Dim strPCposition As String
        Dim strTimeCalculated As String
        Dim memberOfsessions As Integer
        Dim intBoxposition As Integer
        Dim counter1 As Integer
        Dim result As Boolean

        If arraysessionstimedetails(0) = "0,-1,-1,-1" Then Exit Sub ' If no sessions are found return null values 
        strbuffer = (arraysessionstimedetails(0))
        memberOfsessions = CInt(strbuffer.Substring(0, strbuffer.IndexOf(",")))
        'Loop for the array, getting all values in the Array
        For counter1 = 0 To memberOfsessions - 1
            'get the sessions block for one session
            strbuffer = (arraysessionstimedetails(counter1))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1) 'get the laptopID
            strLaptopID = strbuffer.Substring(0, strbuffer.IndexOf(","))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1)
            strPCposition = strbuffer.Substring(0, strbuffer.IndexOf(","))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1)
            intBoxposition = CInt(strbuffer.Substring(strbuffer.IndexOf(",") + 1)) 'get the box position
            'Update the tbltempdebtor for this particular laptopID
            'you are adding up the difference between the single registered time and what it should be i.e. one time increment
            result = objMDBDatabase.UploadLaptopDeltaTimeInTempDebtors(0, strPCposition, strLaptopID, 0.0, 0, 0, 0)
            'display the same value and add both of them
            If result = True Then
                'get the new time used 
                strbuffer = objMDBDatabase.getLaptoptimeusedfromtbltempdebtors(strLaptopID)
                strTimeused = CInt(strbuffer.Substring(0, strbuffer.IndexOf(",")))
                strTimeCalculated = (strbuffer.Substring(strbuffer.IndexOf(",") + 1)) 'get the cost per time used and increment
                'write timeused and increment to button inclusive of pc name
                If str_Pricestructuretype <> "1" Then
                    WriteonboxLaptop(intBoxposition, strPCposition & vbLf & "L-Off: " & objGeneral.hhmmssConverter(strTimeused) & vbLf & "R " & Format(CDbl(strTimeCalculated), "#0.00") & vbLf & "LaptopID:" & strLaptopID, System.Drawing.Color.Black)
                Else
                    WriteonboxLaptop(intBoxposition, strPCposition & vbLf & "L-Off: " & objGeneral.hhmmssConverter(strTimeused) & vbLf & "LaptopID:" & strLaptopID, System.Drawing.Color.Black)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike queryandupdatedatabase1Record, this does not upload before reading. It reads the
    ''' stored total, draws it Gray with "L-Off:", and only then calls
    ''' UploadLaptopDeltaTimeInTempDebtorsB. The box therefore shows the total as it stood before
    ''' that upload.
    ''' </summary>
    Sub queryandupdatedatabase1RecordB(ByVal str_PSWD As String)
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: yes
        'returns: nothing 
        'NOTES:  queries databased and delta time of pc's and updates them
        Dim objMDBDatabase As New clsMDBConn
        Dim objGeneral As New ClsGeneral
        Dim arraysessionstimedetails As Array = objMDBDatabase.get1LaptopthatIsBusy(str_PSWD)
        Dim strbuffer As String
        Dim strLaptopID As String
        Dim strTimeused As Integer
        Dim strPCposition As String
        Dim strTimeCalculated As String
        Dim memberOfsessions As Integer
        Dim intBoxposition As Integer
        Dim counter1 As Integer
        Dim result As Boolean

        If arraysessionstimedetails(0) = "0,-1,-1,-1" Then Exit Sub ' If no sessions are found return null values 
        strbuffer = (arraysessionstimedetails(0))
        memberOfsessions = CInt(strbuffer.Substring(0, strbuffer.IndexOf(",")))
        'Loop for the array, getting all values in the Array
        For counter1 = 0 To memberOfsessions - 1
            'get the sessions block for one session
            strbuffer = (arraysessionstimedetails(counter1))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1) 'get the laptopID
            strLaptopID = strbuffer.Substring(0, strbuffer.IndexOf(","))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1)
            strPCposition = strbuffer.Substring(0, strbuffer.IndexOf(","))
            strbuffer = strbuffer.Substring(strbuffer.IndexOf(",") + 1)
            intBoxposition = CInt(strbuffer.Substring(strbuffer.IndexOf(",") + 1)) 'get the box position

            ' Set to True with no database call, so the box is always redrawn for each listed
            ' laptop.
            result = True
            'display the same value and add both of them
            If result = True Then
                'get the new time used 
                strbuffer = objMDBDatabase.getLaptoptimeusedfromtbltempdebtors(strLaptopID)
                strTimeused = CInt(strbuffer.Substring(0, strbuffer.IndexOf(",")))
                strTimeCalculated = (strbuffer.Substring(strbuffer.IndexOf(",") + 1)) 'get the cost per time used and increment
                'write timeused and increment to button inclusive of pc name
                If str_Pricestructuretype <> "1" Then
                    WriteonboxLaptop(intBoxposition, strPCposition & vbLf & "L-Off: " & objGeneral.hhmmssConverter(strTimeused) & vbLf & "R " & Format(CDbl(strTimeCalculated), "#0.00") & vbLf & "LaptopID:" & strLaptopID, System.Drawing.Color.Gray)
                Else
                    WriteonboxLaptop(intBoxposition, strPCposition & vbLf & "L-Off: " & objGeneral.hhmmssConverter(strTimeused) & vbLf & "LaptopID:" & strLaptopID, System.Drawing.Color.Gray)
                End If
                ' g_int_15mincounter is passed in. It holds the Timer1 ticks counted since the
                ' last periodic query, from 0 to 14, because Timer1_Tick resets it on reaching 15.
                result = objMDBDatabase.UploadLaptopDeltaTimeInTempDebtorsB(0, strPCposition, strLaptopID, 0.0, 0, 0, g_int_15mincounter)

            End If
        Next
    End Sub
    ''' <summary>
    ''' Box keys are two digits: tens 1 to 4 and units 1 to 5, matching the digits after "btn" in
    ''' each button's name, so 23 writes to btn23. Both the whole text and the back colour are
    ''' replaced. Unknown positions are ignored, and every error is swallowed, so a bad position or
    ''' text never reaches the caller.
    ''' </summary>
    Sub WriteonboxLaptop(ByVal int_Arraypos As Integer, ByVal str_Buttontext As String, ByVal strColour As System.Drawing.Color)
        '--------------------------------------------------------------------------------------------------
        Try
            'thread safe: Accepts int_Arraypos, str_Buttontext 
            'returns: nothing 
            'NOTES: takes the arrayPosition, buttontext and write on the appropriate box.
            Dim objGeneral As New ClsGeneral
            '---------------------------------------------------------------------------------------------------------

            Select Case int_Arraypos
                ' These keys have no box, so nothing is drawn for them. Any other unlisted value
                ' also drops through to Case Else and is ignored.
                Case 16, 17, 18, 19, 20, 26, 27, 28, 29, 30, 36, 37, 38, 39, 40
                Case 11
                    btn11.Text = str_Buttontext 'set value to arrayValue
                    btn11.BackColor = strColour
                Case 12
                    btn12.Text = str_Buttontext 'set value to arrayValue
                    btn12.BackColor = strColour
                Case 13
                    btn13.Text = str_Buttontext 'set value to arrayValue
                    btn13.BackColor = strColour
                Case 14
                    btn14.Text = str_Buttontext 'set value to arrayValue
                    btn14.BackColor = strColour
                Case 15
                    btn15.Text = str_Buttontext 'set value to arrayValue
                    btn15.BackColor = strColour
                    '-----------------------------------------------------------------------------------------------------
                Case 21
                    btn21.Text = str_Buttontext 'set value to arrayValue
                    btn21.BackColor = strColour
                Case 22
                    btn22.Text = str_Buttontext 'set value to arrayValue
                    btn22.BackColor = strColour
                Case 23
                    btn23.Text = str_Buttontext 'set value to arrayValue
                    btn23.BackColor = strColour
                Case 24
                    btn24.Text = str_Buttontext 'set value to arrayValue
                    btn24.BackColor = strColour
                Case 25
                    btn25.Text = str_Buttontext 'set value to arrayValue
                    btn25.BackColor = strColour
                    '-----------------------------------------------------------------------------------------------------
                Case 31
                    btn31.Text = str_Buttontext 'set value to arrayValue
                    btn31.BackColor = strColour
                Case 32
                    btn32.Text = str_Buttontext 'set value to arrayValue
                    btn32.BackColor = strColour
                Case 33
                    btn33.Text = str_Buttontext 'set value to arrayValue
                    btn33.BackColor = strColour
                Case 34
                    btn34.Text = str_Buttontext 'set value to arrayValue
                    btn34.BackColor = strColour
                Case 35
                    btn35.Text = str_Buttontext 'set value to arrayValue
                    btn35.BackColor = strColour
                    '-----------------------------------------------------------------------------------------------
                Case 41
                    btn41.Text = str_Buttontext 'set value to arrayValue
                    btn41.BackColor = strColour
                Case 42
                    btn42.Text = str_Buttontext 'set value to arrayValue
                    btn42.BackColor = strColour
                Case 43
                    btn43.Text = str_Buttontext 'set value to arrayValue
                    btn43.BackColor = strColour
                Case 44
                    btn44.Text = str_Buttontext 'set value to arrayValue
                    btn44.BackColor = strColour
                Case 45
                    btn45.Text = str_Buttontext 'set value to arrayValue
                    btn45.BackColor = strColour

                Case Else
            End Select
        Catch
        End Try
    End Sub
    Private Sub RdoLogOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoLogOff.CheckedChanged

    End Sub

    ''' <summary>
    ''' mycaller must be assigned before this click; if it is Nothing, the call throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub btnminimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnminimize.Click
        '--------------------------------------------------------------------------------------------------
        'type: event
        'thread safe: yes
        'returns: nothing 
        'NOTES: minimizes the main window
        mycaller.minimizeMDI()

    End Sub

    Private Sub lblPCName_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblPCName.LinkClicked
        ' Any failure to open the help page is swallowed.
        Try
            System.Diagnostics.Process.Start("www.cafesoftware.example/help/postpaid/client/connectclienttoserver.html")
        Catch
        End Try
    End Sub

    Private Sub BtnPrintControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintControl.Click
        '--------------------------------------------------------------------------------------------------
        'type: sub
        'thread safe: yes
        'returns: nothing 
        'NOTES: performs printing control
        If Not (bl_licenced) Then
            MsgBox("Can not control printing using trial version!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim objFrmPrintControl As New FrmPrintControl
        ' This flag is the only guard against opening a second window, and this method never sets
        ' it. Show is modeless, so the box grid stays usable while the window is open.
        If bl_printcontrolvisible = False Then
            objFrmPrintControl.Show()
        Else
            MsgBox("Print control window is already open!", MsgBoxStyle.Critical)
        End If
    End Sub

End Class
