Imports System.Data.OleDb

Partial Public Class clsMDBConn

    ''' <summary>
    ''' Rewrites the tblPCs row whose CmndBox matches strcmnd with the given name, position, active
    ''' flag, laptop flag and IP address, and sets LaptopPSWD to -1 in the same statement. OleDb
    ''' binds the ? markers by position, not by the @ names, so CmndBox has to be added last to
    ''' match the WHERE clause. Nothing arguments become "" so AddWithValue always gets a value. It
    ''' returns True once the statement runs, even if no row matched. On any exception it closes the
    ''' connection and returns False without showing a message.
    ''' </summary>
    Public Function updatePCNameandPosition(ByVal Strpcname As String, ByVal Strpos As String, ByVal strcmnd As String, ByVal strActive As String, ByVal strUseasLaptop As String, ByVal strIPAddress As String) As Boolean
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Dim strSQL2 As String
        Try
            strSQL2 = "Update tblPCs set PCName = ?, PPosition = ?,AActive = ?, UseasLaptop = ?, IPAddress = ?, LaptopPSWD = -1  where CmndBox = ?"
            MyOleDbCommand2.CommandText = strSQL2
            MyOleDbCommand2.Parameters.AddWithValue("@PCName", If(Strpcname, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@PPosition", If(Strpos, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@AActive", If(strActive, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@UseasLaptop", If(strUseasLaptop, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@IPAddress", If(strIPAddress, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@CmndBox", If(strcmnd, ""))
            MyOleDbConnection1.Open()
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            updatePCNameandPosition = True
        Catch ex As Exception
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            updatePCNameandPosition = False
        End Try
    End Function
    Public Function getDSContractNames() As DataSet
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Dim MyOleDbAdapter1 As System.Data.OleDb.OleDbDataAdapter
        Dim myDataSet As DataSet = Nothing
        Dim Datatable1 As New DataTable
        Dim intNumRows As Integer

        Try
            ' Each select expression reuses the aliases defined before it. newtime is
            ' Seconds+AddSeconds, hhours its whole hours, mminutes the leftover whole minutes and
            ' sseconds the rest, shown as hh:mm:ss in the column Minutes. For example, 3000+725 =
            ' 3725 gives hhours 1, mminutes Fix(125/60) = 2 and sseconds 3725-3600-120 = 5, so the
            ' column shows "01:02:05". MBytesBalance is the text 'unlimited' when Limitbandwidth
            ' is 0. Otherwise it is (bytes+AddBytes)/1000000 to one decimal, so 2,500,000 bytes
            ' shows as "2.5".
            Dim strSQL As String = "Select Username as [User Name], firstname as [First Name], LastName as [Last Name], FurtherID as [Further ID], " & _
            " Seconds+AddSeconds as newtime,Fix(newtime / 3600) as hhours, " & _
            "Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [Minutes], AActive, ID, employee, ppassword,iif(Limitbandwidth=0,'unlimited',format((bytes + AddBytes)/1000000,'#0.0')) as MBytesBalance, Limitbandwidth,email,phoneno,address  from tblContractNames order by  username"
            MyOleDbConnection1.Open()
            MyOleDbAdapter1 = New System.Data.OleDb.OleDbDataAdapter(strSQL, MyOleDbConnection1)
            myDataSet = New DataSet()
            intNumRows = MyOleDbAdapter1.Fill(myDataSet, "XXX")
            MyOleDbConnection1.Close()
            Return myDataSet
        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return myDataSet
        End Try
    End Function
    ''' <summary>
    ''' Deletes one contract by username and writes an audit row describing it. It first reads the
    ''' contract, then, inside one transaction, inserts a 'Contract Deleted' row into
    ''' tblContractsModifications and deletes the contract, so either both writes happen or neither
    ''' does. The connection is opened before the Try, so a failure to open reaches the caller
    ''' instead of returning False.
    ''' </summary>
    Public Function DeleteContractNames(ByVal strUsername As String) As Boolean
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Dim MyOleDbAdapter1 As System.Data.OleDb.OleDbDataAdapter
        Dim myDataSet As DataSet
        Dim Datatable1 As New DataTable
        Dim intNumRows As Integer

        MyOleDbConnection1.Open()
        Dim MyTransaction As OleDb.OleDbTransaction

        Try
            Dim strSQL7 As String
            ' The column order here is relied on by index below: 0 total seconds, 1 preformatted
            ' megabytes text (for example 1,234,567 bytes gives "1.2 MB"), 2 to 4 first name, last
            ' name and FurtherID, 5 to 7 email, phone and address.
            Dim strSQL As String = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes,FirstName, LastName, FurtherID,email,phoneno,address from tblContractNames where username = ?"
            MyOleDbAdapter1 = New System.Data.OleDb.OleDbDataAdapter(strSQL, MyOleDbConnection1)
            MyOleDbAdapter1.SelectCommand.Parameters.AddWithValue("@username", If(strUsername, ""))
            myDataSet = New DataSet()
            intNumRows = MyOleDbAdapter1.Fill(myDataSet, "YYY")
            MyOleDbAdapter1.Dispose()
            Datatable1 = myDataSet.Tables(0)

            'Insert into Contract Modifications
            Dim str_username, strSQL5, str_ActionName, str_ActionRecord As String
            Dim objclsgeneral As New ClsGeneral
            ' Rows(0) assumes the username exists. If nothing matched, this line throws before the
            ' transaction begins, so the catch reports the error, skips the rollback because
            ' MyTransaction is still Nothing, and returns False without writing anything. The
            ' total seconds go through CInt and ClsGeneral.hhmmssConverter, and the staff member
            ' comes from g_str_employee.
            str_ActionRecord = "Username: " & strUsername & "; First name: " & Datatable1.Rows(0).Item(2) & "; Last name: " & Datatable1.Rows(0).Item(3) & "; FurtherID: " & Datatable1.Rows(0).Item(4) & "; Time left: " & objclsgeneral.hhmmssConverter(CInt(Datatable1.Rows(0).Item(0))) & "; Bandwidth left: " & Datatable1.Rows(0).Item(1) & "; Staff member: " & g_str_employee & "; Email: " & Datatable1.Rows(0).Item(5) & "; Phone no: " & Datatable1.Rows(0).Item(6) & "; Address: " & Datatable1.Rows(0).Item(7)

            ' The transaction starts only after the read, so the select runs outside it. Both
            ' writes below use MyOleDbCommand2, which carries the transaction, as OleDb requires
            ' for commands on a connection with a pending transaction.
            MyTransaction = MyOleDbConnection1.BeginTransaction
            MyOleDbCommand2.Transaction = MyTransaction
            ' ActionName is fixed in the SQL text; only the record text and int_ShiftID are bound,
            ' in that order.
            strSQL5 = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES ('Contract Deleted',?,?)"
            MyOleDbCommand2.CommandText = strSQL5
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.Parameters.AddWithValue("@ActionRecord", str_ActionRecord)
            MyOleDbCommand2.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            MyOleDbCommand2.ExecuteNonQuery()

            strSQL7 = "Delete from tblContractNames where username = ?"
            MyOleDbCommand2.CommandText = strSQL7
            MyOleDbCommand2.Connection = MyOleDbConnection1
            ' The two insert parameters must be cleared first, or they would be bound to the
            ' delete's single ? marker.
            MyOleDbCommand2.Parameters.Clear()
            MyOleDbCommand2.Parameters.AddWithValue("@username", If(strUsername, ""))
            MyOleDbCommand2.ExecuteNonQuery()

            MyTransaction.Commit()
            MyOleDbConnection1.Close()

            Return True
        Catch ex As Exception
            ' The inner Try stops a failing Rollback or Close from escaping the catch, so the
            ' method still returns False.
            Try
                MsgBox(ex.Message & " 200841", MsgBoxStyle.Critical)
                If MyTransaction IsNot Nothing Then MyTransaction.Rollback()
                MyOleDbConnection1.Close()

                MyOleDbConnection1.Close()
            Catch ex1 As Exception
            End Try
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Removes the tblEmployees row with the given numeric ID. CInt runs inside the Try, so an
    ''' empty or non-numeric ID ends in the catch, shows a message box and returns False. A valid ID
    ''' that matches no row still returns True. Close is called even when the failure came before
    ''' Open, which does no harm because closing an already closed OleDbConnection has no effect.
    ''' </summary>
    Public Function DeleteEmployees(ByVal str_ID As String) As Boolean
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Try
            Dim strSQL2 As String = "Delete from tblEmployees where ID = ?"
            MyOleDbCommand2.CommandText = strSQL2
            MyOleDbCommand2.Parameters.AddWithValue("@ID", CInt(str_ID))
            MyOleDbConnection1.Open()
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            DeleteEmployees = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            DeleteEmployees = False
            MsgBox(ex.Message & " DeleteEmployees", MsgBoxStyle.Critical)
            Exit Function
        End Try
    End Function
    Public Function DeleteAllUnpaidAcctsDebtor() As Boolean
        'Empties tblTempDebtors so that it can be populated again
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Try
            ' "Delete *" is Access syntax, and with no WHERE clause it removes every row. A
            ' failure returns False with no message.
            Dim strSQL2 As String = "Delete * from tblTempDebtors"
            MyOleDbCommand2.CommandText = strSQL2
            MyOleDbConnection1.Open()
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            DeleteAllUnpaidAcctsDebtor = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            DeleteAllUnpaidAcctsDebtor = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Looks up the contract by strOldUsername and builds an audit text of old and new values.
    ''' Then, in one transaction, it logs a 'Contract Edit' row and updates the contract. The update
    ''' matches by str_ID, not by username, so the caller must pass the ID of the same contract that
    ''' strOldUsername names, and the username itself can change here. Like the delete method, it
    ''' opens the connection before the Try.
    ''' </summary>
    Public Function EditContracts(ByVal strFirstname As String, ByVal strLastname As String, ByVal strNewUsername As String, ByVal strFurtherID As String, _
                                    ByVal str_Active As String, ByVal str_ID As String, ByVal str_employee As String, ByVal str_PSWD As String, ByVal str_limitBNDWTH As String, ByVal strOldUsername As String, _
                                    ByVal str_Email As String, ByVal str_PhoneNo As String, ByVal str_Address As String) As Boolean

        Dim MyTransaction As OleDb.OleDbTransaction

        Dim MyOleDbAdapter1 As System.Data.OleDb.OleDbDataAdapter
        Dim myDataSet As DataSet
        Dim Datatable1 As New DataTable
        Dim intNumRows As Integer
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand

        MyOleDbConnection1.Open()

        Try

            'Get current contract info from DB
            Dim strSQL4 As String = "Select FirstName,LastName,Username,FurtherID,AActive,employee,Limitbandwidth,email,phoneNo,Address from tblContractNames where Username = ?"
            ' Later code reads these columns by index: 0 FirstName, 1 LastName, 2 Username, 3
            ' FurtherID, 4 AActive, 5 employee, 6 Limitbandwidth, 7 email, 8 phoneNo, 9 Address.
            MyOleDbAdapter1 = New System.Data.OleDb.OleDbDataAdapter(strSQL4, MyOleDbConnection1)
            MyOleDbAdapter1.SelectCommand.Parameters.AddWithValue("@Username", If(strOldUsername, ""))
            myDataSet = New DataSet()
            intNumRows = MyOleDbAdapter1.Fill(myDataSet, "YYY")
            MyOleDbAdapter1.Dispose()
            Datatable1 = myDataSet.Tables(0)


            'Refine Str_Active. 1 = 'Yes' ; 0 = 'No'
            Dim strActiveDB, strActive2, str_limitBNDWTH2, str_limitBNDWTH3, strSQL6, str_ActionName, str_ActionRecord As String

            intNumRows = Datatable1.Rows.Count
            ' An unknown old username closes the connection and returns False before any
            ' transaction is started, so nothing is logged.
            If intNumRows <= 0 Then
                MyOleDbConnection1.Close()
                Return False
            End If
            ' The stored AActive value is turned into "Yes" or "No" text for the log by comparing
            ' uppercase forms; a True value becomes "TRUE" and matches. A value that matches
            ' neither branch is written as the marker Error1 instead of causing a failure.
            If UCase(Datatable1.Rows(0).Item(4)) = UCase("True") Then
                strActiveDB = "Yes"

            ElseIf Datatable1.Rows(0).Item(4) = UCase("False") Then
                strActiveDB = "No"
            Else
                strActiveDB = "Error1"
            End If

            ' The stored Limitbandwidth value is turned into log text in the same way, with Error2
            ' as the fallback.
            If UCase(Datatable1.Rows(0).Item(6)) = UCase("True") Then
                str_limitBNDWTH2 = "Yes"
            Else
                If UCase(Datatable1.Rows(0).Item(6)) = UCase("False") Then
                    str_limitBNDWTH2 = "No"
                Else
                    str_limitBNDWTH2 = "Error2"
                End If
            End If


            '1 = Active
            If str_Active = "1" Then
                strActive2 = "Yes"
                '0 = Inactive
            ElseIf str_Active = "0" Then
                strActive2 = "No"
            Else
                strActive2 = "Error3"
            End If

            ' The new flags arrive as the strings "1" or "0", and any other value only changes the
            ' log text (Error3 or Error4). The CInt calls in the update still decide whether the
            ' edit succeeds. For example, "-1" is logged as Error3 but CInt gives -1 and the
            ' update goes ahead, while "abc" throws and the whole transaction is rolled back.
            If str_limitBNDWTH = "1" Then
                str_limitBNDWTH3 = "Yes"
            ElseIf str_limitBNDWTH = "0" Then
                str_limitBNDWTH3 = "No"
            Else
                str_limitBNDWTH3 = "Error4"
            End If


            'Insert into Contract Modifications
            MyTransaction = MyOleDbConnection1.BeginTransaction
            MyOleDbCommand2.Transaction = MyTransaction


            ' Each field is written as old value, "->", new value, and each pair ends with ";".
            ' Old values come from the row read above, and the active and bandwidth flags use the
            ' Yes/No text worked out above.
            str_ActionRecord = "First name: " & Datatable1.Rows(0).Item(0) & "->" & strFirstname & "; Last name: " & Datatable1.Rows(0).Item(1) & _
                                    "->" & strLastname & "; Username: " & strOldUsername & "->" & strNewUsername & "; FurtherID: " & _
                                    Datatable1.Rows(0).Item(3) & "->" & strFurtherID & "; Active: " & strActiveDB & "->" & strActive2 & _
                            "; Employee: " & Datatable1.Rows(0).Item(5) & "->" & str_employee & "; Limit bandwidth: " & _
                            str_limitBNDWTH2 & "->" & str_limitBNDWTH3 & "; Email: " & Datatable1.Rows(0).Item(7) & "->" & str_Email & "; Phone no: " & Datatable1.Rows(0).Item(8) & "->" & str_PhoneNo & "; Address: " & Datatable1.Rows(0).Item(9) & "->" & str_Address & ";"

            strSQL6 = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES ('Contract Edit',?,?)"
            MyOleDbCommand2.CommandText = strSQL6
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.Parameters.AddWithValue("@ActionRecord", str_ActionRecord)
            MyOleDbCommand2.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            MyOleDbCommand2.ExecuteNonQuery()

            Dim strSQL2 As String = "Update tblContractNames set FirstName = ?, LastName = ?, Username = ?,employee = ?" & _
                                     ", FurtherID = ?, ppassword = ?, AActive = ?, Limitbandwidth = ?, email = ?, PhoneNo = ?, Address = ?  where ID = ?"
            MyOleDbCommand2.CommandText = strSQL2
            MyOleDbCommand2.Connection = MyOleDbConnection1
            ' After clearing the audit parameters, exactly twelve values are added in the order of
            ' the ? markers, with ID last for the WHERE clause.
            MyOleDbCommand2.Parameters.Clear()
            MyOleDbCommand2.Parameters.AddWithValue("@FirstName", If(strFirstname, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@LastName", If(strLastname, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@Username", If(strNewUsername, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@employee", If(str_employee, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@FurtherID", If(strFurtherID, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@ppassword", If(str_PSWD, ""))
            ' These CInt conversions run inside the transaction, so a bad flag or ID rolls back
            ' the audit insert along with the update.
            MyOleDbCommand2.Parameters.AddWithValue("@AActive", CInt(str_Active))
            MyOleDbCommand2.Parameters.AddWithValue("@Limitbandwidth", CInt(str_limitBNDWTH))
            MyOleDbCommand2.Parameters.AddWithValue("@email", If(str_Email, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@PhoneNo", If(str_PhoneNo, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@Address", If(str_Address, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@ID", CInt(str_ID))
            MyOleDbCommand2.ExecuteNonQuery()

            MyTransaction.Commit()
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            EditContracts = True
        Catch ex As Exception
            EditContracts = False
            ' If the failure happened before BeginTransaction, MyTransaction is still Nothing and
            ' the rollback is skipped.
            If MyTransaction IsNot Nothing Then MyTransaction.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 7", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Records the sale of time and data to a contract. Inside one transaction, begun before the
    ''' Try, it writes in order: a 'Contract Sell' audit row, an increase of AddSeconds and AddBytes
    ''' on the contract, a tblSales row and a tblContractPayments row. Commit makes all four
    ''' permanent together, and any exception rolls them all back, shows a message and returns
    ''' False. The balance arguments are stored as passed; the method does not compute them. If
    ''' opening the connection or starting the transaction fails, that exception reaches the caller.
    ''' </summary>
    Public Function SellContract(ByVal int_ContractID As Integer, ByVal str_Productname As String, ByVal str_productCat As String, ByVal dbl_Cost As Double, ByVal int_SecondsBought As Integer, ByVal int_SecondsBalance As Integer, ByVal str_Employee As String, ByVal strUsername As String, ByVal int_MBBought As Double, ByVal int_MBBalance As Double, ByVal bl_limitbandwidth As Boolean) As Boolean
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Dim objclsgeneral As New ClsGeneral

        MyOleDbConnection1.Open()
        Dim MyTransaction As OleDb.OleDbTransaction
        MyTransaction = MyOleDbConnection1.BeginTransaction
        MyOleDbCommand2.Transaction = MyTransaction

        ' The megabyte arguments are scaled by a decimal 1,000,000 to match the /1000000 used in
        ' getDSContractNames. For example, 1.5 MB becomes 1,500,000 bytes, and from here on every
        ' SQL statement and log text works with bytes.
        int_MBBalance *= 1000000 'converting from MB to bytes
        int_MBBought *= 1000000 'converting from MB to bytes
        Try

            Dim strSQL2, strSQL3, strSQL4, strQnty As String
            ' This update embeds its values in the SQL text and has no ? markers, so it must run
            ' with an empty parameter collection.
            strSQL2 = "Update tblContractNames set AddSeconds = AddSeconds + " & int_SecondsBought & ", AddBytes = AddBytes + " & int_MBBought & " where ID = " & int_ContractID

            ' The time bought, run through hhmmssConverter, is stored as the sale's qnty text.
            strQnty = objclsgeneral.hhmmssConverter(int_SecondsBought)
            strSQL3 = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee,MMegabytes) VALUES (?,?,?,?,?,?,?)"

            strSQL4 = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (?,?,?,?,?,?,?,?)"
            Dim objclsgeneral2 As New ClsGeneral
            Dim strActionRecord2, strSQL7 As String
            objclsgeneral2.hhmmssConverter(int_SecondsBought)
            ' The two record texts differ only in the last clause, which says whether bandwidth
            ' was limited. The byte figures are divided back for display, so 1,500,000 shows as
            ' "1.5 MB", and the amount is g_str_currency followed by two decimals.
            If bl_limitbandwidth Then
                strActionRecord2 = "Username: " & strUsername & "; Product name: " & str_Productname & "; Time sold: " & objclsgeneral2.hhmmssConverter(int_SecondsBought) & "; New time balance after selling: " & objclsgeneral2.hhmmssConverter(int_SecondsBalance) & "; Bandwidth Sold: " & Format(int_MBBought / 1000000, "#0.0") & " MB; New bandwidth balance after selling: " & Format(int_MBBalance / 1000000, "#0.0") & " MB; Amount: " & g_str_currency & Format(dbl_Cost, "#0.00") & "; Employee: " & g_str_employee & "; Bandwidth was set as limited at time of contract sell"
            Else
                strActionRecord2 = "Username: " & strUsername & "; Product name: " & str_Productname & "; Time sold: " & objclsgeneral2.hhmmssConverter(int_SecondsBought) & "; New time balance after selling: " & objclsgeneral2.hhmmssConverter(int_SecondsBalance) & "; Bandwidth Sold: " & Format(int_MBBought / 1000000, "#0.0") & " MB; New bandwidth balance after selling: " & Format(int_MBBalance / 1000000, "#0.0") & " MB; Amount: " & g_str_currency & Format(dbl_Cost, "#0.00") & "; Employee: " & g_str_employee & "; Bandwidth was set as unlimited at time of contract sell"
            End If

            strSQL7 = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES ('Contract Sell',?,?)"
            MyOleDbCommand2.CommandText = strSQL7
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.Parameters.AddWithValue("@ActionRecord", strActionRecord2)
            MyOleDbCommand2.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            MyOleDbCommand2.ExecuteNonQuery()

            MyOleDbCommand2.CommandText = strSQL2
            MyOleDbCommand2.Connection = MyOleDbConnection1
            ' Clearing the two audit parameters is what lets the marker-free update above run.
            MyOleDbCommand2.Parameters.Clear()
            MyOleDbCommand2.ExecuteNonQuery()

            MyOleDbCommand2.CommandText = strSQL3
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.Parameters.AddWithValue("@shiftID", If(int_ShiftID, ""))
            ' The sales row gets seven values in column order; ProductName combines product and
            ' username with "-". Amount and MMegabytes are sent as text through CStr, and
            ' MMegabytes holds bytes after the earlier conversion, not megabytes.
            MyOleDbCommand2.Parameters.AddWithValue("@ProductName", str_Productname & "-" & strUsername)
            MyOleDbCommand2.Parameters.AddWithValue("@ProductCatGry", If(str_productCat, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@qnty", If(strQnty, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@Amount", CStr(dbl_Cost))
            MyOleDbCommand2.Parameters.AddWithValue("@employee", If(str_Employee, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@MMegabytes", CStr(int_MBBought))
            MyOleDbCommand2.ExecuteNonQuery()

            MyOleDbCommand2.CommandText = strSQL4
            MyOleDbCommand2.Connection = MyOleDbConnection1
            ' The sales parameters are cleared, then eight values are added in column order for
            ' the payment row; MBbought and MBbalance are also in bytes here.
            MyOleDbCommand2.Parameters.Clear()
            MyOleDbCommand2.Parameters.AddWithValue("@ContractID", int_ContractID)
            MyOleDbCommand2.Parameters.AddWithValue("@SecondsBought", int_SecondsBought)
            MyOleDbCommand2.Parameters.AddWithValue("@SecondsBalance", int_SecondsBalance)
            MyOleDbCommand2.Parameters.AddWithValue("@Amount", dbl_Cost)
            MyOleDbCommand2.Parameters.AddWithValue("@ShiftID", int_ShiftID)
            MyOleDbCommand2.Parameters.AddWithValue("@employee", If(str_Employee, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@MBbought", int_MBBought)
            MyOleDbCommand2.Parameters.AddWithValue("@MBbalance", int_MBBalance)
            MyOleDbCommand2.ExecuteNonQuery()

            MyTransaction.Commit()

            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()

            SellContract = True
        Catch ex As Exception
            ' A transaction always exists at this point because it was begun before the Try.
            MyTransaction.Rollback()
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 9", MsgBoxStyle.Critical)
            SellContract = False
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Changes username, password and full name of the tblEmployees row with the given numeric ID,
    ''' adding parameters in the order of the ? markers with ID last. A non-numeric ID or a database
    ''' error shows a message box and returns False. A valid ID that matches no row still returns
    ''' True.
    ''' </summary>
    Public Function EditEmployees(ByVal str_ID As String, ByVal strUsername As String, ByVal strPPassword As String, ByVal strFullname As String) As Boolean
        Dim MyOleDbCommand2 As New System.Data.OleDb.OleDbCommand
        Try
            Dim strSQL2 As String = "Update tblEmployees set Username = ?, PPassword = ?, Fullname = ? where ID = ?"
            MyOleDbCommand2.CommandText = strSQL2
            MyOleDbCommand2.Parameters.AddWithValue("@Username", If(strUsername, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@PPassword", If(strPPassword, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@Fullname", If(strFullname, ""))
            MyOleDbCommand2.Parameters.AddWithValue("@ID", CInt(str_ID))
            MyOleDbConnection1.Open()
            MyOleDbCommand2.Connection = MyOleDbConnection1
            MyOleDbCommand2.ExecuteNonQuery()
            MyOleDbCommand2.Dispose()
            MyOleDbConnection1.Close()
            EditEmployees = True
        Catch ex As Exception
            EditEmployees = False
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & "EditEmployees", MsgBoxStyle.Critical)
            Exit Function
        End Try
    End Function
End Class
