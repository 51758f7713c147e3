' Holds process-wide state shared by the program's forms: one login form instance, the machine
' name, pricing and bandwidth settings, printer settings and licence flags. The loader subs each
' fetch a string array from clsMDBConn and copy fixed positions into these globals, relying on
' implicit String-to-Double conversion, so a non-numeric entry throws when loaded. main decides
' the licence state first and then calls startPrinters, which reads bl_licenced, so that order
' matters. The grid helpers at the end are called from forms that host a DataGrid.
Imports System.Data.SqlClient


Module ModuleConn
    ''' <summary>
    ''' A single instance created with the module; main passes it to Application.Run, so every
    ''' caller shares this same login form.
    ''' </summary>
    Public frmLogin As New frmLogin

    ''' <summary>
    ''' Set once from the machine's NetBIOS name, not from any network address.
    ''' </summary>
    Public str_ipno As String = SystemInformation.ComputerName()

    Public bl_printcontrolvisible As Boolean = False

    Public int_portno As Integer
    Public g_strProductname As String = "EvdaRex Postpaid 2020"
    Public g_str_currency As String = "R"

    Public g_blCompleteTransaction As Boolean = False

    Public bl_licenced As Boolean = False
    Public bl_Showhelp As Boolean = False

    Public g_strtempPaswd As String
    Public int_ShiftID As String
    Public g_str_employee As String
    Public btn As Button
    Public intShiftStatus As Integer

    'THREADING STUFF
    Public g_int_15mincounter As Integer

    Public bl_Proceedtoendshift As Boolean


    Public dbl_time As Double
    Public dbl_firstMin As Double
    Public dbl_firstCost As Double
    Public dbl_fixedratecost As Double
    Public dbl_fixedratemin As Double
    Public dbldiscountSec As Double
    Public gdbl_r1A As Double
    Public gdbl_r1B As Double
    Public gdbl_r2A As Double
    Public gdbl_r2B As Double
    Public gdbl_r3A As Double
    Public gdbl_r3B As Double
    Public gdbl_r4A As Double
    Public gdbl_r4B As Double
    Public gdbl_r5A As Double
    Public gdbl_r5B As Double
    Public gdbl_r6A As Double
    Public gdbl_r6B As Double

    Public g_optBFixedCost As Double
    Public g_optBfixedMin As Double
    Public g_optBDiscountSeconds As Double

    Public strAllowedfreedownloadMB As String
    Public strAllowedfreedownloadBlockMin As String
    Public strPenaltyChargeforExceeding As String
    Public str_Pricestructuretype As String

    Public g_strPrinter1 As String
    Public g_strPrinter2 As String
    Public g_dblPrinter1Cost As Double
    Public g_dblPrinter2Cost As Double

    Public g_intNoOfPrinters As Integer = 2
    Public g_intPrintingShowPopup As Integer = 0
    Public g_bl_ShutDownPCs As Boolean = False
    Public g_strparameterTHREAD As String
    Public g_strIpNumberTHREAD As String

    Public g_bl_resetClientOverridePSWD As Boolean = False
    Public g_strClientOverridePSWD As String

    Public Sub SetOptionAVariables()
        Dim pricestructureA() As String
        Dim clsMDBConn As New clsMDBConn
        pricestructureA = clsMDBConn.getOptionApriceStructure()

        ' Positions 0 to 4 map to first minutes, first cost, discount seconds, fixed-rate cost and
        ' fixed-rate minutes, each parsed with the current culture.
        dbl_firstMin = pricestructureA(0)
        dbl_firstCost = pricestructureA(1)

        dbldiscountSec = pricestructureA(2)

        dbl_fixedratecost = pricestructureA(3)
        dbl_fixedratemin = pricestructureA(4)


    End Sub

    Public Sub SetOptionBVariables()
        Dim pricestructureA() As String
        Dim clsMDBConn As New clsMDBConn
        pricestructureA = clsMDBConn.getOptionBpriceStructure()

        ' The first six entries are the A values and the next six the B values of the same six
        ' tiers, so tier N takes indices N-1 and N+5; for tier 3 that is elements 2 and 8.
        gdbl_r1A = pricestructureA(0)
        gdbl_r1B = pricestructureA(6)

        gdbl_r2A = pricestructureA(1)
        gdbl_r2B = pricestructureA(7)

        gdbl_r3A = pricestructureA(2)
        gdbl_r3B = pricestructureA(8)

        gdbl_r4A = pricestructureA(3)
        gdbl_r4B = pricestructureA(9)

        gdbl_r5A = pricestructureA(4)
        gdbl_r5B = pricestructureA(10)

        gdbl_r6A = pricestructureA(5)
        gdbl_r6B = pricestructureA(11)

        ' Indices 12 to 14 follow the tier pairs, so the array needs at least 15 entries or this
        ' throws IndexOutOfRangeException.
        g_optBFixedCost = pricestructureA(12)
        g_optBfixedMin = pricestructureA(13)
        g_optBDiscountSeconds = pricestructureA(14)
    End Sub

    Public Sub SetBandwithCostVariables()
        Dim GetDownloadLimit() As String
        Dim clsMDBConn As New clsMDBConn
        GetDownloadLimit = clsMDBConn.getDownloadLimit()

        ' Kept as strings, unlike the pricing values, so nothing is parsed at load time.
        strAllowedfreedownloadMB = GetDownloadLimit(0)
        strAllowedfreedownloadBlockMin = GetDownloadLimit(1)
        strPenaltyChargeforExceeding = GetDownloadLimit(2)

    End Sub

    Public Sub getPortNo()
        ' A fixed value; nothing is read from the database here.
        int_portno = 27924
    End Sub

    <STAThread()>
    Public Sub main()

        Dim clsMDBConn As New clsMDBConn
        Dim clsgeneral As New ClsGeneral

        ' The stored pin is compared with a pin derived from the local serial number; a match
        ' marks the copy licensed before printers start.
        If clsMDBConn.getLicencepinFromdatabase() = clsgeneral.ConvertSerialtoPin(clsgeneral.getSerialNo()) Then
            bl_licenced = True
            startPrinters()
            Application.Run(frmLogin)

        ElseIf clsgeneral.getSerialNo() = UCase("Simba") Then
            bl_licenced = True
            startPrinters()
            Application.Run(frmLogin)
        Else
            ' bl_licenced is still False here, so startPrinters takes its unlicensed branch and
            ' unpauses both printers.
            startPrinters()
            Dim frmlicence As New frmLicence
            Application.Run(frmlicence)
            ' Application.Run returns only when the licence form closes, so this test sees
            ' whatever that form left in bl_licenced.
            If bl_licenced = False Then
                Application.Run(frmLogin)
            End If
        End If

    End Sub

    Public Sub startPrinters()

        Dim str_result() As String
        Dim clsgen As New ClsGeneral
        Dim clsMDBConn As New clsMDBConn
        str_result = clsMDBConn.getPrintControlSettings


        ' Array layout: 0 and 1 are printer 1 name and cost, 2 and 3 printer 2 name and cost, 4
        ' the printer count, 5 the popup setting.
        g_intNoOfPrinters = Convert.ToInt32(str_result(4))
        g_strPrinter1 = str_result(0)
        g_strPrinter2 = str_result(2)
        g_dblPrinter1Cost = CDbl(str_result(1))
        g_dblPrinter2Cost = CDbl(str_result(3))
        g_intPrintingShowPopup = CInt(str_result(5))

        If bl_licenced = True Then
            ' With a count of 1, only printer 1 is paused and printer 2 is marked "-1"; with 2
            ' both are paused; any other count, such as 0, pauses neither.
            If g_intNoOfPrinters = 1 Then
                clsgen.pauseprinter1()
                clsgen.UNpauseprinter2()
                g_strPrinter2 = "-1"
            ElseIf g_intNoOfPrinters = 2 Then
                clsgen.pauseprinter1()
                clsgen.pauseprinter2()
            Else
                clsgen.UNpauseprinter1()
                clsgen.UNpauseprinter2()
            End If
        Else
            clsgen.UNpauseprinter1()
            clsgen.UNpauseprinter2()
        End If

    End Sub


    ''' <summary>
    ''' Mono's DataGrid takes Enter, Escape and Delete itself while it has rows and raises no KeyDown
    ''' for them, so a window's ProcessCmdKey, which sees each key first, hands the keys its grid's
    ''' KeyDown handler acts on to that handler. Returns True when the key was handed on.
    ''' </summary>
    Public Function HandGridKey(ByVal grid As DataGrid, ByVal keyData As Keys, ByVal handler As KeyEventHandler, ByVal ParamArray gridKeys() As Keys) As Boolean
        ' Example: with gridKeys Enter and Delete, Escape returns False here and the caller goes
        ' on with its usual key handling.
        If Not grid.ContainsFocus OrElse Array.IndexOf(gridKeys, keyData) < 0 Then Return False
        ' The handler gets the grid as sender and a fresh KeyEventArgs; its Handled flag is not
        ' read, so True is returned whatever the handler does.
        handler(grid, New KeyEventArgs(keyData))
        Return True
    End Function

    ''' <summary>
    ''' Binds a view of the table that adds no new row: Mono's DataGrid fails when a grid bound to
    ''' an empty table, or left unbound, gets the focus and loses it. The rows picked in the left
    ''' margin are unselected first: Mono keeps their numbers across a new DataSource, and the next
    ''' click or arrow key fails on a number past the end of a shorter list.
    ''' </summary>
    Public Sub BindGrid(ByVal grid As DataGrid, ByVal table As DataTable)
        ' TryCast yields Nothing when the grid is unbound or bound to something other than a
        ' DataView, and the unselect loop is skipped.
        Dim shown As DataView = TryCast(grid.DataSource, DataView)
        If shown IsNot Nothing Then
            ' The loop counts rows of the old view, so it must finish before DataSource is
            ' replaced below.
            For row As Integer = 0 To shown.Count - 1
                If grid.IsSelected(row) Then grid.UnSelect(row)
            Next
        End If
        grid.DataSource = New DataView(table) With {.AllowNew = False}
    End Sub

End Module
