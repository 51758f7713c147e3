' Keeps the print-control settings and the printed-page sales records in an Access-style database
' through OleDb, and lists the registered PCs for other parts of the program. It also writes
' contract time and usage values, and resets every contract's time and byte balances. All methods
' share the class connection MyOleDbConnection1: each one opens it, runs its statements and closes
' it again, so two of these calls must not overlap on the same instance. Most methods report
' failure by returning False, an empty table or "-1" values rather than throwing. The two reset
' methods do all their per-contract writes in one transaction.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Management
Imports System.IO.Ports
Imports System.Math
Imports Microsoft

Partial Public Class clsMDBConn


#Region "EditPrintControlSettings, SaveprintedPages, getPrintControlSettings"

    ''' <summary>
    ''' Overwrites the single settings row with the six given strings and returns True. Any database
    ''' error shows a critical message box and returns False, so callers only see success or
    ''' failure.
    ''' </summary>
    Public Function EditPrintControlSettings(ByVal strPrinterName1 As String, ByVal strP1costPerPage As String, ByVal strPrinterName2 As String, ByVal strP2costPerPage As String, ByVal strNoOfPrinters As String, ByVal strShowPopup As String) As Boolean
        Dim MyOleDbCommand3 As New OleDb.OleDbCommand
        Dim strSQL As String

        Try


            ' OleDb ignores parameter names and binds each "?" by position, so the six
            ' AddWithValue calls below must stay in the same order as the columns in the SET list.
            ' The WHERE clause fixes the target row to ID 1, the same row getPrintControlSettings
            ' reads.
            strSQL = "Update tblPrintControlSettings set PrinterName1 = ?, P1costPerPage = ?, PrinterName2 = ?, P2costPerPage = ?, NoOfPrinters = ?, ShowPopUp = ? where ID = 1"
            MyOleDbCommand3.CommandText = strSQL
            MyOleDbCommand3.Parameters.AddWithValue("?", strPrinterName1)
            MyOleDbCommand3.Parameters.AddWithValue("?", strP1costPerPage)
            MyOleDbCommand3.Parameters.AddWithValue("?", strPrinterName2)
            MyOleDbCommand3.Parameters.AddWithValue("?", strP2costPerPage)
            MyOleDbCommand3.Parameters.AddWithValue("?", strNoOfPrinters)
            MyOleDbCommand3.Parameters.AddWithValue("?", strShowPopup)


            ' The connection is opened only after the command is fully built, so an error while
            ' building parameters never leaves the shared connection open.
            MyOleDbConnection1.Open()
            MyOleDbCommand3.Connection = MyOleDbConnection1

            MyOleDbCommand3.ExecuteNonQuery()
            MyOleDbCommand3.Dispose()


            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception

            ' Assigning to the function name sets the return value, and the function ends after
            ' the message box. The connection is closed before the box appears, so it is not held
            ' open while the box waits.
            EditPrintControlSettings = False
            MyOleDbConnection1.Close()

            MsgBox(ex.Message + "EditPrintControlSettings", MsgBoxStyle.Critical)

        End Try

    End Function

    ''' <summary>
    ''' Records printed pages as one row in tblSales, using the shift, product, category, quantity,
    ''' amount and employee supplied. Returns False after a message box if the insert fails.
    ''' </summary>
    Public Function SaveprintedPages(ByVal strproductname As String, ByVal strAmount As String, ByVal strQTY As String, ByVal strDisc As String, ByVal strComment As String, ByVal str_ShiftID As String, ByVal str_employee As String, ByVal strCategory As String, ByVal str_TaxPCNT As String) As Boolean
        Dim strSQL As String
        Dim MyOleDbCommand As New OleDb.OleDbCommand

        Try

            Dim strs As String
            ' InvoiceID and Discount are written as the literal '0', so only six "?" markers
            ' remain, and they must be filled in the order of the remaining columns.
            strs = "?,?,?,?,?,'0',?,'0'"

            strSQL = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,InvoiceID,employee,Discount) VALUES (" + strs + ")"
            MyOleDbCommand.CommandText = strSQL
            ' Order matches the column list: shiftID, ProductName, ProductCatGry, qnty, Amount,
            ' then employee. The shift ID and product name each get a trailing space appended
            ' before they are stored.
            MyOleDbCommand.Parameters.AddWithValue("?", str_ShiftID + " ")
            MyOleDbCommand.Parameters.AddWithValue("?", strproductname + " ")
            MyOleDbCommand.Parameters.AddWithValue("?", strCategory)
            MyOleDbCommand.Parameters.AddWithValue("?", strQTY)
            MyOleDbCommand.Parameters.AddWithValue("?", strAmount)
            MyOleDbCommand.Parameters.AddWithValue("?", str_employee)

            MyOleDbConnection1.Open()

            MyOleDbCommand.Connection = MyOleDbConnection1
            MyOleDbCommand.ExecuteNonQuery()

            MyOleDbCommand.Dispose()

            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception

            SaveprintedPages = False
            MyOleDbConnection1.Close()

            MsgBox(ex.Message + " SaveprintedPages", MsgBoxStyle.Critical)

        End Try

    End Function

    ''' <summary>
    ''' Reads the settings row with ID 1 and returns its six columns as strings in SELECT order:
    ''' printer 1 name, printer 1 cost, printer 2 name, printer 2 cost, printer count and popup
    ''' flag. If no row exists or the read fails, each of the six slots holds "-1" instead.
    ''' </summary>
    Public Function getPrintControlSettings() As Array
        Dim retvalue As String
        Dim cls1 As New clsMDBConn

        ' VB bounds are inclusive, so this allocates seven slots, 0 to 6. Only 0 to 5 are ever
        ' filled, and slot 6 stays Nothing.
        Dim arrListSettings(6) As String

        Try

            Dim MyOleDbCommand1 As New OleDb.OleDbCommand
            Dim TableData As New DataTable
            Dim RecAffected As Integer
            Dim strSQL As String
            Dim MyOleDbDataAdapter1 As OleDb.OleDbDataAdapter
            Dim myDataSet1 As DataSet
            Dim ReturnValue As Integer

            strSQL = "Select PrinterName1, P1costPerPage,PrinterName2, P2costPerPage, NoOfPrinters, Showpopup from tblPrintControlSettings where ID  = 1"

            MyOleDbConnection1.Open()
            MyOleDbDataAdapter1 = New OleDb.OleDbDataAdapter(strSQL, MyOleDbConnection1)
            myDataSet1 = New DataSet()

            ' Fill returns the number of rows loaded. The result decides between real values and
            ' the "-1" fallback.
            RecAffected = MyOleDbDataAdapter1.Fill(myDataSet1)
            TableData = myDataSet1.Tables(0)

            If RecAffected > 0 Then
                myDataSet1 = Nothing
                MyOleDbDataAdapter1.Dispose()
                MyOleDbConnection1.Close()

                ' Only the first row is read. Because of the WHERE clause at most one row with ID
                ' 1 is expected.
                arrListSettings(0) = TableData.Rows(0).Item(0)
                arrListSettings(1) = TableData.Rows(0).Item(1)
                arrListSettings(2) = TableData.Rows(0).Item(2)
                arrListSettings(3) = TableData.Rows(0).Item(3)
                arrListSettings(4) = TableData.Rows(0).Item(4)
                arrListSettings(5) = TableData.Rows(0).Item(5)

                Return arrListSettings

            Else
                myDataSet1 = Nothing
                MyOleDbDataAdapter1.Dispose()
                MyOleDbConnection1.Close()

                ' With no settings row, every slot gets the "-1" sentinel. Callers can therefore
                ' test any one slot for "-1" to detect missing settings.
                arrListSettings(0) = "-1"
                arrListSettings(1) = "-1"
                arrListSettings(2) = "-1"
                arrListSettings(3) = "-1"
                arrListSettings(4) = "-1"
                arrListSettings(5) = "-1"

                Return arrListSettings

            End If

        Catch ex As Exception

            ' Unlike the no-row branch, a failed read also shows a message box before returning
            ' the same "-1" array.
            MsgBox(ex.Message)

            MyOleDbConnection1.Close()

            arrListSettings(0) = "-1"
            arrListSettings(1) = "-1"
            arrListSettings(2) = "-1"
            arrListSettings(3) = "-1"
            arrListSettings(4) = "-1"
            arrListSettings(5) = "-1"

            Return arrListSettings

        End Try

    End Function

