Imports System.Management

Public Class FrmPrintControl

    ' The listed jobs. The grid cannot be sorted, so a grid row number is a row of this table.
    Private dtJobs As DataTable
    ' The job names ("printer, job id") listed at the last look at the queue.
    Private strListedJobs As String = ""

    ''' <summary>
    ''' Form1.BtnPrintControl opens this window modeless and refuses a second one while
    ''' bl_printcontrolvisible is set.
    ''' </summary>
    Private Sub FrmPrintControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bl_printcontrolvisible = True
        populateGrid()
        Timer1.Enabled = True
    End Sub

    Private Sub FrmPrintControl_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        bl_printcontrolvisible = False
    End Sub

    ''' <summary>
    ''' The jobs waiting on the printers under print control (printer 1, and printer 2 when two
    ''' are used), each costing its pages times that printer's cost per page. WMI names a job
    ''' "printer, job id".
    ''' </summary>
    Function getPrintJobs() As DataTable
        Dim dt As New DataTable("XXX")
        dt.Columns.Add("JobName")
        dt.Columns.Add("Printer")
        dt.Columns.Add("Document")
        dt.Columns.Add("Owner")
        dt.Columns.Add("Pages", GetType(Integer))
        dt.Columns.Add("Cost", GetType(Double))

        Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_PrintJob")
        For Each job As ManagementObject In searcher.Get()
            Dim strName As String = CStr(job("Name"))
            Dim strPrinter As String = Trim(strName.Substring(0, strName.LastIndexOf(",")))
            Dim dblCostPerPage As Double
            If g_intNoOfPrinters >= 1 And UCase(strPrinter) = UCase(g_strPrinter1) Then
                dblCostPerPage = g_dblPrinter1Cost
            ElseIf g_intNoOfPrinters = 2 And UCase(strPrinter) = UCase(g_strPrinter2) Then
                dblCostPerPage = g_dblPrinter2Cost
            Else
                Continue For
            End If
            dt.Rows.Add(strName, strPrinter, job("Document"), job("Owner"), CInt(job("TotalPages")), CInt(job("TotalPages")) * dblCostPerPage)
        Next
        Return dt
    End Function

    Sub populateGrid()
        Dim tsc1 As New DataGridTextBoxColumn
        Dim tsc2 As New DataGridTextBoxColumn
        Dim tsc3 As New DataGridTextBoxColumn
        Dim tsc4 As New DataGridTextBoxColumn
        Dim tsc5 As New DataGridTextBoxColumn
        Dim ts As New DataGridTableStyle
        ts.MappingName = "XXX"

        With tsc1
            .MappingName = "Printer"
            .HeaderText = "Printer"
            .Width = 110
            .NullText = ""
        End With
        With tsc2
            .MappingName = "Document"
            .HeaderText = "Document"
            .Width = 170
            .NullText = ""
        End With
        With tsc3
            .MappingName = "Owner"
            .HeaderText = "Owner"
            .Width = 100
            .NullText = ""
        End With
        With tsc4
            .MappingName = "Pages"
            .HeaderText = "Pages"
            .Width = 50
            .NullText = ""
        End With
        With tsc5
            .MappingName = "Cost"
            .HeaderText = "Cost"
            .Width = 60
            .NullText = ""
            .Format = "#0.00"
        End With
        With ts.GridColumnStyles
            .Add(tsc1)
            .Add(tsc2)
            .Add(tsc3)
            .Add(tsc4)
            .Add(tsc5)
        End With
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(ts)

        dtJobs = getPrintJobs()
        strListedJobs = listedJobs(dtJobs)
        BindGrid(Me.DataGrid1, dtJobs)
    End Sub

    Private Function listedJobs(ByVal dt As DataTable) As String
        Dim str As String = ""
        For Each row As DataRow In dt.Rows
            str = str & "|" & row.Item("JobName") & "|"
        Next
        Return str
    End Function

    ''' <summary>
    ''' Looks at the queue: a changed queue is listed again, and with the popup setting on, a new
    ''' job brings this window to the front.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim dt As DataTable = getPrintJobs()
        If listedJobs(dt) = strListedJobs Then Exit Sub
        Dim bl_newJob As Boolean = False
        For Each row As DataRow In dt.Rows
            If Not strListedJobs.Contains("|" & row.Item("JobName") & "|") Then bl_newJob = True
        Next
        populateGrid()
        If bl_newJob And g_intPrintingShowPopup = 1 Then
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            Me.BringToFront()
            Me.Activate()
        End If
    End Sub

    ''' <summary>
    ''' The job in the selected row, found again in the queue; Nothing when the list is empty or
    ''' the job has gone.
    ''' </summary>
    Function getSelectedJob() As ManagementObject
        Dim int_row As Integer = Me.DataGrid1.CurrentCell.RowNumber
        If int_row < 0 OrElse int_row >= dtJobs.Rows.Count Then Return Nothing
        Dim strName As String = dtJobs.Rows(int_row).Item("JobName")
        Dim searcher As New ManagementObjectSearcher("SELECT * FROM Win32_PrintJob WHERE Name = '" & strName.Replace("\", "\\").Replace("'", "\'") & "'")
        For Each job As ManagementObject In searcher.Get()
            Return job
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Records the job as a sale of its pages for the current shift and employee, then lets it
    ''' print.
    ''' </summary>
    Private Sub btnCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCharge.Click
        Dim job As ManagementObject = getSelectedJob()
        If job Is Nothing Then
            MsgBox("Select a print job in the list first!", MsgBoxStyle.Critical)
            populateGrid()
            Exit Sub
        End If
        Dim objdbconn As New clsMDBConn
        With dtJobs.Rows(Me.DataGrid1.CurrentCell.RowNumber)
            If objdbconn.SaveprintedPages(.Item("Printer"), CStr(.Item("Cost")), CStr(.Item("Pages")), "0", .Item("Document") & " (" & .Item("Owner") & ")", int_ShiftID, g_str_employee, "Printing", "0") Then
                job.InvokeMethod("Resume", Nothing)
            End If
        End With
        populateGrid()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim job As ManagementObject = getSelectedJob()
        If job Is Nothing Then
            MsgBox("Select a print job in the list first!", MsgBoxStyle.Critical)
            populateGrid()
            Exit Sub
        End If
        If MsgBox("Delete print job " & job("Document") & "? It will not be printed.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            job.Delete()
        End If
        populateGrid()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
