' Resets contract usage counters in tblContractNames, either for every contract or for one
' username, covering time (Seconds, AddSeconds), data volume (Bytes, AddBytes) or both. Each
' method opens the shared MyOleDbConnection1 and reads the current totals into a DataTable before
' changing anything. Then, inside one transaction, it writes a readable audit line to
' tblContractsModifications and a balancing row to tblContractPayments, and zeroes the counters.
' The shift and the staff member recorded come from int_ShiftID and g_str_employee. On an
' exception the method rolls back any transaction it has begun, shows a message box and returns a
' failure value.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb

Partial Public Class clsMDBConn

    ''' <summary>
    ''' Zeroes Seconds and AddSeconds for every contract and leaves the byte counters alone, logging
    ''' and booking each contract separately.
    ''' </summary>
    Public Function resetAllContractbalancesC() As Integer '(CURRENTLY NOT IN USE 2/1/14. No, shifted to new month, that's why NOT IN USE)
        'reset ALL contractbalances (time)
        Dim sqlString, logrecord, tUsername, t3tUsername, t2Username, tFirstname, tSurname, tFurtherID, tEmployee As String
        Dim sqlCommand As New OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim myDR As OleDbDataReader = Nothing
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable
        Dim myTransaction As OleDbTransaction = Nothing
        Dim i As New Integer
        Dim aDummyInt As Integer
        Dim hhmmssDate As String
        Dim aBW As String ' for bandwidth

        ' Open is outside the Try, so a failure to open goes straight to the caller with no
        ' message box. OleDbConnection.Open also throws if the shared connection is already open,
        ' so these resets must not be nested or run at the same time.
        MyOleDbConnection1.Open()
        Try

            ' step 1: get data for updating name table
            sqlString = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,Username, firstname, LastName, FurtherID,ID,Bytes + AddBytes as bbytes,Limitbandwidth from tblContractNames"
            ' Columns are read later by position: 0 ttime (total seconds), 1 Mbytes text, 2
            ' Username, 3 firstname, 4 LastName, 5 FurtherID, 6 ID, 7 bbytes (total bytes) and 8
            ' Limitbandwidth. Reordering the select list changes what every Rows(i)(n) below
            ' reads. Mbytes is formatted by the database, so 2500000 bytes gives "2.5 MB".
            myDataAdapter = New OleDbDataAdapter(sqlString, MyOleDbConnection1)
            myDataSet = New DataSet()
            aDummyInt = myDataAdapter.Fill(myDataSet, "YYY")
            myDataAdapter.Dispose()
            myDataTable = myDataSet.Tables(0)

            aDummyInt = myDataTable.Rows.Count
            ' An empty contract table returns 0 before any transaction starts, which is the same
            ' value the error path returns.
            If aDummyInt <= 0 Then
                MyOleDbConnection1.Close()
                Return 0
            End If

            ' step 2: loop through records and update tables

            myTransaction = MyOleDbConnection1.BeginTransaction()
            ' One transaction covers all rows, so an exception on any contract also rolls back the
            ' log lines, counter resets and payment rows already written for earlier contracts.
            sqlCommand.Transaction = myTransaction
            For i = 0 To aDummyInt - 1 ' loop through the records
                Dim aGeneral As New ClsGeneral
                ' Limitbandwidth is compared as text: a Boolean True becomes "True" and then
                ' "TRUE". Any other value, False included, is logged as unlimited. This reset
                ' never changes the column, hence "remained".
                If UCase(myDataTable.Rows(i)(8)) = UCase("True") Then
                    aBW = "Bandwidth remained limited"
                Else
                    aBW = "Bandwidth remained unlimited"
                End If
                ' Builds the before->after part of the audit text. Time goes from its converted
                ' old value to 00:00:00, while the MB text appears unchanged on both sides, e.g.
                ' "; <old time>->00:00:00; 2.5 MB->2.5 MB; Bandwidth remained unlimited".
                hhmmssDate = "; " & aGeneral.hhmmssConverter(myDataTable.Rows(i)(0)) & "->00:00:00; " & myDataTable.Rows(i)(1) & "->" & myDataTable.Rows(i)(1) & "; " & aBW
                tUsername = "Username: " & myDataTable.Rows(i)(2) & hhmmssDate & "; First name: " & myDataTable.Rows(i)(3) & "; Last name: " & myDataTable.Rows(i)(4) & "; FurtherID: " & myDataTable.Rows(i)(5) & "; Staff member: " & g_str_employee
                logrecord = "Contract reset - All customers for (time)"
                sqlString = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (?,?,?)"
                sqlCommand.CommandText = sqlString
                sqlCommand.Connection = MyOleDbConnection1
                ' OleDb binds ? placeholders by position, not by the @names, so the AddWithValue
                ' calls must follow the column order of the statement. Parameters are cleared each
                ' time because the one command object is reused for all three statements on every
                ' row.
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@ActionName", logrecord)
                sqlCommand.Parameters.AddWithValue("@ActionRecord", tUsername)
                sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
                sqlCommand.ExecuteNonQuery()


                ' Matches by Username rather than ID, so every row that has this username is
                ' zeroed.
                t3tUsername = "Update tblContractNames set Seconds = 0, AddSeconds = 0 where Username = ?" 'manip
                sqlCommand.CommandText = t3tUsername
                sqlCommand.Connection = MyOleDbConnection1
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@Username", myDataTable.Rows(i)(2))
                sqlCommand.ExecuteNonQuery()

                sqlString = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (?,?,?,?,?,?,?,?)"


                sqlCommand.CommandText = sqlString
                sqlCommand.Connection = MyOleDbConnection1
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@ContractID", CInt(myDataTable.Rows(i)(6)))
                ' SecondsBought is the negated old total, so the payment history nets the removed
                ' time to zero: 5400 seconds in Seconds+AddSeconds is booked as -5400. MBbalance
                ' carries bbytes, the raw Bytes+AddBytes total read before the reset.
                sqlCommand.Parameters.AddWithValue("@SecondsBought", -CDbl(myDataTable.Rows(i)(0)))
                sqlCommand.Parameters.AddWithValue("@SecondsBalance", 0)
                sqlCommand.Parameters.AddWithValue("@Amount", 0)
                sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
                ' When no staff member is set, the column gets an empty string instead of a
                ' parameter with no value.
                sqlCommand.Parameters.AddWithValue("@employee", If(g_str_employee, ""))
                sqlCommand.Parameters.AddWithValue("@MBbought", 0)
                sqlCommand.Parameters.AddWithValue("@MBbalance", CDbl(myDataTable.Rows(i)(7)))
                sqlCommand.ExecuteNonQuery()

            Next i

            myTransaction.Commit()
            MyOleDbConnection1.Close()
            ' This function is declared As Integer, and True converts to -1 there. Callers
            ' therefore see -1 on success and 0 on an empty table or an error.
            Return True


        Catch Excep As Exception
            ' myTransaction is still Nothing if the failure happened during the read, so a
            ' rollback is attempted only once the transaction has begun.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MyOleDbConnection1.Close()
            ' The text appended to the message tells which reset failed; each method uses its own
            ' suffix.
            MsgBox(Excep.Message & " 200811C-All", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Counterpart of the time reset for data volume. It zeroes Bytes and AddBytes for every
    ''' contract, leaves time untouched, and returns -1 on success and 0 on an empty table or an
    ''' error.
    ''' </summary>
    Public Function resetAllContractbalancesD() As Integer '(CURRENTLY NOT IN USE 2/1/14. No, shifted to new month, that's why NOT IN USE)
        'reset ALL contractbalances (MB)
        Dim sqlString, logrecord, tUsername, t3tUsername, t2Username, tFirstname, tSurname, tFurtherID, tEmployee As String
        Dim sqlCommand As New OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim myDR As OleDbDataReader = Nothing
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable
        Dim myTransaction As OleDbTransaction = Nothing
        Dim i As New Integer
        Dim aDummyInt As Integer
        Dim hhmmssDate As String
        Dim aBW As String ' for bandwidth

        MyOleDbConnection1.Open()
        Try

            ' step 1: get data for updating name table
            sqlString = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,Username, firstname, LastName, FurtherID,ID,Bytes + AddBytes as bbytes,Limitbandwidth from tblContractNames"
            myDataAdapter = New OleDbDataAdapter(sqlString, MyOleDbConnection1)
            myDataSet = New DataSet()
            aDummyInt = myDataAdapter.Fill(myDataSet, "YYY")
            myDataAdapter.Dispose()
            myDataTable = myDataSet.Tables(0)

            aDummyInt = myDataTable.Rows.Count
            If aDummyInt <= 0 Then
                MyOleDbConnection1.Close()
                Return 0
            End If

            ' step 2: loop through records and update tables

            myTransaction = MyOleDbConnection1.BeginTransaction()
            sqlCommand.Transaction = myTransaction
            For i = 0 To aDummyInt - 1 ' loop through the records
                Dim aGeneral As New ClsGeneral
                If UCase(myDataTable.Rows(i)(8)) = UCase("True") Then
                    aBW = "Bandwidth remained limited"
                Else
                    aBW = "Bandwidth remained unlimited"
                End If
                ' In this audit text the time appears unchanged on both sides of the arrow, while
                ' the MB text goes to "0.0 MB".
                hhmmssDate = "; " & aGeneral.hhmmssConverter(myDataTable.Rows(i)(0)) & "->" & aGeneral.hhmmssConverter(myDataTable.Rows(i)(0)) & "; " & myDataTable.Rows(i)(1) & "->0.0 MB " & "; " & aBW
                tUsername = "Username: " & myDataTable.Rows(i)(2) & hhmmssDate & "; First name: " & myDataTable.Rows(i)(3) & "; Last name: " & myDataTable.Rows(i)(4) & "; FurtherID: " & myDataTable.Rows(i)(5) & "; Staff member: " & g_str_employee
                logrecord = "Contract reset - All customers for (MB)"
                sqlString = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (?,?,?)"
                sqlCommand.CommandText = sqlString
                sqlCommand.Connection = MyOleDbConnection1
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@ActionName", logrecord)
                sqlCommand.Parameters.AddWithValue("@ActionRecord", tUsername)
                sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
                sqlCommand.ExecuteNonQuery()

                t3tUsername = "Update tblContractNames set Bytes = 0, AddBytes = 0  where Username = ?" 'manip
                sqlCommand.CommandText = t3tUsername
                sqlCommand.Connection = MyOleDbConnection1
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@Username", myDataTable.Rows(i)(2))
                sqlCommand.ExecuteNonQuery()

                sqlString = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (?,?,?,?,?,?,?,?)"
                sqlCommand.CommandText = sqlString
                sqlCommand.Connection = MyOleDbConnection1
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@ContractID", CInt(myDataTable.Rows(i)(6)))
                ' The payment row mirrors the time reset with the roles swapped. SecondsBalance
                ' records the untouched time total, and MBbought is the negated byte total, e.g.
                ' 2500000 gives -2500000.
                sqlCommand.Parameters.AddWithValue("@SecondsBought", 0)
                sqlCommand.Parameters.AddWithValue("@SecondsBalance", CDbl(myDataTable.Rows(i)(0)))
                sqlCommand.Parameters.AddWithValue("@Amount", 0)
                sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
                sqlCommand.Parameters.AddWithValue("@employee", If(g_str_employee, ""))
                sqlCommand.Parameters.AddWithValue("@MBbought", -CDbl(myDataTable.Rows(i)(7)))
                sqlCommand.Parameters.AddWithValue("@MBbalance", 0)
                sqlCommand.ExecuteNonQuery()

            Next i

            myTransaction.Commit()
            MyOleDbConnection1.Close()
            Return True


        Catch Excep As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(Excep.Message & " 200811D-All", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Resets both time and bytes for one username and returns True on success or False on any
    ''' error.
    ''' </summary>
    Public Function resetSingleContractB(ByVal strUsername As String) As Boolean
        'reset single contract (MB)
        Dim sqlString, logrecord, tUsername, t3tUsername, t2Username, tFirstname, tSurname, tFurtherID, tEmployee As String

        Dim sqlCommand As New OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim myDR As OleDbDataReader = Nothing
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable
        Dim myTransaction As OleDbTransaction = Nothing
        Dim i As New Integer
        Dim aDummyInt As Integer
        'nagaan watter naam in die lys gekies is
        MyOleDbConnection1.Open()

        Dim hhmmssDate As String
        Dim aBW As String

        Try

            sqlString = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,Username, firstname, LastName, FurtherID,ID,Bytes + AddBytes as bbytes,Limitbandwidth from tblContractNames where username = ?"
            myDataAdapter = New OleDbDataAdapter(sqlString, MyOleDbConnection1)
            ' A Nothing username is sent as an empty string, because the select needs a bound
            ' value for its single placeholder.
            myDataAdapter.SelectCommand.Parameters.AddWithValue("@Username", If(strUsername, ""))
            myDataSet = New DataSet()
            aDummyInt = myDataAdapter.Fill(myDataSet, "YYY")
            myDataAdapter.Dispose()
            ' If no row matches, the table is empty and the Rows(0) read below throws before the
            ' transaction starts. The catch then skips the rollback and returns False, so nothing
            ' is written.
            myDataTable = myDataSet.Tables(0)
            'end nagaan watter naam in die lyskies gekies is

            Dim aGeneral As New ClsGeneral

            'begin reset contract name balance

            'add  to tblcontractmodifications (for day report) tusername
            If UCase(myDataTable.Rows(0)(8)) = UCase("True") Then
                aBW = "Bandwidth remained limited"
            Else
                aBW = "Bandwidth remained unlimited"
            End If
            ' The audit text shows both counters going to zero, e.g. "<old time>->00:00:00; 2.5
            ' MB->0.0 MB" followed by the bandwidth note.
            hhmmssDate = "; " & aGeneral.hhmmssConverter(myDataTable.Rows(0)(0)) & "->00:00:00; " & myDataTable.Rows(0)(1) & "->0.0 MB " & aBW
            tUsername = "Username: " & strUsername & hhmmssDate & "; First name: " & myDataTable.Rows(0)(3) & "; Last name: " & myDataTable.Rows(0)(4) & "; FurtherID: " & myDataTable.Rows(0)(5) & "; Staff member: " & g_str_employee


            logrecord = "Contract reset - single customer for (time/MB)"
            ' The transaction begins only after the audit text is built, so a failure while
            ' reading or formatting leaves nothing to roll back.
            myTransaction = MyOleDbConnection1.BeginTransaction()
            sqlCommand.Transaction = myTransaction
            sqlString = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (?,?,?)"
            sqlCommand.CommandText = sqlString
            sqlCommand.Connection = MyOleDbConnection1
            sqlCommand.Parameters.Clear()
            sqlCommand.Parameters.AddWithValue("@ActionName", logrecord)
            sqlCommand.Parameters.AddWithValue("@ActionRecord", tUsername)
            sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            sqlCommand.ExecuteNonQuery()


            'add  to tblcontractpayments (for day report) tfirstname

            sqlString = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (?,?,?,?,?,?,?,?)"
            ' Here the payment row is written before the counters are zeroed, the reverse of the
            ' bulk methods' order. Both totals were captured earlier, so the order does not change
            ' the values booked. SecondsBought and MBbought are both the negated totals, and both
            ' balances are 0.
            sqlCommand.CommandText = sqlString
            sqlCommand.Connection = MyOleDbConnection1
            sqlCommand.Parameters.Clear()
            sqlCommand.Parameters.AddWithValue("@ContractID", CInt(myDataTable.Rows(0)(6)))
            sqlCommand.Parameters.AddWithValue("@SecondsBought", -CDbl(myDataTable.Rows(0)(0)))
            sqlCommand.Parameters.AddWithValue("@SecondsBalance", 0)
            sqlCommand.Parameters.AddWithValue("@Amount", 0)
            sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            sqlCommand.Parameters.AddWithValue("@employee", If(g_str_employee, ""))
            sqlCommand.Parameters.AddWithValue("@MBbought", -CDbl(myDataTable.Rows(0)(7)))
            sqlCommand.Parameters.AddWithValue("@MBbalance", 0)
            sqlCommand.ExecuteNonQuery()

            ' Zeroes all four counters in one statement, matching the two negated totals booked
            ' just above.
            t3tUsername = "Update tblContractNames set Seconds = 0, AddSeconds = 0, Bytes = 0, AddBytes = 0 where Username = ?" 'manip
            sqlCommand.CommandText = t3tUsername
            sqlCommand.Connection = MyOleDbConnection1
            sqlCommand.Parameters.Clear()
            sqlCommand.Parameters.AddWithValue("@Username", If(strUsername, ""))
            sqlCommand.ExecuteNonQuery()

            myTransaction.Commit()
            ' Closing after the commit releases the shared connection, so the next reset's Open
            ' does not throw.
            MyOleDbConnection1.Close() '200811 
            Return True

        Catch Excep As Exception
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(Excep.Message & " 200811", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Resets only the time counters for one username and returns True or False like the combined
    ''' variant. Bytes and Limitbandwidth are left as they are.
    ''' </summary>
    Public Function resetSingleContractC(ByVal strUsername As String) As Boolean
        'reset single contract (time)

        Dim sqlString, logrecord, tUsername, t3tUsername, t2Username, tFirstname, tSurname, tFurtherID, tEmployee As String

        Dim sqlCommand As New OleDbCommand
        Dim myDataAdapter As OleDbDataAdapter
        Dim myDR As OleDbDataReader = Nothing
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable
        Dim myTransaction As OleDbTransaction = Nothing
        Dim i As New Integer
        Dim aDummyInt As Integer
        'nagaan watter naam in die lys gekies is
        MyOleDbConnection1.Open()

        Dim hhmmssDate As String
        Dim aBW As String

        Try

            sqlString = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,Username, firstname, LastName, FurtherID,ID,Bytes + AddBytes as bbytes,Limitbandwidth from tblContractNames where username = ?"
            myDataAdapter = New OleDbDataAdapter(sqlString, MyOleDbConnection1)
            myDataAdapter.SelectCommand.Parameters.AddWithValue("@Username", If(strUsername, ""))
            myDataSet = New DataSet()
            aDummyInt = myDataAdapter.Fill(myDataSet, "YYY")
            myDataAdapter.Dispose()
            ' As in the combined single reset, an unmatched username leaves the table empty, so
            ' the Rows(0) access below throws and the method returns False without writing
            ' anything.
            myDataTable = myDataSet.Tables(0)
            'end nagaan watter naam in die lyskies gekies is

            Dim aGeneral As New ClsGeneral

            'begin reset contract name balance

            'add  to tblcontractmodifications (for day report) tusername
            If UCase(myDataTable.Rows(0)(8)) = UCase("True") Then
                aBW = "Bandwidth remained limited"
            Else
                aBW = "Bandwidth remained unlimited"
            End If
            ' Time is logged as going to 00:00:00, while the MB text appears unchanged on both
            ' sides of the arrow.
            hhmmssDate = "; " & aGeneral.hhmmssConverter(myDataTable.Rows(0)(0)) & "->00:00:00; " & myDataTable.Rows(0)(1) & "->" & myDataTable.Rows(0)(1) & " " & aBW
            tUsername = "Username: " & strUsername & hhmmssDate & "; First name: " & myDataTable.Rows(0)(3) & "; Last name: " & myDataTable.Rows(0)(4) & "; FurtherID: " & myDataTable.Rows(0)(5) & "; Staff member: " & g_str_employee


            logrecord = "Contract reset - single customer for (time)"
            myTransaction = MyOleDbConnection1.BeginTransaction()
            sqlCommand.Transaction = myTransaction
            sqlString = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (?,?,?)"
            sqlCommand.CommandText = sqlString
            sqlCommand.Connection = MyOleDbConnection1
            sqlCommand.Parameters.Clear()
            sqlCommand.Parameters.AddWithValue("@ActionName", logrecord)
            sqlCommand.Parameters.AddWithValue("@ActionRecord", tUsername)
            sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            sqlCommand.ExecuteNonQuery()


            'add  to tblcontractpayments (for day report) tfirstname

            sqlString = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (?,?,?,?,?,?,?,?)"
            sqlCommand.CommandText = sqlString
            sqlCommand.Connection = MyOleDbConnection1
            sqlCommand.Parameters.Clear()
            sqlCommand.Parameters.AddWithValue("@ContractID", CInt(myDataTable.Rows(0)(6)))
            ' Booked like the bulk time reset: the seconds are negated, so 3600 becomes -3600, and
            ' MBbalance keeps the unchanged byte total.
            sqlCommand.Parameters.AddWithValue("@SecondsBought", -CDbl(myDataTable.Rows(0)(0)))
            sqlCommand.Parameters.AddWithValue("@SecondsBalance", 0)
            sqlCommand.Parameters.AddWithValue("@Amount", 0)
            sqlCommand.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            sqlCommand.Parameters.AddWithValue("@employee", If(g_str_employee, ""))
            sqlCommand.Parameters.AddWithValue("@MBbought", 0)
            sqlCommand.Parameters.AddWithValue("@MBbalance", CDbl(myDataTable.Rows(0)(7)))
            sqlCommand.ExecuteNonQuery()

            'bygewoon minutes en minutes bought op 0
            t3tUsername = "Update tblContractNames set Seconds = 0, AddSeconds = 0 where Username = ?" 'manip
            sqlCommand.CommandText = t3tUsername
            sqlCommand.Connection = MyOleDbConnection1
            sqlCommand.Parameters.Clear()
            sqlCommand.Parameters.AddWithValue("@Username", If(strUsername, ""))
            ' The update runs last but inside the same transaction, so the log row, the payment
            ' row and the zeroing commit or roll back together.
            sqlCommand.ExecuteNonQuery()

            myTransaction.Commit()
            MyOleDbConnection1.Close() '200811 
            Return True

        Catch Excep As Exception
            ' Same failure handling as the other resets: roll back only if the transaction exists,
            ' close the shared connection, report, and return False.
            If myTransaction IsNot Nothing Then myTransaction.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(Excep.Message & " 200811-SingleC", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Return False
        End Try

    End Function

End Class
