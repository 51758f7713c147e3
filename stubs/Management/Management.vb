' Stand-in for WMI (System.Management), which Mono does not implement: a ManagementObjectSearcher
' that answers the WQL queries ClsGeneral and FrmPrintControl make, from this machine.
' Win32_DiskDrive gives the disk serial number read from /etc/machine-id. Win32_Printer lists the
' printers that have a folder under "printers" beside the exe (one folder a printer, named as the
' printer); Pause and Resume keep the printer's state as a file "paused" in its folder.
' Win32_PrintJob lists the print queue: a user of this machine queues a job for a printer by
' writing a file "<job id>.job" in the printer's folder, holding three lines: the page count, the
' document name and the owner. A job gives Name ("printer, job id"), JobId, Document, Owner and
' TotalPages. Delete removes the job; Resume on a job prints it, which takes it off the queue.
Imports System.IO

Namespace Global.System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly strQuery As String

        Public Sub New(ByVal queryString As String)
            strQuery = queryString
        End Sub

        ''' <summary>
        ''' Runs "SELECT ... FROM class [WHERE Prop = 'value']".
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(strQuery, "FROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*'((?:[^'\\]|\\.)*)')?", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim result As New ManagementObjectCollection
            For Each obj As ManagementObject In Wmi.Instances(m.Groups(1).Value)
                If Not m.Groups(2).Success OrElse String.Equals(CStr(obj(m.Groups(2).Value)), Text.RegularExpressions.Regex.Unescape(m.Groups(3).Value), StringComparison.OrdinalIgnoreCase) Then result.Add(obj)
            Next
            Return result
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits Collections.Generic.List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Collections.Generic.Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend ClassName As String

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName)
            End Get
        End Property

        Public Function InvokeMethod(ByVal methodName As String, ByVal args As Object()) As Object
            Return Wmi.Invoke(Me, methodName)
        End Function

        Public Sub Delete()
            File.Delete(JobFile)
        End Sub

        ' The file of a Win32_PrintJob.
        Friend JobFile As String
    End Class

    ''' <summary>
    ''' The WMI classes this machine answers.
    ''' </summary>
    Friend Module Wmi
        Friend Function PrintersFolder() As String
            Return Path.Combine(Windows.Forms.Application.StartupPath, "printers")
        End Function

        Friend Function Instances(ByVal className As String) As Collections.Generic.List(Of ManagementObject)
            Dim list As New Collections.Generic.List(Of ManagementObject)
            Select Case className.ToLowerInvariant()
                Case "win32_diskdrive"
                    Dim disk As New ManagementObject With {.ClassName = className}
                    disk.Properties("SerialNumber") = If(File.Exists("/etc/machine-id"), File.ReadAllText("/etc/machine-id").Trim(), "")
                    list.Add(disk)
                Case "win32_printer"
                    If Directory.Exists(PrintersFolder()) Then
                        For Each folder As String In Directory.GetDirectories(PrintersFolder())
                            Dim printer As New ManagementObject With {.ClassName = className}
                            printer.Properties("Name") = Path.GetFileName(folder)
                            printer.Properties("Paused") = File.Exists(Path.Combine(folder, "paused"))
                            list.Add(printer)
                        Next
                    End If
                Case "win32_printjob"
                    If Directory.Exists(PrintersFolder()) Then
                        For Each folder As String In Directory.GetDirectories(PrintersFolder())
                            For Each jobFile As String In Directory.GetFiles(folder, "*.job")
                                Dim lines() As String = File.ReadAllLines(jobFile)
                                Dim job As New ManagementObject With {.ClassName = className, .JobFile = jobFile}
                                job.Properties("JobId") = Path.GetFileNameWithoutExtension(jobFile)
                                job.Properties("Name") = Path.GetFileName(folder) & ", " & Path.GetFileNameWithoutExtension(jobFile)
                                job.Properties("TotalPages") = CInt(Val(If(lines.Length > 0, lines(0), "")))
                                job.Properties("Document") = If(lines.Length > 1, lines(1), "")
                                job.Properties("Owner") = If(lines.Length > 2, lines(2), "")
                                list.Add(job)
                            Next
                        Next
                    End If
            End Select
            Return list
        End Function

        Friend Function Invoke(ByVal obj As ManagementObject, ByVal methodName As String) As Object
            If obj.JobFile IsNot Nothing Then
                ' The printed job leaves the queue.
                If methodName.ToLowerInvariant() = "resume" Then File.Delete(obj.JobFile)
                Return 0
            End If
            Dim folder As String = Path.Combine(PrintersFolder(), CStr(obj("Name")))
            Select Case methodName.ToLowerInvariant()
                Case "pause"
                    File.WriteAllText(Path.Combine(folder, "paused"), "")
                Case "resume"
                    File.Delete(Path.Combine(folder, "paused"))
            End Select
            Return 0
        End Function
    End Module

End Namespace
