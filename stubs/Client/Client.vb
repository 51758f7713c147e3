' Stand-in for the cafe's client program, "EvlaTra Client", which runs on each client PC and is not
' in this repository. It speaks the protocol that MDIForm.ProcessRequest reads on port 27923 and
' receives the commands that the server sends on port 27924, as BinaryWriter/BinaryReader strings.
' It computes nothing: time used, bytes, pages and costs are given on the command line, as the
' real client would report them, and the server's replies are printed as they come.
'
'   EvdaRexClient.exe <request> <field> ...   sends one request and prints the reply
'   EvdaRexClient.exe listen                  prints every command the server sends
'
' The server's address and the two ports are settings in EvdaRexClient.exe.config.
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Client
    ' Number, name, the fields in the order ProcessRequest reads them, and what follows the last
    ' field: ProcessRequest reads some last fields up to a comma, and drops one character of
    ' request 3. A request is the fields joined by commas, that ending, the number and "dzin".
    Private ReadOnly Requests As String(,) = {
        {"01", "prepaid-logon", "password pcname", ""},
        {"02", "prepaid-check", "password pcname seconds", ""},
        {"03", "prepaid-logoff", "pcname password", ","},
        {"04", "prepaid-upload", "pcname password seconds", ""},
        {"05", "postpaid-logon", "password pcname", ","},
        {"06", "postpaid-update", "password pcname seconds bytes bwpages colourpages cost mbcost", ","},
        {"07", "postpaid-logoff", "pcname password seconds bytes bwpages colourpages cost mbcost", ","},
        {"08", "contract-logon", "username password pcname", ""},
        {"09", "contract-update", "username pcname seconds bytes bwpages colourpages limitmb", ""},
        {"10", "contract-type", "pcname username limitmb", ","},
        {"11", "contract-logoff", "pcname username seconds bytes bwpages colourpages limitmb", ""},
        {"12", "contract-password", "username oldpassword newpassword", ""}}

    Public Sub Main(ByVal args() As String)
        If args.Length = 1 AndAlso args(0) = "listen" Then
            Listen()
            Exit Sub
        End If
        For i As Integer = 0 To Requests.GetLength(0) - 1
            If args.Length > 0 AndAlso (args(0) = Requests(i, 0) OrElse args(0) = CInt(Requests(i, 0)).ToString() OrElse args(0) = Requests(i, 1)) _
               AndAlso args.Length - 1 = Requests(i, 2).Split(" "c).Length Then
                Send(String.Join(",", args, 1, args.Length - 1) & Requests(i, 3) & Requests(i, 0) & "dzin")
                Exit Sub
            End If
        Next
        Console.WriteLine("usage: EvdaRexClient.exe <request> <field> ...   or   EvdaRexClient.exe listen")
        For i As Integer = 0 To Requests.GetLength(0) - 1
            Console.WriteLine("  " & Requests(i, 0) & " " & Requests(i, 1).PadRight(18) & Requests(i, 2))
        Next
        Environment.ExitCode = 1
    End Sub

    Private Sub Send(ByVal message As String)
        Dim server As String = ConfigurationManager.AppSettings("Server")
        Using client As New TcpClient(server, CInt(ConfigurationManager.AppSettings("ServerPort")))
            Dim writer As New BinaryWriter(client.GetStream())
            Dim reader As New BinaryReader(client.GetStream())
            writer.Write(message)
            Console.WriteLine("sent:  " & message)
            Try
                Console.WriteLine("reply: " & reader.ReadString())
            Catch ex As IOException
                Console.WriteLine("reply: (none)")
            End Try
        End Using
    End Sub

    Private Sub Listen()
        Dim port As Integer = CInt(ConfigurationManager.AppSettings("ListenPort"))
        Dim listener As New TcpListener(IPAddress.Any, port)
        listener.Start()
        Console.WriteLine("listening for the server's commands on port " & port)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Console.WriteLine(Now.ToString("HH:mm:ss") & " " & Describe(New BinaryReader(client.GetStream()).ReadString()))
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub

    ' The real client would act on the command; this one says what it would do.
    Private Function Describe(ByVal command As String) As String
        Select Case command
            Case "LogOff01noah" : Return command & "  (log the customer off)"
            Case "Shutdown01noah" : Return command & "  (log off Windows)"
            Case "Shutdown02noah" : Return command & "  (shut down)"
            Case "Shutdown03noah" : Return command & "  (reboot)"
        End Select
        If command.EndsWith("04noah") Then Return command & "  (new override password: " & command.Substring(0, command.Length - 6) & ")"
        Return command
    End Function
End Module