#End Region

    ''' <summary>
    ''' Returns the PCName and IPAddress of every PC in tblPCs. If the query finds nothing or fails,
    ''' the result is an empty DataTable, never Nothing.
    ''' </summary>
    Public Function getPCsForShuttingDown() As DataTable
        Dim str_PCNames As String
        Dim bln_qot As Boolean
        Dim tblNames As New DataTable

        Try

            bln_qot = False

            Dim MyOleDbCommand1 As New OleDb.OleDbCommand
            Dim RecAffected As Integer
            Dim strSQL As String
            Dim MyOleDbDataAdapter1 As OleDb.OleDbDataAdapter
            Dim myDataSet1 As DataSet

            ' Rows whose IPAddress is the string '0' are excluded, so only PCs with a recorded
            ' address are returned.
            strSQL = "Select PCName, IPAddress from tblPCs where IPAddress <> '0'"

            MyOleDbConnection1.Open()
            MyOleDbDataAdapter1 = New OleDb.OleDbDataAdapter(strSQL, MyOleDbConnection1)
            myDataSet1 = New DataSet()

            RecAffected = MyOleDbDataAdapter1.Fill(myDataSet1)
            tblNames = myDataSet1.Tables(0)

            ' Both branches return the same filled table. The row count only confirms the query
            ' ran; a count of zero still yields a valid, empty table.
            If RecAffected > 0 Then
                getPCsForShuttingDown = tblNames
                MyOleDbDataAdapter1.Dispose()

                MyOleDbConnection1.Close()
            Else
                getPCsForShuttingDown = tblNames
                MyOleDbDataAdapter1.Dispose()

                MyOleDbConnection1.Close()

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            getPCsForShuttingDown = tblNames
            MyOleDbConnection1.Close()

        End Try

    End Function

    ''' <summary>
    ''' Same lookup as getPCsForShuttingDown, but the columns come back as ipaddress first and
    ''' pcname second. On error it returns the empty table silently, with no message box.
    ''' </summary>
    Public Function getTblIPvsPCName() As DataTable
        Dim str_PCNames As String
        Dim bln_qot As Boolean
        Dim RecAffected As Integer
        Dim MyOleDbDataAdapter1 As OleDb.OleDbDataAdapter

        Dim tblNames As New DataTable

        Try

            bln_qot = False
            Dim MyOleDbCommand1 As New OleDb.OleDbCommand
            Dim strSQL As String
            Dim myDataSet1 As DataSet

            strSQL = "Select ipaddress, pcname from tblPCs where ipaddress <>'0' "

            MyOleDbConnection1.Open()
            MyOleDbDataAdapter1 = New OleDb.OleDbDataAdapter(strSQL, MyOleDbConnection1)
            myDataSet1 = New DataSet()

            RecAffected = MyOleDbDataAdapter1.Fill(myDataSet1)
            tblNames = myDataSet1.Tables(0)

            If RecAffected > 0 Then
                getTblIPvsPCName = tblNames
                MyOleDbDataAdapter1.Dispose()

                MyOleDbConnection1.Close()
            Else
                getTblIPvsPCName = tblNames
                MyOleDbDataAdapter1.Dispose()

                MyOleDbConnection1.Close()

            End If

        Catch ex As Exception

            getTblIPvsPCName = tblNames
            ' The adapter may still be Nothing if Open or the adapter constructor threw, hence the
            ' check before Dispose.
            If MyOleDbDataAdapter1 IsNot Nothing Then MyOleDbDataAdapter1.Dispose()
            MyOleDbConnection1.Close()

        End Try

    End Function

