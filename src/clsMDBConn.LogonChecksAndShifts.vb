Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class clsMDBConn

    ''' <summary>
    ''' Looks up the contract account by Username and returns False only when a row exists and its
    ''' PCName differs from str_PCName. Example: stored ("ALICE","PC3") with arguments
    ''' ("alice","pc3") gives True, and with "PC4" gives False. A missing account or any exception
    ''' yields True.
    ''' </summary>
    Public Function checkifUsernameandPCNameCoexistContract(ByVal str_Username As String, ByVal str_PCName As String) As Boolean
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            ' OleDb binds "?" placeholders by position, not by name, so the single AddWithValue
            ' below fills the one Username slot. A Nothing argument is sent as an empty string.
            Dim strSQLstring As String = "Select Username,PCName from tblContractNames where Username = ?"
            ' Every method in this class opens and closes the shared MyOleDbConnection1 itself, so
            ' the connection must be closed when a call starts. OleDbConnection.Open throws on an
            ' already open connection, and the Catch then returns the method's fallback value.
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            ds = New DataSet
            ds.Dispose()
            ' Fill returns the number of rows loaded into the new table, and that count alone
            ' picks the branch below.
            Dim cnt As Integer = dba.Fill(ds)
            dba.Dispose()
            dt = ds.Tables(0)
            If cnt > 0 Then
                ' Only the first returned row is examined, so duplicate usernames are decided by
                ' whichever row the database returns first. UCase on both sides makes the
                ' comparison case-insensitive, and VB's And evaluates both comparisons.
                If UCase(dt.Rows(0).Item(0)) = UCase(str_Username) And UCase(dt.Rows(0).Item(1)) = UCase(str_PCName) Then
                    checkifUsernameandPCNameCoexistContract = True
                Else
                    checkifUsernameandPCNameCoexistContract = False
                End If
                Me.MyOleDbConnection1.Close()
            Else
                ' An unknown username is treated as no conflict, the same result as a matching PC.
                checkifUsernameandPCNameCoexistContract = True
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            checkifUsernameandPCNameCoexistContract = True
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same pattern as the contract check, keyed on ppassword in tblTempDebtors. It
    ''' returns False only when a matching row holds a different PCName, and True when there is no
    ''' row or an exception occurs.
    ''' </summary>
    Public Function checkifPSWDandPCNameCoexistDebtor(ByVal strPSWD As String, ByVal str_PCName As String) As Boolean
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim strSQLstring As String = "Select ppassword,PCName from tblTempDebtors where ppassword= ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(strPSWD, ""))
            ds = New DataSet
            ds.Dispose()
            Dim cnt As Integer = dba.Fill(ds)
            dba.Dispose()
            dt = ds.Tables(0)
            If cnt > 0 Then
                ' The stored password and PC name are both compared case-insensitively against the
                ' first row only.
                If UCase(dt.Rows(0).Item(0)) = UCase(strPSWD) And UCase(dt.Rows(0).Item(1)) = UCase(str_PCName) Then
                    checkifPSWDandPCNameCoexistDebtor = True
                Else
                    checkifPSWDandPCNameCoexistDebtor = False
                End If
                Me.MyOleDbConnection1.Close()
            Else
                checkifPSWDandPCNameCoexistDebtor = True
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            checkifPSWDandPCNameCoexistDebtor = True
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns the matching contract rows with combined totals: Totaltime = Seconds + AddSeconds
    ''' and totalMB = Bytes + addBytes. Example: Seconds 3600 and AddSeconds 600 give Totaltime
    ''' 4200. When no username matches, the result is an empty table with those columns, and an
    ''' exception returns whatever dt held at that point.
    ''' </summary>
    Public Function getDSSecContrID4romtblContractNames(ByVal str_Username As String) As DataTable
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            ' A Null in either added column makes that SQL sum Null, so callers reading Totaltime
            ' or totalMB may meet DBNull.
            strSQLstring = "Select Seconds + AddSeconds as Totaltime, ID, Bytes + addBytes as totalMB from tblContractNames where Username = ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                ' Both branches hand back the same filled table; the row count only decides
                ' nothing beyond cleanup.
                getDSSecContrID4romtblContractNames = dt
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            Else
                getDSSecContrID4romtblContractNames = dt
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            getDSSecContrID4romtblContractNames = dt
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Adds one usage row for a contract logon and returns True when ExecuteNonQuery completes, or
    ''' False on any exception. Values are bound by position, so the order of AddWithValue calls
    ''' must follow the column list in the INSERT, not the order of this method's parameters.
    ''' </summary>
    Public Function InsertinTblContractPCUse(ByVal Str_ContractID As String, ByVal str_balanceSec As String, _
                                             ByVal str_ShiftID As String, ByVal str_Employee As String, _
                                             ByVal str_PCName As String, ByVal strUsername As String, ByVal strBalanceatLogon As String, ByVal strBalanceMB As String, ByVal strbalanceMBAtLogon As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim strSQLstring, strSQLstring2 As String
            ' There are ten placeholders, one per column named in the INSERT list.
            strSQLstring2 = "?,?,?,?,?,?,?,?,?,?"
            strSQLstring = "Insert into tblContractPCUse (ContractID,Logontime,balanceSec,ShiftID,Employee,PCName,balanceSecAtLogon,Username,balanceMB,balanceMBAtLogon) VALUES (" & strSQLstring2 & ")"
            cmd.CommandText = strSQLstring
            cmd.Parameters.AddWithValue("?", If(Str_ContractID, ""))
            ' Logontime is the current local time converted with CStr, so its text form follows
            ' the machine's culture settings.
            cmd.Parameters.AddWithValue("?", CStr(Now))
            cmd.Parameters.AddWithValue("?", If(str_balanceSec, ""))
            cmd.Parameters.AddWithValue("?", If(str_ShiftID, ""))
            cmd.Parameters.AddWithValue("?", If(str_Employee, ""))
            cmd.Parameters.AddWithValue("?", If(str_PCName, ""))
            ' balanceSecAtLogon comes before Username in the column list, so strBalanceatLogon is
            ' bound before strUsername even though the parameters are declared the other way
            ' round.
            cmd.Parameters.AddWithValue("?", If(strBalanceatLogon, ""))
            cmd.Parameters.AddWithValue("?", If(strUsername, ""))
            cmd.Parameters.AddWithValue("?", If(strBalanceMB, ""))
            cmd.Parameters.AddWithValue("?", If(strbalanceMBAtLogon, ""))
            Me.MyOleDbConnection1.Open()
            cmd.Connection = Me.MyOleDbConnection1
            cmd.ExecuteNonQuery()
            Me.MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes the running balances and page counts onto the usage row whose ID is str_ID. It
    ''' returns True whenever the statement runs, even if no row matched, and False on an exception.
    ''' </summary>
    Public Function UpdateinTblContractPCUse(ByVal str_ID As String, ByVal str_Timebal As String, ByVal dbl_bbytesBal As Double, ByVal int_Colourpages As Integer, ByVal int_Blackwhitepges As Integer) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim strSQLstring As String
            strSQLstring = "Update tblContractPCUse set balancesec = ?, balanceMB = ?" & _
                           ", Colourpages = ?, Blackwhitepges = ?  where ID = ?"

            cmd.CommandText = strSQLstring
            cmd.Parameters.AddWithValue("?", If(str_Timebal, ""))
            ' CStr uses the current culture, so a fractional balance such as 12.5 is sent in that
            ' culture's decimal format.
            cmd.Parameters.AddWithValue("?", CStr(dbl_bbytesBal))
            cmd.Parameters.AddWithValue("?", CStr(int_Colourpages))
            cmd.Parameters.AddWithValue("?", CStr(int_Blackwhitepges))
            ' Unlike the other string arguments, str_ID is passed as is, with no
            ' Nothing-to-empty-string substitution.
            cmd.Parameters.AddWithValue("?", str_ID)
            Me.MyOleDbConnection1.Open()
            cmd.Connection = Me.MyOleDbConnection1
            cmd.ExecuteNonQuery()
            Me.MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the largest id in tblContractPCUse for the contract, which is the usage row most
    ''' recently inserted by InsertinTblContractPCUse if ids grow upward. It returns -1 when there
    ''' are no rows or an exception occurs. The parameter has no declared type, so under Option
    ''' Strict Off it is an Object.
    ''' </summary>
    Public Function getTopIDforGivenContractID(ByVal str_ContractID) As Integer

        Dim cmd As New OleDb.OleDbCommand
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable

        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            ' Sorting on the negated id gives descending order, so TOP 1 picks the highest; for
            ' example, ids 4, 9 and 12 yield 12.
            strSQLstring = "Select top 1 id from  tblContractPCUse where ContractID = ? order by -id"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", str_ContractID)
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                ' The stored id is converted implicitly to Integer on return.
                Return dt.Rows(0).Item(0)
            Else
                dba.Dispose()
                Me.MyOleDbConnection1.Close()

                Return -1
            End If

        Catch ex As Exception
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one tblContractNames row has this Username, and False when none
    ''' does or an exception occurs.
    ''' </summary>
    Public Function CheckifUsernameexists(ByVal str_Username As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            strSQLstring = "Select Username from  tblContractNames where Username = ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return True
            Else
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return False
            End If
        Catch ex As Exception
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the stored PPassword of the first row for the username and compares it
    ''' case-insensitively, so "secret" matches "SECRET". An unknown user or an exception gives
    ''' False.
    ''' </summary>
    Public Function CheckIFOldPswdisCorrect(ByVal str_Username As String, ByVal str_OldPswd As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            strSQLstring = "Select PPassword from  tblContractNames where Username = ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                If UCase(str_OldPswd) = UCase(dt.Rows(0).Item(0)) Then
                    dba.Dispose()
                    Me.MyOleDbConnection1.Close()
                    Return True
                Else
                    dba.Dispose()
                    Me.MyOleDbConnection1.Close()
                    Return False
                End If
            Else
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return False
            End If

        Catch ex As Exception
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites ppassword on every tblContractNames row with this Username. It returns True even
    ''' when no row matched, because the affected-row count from ExecuteNonQuery is not examined.
    ''' </summary>
    Public Function ChangePswd(ByVal str_Username As String, ByVal str_NewPSWD As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim strSQLstring As String
            strSQLstring = "Update tblContractNames set ppassword = ? where Username = ?"

            cmd.CommandText = strSQLstring
            cmd.Parameters.AddWithValue("?", If(str_NewPSWD, ""))
            cmd.Parameters.AddWithValue("?", If(str_Username, ""))
            Me.MyOleDbConnection1.Open()
            cmd.Connection = Me.MyOleDbConnection1
            cmd.ExecuteNonQuery()
            Me.MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Closes a shift by stamping closingdate and shiftclosedby on the tblShifts row whose ShiftNo
    ''' equals int_ID, which is a String despite its prefix. Once the latest shift has a
    ''' closingdate, CheckStatusofLatestShift reports 1 for it.
    ''' </summary>
    Public Function EndShift(ByVal int_ID As String, ByVal dte_closingdate As Date, ByVal str_closedby As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim strSQLstring As String
            strSQLstring = "Update tblShifts set closingdate = ?, shiftclosedby = ? where ShiftNo = ?"

            cmd.CommandText = strSQLstring
            ' The date is sent as text produced by CStr, so its format depends on the current
            ' culture.
            cmd.Parameters.AddWithValue("?", CStr(dte_closingdate))
            cmd.Parameters.AddWithValue("?", If(str_closedby, ""))
            cmd.Parameters.AddWithValue("?", int_ID)
            Me.MyOleDbConnection1.Open()
            cmd.Connection = Me.MyOleDbConnection1
            cmd.ExecuteNonQuery()
            Me.MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens a shift by inserting only StartDate and Shiftstartedby; ShiftNo and ClosingDate are
    ''' left to the table. The ClosingDate left empty is what CheckStatusofLatestShift reads as an
    ''' open shift (status 0).
    ''' </summary>
    Public Function StartNewShift(ByVal dte_startdate As Date, ByVal str_Startedby As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim strSQLstring, strSQLstring2 As String

            strSQLstring2 = "?,?"
            strSQLstring = "Insert into tblShifts (StartDate,Shiftstartedby) VALUES (" & strSQLstring2 & ")"

            cmd.CommandText = strSQLstring
            cmd.Parameters.AddWithValue("?", CStr(dte_startdate))
            cmd.Parameters.AddWithValue("?", If(str_Startedby, ""))
            Me.MyOleDbConnection1.Open()
            cmd.Connection = Me.MyOleDbConnection1
            cmd.ExecuteNonQuery()
            Me.MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the highest ShiftNo, 0 when tblShifts is empty, or -1 after showing the error in a
    ''' message box. Sorting on -ShiftNo makes TOP 1 return the largest value.
    ''' </summary>
    Public Function getHighestShiftNo() As Integer
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim ranGenerator As System.Random = New System.Random()
        Dim dt As New DataTable
        Try
            Dim strSQLstring As String = "Select top 1 ShiftNo from tblShifts order by -ShiftNo"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            ds = New DataSet
            ds.Dispose()
            Dim cnt As Integer = dba.Fill(ds)
            dba.Dispose()
            dt = ds.Tables(0)
            If cnt > 0 Then
                getHighestShiftNo = dt.Rows(0).Item(0)
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            Else
                getHighestShiftNo = 0
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " getHighestShiftNo")
            getHighestShiftNo = -1
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reports the state of the newest shift (highest ShiftNo). It returns 0 when its ClosingDate
    ''' is Null, meaning the shift is open; 1 when that shift is closed; 2 when no shifts exist; and
    ''' -1 on error, after a message box.
    ''' </summary>
    Public Function CheckStatusofLatestShift() As Integer
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim ranGenerator As System.Random = New System.Random()
        Dim dt As New DataTable
        Try
            Dim strSQLstring As String = "Select top 1 ClosingDate from tblShifts order by -ShiftNo"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            ds = New DataSet
            ds.Dispose()
            Dim cnt As Integer = dba.Fill(ds)
            dba.Dispose()
            dt = ds.Tables(0)
            If cnt > 0 Then
                ' A Null ClosingDate is the open-shift marker left by StartNewShift and filled in
                ' by EndShift.
                If IsDBNull(dt.Rows(0).Item(0)) Then
                    CheckStatusofLatestShift = 0
                    dba.Dispose()
                Else
                    CheckStatusofLatestShift = 1
                End If

                Me.MyOleDbConnection1.Close()
            Else
                CheckStatusofLatestShift = 2
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " CheckStatusofLatestShift")
            CheckStatusofLatestShift = -1
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns every shift, newest first, in a table named "XXX", with its duration formatted as
    ''' hh:mm:ss. If an exception occurs, the DataSet is returned as it stands at that point.
    ''' </summary>
    Public Function getDSSHIFTS() As DataSet
        Dim cmd As New OleDb.OleDbCommand
        Dim blnHasRows As Boolean = False
        Dim intCount As Integer
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim strSQLstring As String
            ' The Access SQL reuses earlier aliases within the same select list. For example, 3725
            ' elapsed seconds give hhours 1, mminutes Fix(125/60) = 2 and sseconds 3725 - 3600 -
            ' 120 = 5, so diff is "01:02:05". newtime is Null while the shift is still open.
            strSQLstring = "Select shiftNo,StartDate,ShiftStartedby,ShiftClosedby,ClosingDate, (DateDiff('s',StartDate,closingdate)) as newtime,Fix(newtime / 3600) as hhours, " & _
"Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as diff from tblShifts order by -ShiftNo"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            ds = New DataSet
            intCount = dba.Fill(ds, "XXX")
            Me.MyOleDbConnection1.Close()
            Return ds
        Catch ex As Exception
            Me.MyOleDbConnection1.Close()
            Return ds
        End Try
    End Function
    ''' <summary>
    ''' Checks whether an employee login name exists in tblEmployees. It returns False when none
    ''' exists or on an exception, which is also shown in a message box.
    ''' </summary>
    Public Function CheckifEmployeeUsernameexists(ByVal str_Username As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            strSQLstring = "Select Username from  tblEmployees where Username = ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return True
            Else
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " CheckifUsernameexists")
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Compares the first stored tblEmployees password for the username with str_Pswd, ignoring
    ''' case. An unknown user or any exception gives False.
    ''' </summary>
    Public Function CheckIFEmployeePswdCorrect(ByVal str_Username As String, ByVal str_Pswd As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            strSQLstring = "Select PPassword from  tblEmployees where Username = ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                If UCase(str_Pswd) = UCase(dt.Rows(0).Item(0)) Then
                    dba.Dispose()
                    Me.MyOleDbConnection1.Close()
                    Return True
                Else
                    dba.Dispose()
                    Me.MyOleDbConnection1.Close()
                    Return False
                End If
            Else
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return False
            End If

        Catch ex As Exception
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when at least one tblTempDebtors row has a PPassword equal to the argument, so
    ''' the password alone identifies the debtor account here. Case sensitivity is left to the
    ''' database's comparison, not UCase.
    ''' </summary>
    Public Function CheckifDebtorAcctExists(ByVal str_Pswd As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Dim dba As OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            Dim blnHasRows As Boolean = False
            Dim strSQLstring As String
            strSQLstring = "Select PPassword from  tblTempDebtors where PPassword = ?"
            Me.MyOleDbConnection1.Open()
            dba = New OleDbDataAdapter(strSQLstring, Me.MyOleDbConnection1)
            dba.SelectCommand.Parameters.AddWithValue("?", If(str_Pswd, ""))
            ds = New DataSet
            Dim cnt As Integer = dba.Fill(ds)
            dt = ds.Tables(0)
            If cnt > 0 Then
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return True
            Else
                dba.Dispose()
                Me.MyOleDbConnection1.Close()
                Return False
            End If
        Catch ex As Exception
            If dba IsNot Nothing Then dba.Dispose()
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stores strPin into Izwi on the single tblMusuwo row with ID = 1 and returns True once the
    ''' update runs. On failure it shows the message under the caption "Savepin" and returns False.
    ''' </summary>
    Public Function savepin(ByVal strPin As String) As Boolean
        Dim cmd As New OleDb.OleDbCommand
        Try
            Dim strSQLstring As String
            ' The row is fixed at ID = 1, so this overwrites one value and never adds a row; if
            ' that row is absent, nothing changes and True is still returned.
            strSQLstring = "Update tblMusuwo set Izwi = ? where ID = 1"

            cmd.CommandText = strSQLstring
            cmd.Parameters.AddWithValue("?", If(strPin, ""))
            Me.MyOleDbConnection1.Open()
            cmd.Connection = Me.MyOleDbConnection1
            cmd.ExecuteNonQuery()
            Me.MyOleDbConnection1.Dispose()
            Me.MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Savepin")
            cmd.Dispose()
            Me.MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
End Class
