' Checks logins and tracks the balances of timed PC sessions in an OleDb database. It covers
' password sessions (tblTemp), debtor sessions (tblTempDebtors) and named contract accounts
' (tblContractNames, tblContractPCUse), and it also sets PC busy and activation flags in tblPCs.
' Each method opens the instance's MyOleDbConnection1, runs one or two statements, and closes it
' again on every path it takes. Failure comes back as a sentinel value ("No,0", "Exp",
' "WrongPSWD", 0, "-1" or False), except where AddMoreTime opens the connection. The loggedOff
' column links the methods: the login and upload queries match only rows where it is 0, and
' AddMoreTime, MakeAcctBusyinTemp and TransferAddSecUpdatePCName write it.
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Windows.Forms

Partial Public Class clsMDBConn
#Region "Postpaid Billing, Loggin Etc StuffMade for debtors"
    ''' <summary>
    ''' Checks a password session on a given PC and returns "Yes,&lt;AddTime&gt;" when a row matches
    ''' and still has positive time, else "No,0". For example, a matching row with AddTime 1800
    ''' gives "Yes,1800". A row whose AddTime is 0 is already left out by the query, so the Val
    ''' check repeats the same rule on the value read back.
    ''' </summary>
    Function logonn(ByVal strpassowrd As String, strPcname As String) As String
        Dim Mydata1 As OleDbDataAdapter
        Dim SQL1 As String
        Dim DS1 As DataSet
        Dim MyTextBoxRowCount1 As Integer
        Dim ds1row As DataTable = New DataTable
        Dim rm1 As Random = New Random

        Try
            ' OleDb binds "?" placeholders by position, not by name, so the PCname parameter must
            ' be added before ppassword to match this text.
            SQL1 = "Select AddTime,PCname from tblTemp where PCname = ? and Addtime > 0 and loggedOff = 0  and ppassword = ?"
            MyOleDbConnection1.Open()
            Mydata1 = New OleDb.OleDbDataAdapter(SQL1, MyOleDbConnection1)
            Mydata1.SelectCommand.Parameters.AddWithValue("@PCname", If(strPcname, ""))
            Mydata1.SelectCommand.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            DS1 = New DataSet
            MyTextBoxRowCount1 = Mydata1.Fill(DS1)
            ds1row = DS1.Tables(0)

            ' AndAlso stops Rows(0) from being read when the result is empty; only the first
            ' matching row is used.
            If MyTextBoxRowCount1 > 0 AndAlso Val(ds1row.Rows(0).Item(0)) > 0 Then
                logonn = "Yes," & ds1row.Rows(0).Item(0)
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            End If
            logonn = "No,0"
            Mydata1.Dispose()
            MyOleDbConnection1.Close()
        Catch ex As Exception
            ' Any database error looks the same to the caller as a failed login.
            logonn = "No,0"
            If Mydata1 IsNot Nothing Then Mydata1.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Logs in a debtor session, which has no time limit up front and instead reports the usage
    ''' built up so far. The result is "Yes,&lt;time used&gt;,&lt;megabytes&gt;,&lt;colour
    ''' pages&gt;,&lt;black and white pages&gt;" or "No,0".
    ''' </summary>
    Function logonnDebtor(ByVal strpassowrd As String, strPcname As String) As String
        Dim Mydata1 As OleDbDataAdapter
        Dim SQL1 As String
        Dim DS1 As DataSet
        Dim MyTextBoxRowCount1 As Integer
        Dim ds1row As DataTable = New DataTable
        Dim rm1 As Random = New Random

        Try
            ' The laptop check runs on a separate instance and finishes before this instance opens
            ' its own connection. A password that is valid as a laptop password for this PC is
            ' turned away here as "No,0".
            Dim mm As clsMDBConn = New clsMDBConn
            If mm.checkifLogginisalaptop(strPcname, strpassowrd) = True Then
                logonnDebtor = "No,0"
                Exit Function
            End If

            SQL1 = "Select Timeusedup,MMegabytes,Colourpages,Blackwhitepges from tblTempDebtors where PCname = ? and loggedOff = 0  and ppassword = ?"

            MyOleDbConnection1.Open()
            Mydata1 = New OleDb.OleDbDataAdapter(SQL1, MyOleDbConnection1)
            Mydata1.SelectCommand.Parameters.AddWithValue("@PCname", If(strPcname, ""))
            Mydata1.SelectCommand.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            DS1 = New DataSet
            MyTextBoxRowCount1 = Mydata1.Fill(DS1)
            ds1row = DS1.Tables(0)

            If MyTextBoxRowCount1 > 0 Then
                ' The four columns are joined in SELECT order. Callers split on commas, so a value
                ' that itself contains a comma would shift the fields.
                logonnDebtor = "Yes," & ds1row.Rows(0).Item(0) & "," & ds1row.Rows(0).Item(1) & "," & ds1row.Rows(0).Item(2) & "," & ds1row.Rows(0).Item(3)
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            Else
                logonnDebtor = "No,0"
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            logonnDebtor = "No,0"
            If Mydata1 IsNot Nothing Then Mydata1.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when tblPCs has a row for this PC name whose LaptopPSWD equals the given
    ''' password and whose UseasLaptop is set. No match and any error both return False.
    ''' </summary>
    Function checkifLogginisalaptop(ByVal str_PCName As String, strPSWD As String) As Boolean
        Dim Mydata1 As OleDbDataAdapter
        Dim SQL1 As String
        Dim DS1 As DataSet
        Dim MyTextBoxRowCount1 As Integer
        Dim ds1row As DataTable = New DataTable

        Try
            SQL1 = "Select UseasLaptop from tblPCS where PCName  = ? and LaptopPSWD = ? and UseasLaptop = True"
            MyOleDbConnection1.Open()
            Mydata1 = New OleDb.OleDbDataAdapter(SQL1, MyOleDbConnection1)
            Mydata1.SelectCommand.Parameters.AddWithValue("@PCName", If(str_PCName, ""))
            Mydata1.SelectCommand.Parameters.AddWithValue("@LaptopPSWD", If(strPSWD, ""))
            DS1 = New DataSet
            MyTextBoxRowCount1 = Mydata1.Fill(DS1)
            ds1row = DS1.Tables(0)
            If MyTextBoxRowCount1 > 0 Then
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
                checkifLogginisalaptop = True
                Exit Function
            Else
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
                checkifLogginisalaptop = False
            End If
        Catch ex As Exception
            If Mydata1 IsNot Nothing Then Mydata1.Dispose()
            MyOleDbConnection1.Close()
            checkifLogginisalaptop = False
        End Try
    End Function
#End Region
#Region "Contract"
    ''' <summary>
    ''' Logs in a contract account and gives one of three results.
    ''' "Yes,&lt;seconds&gt;,&lt;bytes&gt;,&lt;limit flag&gt;" means there is time left, "Exp" means
    ''' the account exists but has no time, and "WrongPSWD" means no active row matched. For
    ''' example, Seconds 1200 plus AddSeconds 600 gives "Yes,1800,...".
    ''' </summary>
    Function logonnContract(ByVal strpassowrd As String, strUsername As String) As String
        Dim Mydata1 As OleDbDataAdapter
        Dim SQL1 As String
        Dim DS1 As DataSet
        Dim MyTextBoxRowCount1 As Integer
        Dim ds1row As DataTable = New DataTable
        Dim rm1 As Random = New Random
        Dim aopen As String = "1"

        Try
            ' Pending top-ups (AddSeconds, AddBytes) are added to the current balances in the
            ' query itself, so time that has been bought but not yet transferred already counts at
            ' login. IIF turns the Limitbandwidth boolean into 1 or 0 for the string result.
            SQL1 = "Select AddSeconds + Seconds as ttime, AddBytes + Bytes as bbytes,IIF(Limitbandwidth=True,1,0) from tblContractNames where  ppassword = ? and username = ? and AActive = true"
            MyOleDbConnection1.Open()
            Mydata1 = New OleDb.OleDbDataAdapter(SQL1, MyOleDbConnection1)
            Mydata1.SelectCommand.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            Mydata1.SelectCommand.Parameters.AddWithValue("@username", If(strUsername, ""))
            DS1 = New DataSet
            MyTextBoxRowCount1 = Mydata1.Fill(DS1)
            ds1row = DS1.Tables(0)

            If MyTextBoxRowCount1 > 0 Then
                ' A total of 0 or below means the account is still active but used up, so it
                ' reports "Exp" rather than a password failure.
                If Val(ds1row.Rows(0).Item(0)) > 0 Then
                    logonnContract = "Yes," & ds1row.Rows(0).Item(0) & "," & ds1row.Rows(0).Item(1) & "," & ds1row.Rows(0).Item(2)
                    Mydata1.Dispose()
                    MyOleDbConnection1.Close()
                    Exit Function
                Else
                    logonnContract = "Exp"
                    Mydata1.Dispose()
                    MyOleDbConnection1.Close()
                    Exit Function
                End If
            Else
                logonnContract = "WrongPSWD"
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            ' A query error reports "WrongPSWD", so the caller cannot tell it apart from bad
            ' credentials.
            logonnContract = "WrongPSWD"
            If Mydata1 IsNot Nothing Then Mydata1.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Overwrites AddTime, rather than adding to it, on every tblTemp row with this password. It
    ''' returns True whenever no exception occurs, even if no row matched.
    ''' </summary>
    Function AddTime(ByVal strpassowrd As String, ByVal inttime As Integer) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            SQL = "Update tblTemp set Addtime = '" & inttime & "' where ppassword = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            AddTime = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            AddTime = False
        End Try

    End Function
    ''' <summary>
    ''' Sets the pending AddSeconds and AddBytes of a contract user to these absolute values.
    ''' TransferAddSecUpdatePCName later moves them into Seconds and Bytes.
    ''' </summary>
    Function AddTimeContract(ByVal str_Username As String, ByVal inttime As Integer, ByVal intBytes As Integer) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            SQL = "Update tblContractNames set AddSeconds = '" & inttime & "', AddBytes = '" & intBytes & "' where username = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@username", If(str_Username, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            AddTimeContract = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            AddTimeContract = False
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Sells extra time to a password session and records the sale as one unit. Both writes share
    ''' one transaction, so either both apply or neither does. The connection is opened and the
    ''' transaction begun before the Try, so a failure to open is passed up to the caller instead of
    ''' returning False.
    ''' </summary>
    Function AddMoreTime(strpassowrd As String, int_timetoAdd As Integer, Str_PCName As String, str_Productname As String, str_productCat As String, dbl_Cost As Double, str_employee As String) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand
        Dim SQL As String
        Dim SQL1 As String
        Dim SQL2 As String
        MyOleDbConnection1.Open()
        Dim myTrans As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        ' OleDb requires a command on a connection that has a pending transaction to be enlisted
        ' in it, so this is set before either statement runs.
        mycmd.Transaction = myTrans

        Try
            ' Adds to the existing AddTime instead of replacing it, and resets LoggedOff to 0 so
            ' the session matches the login and upload queries again. It also records the selling
            ' employee.
            SQL = "Update tblTemp set Addtime = Addtime + '" & int_timetoAdd & "', LoggedOff ='0', employee = ? where ppassword = ?"

            ' Quantity is fixed at 1 and the cost is written into the SQL text. Only shift,
            ' product name, category and employee stay as placeholders, in that order.
            SQL2 = "?,?,?,'" & 1 & "','" & dbl_Cost & "',?"
            SQL1 = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee) VALUES (" & SQL2 & ")"

            mycmd.CommandText = SQL
            mycmd.Connection = MyOleDbConnection1
            mycmd.Parameters.AddWithValue("@employee", If(str_employee, ""))
            mycmd.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            mycmd.ExecuteNonQuery()

            mycmd.CommandText = SQL1
            mycmd.Connection = MyOleDbConnection1
            ' The parameters of the first statement must be cleared, because positional binding
            ' would otherwise feed its employee and password into the insert's placeholders.
            mycmd.Parameters.Clear()
            mycmd.Parameters.AddWithValue("@shiftID", If(ModuleConn.int_ShiftID, ""))
            mycmd.Parameters.AddWithValue("@ProductName", If(str_Productname, ""))
            mycmd.Parameters.AddWithValue("@ProductCatGry", If(str_productCat, ""))
            mycmd.Parameters.AddWithValue("@employee", If(str_employee, ""))
            mycmd.ExecuteNonQuery()

            myTrans.Commit()
            MyOleDbConnection1.Close()
            AddMoreTime = True
        Catch ex As Exception
            ' Rolling back undoes the AddTime update if the sales insert fails, so time is never
            ' granted without a matching sale row. The message box is shown on the UI thread of
            ' the calling code.
            myTrans.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 1", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            AddMoreTime = False
        End Try
    End Function

    ''' <summary>
    ''' Starts a contract session on a PC by moving the pending top-up into the balances. AddSeconds
    ''' and AddBytes are added to Seconds and Bytes and then set to 0. For example, Seconds 1200
    ''' with AddSeconds 600 becomes Seconds 1800 with AddSeconds 0.
    ''' </summary>
    Function TransferAddSecUpdatePCName(str_PCName As String, Str_Username As String) As Boolean
        Dim data_klm As OleDbDataAdapter
        Dim SQL_klm As String
        Dim SQL1_klm As String
        Dim DS_klm As DataSet
        Dim ds_klmrow As DataTable = New DataTable
        Dim myco As OleDbCommand = New OleDbCommand()

        Try
            SQL_klm = "Select AddSeconds,AddBytes from tblContractNames where Username = ?"
            MyOleDbConnection1.Open()
            data_klm = New OleDb.OleDbDataAdapter(SQL_klm, MyOleDbConnection1)
            data_klm.SelectCommand.Parameters.AddWithValue("@Username", If(Str_Username, ""))
            DS_klm = New DataSet
            Dim MyTextBoxRowCount_klm As Integer = data_klm.Fill(DS_klm)
            ds_klmrow = DS_klm.Tables(0)

            ' The read values go straight into the UPDATE text, and the connection stays open
            ' between the SELECT and the UPDATE. If the user has no row, nothing is written and
            ' the method returns False.
            If MyTextBoxRowCount_klm > 0 Then
                ' This also clears loggedOff and stores the PC name, which is what lets
                ' UploadtimeInContract's WHERE clause find this session afterwards.
                SQL1_klm = "Update tblContractNames set loggedOff = '0', Seconds = Seconds + '" & ds_klmrow.Rows(0).Item(0) & "', Bytes = Bytes + '" & ds_klmrow.Rows(0).Item(1) & "', AddSeconds ='0',AddBytes = '0', PCName = ? where Username = ?"
                myco.CommandText = SQL1_klm
                myco.Connection = MyOleDbConnection1
                myco.Parameters.AddWithValue("@PCName", If(str_PCName, ""))
                myco.Parameters.AddWithValue("@Username", If(Str_Username, ""))
                myco.ExecuteNonQuery()
                TransferAddSecUpdatePCName = True
            Else
                TransferAddSecUpdatePCName = False
            End If
            data_klm.Dispose()
            MyOleDbConnection1.Close()
        Catch ex As Exception
            If data_klm IsNot Nothing Then data_klm.Dispose()
            MyOleDbConnection1.Close()
            TransferAddSecUpdatePCName = False
        End Try
    End Function

    ''' <summary>
    ''' Stores the elapsed duration of a password session that is still logged in on the given PC.
    ''' The value replaces the old one instead of being added to it.
    ''' </summary>
    Function UploadtimeInTemp(ByVal strpassowrd As String, ByVal inttime As Integer, str_PCName As String) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            ' A negative time is stored as 0, so a value of -5 becomes 0.
            If inttime < 0 Then
                inttime = 0
            End If

            SQL = "Update tblTemp set duration = '" & inttime & "' where ppassword = ? and loggedOff=0 and PCName = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            mycmd.Parameters.AddWithValue("@PCName", If(str_PCName, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            UploadtimeInTemp = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            UploadtimeInTemp = False
        End Try

    End Function

    ''' <summary>
    ''' Writes the absolute remaining Seconds and Bytes of a contract account. It matches only when
    ''' the username is still logged in on this PC, so an account that has moved PCs or logged off
    ''' is left alone. The clamp below applies only to the time and not to the bytes.
    ''' </summary>
    Function UploadtimeInContract(ByVal strUsername As String, ByVal inttime As Integer, dblBytes As Double, str_PCName As String) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            If inttime < 0 Then
                inttime = 0
            End If

            SQL = "Update tblContractNames set Seconds = '" & inttime & "', Bytes = '" & dblBytes & "' where Username = ? and loggedOff=0 and PCName = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@Username", If(strUsername, ""))
            mycmd.Parameters.AddWithValue("@PCName", If(str_PCName, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            UploadtimeInContract = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            UploadtimeInContract = False
        End Try
    End Function

    ''' <summary>
    ''' Sets balanceSec of one tblContractPCUse row, found by ID, to the clamped remaining seconds.
    ''' </summary>
    Function UploadtimeInContractPCUse(ByVal str_ID As String, ByVal inttime As Integer, str_PCName As String) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            If inttime < 0 Then
                inttime = 0
            End If

            SQL = "Update tblContractPCUse set balanceSec = '" & inttime & "' where ID = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@ID", If(str_ID, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            UploadtimeInContractPCUse = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            UploadtimeInContractPCUse = False
        End Try
    End Function

    ''' <summary>
    ''' Adds a purchase made during a contract session to both the running purchase totals and the
    ''' balances of one row. For example, "300" seconds raises PurchasedSecDuringUse and balanceSec
    ''' by 300 each.
    ''' </summary>
    Function UpdateAddtimeinTblContractPCUse(ByVal str_ID As String, str_PurchasedSecDuringUse As String, str_PurchasedBytesDuringUse As String) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            SQL = "Update tblContractPCUse set PurchasedSecDuringUse = PurchasedSecDuringUse + ?, balanceSec = balanceSec + ?, PurchasedMBDuringUse = PurchasedMBDuringUse + ?, balanceMB = balanceMB + ? where ID = ?"
            mycmd.CommandText = SQL
            ' Each amount is bound twice because every "?" needs its own positional value. The
            ' order here must follow the column order of the SET clause, with ID last.
            mycmd.Parameters.AddWithValue("@PurchasedSecDuringUse", If(str_PurchasedSecDuringUse, ""))
            mycmd.Parameters.AddWithValue("@balanceSec", If(str_PurchasedSecDuringUse, ""))
            mycmd.Parameters.AddWithValue("@PurchasedMBDuringUse", If(str_PurchasedBytesDuringUse, ""))
            mycmd.Parameters.AddWithValue("@balanceMB", If(str_PurchasedBytesDuringUse, ""))
            mycmd.Parameters.AddWithValue("@ID", If(str_ID, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            UpdateAddtimeinTblContractPCUse = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            UpdateAddtimeinTblContractPCUse = False
        End Try
    End Function

    ''' <summary>
    ''' Writes the running totals of a debtor session (time used, cost, megabytes, pages and
    ''' megabyte cost) over the stored values. It matches only the row still logged in with this
    ''' password on this PC.
    ''' </summary>
    Function UploadtimeInTempDebtors(ByVal strpassowrd As String, ByVal inttime As Integer, dbl_Cost As Double, str_PCName As String, dbl_MB As Double, int_ColourPges As Integer, int_BWPages As Integer, dbl_CostMB As Double) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            If inttime < 0 Then
                inttime = 0
            End If

            SQL = "Update tblTempDebtors set Timeusedup = '" & inttime & "', CCost = '" & dbl_Cost & "', MMegabytes = '" & dbl_MB & "', Colourpages = '" & int_ColourPges & "', Blackwhitepges = '" & int_BWPages & "', MBCost = '" & dbl_CostMB & "' where ppassword = ? and loggedOff=0 and PCName = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            mycmd.Parameters.AddWithValue("@PCName", If(str_PCName, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            UploadtimeInTempDebtors = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            UploadtimeInTempDebtors = False
        End Try

    End Function
    ''' <summary>
    ''' Returns the AddTime of the first tblTemp row with this password. No row returns 0, and so
    ''' does any error, which includes a value that cannot be converted to Integer.
    ''' </summary>
    Function CheckAddTime(ByVal strpassowrd As String) As Integer
        Dim Mydata_addtype As OleDbDataAdapter
        Dim SQL_addtype As String
        Dim DS_addtype As DataSet
        Dim MyTextBoxRowCount_addtype As Integer
        Dim ds_addtyperow As DataTable = New DataTable
        Dim rm_addtype As Random = New Random

        Try
            SQL_addtype = "Select AddTime from tblTemp where ppassword = ?"

            MyOleDbConnection1.Open()
            Mydata_addtype = New OleDb.OleDbDataAdapter(SQL_addtype, MyOleDbConnection1)
            Mydata_addtype.SelectCommand.Parameters.AddWithValue("@ppassword", If(strpassowrd, ""))
            DS_addtype = New DataSet
            DS_addtype.Dispose()

            MyTextBoxRowCount_addtype = Mydata_addtype.Fill(DS_addtype)
            Mydata_addtype.Dispose()

            ds_addtyperow = DS_addtype.Tables(0)

            If MyTextBoxRowCount_addtype > 0 Then
                ' Option Strict is off, so the field value is converted to the Integer result
                ' implicitly.
                CheckAddTime = ds_addtyperow.Rows(0).Item(0)
                Mydata_addtype.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            Else
                CheckAddTime = 0
                Mydata_addtype.Dispose()
                MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            CheckAddTime = 0
            If Mydata_addtype IsNot Nothing Then Mydata_addtype.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the pending AddSeconds and AddBytes of a contract user as strings in elements 0 and
    ''' 1, or "0" and "0" when the user is missing or the read fails. The array is declared with
    ''' upper bound 2, so it has three elements and the last one stays Nothing.
    ''' </summary>
    Function CheckAddTimeContract(ByVal str_Username As String) As Array
        Dim Mydata_addtypeC As OleDbDataAdapter
        Dim SQL_addtypeC As String
        Dim DS_addtypeC As DataSet
        Dim MyTextBoxRowCount_addtypeC As Integer
        Dim ds_addtyperowC As DataTable = New DataTable
        Dim rm_addtypeC As Random = New Random
        Dim arr_addsecMB(2) As String

        Try
            SQL_addtypeC = "Select AddSeconds, AddBytes from tblContractnames where username = ?"

            MyOleDbConnection1.Open()
            Mydata_addtypeC = New OleDb.OleDbDataAdapter(SQL_addtypeC, MyOleDbConnection1)
            Mydata_addtypeC.SelectCommand.Parameters.AddWithValue("@username", If(str_Username, ""))
            DS_addtypeC = New DataSet
            DS_addtypeC.Dispose()

            MyTextBoxRowCount_addtypeC = Mydata_addtypeC.Fill(DS_addtypeC)
            Mydata_addtypeC.Dispose()

            ds_addtyperowC = DS_addtypeC.Tables(0)

            If MyTextBoxRowCount_addtypeC > 0 Then
                arr_addsecMB(0) = ds_addtyperowC.Rows(0).Item(0)
                arr_addsecMB(1) = ds_addtyperowC.Rows(0).Item(1)
                CheckAddTimeContract = arr_addsecMB
                Mydata_addtypeC.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            Else
                arr_addsecMB(0) = "0"
                arr_addsecMB(1) = "0"
                CheckAddTimeContract = arr_addsecMB
                Mydata_addtypeC.Dispose()
                MyOleDbConnection1.Close()
            End If
        Catch ex As Exception
            arr_addsecMB(0) = "0"
            arr_addsecMB(1) = "0"
            CheckAddTimeContract = arr_addsecMB
            If Mydata_addtypeC IsNot Nothing Then Mydata_addtypeC.Dispose()
            MyOleDbConnection1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the given integer into tblPCs.Busy for one PC name and returns False only on a
    ''' database error.
    ''' </summary>
    Function MakePCBusy(ByVal strPCName As String, ByVal int_TrueFalse As Integer) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            SQL = "Update tblPCs set Busy = '" & int_TrueFalse & "' where PCName = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@PCName", If(strPCName, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            MakePCBusy = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MakePCBusy = False
        End Try
    End Function

    ''' <summary>
    ''' Like MakePCBusy, but it also records the PC's IP address in the same update. The ipaddress
    ''' parameter comes first because its placeholder appears first in the SQL.
    ''' </summary>
    Function MakePCBusyB(ByVal strPCName As String, ByVal int_TrueFalse As Integer, str_IPaddress As String) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            SQL = "Update tblPCs set Busy = '" & int_TrueFalse & "', ipaddress = ? where PCName = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@ipaddress", If(str_IPaddress, ""))
            mycmd.Parameters.AddWithValue("@PCName", If(strPCName, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            MakePCBusyB = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MakePCBusyB = False
        End Try
    End Function

    ''' <summary>
    ''' Writes the given integer into LoggedOff for all tblTemp rows with this password. Passing 0
    ''' makes the session match logonn and the upload queries again. Passing 1 hides it from them.
    ''' </summary>
    Function MakeAcctBusyinTemp(ByVal strPswd As String, ByVal int_TrueFalse As Integer) As Boolean
        Dim mycmd As OleDbCommand = New OleDbCommand()
        Dim SQL As String

        Try
            SQL = "Update tblTemp set LoggedOff = " & int_TrueFalse & " where ppassword = ?"
            mycmd.CommandText = SQL
            mycmd.Parameters.AddWithValue("@ppassword", If(strPswd, ""))
            Me.MyOleDbConnection1.Open()
            mycmd.Connection = Me.MyOleDbConnection1
            mycmd.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            MakeAcctBusyinTemp = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MakeAcctBusyinTemp = False
        End Try
    End Function

    ''' <summary>
    ''' Finds the PC name placed at an array position. If several PCs share the position, the lowest
    ''' pposition wins. "-1" means no match or an error, so callers must compare against that
    ''' string.
    ''' </summary>
    Function GetPCKnowingArrayPos(ByVal ArrayPos As String) As String
        Dim Mydata1 As OleDbDataAdapter
        Dim SQL1 As String
        Dim DS1 As DataSet
        Dim ds1row As DataTable = New DataTable

        Try
            SQL1 = "Select PCName from tblPCs where arraypos = ? order by pposition"

            MyOleDbConnection1.Open()
            Mydata1 = New OleDb.OleDbDataAdapter(SQL1, MyOleDbConnection1)
            Mydata1.SelectCommand.Parameters.AddWithValue("@arraypos", If(ArrayPos, ""))
            DS1 = New DataSet

            Dim MyTextBoxRowCount1 As Integer = Mydata1.Fill(DS1)
            ds1row = DS1.Tables(0)

            If MyTextBoxRowCount1 > 0 Then
                Mydata1.Dispose()
                GetPCKnowingArrayPos = ds1row.Rows(0).Item(0)
                MyOleDbConnection1.Close()
                Exit Function
            Else
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
                GetPCKnowingArrayPos = "-1"
            End If
        Catch ex As Exception
            If Mydata1 IsNot Nothing Then Mydata1.Dispose()
            MyOleDbConnection1.Close()

            GetPCKnowingArrayPos = "-1"
        End Try
    End Function

    ''' <summary>
    ''' Returns the AActive value of the PC at an array position as a string, using the same
    ''' pposition ordering as GetPCKnowingArrayPos. "-1" means no match or an error.
    ''' </summary>
    Function GetPCActivationstatusKnowingArrayPos(ByVal ArrayPos As String) As String
        Dim Mydata1 As OleDbDataAdapter
        Dim SQL1 As String
        Dim DS1 As DataSet
        Dim ds1row As DataTable = New DataTable

        Try
            SQL1 = "Select AActive from tblPCs where arraypos = ? order by pposition"

            MyOleDbConnection1.Open()
            Mydata1 = New OleDb.OleDbDataAdapter(SQL1, MyOleDbConnection1)
            Mydata1.SelectCommand.Parameters.AddWithValue("@arraypos", If(ArrayPos, ""))
            DS1 = New DataSet

            Dim MyTextBoxRowCount1 As Integer = Mydata1.Fill(DS1)
            ds1row = DS1.Tables(0)

            If MyTextBoxRowCount1 > 0 Then
                Mydata1.Dispose()
                ' The field value is converted to String implicitly, so a boolean column comes
                ' back as text such as "True".
                GetPCActivationstatusKnowingArrayPos = ds1row.Rows(0).Item(0)
                MyOleDbConnection1.Close()
                Exit Function
            Else
                Mydata1.Dispose()
                MyOleDbConnection1.Close()
                GetPCActivationstatusKnowingArrayPos = "-1"
            End If
        Catch ex As Exception
            If Mydata1 IsNot Nothing Then Mydata1.Dispose()
            MyOleDbConnection1.Close()
            GetPCActivationstatusKnowingArrayPos = "-1"
        End Try
    End Function
End Class