#Region "check if pcname exists in tblPCs"

    ''' <summary>
    ''' Returns True when at least one tblPCs row has exactly the given PCName. A database error
    ''' also returns False, so "not found" and "query failed" look the same to the caller.
    ''' </summary>
    Function checkifPCExistsInTblPCS(ByVal str_PCName As String) As Boolean

        Dim tb As New DataTable
        Dim dayza As Integer
        Dim rnd As New Random
        Dim RecAffected As Integer
        Dim sqlDataAdapter1 As OleDb.OleDbDataAdapter

        Dim strSelect As String

        Try

            strSelect = "Select PCName from tblPCs where PCName = ?"

            MyOleDbConnection1.Open()

            Dim myDataSet1 As DataSet

            sqlDataAdapter1 = New OleDb.OleDbDataAdapter(strSelect, MyOleDbConnection1)
            ' The single "?" in the select is bound to the PC name, so the name is compared as a
            ' value rather than pasted into the SQL text.
            sqlDataAdapter1.SelectCommand.Parameters.AddWithValue("?", str_PCName)
            myDataSet1 = New DataSet()
            myDataSet1.Dispose()

            RecAffected = sqlDataAdapter1.Fill(myDataSet1)
            sqlDataAdapter1.Dispose()

            tb = myDataSet1.Tables(0)

            ' Any positive row count counts as existing. Duplicate PC names still return True.
            If RecAffected > 0 Then

                checkifPCExistsInTblPCS = True
                sqlDataAdapter1.Dispose()
                MyOleDbConnection1.Close()

            Else

                checkifPCExistsInTblPCS = False
                sqlDataAdapter1.Dispose()
                MyOleDbConnection1.Close()

            End If

        Catch ex As Exception

            checkifPCExistsInTblPCS = False
            If sqlDataAdapter1 IsNot Nothing Then sqlDataAdapter1.Dispose()
            MyOleDbConnection1.Close()

        End Try

    End Function

