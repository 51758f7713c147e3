Imports System.Management

Public Class ClsGeneral

    ''' <summary>
    ''' Seconds as "hh:mm:ss", e.g. 3725 gives "01:02:05".
    ''' </summary>
    Public Function hhmmssConverter(ByVal intSeconds As Integer) As String
        Return Format(intSeconds \ 3600, "00") & ":" & Format((intSeconds Mod 3600) \ 60, "00") & ":" & Format(intSeconds Mod 60, "00")
    End Function

    ''' <summary>
    ''' The post-pay PC use cost of dblMinutes under the price structure PCUsePriceSetup saves:
    ''' "2" option A, "3" option B, anything else (option C, "1") costs nothing. The grace seconds
    ''' are taken off the time used before the price is looked up.
    ''' </summary>
    Public Function getOptionACost(ByVal strStructureType As String, ByVal dblMinutes As Double, _
        ByVal dblFirstMin As Double, ByVal dblFirstCost As Double, ByVal dblFixedRateCost As Double, ByVal dblFixedRateMin As Double, ByVal dblDiscountSec As Double, _
        ByVal r1A As Double, ByVal r1B As Double, ByVal r2A As Double, ByVal r2B As Double, ByVal r3A As Double, ByVal r3B As Double, _
        ByVal r4A As Double, ByVal r4B As Double, ByVal r5A As Double, ByVal r5B As Double, ByVal r6A As Double, ByVal r6B As Double, _
        ByVal dblOptBFixedCost As Double, ByVal dblOptBFixedMin As Double, ByVal dblOptBDiscountSec As Double) As Double

        Dim dblUsed As Double
        If strStructureType = "2" Then
            ' Option A: the first X minutes cost Y, then Z for every block of W minutes begun.
            dblUsed = Math.Max(dblMinutes - dblDiscountSec / 60, 0)
            If dblUsed <= dblFirstMin Then Return dblFirstCost
            Return dblFirstCost + getBlocks(dblUsed - dblFirstMin, dblFixedRateMin) * dblFixedRateCost
        ElseIf strStructureType = "3" Then
            ' Option B: the first row whose minutes cover the time used gives the cost; above the
            ' 6th row, the fixed cost for every block of minutes begun.
            dblUsed = Math.Max(dblMinutes - dblOptBDiscountSec / 60, 0)
            Dim rowMin() As Double = {r1A, r2A, r3A, r4A, r5A, r6A}
            Dim rowCost() As Double = {r1B, r2B, r3B, r4B, r5B, r6B}
            For i As Integer = 0 To 5
                If dblUsed <= rowMin(i) Then Return rowCost(i)
            Next
            Return r6B + getBlocks(dblUsed - r6A, dblOptBFixedMin) * dblOptBFixedCost
        End If
        Return 0
    End Function

    Private Function getBlocks(ByVal dblMinutes As Double, ByVal dblBlockMin As Double) As Double
        If dblBlockMin <= 0 Then Return 0
        Return Math.Ceiling(Math.Round(dblMinutes / dblBlockMin, 9))
    End Function

    Public Sub pauseprinter1()
        setPrinterState(g_strPrinter1, "Pause")
    End Sub

    Public Sub pauseprinter2()
        setPrinterState(g_strPrinter2, "Pause")
    End Sub

    Public Sub UNpauseprinter1()
        setPrinterState(g_strPrinter1, "Resume")
    End Sub

    Public Sub UNpauseprinter2()
        setPrinterState(g_strPrinter2, "Resume")
    End Sub

    ''' <summary>
    ''' Calls Win32_Printer's Pause or Resume on the printer of that name. A printer that is not
    ''' installed, or no name, is left alone.
    ''' </summary>
    Private Sub setPrinterState(ByVal strPrinter As String, ByVal strMethod As String)
        If strPrinter = "" Then Exit Sub
        Try
            Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_Printer WHERE Name = '" & strPrinter.Replace("\", "\\").Replace("'", "\'") & "'")
            For Each printer As ManagementObject In searcher.Get()
                printer.InvokeMethod(strMethod, Nothing)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The serial number of this machine's first disk, through WMI.
    ''' </summary>
    Public Function getSerialNo() As String
        Try
            Dim searcher As New ManagementObjectSearcher("SELECT SerialNumber FROM Win32_DiskDrive")
            For Each disk As ManagementObject In searcher.Get()
                If Trim(CStr(disk("SerialNumber"))) <> "" Then Return Trim(CStr(disk("SerialNumber")))
            Next
        Catch ex As Exception
        End Try
        Return "0"
    End Function

    ''' <summary>
    ''' The licence pin for a serial number: eight digits worked from its characters.
    ''' </summary>
    Public Function ConvertSerialtoPin(ByVal strSerial As String) As String
        Dim lngPin As Long = 7919
        For Each ch As Char In UCase(strSerial)
            lngPin = (lngPin * 131 + AscW(ch)) Mod 89999999
        Next
        Return CStr(lngPin + 10000000)
    End Function

End Class
