Imports System.Data.OleDb

Partial Public Class clsMDBConn

    ''' <summary>
    ''' Reads the newest tblTemp row for the PC and joins its password, duration and logon time with
    ''' commas. The no-row path and the error path both return "-1,-1,-1", so a caller that splits
    ''' on commas gets three parts either way.
    ''' </summary>
    Public Function getPSWDTimeforMostRecentUser(PCName As String) As String
        'Returns a concatenated string for pswd,duration and logontime for the most recent user in a pc
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Try
            ' Sorting by the negated Id puts the highest Id first, so TOP 1 returns the latest
            ' row. With Ids 3, 7 and 9 the sort keys are -3, -7 and -9, so row 9 comes back.
            Str_Query = "Select top 1 PPassword, duration,logontime from tblTemp " & _
                "where PCName = ? order by -Id"
            ' MyOleDbConnection1 is one class-level connection shared by every method here. Each
            ' method opens it and must close it on every exit, because calling Open on a
            ' connection that is already open throws.
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            ' OleDb binds parameters by position, not by name, so the "?" name is ignored and the
            ' AddWithValue calls must follow the placeholder order. A Nothing PC name is sent as
            ' an empty string, which only matches rows whose PCName is empty.
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(PCName, ""))
            Dim i As Integer
            ' Fill returns the number of rows loaded and leaves an already open connection open,
            ' which is why each exit below closes it itself.
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                ' Example: a password of 4821, a duration of 30 and a logon time give "4821,30,"
                ' followed by that time as text.
                getPSWDTimeforMostRecentUser = MyDataTable.Rows(0)(0) & "," & MyDataTable.Rows(0)(1) & "," & MyDataTable.Rows(0)(2)
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            End If
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "-1,-1,-1"
        Catch ex As Exception
            ' This path is also taken when Open itself fails. Close on a connection that is not
            ' open does not throw, so the sentinel is still returned.
            MyOleDbConnection1.Close()
            Return "-1,-1,-1"
        End Try
    End Function
    'Time and Cost (prepaid)
    Public Function getTbltimeCost() As DataTable
        'Added on 03/06/2012
        Dim MyDataAdapter As OleDbDataAdapter
        ' Returns the active prepaid products from tbltimeandCost, ordered by pposition. Callers
        ' always get a DataTable; it stays the empty New DataTable when nothing matches or when an
        ' exception occurs before Tables(0) is assigned.
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Try
            Dim Int_Count As Integer
            Dim Bln_Found As Boolean = False
            ' AAActive is used as a bare Boolean condition, so only rows flagged as active are
            ' returned, and the category must be exactly 'Prepaid'.
            Str_Query = "Select ttime,cost,productname,productCategory from tbltimeandCost where AAActive and Productcategory = 'Prepaid' order by pposition" 'select * is wrong. causes problem if columns are added to the table
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            Int_Count = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If Int_Count > 0 Then
                ' Both exits return the same table and release the adapter and connection, so the
                ' row count only decides which of the two identical exits runs.
                getTbltimeCost = MyDataTable : MyDataAdapter.Dispose() : MyOleDbConnection1.Close() : Exit Function
            End If
            getTbltimeCost = MyDataTable : MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
        Catch
            ' The null-conditional Dispose covers the case where Open failed before the adapter
            ' was created, which leaves MyDataAdapter as Nothing.
            getTbltimeCost = MyDataTable : MyDataAdapter?.Dispose() : MyOleDbConnection1.Close()
        End Try
    End Function
    'Time and Cost (contract)
    Public Function getTbltimeCostContract() As DataTable
        'Added on 03/06/2012
        Dim MyDataAdapter As OleDbDataAdapter
        ' Returns the active contract products with display-ready columns, with the same
        ' empty-table behaviour as the prepaid version when there are no rows or an error occurs.
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Try
            Dim Int_Count As Integer
            Dim Bln_Found As Boolean = False
            'select * is wrong. causes problem if columns are added to the table
            Str_Query = "Select ttime/60 as [Minutes],cost,productname,productCategory,ttime," & _
                "format(bbytes/1000000,'0.0') as [MB]  from tbltimeandCost where AAActive and Productcategory = 'Contract' order by pposition"
            ' The query adds Minutes as ttime/60 and MB as bbytes/1000000 with one decimal, and
            ' also returns the raw ttime. For example, ttime 5400 gives Minutes 90, and bbytes
            ' 2500000 gives MB "2.5", which is text because Format returns a string.
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            Int_Count = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            ' This is the same pair of identical exits as in getTbltimeCost, written on one line.
            If Int_Count > 0 Then : getTbltimeCostContract = MyDataTable : MyDataAdapter.Dispose() : MyOleDbConnection1.Close() : Exit Function : End If
            getTbltimeCostContract = MyDataTable : MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
        Catch
            ' Again the adapter may be Nothing here if Open threw, hence the null-conditional
            ' call.
            getTbltimeCostContract = MyDataTable : MyDataAdapter?.Dispose() : MyOleDbConnection1.Close()
        End Try
    End Function
    'Get PCs
    Public Function getPCs() As DataTable
        '19/06/2012 Only used to Load PCs for maintenance page
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Try
            Dim Int_Count As Integer
            Dim Bln_Found As Boolean = False
            'select * is wrong. causes problem if columns are added to the table
            Str_Query = "Select PCName from tblPCs where busy = 0 and AActive = True order by PCName"
            ' Only PCs that are both free (busy = 0) and active appear, sorted by name. The result
            ' is an empty table when none qualify or on failure.
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            Int_Count = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If Int_Count > 0 Then : getPCs = MyDataTable : MyDataAdapter.Dispose() : MyOleDbConnection1.Close() : Exit Function : End If
            getPCs = MyDataTable : MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
        Catch
            getPCs = MyDataTable : MyDataAdapter?.Dispose() : MyOleDbConnection1.Close()
        End Try
    End Function
    'Create Password
    Public Function CreatePassword() As Integer
        'We are creating a function to ensure that the previous created passwd does not match the current created passwod
        'each passwd is a fresh value from NextPasswordValue, so it cannot be guessed from the prev passwd
        Dim MyDataAdapter As OleDbDataAdapter
        ' Every path, whether a row exists, no row exists, or an exception occurs, returns a value
        ' from NextPasswordValue(). Callers therefore always receive a number and never a failure
        ' code.
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim int_PWDCreated As Integer
        Try
            Str_Query = "Select top 1 PPassword from tblTemp order by -Id"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            Dim i As Integer
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                int_PWDCreated = NextPasswordValue()
                CreatePassword = int_PWDCreated
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            Else
                int_PWDCreated = NextPasswordValue()
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return int_PWDCreated
            End If
        Catch ex As Exception
            int_PWDCreated = NextPasswordValue()
            ' The explicit Nothing check is needed because the adapter is never assigned when Open
            ' throws.
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return int_PWDCreated
        End Try
    End Function
    'Create a session
    Public Function CreateNewSession(str_PCName As String, int_Pswd As Integer, str_Productname As String, str_productCat As String, int_timeToAdd As Integer, dbl_Cost As Double, str_employee As String) As Boolean
        'This function receives info and posts it to tblSales and tblTemp two different tables
        'Whether A=True or not it does not matter, this equation can add time even to non active PCs('ie. a cmndbox is able to do things no one can!)
        Dim CMND As New OleDbCommand
        ' Open runs outside the Try, so a connection failure throws to the caller instead of
        ' returning False.
        MyOleDbConnection1.Open()
        ' The transaction makes the tblTemp and tblSales inserts succeed or fail together. If the
        ' second insert fails, the Rollback in the Catch also removes the first.
        Dim DBTransxn As OleDbTransaction = MyOleDbConnection1.BeginTransaction
        ' The command must be enlisted in the pending transaction. OleDb refuses to execute a
        ' command on a connection with an open local transaction unless the command carries that
        ' transaction.
        CMND.Transaction = DBTransxn
        Try
            Dim StrCmd1, StrCmd2 As String
            StrCmd1 = "Insert into tblTemp (shiftID,ppassword,Addtime,PCName,employee) " & _
                "VALUES (?,?,?,?,?)"
            StrCmd2 = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee) " & _
                "VALUES (?,?,?,'" & 1 & "',?,?)"
            ' The sales quantity is fixed at 1 as a literal inside the SQL, so only five
            ' placeholders are bound for the six tblSales columns.
            CMND.CommandText = StrCmd1 : CMND.Connection = MyOleDbConnection1
            ' The shift id comes from the class-level int_ShiftID rather than a parameter, so both
            ' rows record whatever shift this object holds at call time.
            CMND.Parameters.AddWithValue("?", If(int_ShiftID, ""))
            ' The tblTemp placeholders bind in this order: shift, password, time to add, PC name,
            ' employee, matching the column list in StrCmd1.
            CMND.Parameters.AddWithValue("?", int_Pswd)
            CMND.Parameters.AddWithValue("?", int_timeToAdd)
            CMND.Parameters.AddWithValue("?", If(str_PCName, ""))
            CMND.Parameters.AddWithValue("?", If(str_employee, ""))
            CMND.ExecuteNonQuery()
            CMND.CommandText = StrCmd2 : CMND.Connection = MyOleDbConnection1
            ' Clearing is required because the command object is reused. Without it, the five
            ' tblTemp parameters would stay at the front of the list and bind positionally into
            ' the tblSales placeholders.
            CMND.Parameters.Clear()
            CMND.Parameters.AddWithValue("?", If(int_ShiftID, ""))
            CMND.Parameters.AddWithValue("?", If(str_Productname, ""))
            CMND.Parameters.AddWithValue("?", If(str_productCat, ""))
            CMND.Parameters.AddWithValue("?", dbl_Cost)
            CMND.Parameters.AddWithValue("?", If(str_employee, ""))
            CMND.ExecuteNonQuery()
            DBTransxn.Commit()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            ' On failure the user sees the error text with " 3" appended, and the function returns
            ' False.
            DBTransxn.Rollback()
            MyOleDbConnection1.Close()
            CreateNewSession = False
            MsgBox(ex.Message & " 3", MsgBoxStyle.Critical, Nothing)
        End Try
    End Function
    'when logging off from Contract(debt/contract) page
    Public Function Loggoffindatabase(Strpasswd As String, strPCname As String)
        ' Marks the session with this password as logged off and frees the PC in one transaction.
        ' With no declared return type, the Boolean result comes back as Object.
        Dim CMND As New OleDbCommand
        ' As in CreateNewSession, Open is outside the Try, so a connection failure reaches the
        ' caller instead of returning False.
        MyOleDbConnection1.Open()
        Dim DBTransxn As OleDbTransaction = MyOleDbConnection1.BeginTransaction
        CMND.Transaction = DBTransxn
        Try
            Dim StrCmd3, StrCmd2 As String
            ' Every tblTemp row sharing the password is flagged. A password or PC name that
            ' matches nothing still commits and returns True.
            StrCmd3 = "Update tblTemp set LoggedOff = '" & 1 & "' where PPassword = ?"
            StrCmd2 = "Update tblPCs set Busy = '" & 0 & "' where PCName = ?"
            CMND.CommandText = StrCmd3 : CMND.Connection = MyOleDbConnection1
            CMND.Parameters.AddWithValue("?", If(Strpasswd, ""))
            CMND.ExecuteNonQuery()
            CMND.CommandText = StrCmd2 : CMND.Connection = MyOleDbConnection1
            ' Parameters are cleared before the second statement so that the password is not bound
            ' into the PCName placeholder.
            CMND.Parameters.Clear()
            CMND.Parameters.AddWithValue("?", If(strPCname, ""))
            CMND.ExecuteNonQuery()
            DBTransxn.Commit()
            MyOleDbConnection1.Close()
            Return True
        Catch
            ' The rollback keeps both tables in step: the session is never marked logged off
            ' without the PC also being freed.
            DBTransxn.Rollback()
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    'when logging off from Contract(Username/Contract) page
    Public Function LoggoffindatabaseContract(Str_Username As String, strPCname As String) As Boolean
        ' Flags every tblContractNames row with this username as logged off in a single statement,
        ' so no transaction is used. It returns True even when no row matched, and False only on a
        ' database error.
        Dim CMND As New OleDbCommand
        Try
            Dim StrCmd3 As String
            StrCmd3 = "Update tblContractNames set LoggedOff = '" & 1 & "' where Username = ?"
            CMND.CommandText = StrCmd3 : CMND.Parameters.AddWithValue("?", If(Str_Username, ""))
            MyOleDbConnection1.Open() : CMND.Connection = MyOleDbConnection1 : CMND.ExecuteNonQuery() : MyOleDbConnection1.Close()
            Return True
        Catch
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    'when logging off from Contract(Username or PC) page
    'We use PCName to unlog the pc and the user is logged off automatically as the
    'PCs can not be unlocked with duration=0
    Public Function LoggoffindatabaseContractB(strPCname As String) As Boolean
        ' Does the same as LoggoffindatabaseContract but matches contract rows by PCName. Every
        ' row tied to that PC is flagged, whichever username it carries.
        Dim CMND As New OleDbCommand
        Try
            Dim StrCmd3 As String
            StrCmd3 = "Update tblContractNames set LoggedOff = '" & 1 & "' where PCName = ?"
            CMND.CommandText = StrCmd3
            CMND.Parameters.AddWithValue("?", If(strPCname, ""))
            MyOleDbConnection1.Open()
            CMND.Connection = MyOleDbConnection1
            CMND.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    'Check whether a password is logged Off when clicks on Login doubleclicks on the account
    Public Function CheckIFAcctISLoggedOff(strpassowrd As String) As Integer
        'Return 1 if Loggedoff
        'Return 0 if Loggedon
        'Return -1 if never shopped before or DB Error
        Dim str_cmndstr As String
        ' Only the first returned row is examined. With no ORDER BY, when several tblTemp rows
        ' share the password, the database decides which row is first.
        Dim MyDataAdapter As OleDbDataAdapter
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            str_cmndstr = "Select LoggedOff from tblTemp where ppassword = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(str_cmndstr, MyOleDbConnection1)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strpassowrd, ""))
            Dim MyDataset As New DataSet
            MyDataset.Dispose()
            i = MyDataAdapter.Fill(MyDataset)
            MyDataAdapter.Dispose() 'to avoid lock on db
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                ' The comparison is late-bound on the object from the row, so a true flag gives 1
                ' and a false flag gives 0.
                If MyDataTable.Rows(0)(0) = True Then
                    CheckIFAcctISLoggedOff = 1
                ElseIf MyDataTable.Rows(0)(0) = False Then
                    CheckIFAcctISLoggedOff = 0
                End If
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            End If
            CheckIFAcctISLoggedOff = -1
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        Catch ex As Exception
            CheckIFAcctISLoggedOff = -1
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function
    'Check whether a username is logged Off when clicks on Login doubleclicks on the account
    Public Function CheckIFAcctISLoggedOffContract(str_Username As String) As Integer
        'Return 1 if Loggedoff
        'Return 0 if Loggedon
        'Return -1 if never shopped before or DB Error
        Dim str_cmndstr As String
        ' Mirrors CheckIFAcctISLoggedOff, but looks the account up in tblContractNames by username
        ' instead of in tblTemp by password.
        Dim MyDataAdapter As OleDbDataAdapter
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            str_cmndstr = "Select LoggedOff from tblContractNames where username = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(str_cmndstr, MyOleDbConnection1)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_Username, ""))
            Dim MyDataset As New DataSet
            MyDataset.Dispose()
            i = MyDataAdapter.Fill(MyDataset)
            MyDataAdapter.Dispose() 'to avoid lock on db
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                If MyDataTable.Rows(0)(0) = True Then
                    CheckIFAcctISLoggedOffContract = 1
                ElseIf MyDataTable.Rows(0)(0) = False Then
                    CheckIFAcctISLoggedOffContract = 0
                End If
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            End If
            CheckIFAcctISLoggedOffContract = -1
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        Catch ex As Exception
            CheckIFAcctISLoggedOffContract = -1
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function
    'Check whether a password is logged Off when clicks on Login doubleclicks on the account
    Public Function CheckIFAcctISLoggedOffDebtor(strpassowrd As String) As Integer
        'Return 1 if Loggedoff
        'Return 0 if Loggedon
        'Return -1 if never shopped before or DB Error
        Dim str_cmndstr As String
        ' Mirrors the password check against tblTempDebtors, except that a password with no debtor
        ' row counts as logged off rather than unknown.
        Dim MyDataAdapter As OleDbDataAdapter
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            str_cmndstr = "Select LoggedOff from tblTempDebtors where ppassword = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(str_cmndstr, MyOleDbConnection1)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strpassowrd, ""))
            Dim MyDataset As New DataSet
            MyDataset.Dispose()
            i = MyDataAdapter.Fill(MyDataset)
            MyDataAdapter.Dispose()
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                If MyDataTable.Rows(0)(0) = True Then
                    CheckIFAcctISLoggedOffDebtor = 1
                ElseIf MyDataTable.Rows(0)(0) = False Then
                    CheckIFAcctISLoggedOffDebtor = 0
                End If
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            ElseIf i = 0 Then 'never use debtors tbl  Added 02/06/2012
                ' A missing debtor row returns 1. Because Fill never returns a negative count, -1
                ' from this method can only come from the Catch. The adapter was already disposed
                ' right after Fill.
                MyOleDbConnection1.Close()
                Return 1
            End If
            CheckIFAcctISLoggedOffDebtor = -1
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        Catch ex As Exception
            CheckIFAcctISLoggedOffDebtor = -1
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function
    'Check whether PC is busy by RDText or RDPassword textm
    Public Function CheckIFPCISBusyinTblPCs(strPCName As String) As Integer
        ' Returns 1 for a busy PC, 0 for a free one and -1 for an unknown PC name or a database
        ' error, so callers can tell an unknown PC from a free one.
        Dim str_cmndstr As String
        Dim MyDataAdapter As OleDbDataAdapter
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            str_cmndstr = "Select busy from tblPCS where PCName = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(str_cmndstr, MyOleDbConnection1)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strPCName, ""))
            Dim MyDataset As New DataSet
            MyDataset.Dispose()
            i = MyDataAdapter.Fill(MyDataset)
            MyDataAdapter.Dispose()
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                If MyDataTable.Rows(0)(0) = True Then
                    CheckIFPCISBusyinTblPCs = 1
                ElseIf MyDataTable.Rows(0)(0) = False Then
                    CheckIFPCISBusyinTblPCs = 0
                End If
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            End If
            CheckIFPCISBusyinTblPCs = -1
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        Catch ex As Exception
            CheckIFPCISBusyinTblPCs = -1
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function
    'relogin a logged Off Password.
    Public Function ReloginAcct(Strpasswd As String, strPCName As String)
        ' Reopens a logged-off session in one transaction: it clears LoggedOff, moves the saved
        ' duration into Addtime, and marks the PC busy. With no declared return type, the Boolean
        ' comes back as Object.
        Dim CMND As New OleDbCommand
        Dim int_Duration As Integer
        Dim myGeneral As New ClsGeneral
        ' Open is outside the Try, so a connection failure reaches the caller rather than the
        ' MsgBox path.
        MyOleDbConnection1.Open()
        Dim DBTransxn As OleDbTransaction = MyOleDbConnection1.BeginTransaction
        CMND.Transaction = DBTransxn
        Dim MyOledbDataReader As OleDb.OleDbDataReader
        Try
            Dim StrCmd5, StrCmd6 As String
            StrCmd5 = "Update tblTemp set LoggedOff = '" & 0 & "' where PPassword = ?"
            StrCmd6 = "Select duration from  tblTemp where PPassword = ?"
            CMND.CommandText = StrCmd5 : CMND.Connection = MyOleDbConnection1
            CMND.Parameters.AddWithValue("?", If(Strpasswd, ""))
            CMND.ExecuteNonQuery()
            CMND.CommandText = StrCmd6 : CMND.Connection = MyOleDbConnection1
            CMND.Parameters.Clear()
            CMND.Parameters.AddWithValue("?", If(Strpasswd, ""))
            ' SingleRow asks for at most one row, so only one duration is read even when several
            ' rows share the password.
            MyOledbDataReader = CMND.ExecuteReader(CommandBehavior.SingleRow)
            If MyOledbDataReader.Read Then
                int_Duration = MyOledbDataReader.GetValue(0)
            Else
                int_Duration = -1
            End If
            ' The reader must be closed before the same connection runs another command, or the
            ' next ExecuteNonQuery fails.
            MyOledbDataReader.Close()
            ' A missing row rolls back the LoggedOff update and returns False. A stored duration
            ' of exactly -1 cannot be told apart from a missing row and takes the same path.
            If int_Duration = -1 Then
                DBTransxn.Rollback()
                MyOleDbConnection1.Close()
                Return False
            Else
                ' Adds the saved duration to Addtime and zeroes duration. For example, Addtime 60
                ' with duration 25 becomes Addtime 85 with duration 0, so the same time cannot be
                ' added twice.
                StrCmd5 = "Update tblTemp set Addtime  = Addtime +  '" & int_Duration & "', duration = '0' where PPassword = ?"
                CMND.CommandText = StrCmd5 : CMND.Connection = MyOleDbConnection1
                CMND.Parameters.Clear()
                CMND.Parameters.AddWithValue("?", If(Strpasswd, ""))
                CMND.ExecuteNonQuery()
            End If
            ' Marking the PC busy is the last step, so it is committed only together with the
            ' reset and the time transfer.
            Dim StrCmd3 As String = "Update tblPCS set busy  = '" & 1 & "' where PCName = ?"
            CMND.CommandText = StrCmd3 : CMND.Connection = MyOleDbConnection1
            CMND.Parameters.Clear()
            CMND.Parameters.AddWithValue("?", If(strPCName, ""))
            CMND.ExecuteNonQuery()
            DBTransxn.Commit()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            ' Any failure undoes all of the updates above, shows the message with " 4" appended,
            ' and returns False.
            DBTransxn.Rollback()
            MsgBox(ex.Message & " 4", MsgBoxStyle.Critical, Nothing)
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    'Get duration
    Public Function getDuration(Strpasswd As String) As Integer
        ' Returns the duration of the first tblTemp row for the password, or -1 when there is none
        ' or on error. The Integer conversion of the returned value happens inside the Try, so a
        ' value that cannot convert, such as a null duration, also yields -1.
        Dim CMND As New OleDbCommand
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            Str_Query = "Select duration from  tblTemp where PPassword = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(Strpasswd, ""))
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
                Return MyDataTable.Rows(0)(0)
            Else
                MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
                Return -1
            End If
        Catch
            MyDataAdapter?.Dispose() : MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function
    'Get Time
    Public Function getAddtime(Strpasswd As String) As Integer
        ' Works like getDuration but reads Addtime, with the same -1 result for a missing row, an
        ' unconvertible value or a database error.
        Dim CMND As New OleDbCommand
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            Str_Query = "Select Addtime from  tblTemp where PPassword = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(Strpasswd, ""))
            i = MyDataAdapter.Fill(MyDataset) : MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
                Return MyDataTable.Rows(0)(0)
            Else
                MyDataAdapter.Dispose() : MyOleDbConnection1.Close()
                Return -1
            End If
        Catch
            MyDataAdapter?.Dispose() : MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function
    'Update Name of PC in tblTemp while logging on a new session(enable if required)
    Public Function setPCNameinTemp(strPswd As String, strPCName As String) As Boolean
        ' Sets PCName on every tblTemp row with this password. It returns True even when no row
        ' matched, and False only on error.
        Dim CMND As New OleDbCommand
        Try
            Dim str_cmndStr As String
            ' The placeholders bind by position, SET before WHERE, so the PC name must be added
            ' before the password.
            str_cmndStr = "Update tblTemp set PCName = ? where ppassword = ?"
            CMND.CommandText = str_cmndStr
            CMND.Parameters.AddWithValue("?", If(strPCName, ""))
            CMND.Parameters.AddWithValue("?", If(strPswd, ""))
            MyOleDbConnection1.Open() : CMND.Connection = MyOleDbConnection1 : CMND.ExecuteNonQuery()
            CMND.Dispose()
            MyOleDbConnection1.Close()
            Return True
        Catch
            CMND.Dispose()
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reports whether the newest session on the PC is logged off. It returns 1 when it is logged
    ''' off or when the PC has no session at all, 0 when it is still on, and -1 on error. A PC with
    ''' no tblTemp history is treated as logged off, so its first session is not blocked.
    ''' </summary>
    Public Function checkiflastsessionisloggedoff(strPCname As String) As Integer
        Dim CMND As New OleDbCommand
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            'Time and Duration permission to be only given to users with
            'status of LoggedOff. Otherwise it may create sale data!
            'This will also prevent multiple logging!
            'I think a better way is to create a timer in the program which checks before every change
            'if an session is not loggedof on timeout and if yes it logoffs the session
            'further a check can be made to find out when duration is created after session logg off
            'I think checking is not required as there is only one clickable for account debit.
            Str_Query = "Select top 1 LoggedOff from  tblTemp where PCName = ? order by -id"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1)
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strPCname, ""))
            Dim MyDataset As New DataSet
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                MyDataAdapter.Dispose()
                ' The flag is compared with the text "True". Any other value gives 0, as does a
                ' flag that does not equal "True".
                If MyDataTable.Rows(0)(0) = "True" Then
                    MyOleDbConnection1.Close()
                    Return 1
                Else
                    MyOleDbConnection1.Close()
                    Return 0
                End If
            Else
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return 1
            End If
        Catch
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function
    'Get password for most recently logged user in a pc
    Public Function getPSWDforMostRecentUser(strPCName As String) As String
        ' Returns the newest password recorded for the PC. The String return type turns the -1
        ' marker into "-1", which is the same value for a missing row and for a database error.
        Dim CMND As New OleDbCommand
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            Str_Query = "Select top 1 ppassword from  tblTemp where PCName = ? order by -id"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strPCName, ""))
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return MyDataTable.Rows(0)(0)
            Else
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return -1
            End If
        Catch
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function
    'Get PCName and Positon for a given command
    Public Function getPCNameandPosition(strCmnd As String) As Array
        ' Looks up a PC by its CmndBox value and returns PCName, pposition, AActive, UseasLaptop
        ' and IPAddress, in that order, as strings. With no match all five elements are Nothing;
        ' on error they hold the fixed values set in the Catch.
        Dim CMND As New OleDbCommand
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        ' An upper bound of 4 gives five elements, indices 0 to 4, one for each selected column.
        Dim myArray(4) As String
        Try
            Str_Query = "Select PCName, pposition, AActive,UseasLaptop,IPAddress from  tblPCs where CmndBox = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strCmnd, ""))
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                myArray(0) = MyDataTable.Rows(0)(0)
                myArray(1) = MyDataTable.Rows(0)(1)
                myArray(2) = MyDataTable.Rows(0)(2)
                myArray(3) = MyDataTable.Rows(0)(3)
                myArray(4) = MyDataTable.Rows(0)(4)
            End If
            ' On a match the adapter and connection were already released above, and calling
            ' Dispose and Close a second time does not throw.
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return myArray
        Catch
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            myArray(0) = "false"
            myArray(1) = "false"
            myArray(2) = "4"
            myArray(3) = "false"
            myArray(4) = "false"
            Return myArray
        End Try
    End Function
    'Get cmndBox for a given PCName
    Public Function getCmndBox(strPCName As String) As String
        ' Returns the CmndBox value for a PC name, the opposite lookup to getPCNameandPosition. It
        ' returns "-1" when the PC is unknown or the query fails.
        Dim CMND As New OleDbCommand
        Dim MyDataAdapter As OleDbDataAdapter
        Dim Str_Query As String
        Dim MyDataTable As DataTable = New DataTable
        Dim i As Integer
        Try
            Str_Query = "Select CmndBox from  tblPCs where PCName = ?"
            MyOleDbConnection1.Open()
            MyDataAdapter = New OleDbDataAdapter(Str_Query, MyOleDbConnection1) : Dim MyDataset As New DataSet
            MyDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(strPCName, ""))
            i = MyDataAdapter.Fill(MyDataset)
            MyDataTable = MyDataset.Tables(0)
            If i > 0 Then
                MyDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return MyDataTable.Rows(0)(0)
            End If
            MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "-1"
        Catch
            If MyDataAdapter IsNot Nothing Then MyDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "-1"
        End Try
    End Function
End Class