#End Region

#Region "UploadtimeInContractUnlimitedMB, UpdateinTblContractPCUseUnlimitedMB, AddTimeContractUnlimitedMB,getDiscountsDetails"

    ''' <summary>
    ''' Writes a seconds value into the logged-on contract row that matches both the username and
    ''' the PC name. Returns True whenever the statement runs, even if no row matched, because the
    ''' affected-row count is not checked.
    ''' </summary>
    Public Function UploadtimeInContractUnlimitedMB(ByVal strUsername As String, ByVal inttime As Integer, ByVal str_PCName As String) As Boolean
        Dim MyOleDbCommand2 As New OleDb.OleDbCommand
        Dim strSQL As String

        Try
            ' Negative times are clamped to zero before storing. For example, -15 is written as 0.
            If inttime < 0 Then inttime = 0

            ' The loggedOff=0 filter limits the write to the currently open session for that user
            ' on that PC. Parameter order here is seconds, username, PC name.
            strSQL = "Update tblContractNames set Seconds = ? where Username = ? and loggedOff=0 and PCName = ?"

            MyOleDbCommand2.CommandText = strSQL
            MyOleDbCommand2.Parameters.AddWithValue("?", inttime)
            MyOleDbCommand2.Parameters.AddWithValue("?", strUsername)
            MyOleDbCommand2.Parameters.AddWithValue("?", str_PCName)

            MyOleDbConnection1.Open()
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Updates one tblContractPCUse row by ID with a time balance, a used-MB figure and the colour
    ''' and black-and-white page counts. Any error, including a bad ID, returns False without a
    ''' message.
    ''' </summary>
    Public Function UpdateinTblContractPCUseUnlimitedMB(ByVal str_ID As String, ByVal str_Timebal As String, ByVal dbl_bbytesBal As Double, ByVal int_Colourpages As Integer, ByVal int_Blackwhitepges As Integer) As Boolean
        Dim MyOleDbCommand2 As New OleDb.OleDbCommand
        Dim strSQL As String

        Try

            strSQL = "Update tblContractPCUse set balancesec = ?, UsedMB = ?, Colourpages = ?, Blackwhitepges = ?  where ID = ?"

            MyOleDbCommand2.CommandText = strSQL
            MyOleDbCommand2.Parameters.AddWithValue("?", str_Timebal)
            MyOleDbCommand2.Parameters.AddWithValue("?", dbl_bbytesBal)
            MyOleDbCommand2.Parameters.AddWithValue("?", int_Colourpages)
            MyOleDbCommand2.Parameters.AddWithValue("?", int_Blackwhitepges)
            ' CLng converts the ID text to a Long. Non-numeric text such as "12a" throws, and the
            ' Catch then closes the connection and returns False.
            MyOleDbCommand2.Parameters.AddWithValue("?", CLng(str_ID))

            MyOleDbConnection1.Open()
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Sets AddSeconds for every tblContractNames row with the given username. Returns False on any
    ''' error.
    ''' </summary>
    Public Function AddTimeContractUnlimitedMB(ByVal str_Username As String, ByVal inttime As Integer) As Boolean
        Dim MyOleDbCommand2 As New OleDb.OleDbCommand

        Try
            Dim str_SQL2 As String

            ' The value replaces AddSeconds rather than adding to it. For example, passing 600
            ' when 300 is stored leaves 600.
            str_SQL2 = "Update tblContractNames set AddSeconds = ? where username = ?"

            MyOleDbCommand2.CommandText = str_SQL2
            MyOleDbCommand2.Parameters.AddWithValue("?", inttime)
            MyOleDbCommand2.Parameters.AddWithValue("?", str_Username)
            MyOleDbConnection1.Open()

            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()

            MyOleDbConnection1.Close()
            Return True

        Catch ex As Exception

            MyOleDbConnection1.Close()

            Return False

        End Try

    End Function

