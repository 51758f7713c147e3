Imports System.Collections.Concurrent
Imports System.IO
Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread, answers the modal dialogs and message boxes they
''' open, and gives each test a fresh database.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private ReadOnly handlers As New Dictionary(Of Type, Queue(Of Action(Of Form)))
    Private ReadOnly seen As New HashSet(Of Form)
    ''' <summary>The texts of the message boxes answered since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>How the next message boxes are answered (Yes, OK, No, Cancel).</summary>
    Public Answer As DialogResult = DialogResult.Yes
    Private theMain As MDIForm
    Private stopping As Boolean

    ''' <summary>
    ''' Runs the action on the UI thread and waits for it; its exception is thrown here.
    ''' </summary>
    Public Sub Run(ByVal action As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(AddressOf Pump)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
                ' Mono aborts a background thread that still runs at exit, and can hang if it paints.
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e)
                                                                     stopping = True
                                                                     If Thread.CurrentThread IsNot uiThread Then uiThread.Join(5000)
                                                                 End Sub
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI action did not finish.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub Pump()
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 40}
        AddHandler timer.Tick, AddressOf AnswerDialogs
        timer.Start()
        Do
            Dim action As Action = Nothing
            If work.TryTake(action, 20) Then action()
            Application.DoEvents()
        Loop Until stopping
    End Sub

    ''' <summary>
    ''' The next modal form of type T that opens is handed to the handler, which must close it.
    ''' </summary>
    Public Sub OnDialog(Of T As Form)(ByVal handler As Action(Of T))
        SyncLock handlers
            If Not handlers.ContainsKey(GetType(T)) Then handlers(GetType(T)) = New Queue(Of Action(Of Form))
            handlers(GetType(T)).Enqueue(Sub(f) handler(DirectCast(f, T)))
        End SyncLock
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse seen.Contains(f) Then Continue For
            seen.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                f.DialogResult = Answer
                Continue For
            End If
            Dim handler As Action(Of Form) = Nothing
            SyncLock handlers
                If handlers.ContainsKey(f.GetType()) AndAlso handlers(f.GetType()).Count > 0 Then handler = handlers(f.GetType()).Dequeue()
            End SyncLock
            If handler Is Nothing Then
                Messages.Add("unexpected dialog " & f.GetType().Name)
                f.Close()
            Else
                handler(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens a window through open and runs work on it once it shows, outside the dialog-answering
    ''' timer so that the message boxes work raises are answered too; then closes and disposes it.
    ''' </summary>
    Public Sub Dialog(Of T As Form)(ByVal open As Action, ByVal work As Action(Of T))
        Dim failure As Exception = Nothing, shown As T = Nothing
        Ui.OnDialog(Of T)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                      shown = f
                                                                      Try
                                                                          work(f)
                                                                      Catch ex As Exception
                                                                          failure = ex
                                                                      End Try
                                                                      f.Close()
                                                                  End Sub)))
        Ui.Run(Sub()
                   open()
                   ' ShowDialog leaves the closed window undisposed; its finalizer fails under Mono.
                   If shown IsNot Nothing Then shown.Dispose()
               End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>A double click on a grid, as the operator picks a row.</summary>
    Public Sub DoubleClick(ByVal grid As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The operator selects a grid's row by its left margin and presses a key. The key goes the way
    ''' Mono's message loop takes a key: PreProcessControlMessage, then, if that leaves it, the
    ''' focused control's WndProc. (SendKeys needs an active window, which Xvfb alone never has.)
    ''' </summary>
    Public Sub Press(ByVal grid As DataGrid, ByVal row As Integer, ByVal key As Keys)
        grid.Focus()
        grid.CurrentRowIndex = row
        grid.Select(row)
        Dim m As Message = Message.Create(grid.Handle, &H100, New IntPtr(key), IntPtr.Zero)
        If grid.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then Send(grid, m)
    End Sub

    ''' <summary>The left mouse button goes down on the grid's first cell, sent to its WndProc as Mono's message loop sends it.</summary>
    Public Sub MouseDown(ByVal grid As DataGrid)
        Dim cell As Rectangle = grid.GetCellBounds(0, 0)
        Send(grid, Message.Create(grid.Handle, &H201, New IntPtr(1), New IntPtr((cell.Y + 2) << 16 Or (cell.X + 2))))
    End Sub

    Private Sub Send(ByVal c As Control, ByVal m As Message)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {m})
    End Sub

    ''' <summary>
    ''' A fresh database.mdb beside the program, the program's globals as main leaves them, and no
    ''' answered messages or waiting dialog handlers.
    ''' </summary>
    Public Sub Reset(Optional ByVal licenced As Boolean = False)
        ' Dialogs closed by earlier tests are disposed now: Mono's finalizer of an undisposed
        ' dialog fails at exit.
        Dim disposeDialogs As Action = Sub()
                                           For Each f As Form In seen
                                               If Not f.IsDisposed AndAlso Not f.Visible Then f.Dispose()
                                           Next
                                           seen.Clear()
                                       End Sub
        If Thread.CurrentThread Is uiThread Then disposeDialogs() Else Run(disposeDialogs)
        File.Delete(Path.Combine(Application.StartupPath, "database.mdb"))
        Messages.Clear()
        SyncLock handlers
            handlers.Clear()
        End SyncLock
        Answer = DialogResult.Yes
        bl_licenced = licenced
        g_str_employee = "Admin"
        Dim conn As New clsMDBConn
        int_ShiftID = conn.getHighestShiftNo()
        ' The seeded price structure, option A, as Form1_Load reads it.
        str_Pricestructuretype = conn.getPriceStructureType()
        SetOptionAVariables()
    End Sub

    ''' <summary>
    ''' The one main window of the test run, opened by logging in as Admin (its constructor takes the
    ''' port and a named mutex), and again once ending a shift has closed it.
    ''' </summary>
    Public Function Main() As MDIForm
        If theMain Is Nothing OrElse theMain.IsDisposed Then
            ModuleConn.frmLogin.Show()
            ModuleConn.frmLogin.txtUsername.Text = "Admin" : ModuleConn.frmLogin.txtPassword.Text = "admin"
            ModuleConn.frmLogin.btnLogin.PerformClick()
            theMain = Application.OpenForms.OfType(Of MDIForm)().Single()
        End If
        Return theMain
    End Function
End Module
