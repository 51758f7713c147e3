Imports System.IO

''' <summary>
''' Form1's Print control button opens FrmPrintControl over the print queue of the
''' printers under print control (the WMI stand-in keeps a job as a file in the printer's folder).
''' </summary>
Public Class PrintControlTests

    ''' <summary>
    ''' One folder per printer under the startup path; a job is one file in its printer's folder.
    ''' </summary>
    Private Shared ReadOnly Printers As String = Path.Combine(Application.StartupPath, "printers")

    ''' <summary>
    ''' A shift started from the File menu (which shows Form1's boxes and buttons).
    ''' </summary>
    Private Shared Sub StartShift(ByVal licenced As Boolean)
        Ui.Run(Sub()
                   Ui.Reset(licenced)
                   Ui.Main().MenuItem13.PerformClick()
                   ' Cleared so the tests below see only their own messages, not those of starting
                   ' the shift.
                   Ui.Messages.Clear()
               End Sub)
    End Sub

    ''' <summary>
    ''' Licensed, with a shift open and printer "Laser" at R1.50 a page under print control, as the
    ''' program starts (startPrinters pauses it).
    ''' </summary>
    Private Shared Sub StartWithLaser()
        StartShift(True)
        Ui.Run(Sub()
                   ' Removes folders left by an earlier test so only this test's printers and jobs
                   ' exist.
                   If Directory.Exists(Printers) Then Directory.Delete(Printers, True)
                   Directory.CreateDirectory(Path.Combine(Printers, "Laser"))
                   Dim conn As New clsMDBConn
                   conn.EditPrintControlSettings("Laser", "1.5", "", "0", "1", "0")
                   ' Printers under print control are paused on start, which the "paused" file in
                   ' Laser's folder shows.
                   startPrinters()
               End Sub)
        Assert.True(File.Exists(Path.Combine(Printers, "Laser", "paused")))
    End Sub

    Private Shared Sub Queue(ByVal jobId As String, ByVal pages As Integer, ByVal document As String, ByVal owner As String)
        ' A job file is named by its id and holds three lines: page count, document name, owner.
        File.WriteAllLines(Path.Combine(Printers, "Laser", jobId & ".job"), {CStr(pages), document, owner})
    End Sub

    Private Shared Function ClickPrintControl() As FrmPrintControl
        Dim f As FrmPrintControl = Nothing
        Ui.Run(Sub()
                   Ui.Main().MdiChildren.OfType(Of Form1)().First().BtnPrintControl.PerformClick()
                   ' FirstOrDefault gives Nothing when the click is refused, as in the trial case.
                   f = Application.OpenForms.OfType(Of FrmPrintControl)().FirstOrDefault()
               End Sub)
        Return f
    End Function

    Private Shared Sub Finish(ByVal f As FrmPrintControl)
        Ui.Run(Sub() f.Close())
        ' Closing the window must clear the flag that refuses a second window.
        Assert.False(bl_printcontrolvisible)
        ' Deletes the printer folders and resets to the default state, then reruns startPrinters,
        ' so no printer under control carries over into the next test.
        Directory.Delete(Printers, True)
        Ui.Run(Sub()
                   Ui.Reset()
                   startPrinters()
               End Sub)
    End Sub

    <Fact>
    Public Sub QueuedJobIsListedChargedToTheShiftAndPrinted()
        StartWithLaser()
        Queue("7", 3, "CV.docx", "PC01")
        Dim f As FrmPrintControl = ClickPrintControl()
        Ui.Run(Sub()
                   ' Columns 0 to 3 are printer, document, owner and pages; the grid is read on
                   ' the UI thread inside Ui.Run.
                   Assert.Equal({"Laser", "CV.docx", "PC01", "3"}, {f.DataGrid1.Item(0, 0), f.DataGrid1.Item(0, 1), f.DataGrid1.Item(0, 2), CStr(f.DataGrid1.Item(0, 3))})
                   ' Cost is pages times page price: 3 × 1.5 = 4.5.
                   Assert.Equal(4.5, CDbl(f.DataGrid1.Item(0, 4)))
                   f.btnCharge.PerformClick()
               End Sub)
        ' Charging releases the job, so its file leaves the queue, and records one sale in the
        ' Printing category for the same 4.5.
        Assert.False(File.Exists(Path.Combine(Printers, "Laser", "7.job")))
        Dim sale As DataRow = New clsMDBConn().getDsSales().Tables(0).Rows(0)
        Assert.Equal("Printing", sale("ProductCatgry"))
        Assert.Equal(4.5, CDbl(sale("Amount")))
        Assert.NotEqual("", New clsMDBConn().getBottomDatefromtblSales(int_ShiftID))
        Finish(f)
    End Sub

    <Fact>
    Public Sub ArrivingJobIsListedAndDeletedWithoutASale()
        StartWithLaser()
        Dim f As FrmPrintControl = ClickPrintControl()
        Queue("8", 2, "Notes.pdf", "PC02")
        ' Other printers' jobs are not under control.
        Directory.CreateDirectory(Path.Combine(Printers, "Inkjet"))
        File.WriteAllLines(Path.Combine(Printers, "Inkjet", "9.job"), {"1", "Photo.jpg", "PC03"})
        Dim listed As String = ""
        ' A job queued after the window opens appears only when the form next reads the queue, so
        ' the grid is polled up to 40 times, 100 ms apart, for about four seconds.
        For i As Integer = 1 To 40
            Threading.Thread.Sleep(100)
            Ui.Run(Sub() listed = If(CType(f.DataGrid1.DataSource, DataView).Count > 0, CStr(f.DataGrid1.Item(0, 1)), ""))
            If listed <> "" Then Exit For
        Next
        Assert.Equal("Notes.pdf", listed)
        Ui.Run(Sub()
                   ' Only the Laser job is listed; the Inkjet job is ignored.
                   Assert.Equal(1, CType(f.DataGrid1.DataSource, DataView).Count)
                   f.btnDelete.PerformClick()
               End Sub)
        Assert.Equal({"Delete print job Notes.pdf? It will not be printed."}, Ui.Messages.ToArray())
        Assert.False(File.Exists(Path.Combine(Printers, "Laser", "8.job")))
        ' Deleting removes the job after its confirmation and records no sale.
        Assert.Equal(0, New clsMDBConn().getDsSales().Tables(0).Rows.Count)
        Finish(f)
    End Sub

    <Fact>
    Public Sub SecondWindowIsRefusedWhileOneIsOpen()
        StartWithLaser()
        Dim f As FrmPrintControl = ClickPrintControl()
        Assert.True(bl_printcontrolvisible)
        Ui.Run(Sub() Ui.Main().MdiChildren.OfType(Of Form1)().First().BtnPrintControl.PerformClick())
        Assert.Equal({"Print control window is already open!"}, Ui.Messages.ToArray())
        ' The refused click must not open a second FrmPrintControl.
        Ui.Run(Sub() Assert.Single(Application.OpenForms.OfType(Of FrmPrintControl)()))
        Finish(f)
    End Sub

    <Fact>
    Public Sub TrialRefusesPrintControl()
        StartShift(False)
        Assert.Null(ClickPrintControl())
        Assert.Equal({"Can not control printing using trial version!"}, Ui.Messages.ToArray())
    End Sub
End Class