#End Region

#Region "resetAllContract, resetAllContractbalances"

    ''' <summary>
    ''' Zeroes the time and byte counters of every contract and sets each password to its username.
    ''' For each contract it also writes an audit row to tblContractsModifications and a negative
    ''' balancing row to tblContractPayments. Returns False if there are no contracts or any write
    ''' fails; on failure nothing is kept, because all writes share one transaction.
    ''' </summary>
    Function resetAllContract() As Boolean
        Dim str_Remarks As String
        Dim str_Remarknote As String
        Dim str_Remarks2 As String
        Dim str_CMDcontractPayments As String
        Dim str_values As String
        Dim RecAffected As Integer
        Dim str_Notes As String

        Dim MyOleDbCommand2 As New OleDb.OleDbCommand

        Dim sqlDataAdapter1 As OleDb.OleDbDataAdapter
        Dim myDataSet1 As DataSet
        Dim sqlDataReader1 As OleDb.OleDbDataReader = Nothing

        Dim tb As New DataTable
        Dim i As Integer
        Dim objtrans As OleDb.OleDbTransaction = Nothing

        ' Open sits outside the Try, so a failure to open the connection is thrown to the caller
        ' instead of returning False.
        MyOleDbConnection1.Open()

        Try

            ' Worked example: Seconds 3000 plus AddSeconds 600 gives ttime 3600. Bytes 2500000
            ' plus AddBytes 500000 gives bbytes 3000000, and Mbytes is formatted as "3.0 MB". The
            ' loop reads the columns by index: 0 ttime, 1 Mbytes, 2 Username, 3 firstname, 4
            ' LastName, 5 FurtherID, 6 ID, 7 bbytes, 8 Limitbandwidth.
            str_Notes = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,Username, firstname, LastName, FurtherID,ID,Bytes + AddBytes as bbytes,Limitbandwidth from tblContractNames"

            'Add Seconds + AddSeconds as ttime in the sql query since its needed for ttime but for entry in tblcontractpaymnts we insert the value calculated after 
            'add bytes + Addbytes as bbytes, since its need to be put in mbytesbought

            sqlDataAdapter1 = New OleDb.OleDbDataAdapter(str_Notes, MyOleDbConnection1)
            myDataSet1 = New DataSet()


            RecAffected = sqlDataAdapter1.Fill(myDataSet1, "YYY")
            sqlDataAdapter1.Dispose()

            tb = myDataSet1.Tables(0)
            RecAffected = tb.Rows.Count

            ' With no contracts there is nothing to reset. The method returns False before
            ' starting a transaction.
            If RecAffected <= 0 Then

                MyOleDbConnection1.Close()
                Return False

            End If

            ' The transaction starts only after the read is finished. OleDb requires a command on
            ' a connection with a pending transaction to carry that transaction, which is why it
            ' is set on the command here.
            objtrans = Me.MyOleDbConnection1.BeginTransaction()
            MyOleDbCommand2.Transaction = objtrans

            For i = 0 To (RecAffected - 1)

                Dim cls_gen As New ClsGeneral: Dim str_Bandwidth As String

                ' Limitbandwidth is compared to "True" case-insensitively. Any other value, such
                ' as "False", produces the unlimited remark.
                If UCase(tb.Rows(i).Item(8)) = UCase("True") Then
                    str_Bandwidth = "Bandwidth remained limited"
                Else
                    str_Bandwidth = "Bandwidth remained unlimited"
                End If


                ' The remark records each before-and-after pair, for example the converted ttime
                ' followed by "->00:00:00" and "3.0 MB->0.0 MB". The bandwidth state and the
                ' password reset note are appended after them.
                str_Remarks2 = "; " & cls_gen.hhmmssConverter(tb.Rows(i).Item(0)) & "->00:00:00; " & tb.Rows(i).Item(1) & "->0.0 MB; " & str_Bandwidth & ";  Password was reset to equate the username"


                str_Remarks = "Username: " & tb.Rows(i).Item(2) & str_Remarks2 & "; First name: " & tb.Rows(i).Item(3) & "; Last name: " & tb.Rows(i).Item(4) & "; FurtherID: " & tb.Rows(i).Item(5) & "; Staff member: " & g_str_employee

                ' The action name is a literal in the SQL. Only the remark and the shift ID are
                ' bound, in that order.
                str_Remarknote = "'Contract reset - All customers for (time/MB/PSWD)',?,?"

                str_CMDcontractPayments = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (" + str_Remarknote + ")"

                MyOleDbCommand2.CommandText = str_CMDcontractPayments
                MyOleDbCommand2.Parameters.Clear()
                MyOleDbCommand2.Parameters.AddWithValue("?", str_Remarks)
                MyOleDbCommand2.Parameters.AddWithValue("?", int_ShiftID)

                MyOleDbCommand2.Connection = MyOleDbConnection1
                MyOleDbCommand2.ExecuteNonQuery()


                '########################################### resetting all time to zero##############################

                str_CMDcontractPayments = "Update tblContractNames set Seconds = 0, AddSeconds = 0, Bytes = 0, AddBytes = 0,  PPassword = ? where Username = ?"
                ' Username is bound twice: first as the new PPassword and then as the WHERE key.
                ' That is what makes each password equal its username.
                MyOleDbCommand2.CommandText = str_CMDcontractPayments
                MyOleDbCommand2.Parameters.Clear()
                MyOleDbCommand2.Parameters.AddWithValue("?", tb.Rows(i).Item(2))
                MyOleDbCommand2.Parameters.AddWithValue("?", tb.Rows(i).Item(2))

                MyOleDbCommand2.Connection = MyOleDbConnection1
                MyOleDbCommand2.ExecuteNonQuery()

                '########################################### resetting all time to zero##############################

                'Bytes + AddBytes as bbytes in the sql query since its needed for entry in tblcontractpaymnts and its inserting the values in tblcontractpaymnts

                '############################## Putting it in tblcontractpayments ###########################

                str_values = CInt(tb.Rows(i).Item(6)) & "," & -CDbl(tb.Rows(i).Item(0)) & "," & 0 & "," & 0 & ",?,?," & -CDbl(tb.Rows(i).Item(7)) & "," & 0 & ""

                ' The payment row negates the totals read earlier. With the example above it
                ' stores ContractID 6's value, SecondsBought -3600 and MBbought -3000000; MBbought
                ' receives the raw byte total, not the MB text. Balances and Amount are 0, and
                ' only ShiftID and employee are bound.
                str_CMDcontractPayments = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (" + str_values + ")"

                MyOleDbCommand2.CommandText = str_CMDcontractPayments
                MyOleDbCommand2.Parameters.Clear()
                MyOleDbCommand2.Parameters.AddWithValue("?", int_ShiftID)
                MyOleDbCommand2.Parameters.AddWithValue("?", g_str_employee)

                MyOleDbCommand2.Connection = MyOleDbConnection1
                MyOleDbCommand2.ExecuteNonQuery()

                '############################## Putting it in tblcontractpayments ###########################


            Next

            ' Commit happens only after every contract's three writes succeed, so the reset is all
            ' or nothing.
            objtrans.Commit()

            MyOleDbConnection1.Close()


            Return True

        Catch ex As Exception

            ' objtrans is still Nothing if the failure happened during the initial read. In that
            ' case there is nothing to roll back.
            If objtrans IsNot Nothing Then objtrans.Rollback()
            MyOleDbConnection1.Close()

            MsgBox(ex.Message + " 200811", MsgBoxStyle.Critical)

            MyOleDbConnection1.Close()

            Return False

        End Try

    End Function


    ''' <summary>
    ''' Same reset as resetAllContract, except that passwords are left unchanged. The audit action
    ''' name says time/MB only. The read, the per-contract order (audit row, zeroing, negative
    ''' payment row) and the all-or-nothing transaction are identical.
    ''' </summary>
    Function resetAllContractbalancesB() As Boolean
        Dim str_Remarks As String
        Dim str_Remarknote As String
        Dim str_Remarks2 As String
        Dim str_CMDcontractPayments As String
        Dim str_values As String
        Dim RecAffected As Integer
        Dim str_Notes As String

        Dim MyOleDbCommand2 As New OleDb.OleDbCommand

        Dim sqlDataAdapter1 As OleDb.OleDbDataAdapter
        Dim myDataSet1 As DataSet
        Dim sqlDataReader1 As OleDb.OleDbDataReader = Nothing

        Dim tb As New DataTable
        Dim i As Integer
        Dim objtrans As OleDb.OleDbTransaction = Nothing

        ' As in resetAllContract, Open is outside the Try, so an open failure reaches the caller
        ' as an exception.
        MyOleDbConnection1.Open()

        Try

            str_Notes = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,Username, firstname, LastName, FurtherID,ID,Bytes + AddBytes as bbytes,Limitbandwidth from tblContractNames"

            'Add Seconds + AddSeconds as ttime in the sql query since its needed for ttime but for entry in tblcontractpaymnts we insert the value calculated after 
            'add bytes + Addbytes as bbytes, since its need to be put in mbytesbought

            sqlDataAdapter1 = New OleDb.OleDbDataAdapter(str_Notes, MyOleDbConnection1)
            myDataSet1 = New DataSet()


            RecAffected = sqlDataAdapter1.Fill(myDataSet1, "YYY")
            sqlDataAdapter1.Dispose()

            tb = myDataSet1.Tables(0)
            RecAffected = tb.Rows.Count

            If RecAffected <= 0 Then

                MyOleDbConnection1.Close()
                Return False

            End If

            objtrans = Me.MyOleDbConnection1.BeginTransaction()
            MyOleDbCommand2.Transaction = objtrans

            For i = 0 To (RecAffected - 1)

                Dim cls_gen As New ClsGeneral: Dim str_Bandwidth As String

                If UCase(tb.Rows(i).Item(8)) = UCase("True") Then
                    str_Bandwidth = "Bandwidth remained limited"
                Else
                    str_Bandwidth = "Bandwidth remained unlimited"
                End If

                ' The remark records only the time and MB changes and the bandwidth state, with no
                ' password note, matching the narrower reset.
                str_Remarks2 = "; " & cls_gen.hhmmssConverter(tb.Rows(i).Item(0)) & "->00:00:00; " & tb.Rows(i).Item(1) & "->0.0 MB " & "; " & str_Bandwidth

                str_Remarks = "Username: " & tb.Rows(i).Item(2) & str_Remarks2 & "; First name: " & tb.Rows(i).Item(3) & "; Last name: " & tb.Rows(i).Item(4) & "; FurtherID: " & tb.Rows(i).Item(5) & "; Staff member: " & g_str_employee

                str_Remarknote = "'Contract reset - All customers for (time/MB)',?,?"

                str_CMDcontractPayments = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (" + str_Remarknote + ")"

                MyOleDbCommand2.CommandText = str_CMDcontractPayments
                MyOleDbCommand2.Parameters.Clear()
                MyOleDbCommand2.Parameters.AddWithValue("?", str_Remarks)
                MyOleDbCommand2.Parameters.AddWithValue("?", int_ShiftID)

                MyOleDbCommand2.Connection = MyOleDbConnection1
                MyOleDbCommand2.ExecuteNonQuery()

                '########################################### resetting all time to zero##############################

                str_CMDcontractPayments = "Update tblContractNames set Seconds = 0, AddSeconds = 0, Bytes = 0, AddBytes = 0  where Username = ?"
                ' Only the Username is bound here; PPassword is not in the SET list, so it keeps
                ' its current value.
                MyOleDbCommand2.CommandText = str_CMDcontractPayments
                MyOleDbCommand2.Parameters.Clear()
                MyOleDbCommand2.Parameters.AddWithValue("?", tb.Rows(i).Item(2))

                MyOleDbCommand2.Connection = MyOleDbConnection1
                MyOleDbCommand2.ExecuteNonQuery()

                '########################################### resetting all time to zero##############################

                'Bytes + AddBytes as bbytes in the sql query since its needed for entry in tblcontractpaymnts and its inserting the values in tblcontractpaymnts

                '############################## Putting it in tblcontractpayments ###########################

                str_values = CInt(tb.Rows(i).Item(6)) & "," & -CDbl(tb.Rows(i).Item(0)) & "," & 0 & "," & 0 & ",?,?," & -CDbl(tb.Rows(i).Item(7)) & "," & 0 & ""

                ' This inserts the same negated seconds and byte totals into tblContractPayments
                ' as the full reset does, with Amount and both balances set to 0.
                str_CMDcontractPayments = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (" + str_values + ")"

                MyOleDbCommand2.CommandText = str_CMDcontractPayments
                MyOleDbCommand2.Parameters.Clear()
                MyOleDbCommand2.Parameters.AddWithValue("?", int_ShiftID)
                MyOleDbCommand2.Parameters.AddWithValue("?", g_str_employee)

                MyOleDbCommand2.Connection = MyOleDbConnection1
                MyOleDbCommand2.ExecuteNonQuery()

                '############################## Putting it in tblcontractpayments ###########################


            Next

            ' A single commit covers every contract. Any failure before this point leaves all
            ' counters and logs as they were.
            objtrans.Commit()

            MyOleDbConnection1.Close()


            Return True

        Catch ex As Exception

            ' The rollback undoes every audit, zeroing and payment row written so far, then the
            ' method shows a message and returns False.
            If objtrans IsNot Nothing Then objtrans.Rollback()
            MyOleDbConnection1.Close()

            MsgBox(ex.Message + " 200811B-All", MsgBoxStyle.Critical)

            MyOleDbConnection1.Close()

            Return False

        End Try

    End Function

#End Region

End Class
