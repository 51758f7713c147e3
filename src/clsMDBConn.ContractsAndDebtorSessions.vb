' Reads and writes prepaid contract accounts and pay-per-use debtor PC sessions through the shared
' MyOleDbConnection1, using Jet/Access SQL functions such as Fix and format. Each method opens
' that connection itself and closes it before returning, so the connection must be closed when a
' method is called, and two of these calls cannot overlap. For contracts, an account is inserted
' first; SellContract then credits seconds and bytes and records the sale and payment, and the
' balance and history readers report those figures back. For debtor sessions, CreatePasswordDebtor
' draws a password, CreateNewSessionDebtor or its laptop variant inserts the session,
' getlatestDebtorNameID reads it back by PC name, and EditDebtor and LoggoffinDbaseDebtor change
' its flags. Errors come back as False, 0, "-1" or a MsgBox rather than as exceptions, with the
' exceptions noted at each method.
Imports System.Data.OleDb
Imports System.Security.Cryptography

Partial Public Class clsMDBConn

    ''' <summary>
    ''' Inserts a contract account and a readable audit record of it in one transaction, returning
    ''' True only if both inserts commit. The connection is opened and the transaction begun before
    ''' the Try, so a failure to open reaches the caller as an exception instead of False.
    ''' </summary>
    Function AddnewContract(ByVal strFirstname As String, ByVal strLastname As String, ByVal strUsername As String, ByVal strFurtherID As String, ByVal str_Active As String, ByVal str_employee As String, ByVal str_pswd As String, ByVal str_LimitBNDWDTH As String, ByVal str_Email As String, ByVal str_PhoneNo As String, ByVal str_Address As String) As Boolean


        Dim objCommand1 As OleDbCommand = New OleDbCommand
        MyOleDbConnection1.Open()
        Dim objTrans1 As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        objCommand1.Transaction = objTrans1


        Dim str_ActiveWording As String
        Dim strLimitBNDWDTHWording As String
        Dim strsqlAddnewContract As String
        Dim strwording As String
        Dim str_ActionRecord As String
        Dim strValues As String
        Dim strValues2 As String


        Try


            strValues = "?,?,?,?,?,?,?,?,?,?,?"
            strsqlAddnewContract = "Insert into tblContractNames (FirstName,LastName,Username,FurtherID,AActive,employee,PPassword,Limitbandwidth,email,phoneNo,Address) " & "VALUES (" & strValues & ")"


            objCommand1.CommandText = strsqlAddnewContract
            objCommand1.Connection = MyOleDbConnection1
            ' Each If(x, "") turns a Nothing argument into an empty string, so it is stored as
            ' text rather than passed as a parameter with no value; the eleven parameters must
            ' keep the column order of the insert.
            objCommand1.Parameters.AddWithValue("?", If(strFirstname, ""))
            objCommand1.Parameters.AddWithValue("?", If(strLastname, ""))
            objCommand1.Parameters.AddWithValue("?", If(strUsername, ""))
            objCommand1.Parameters.AddWithValue("?", If(strFurtherID, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_Active, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_employee, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_pswd, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_LimitBNDWDTH, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_Email, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_PhoneNo, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_Address, ""))
            objCommand1.ExecuteNonQuery()



            ' Only "1" and "0" are mapped to Yes/No. Any other value leaves the wording as
            ' Nothing, which concatenates as an empty string in the audit text.
            If str_Active = "1" Then
                str_ActiveWording = "Yes"

            Else
                If str_Active = "0" Then
                    str_ActiveWording = "No"
                End If

            End If

            If str_LimitBNDWDTH = "1" Then
                strLimitBNDWDTHWording = "Yes"

            Else
                If str_LimitBNDWDTH = "0" Then
                    strLimitBNDWDTHWording = "No"
                End If

            End If

            ' The audit text includes every field except the password, e.g. "First name: Ann; Last
            ' name: Lee; ...; Active: Yes; ...".
            strwording = "First name: " & strFirstname & "; Last name: " & strLastname & "; Username: " & strUsername & "; FurtherID: " & strFurtherID & "; Active: " & str_ActiveWording & "; Employee: " & str_employee & "; Limit bandwidth: " & strLimitBNDWDTHWording & "; Email: " & str_Email & "; Phone no: " & str_PhoneNo & "; Address: " & str_Address

            ' The action name and the shift ID are written into the SQL literally. Only the
            ' summary text goes in as a parameter, so the command needs exactly one "?" value.
            strValues2 = "'Contract Add New',?," & int_ShiftID
            str_ActionRecord = "Insert into tblContractsModifications (ActionName,ActionRecord,ShiftID) VALUES (" & strValues2 & ")"


            objCommand1.CommandText = str_ActionRecord
            objCommand1.Connection = MyOleDbConnection1
            ' The same command object is reused, so the eleven contract parameters must be
            ' cleared; otherwise they would bind positionally to the single placeholder of the log
            ' insert.
            objCommand1.Parameters.Clear()
            objCommand1.Parameters.AddWithValue("?", strwording)
            objCommand1.ExecuteNonQuery()

            objTrans1.Commit()
            objCommand1.Dispose()
            MyOleDbConnection1.Close()


            Return True

        Catch ex As Exception
            ' Rolling back undoes the contract insert too if the log insert failed, so no account
            ' exists without its audit record.
            objTrans1.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " AddnewContract", MsgBoxStyle.Critical)
            Return False

        End Try


    End Function


    ''' <summary>
    ''' Inserts one time-and-cost product row without a transaction. The text fields are bound as
    ''' parameters; the shift ID and megabyte figure are converted and written into the SQL as
    ''' quoted literals.
    ''' </summary>
    Function AddnewContracttimeandcost(ByVal strProductName As String, ByVal strTime As String, ByVal strActive As String, ByVal strCost As String, ByVal strCategory As String, ByVal str_employee As String, ByVal str_ShiftID As String, ByVal str_MB As String) As Boolean

        Dim objCommand2 As OleDbCommand = New OleDbCommand


        Dim strValues As String
        Dim strsqlAddnewContracttimeandcost As String
        Try


            ' CInt and CDbl run inside the Try, so a non-numeric shift ID or MB value is caught,
            ' shown in a MsgBox and returned as False before the connection is opened; the Close
            ' in the Catch then runs on a connection that was never opened.
            strValues = "?,?,?,?,?,?,'" & CInt(str_ShiftID) & "','" & CDbl(str_MB) & "'"
            strsqlAddnewContracttimeandcost = "Insert into tbltimeandCost (ProductName,ttime,AAActive,Cost,Productcategory,employee,ShiftID,BBytes) " & "VALUES (" & strValues & ")"


            objCommand2.CommandText = strsqlAddnewContracttimeandcost
            objCommand2.Parameters.AddWithValue("?", If(strProductName, ""))
            objCommand2.Parameters.AddWithValue("?", If(strTime, ""))
            objCommand2.Parameters.AddWithValue("?", If(strActive, ""))
            objCommand2.Parameters.AddWithValue("?", If(strCost, ""))
            objCommand2.Parameters.AddWithValue("?", If(strCategory, ""))
            objCommand2.Parameters.AddWithValue("?", If(str_employee, ""))
            MyOleDbConnection1.Open()
            objCommand2.Connection = MyOleDbConnection1
            objCommand2.ExecuteNonQuery()
            objCommand2.Dispose()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception

            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " AddnewContracttimeandcost", MsgBoxStyle.Critical)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Returns the contract's payment rows, newest first, in a table named "YYY", with seconds
    ''' shown as hh:mm:ss and byte counts shown as megabytes.
    ''' </summary>
    Function getDSPurchaseHistory(ByVal str_ID As String) As DataSet
        Dim MyCommand As OleDbCommand = New OleDbCommand
        Dim myDataApter As OleDbDataAdapter

        Dim MyDataSet As DataSet
        Dim myDataTable As DataTable = New DataTable
        Dim i As Integer

        Try

            ' Access lets later columns reuse earlier aliases. The seconds are split into hours,
            ' minutes and seconds that way: 3725 s gives hhours 1, mminutes 1, sseconds 5, shown
            ' as "01:01:05". Dividing by 1000000 turns the stored bytes back into the MB units
            ' SellContract multiplied them by. "order by -ID" sorts IDs descending.
            Dim strsqlgetDSPurchaseHistory As String = "Select Date, SecondsBalance as newtime,Fix(newtime / 3600) as hhours, Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [Minutes balance],SecondsBought as nnewtime,Fix(nnewtime / 3600) as hhhours, Fix((nnewtime - hhhours * 3600) / 60) as mmminutes, nnewtime - hhhours * 3600 - mmminutes * 60 as ssseconds, format(hhhours,'00') & ':' & format(mmminutes,'00') & ':' & format(ssseconds,'00') as [Minutes bought], Amount as [Cost(Rands)],employee,MBbought/1000000 as [Mbbytes],MBbalance/1000000 as [MBBalancee]  from tblContractPayments where ContractID = ? order by  -ID"


            MyOleDbConnection1.Open()
            myDataApter = New OleDbDataAdapter(strsqlgetDSPurchaseHistory, MyOleDbConnection1)



            MyDataSet = New DataSet
            ' CInt throws on a non-numeric ID. The Catch then returns the data set, which is still
            ' Nothing if the failure came before it was created.
            myDataApter.SelectCommand.Parameters.AddWithValue("?", CInt(str_ID))
            i = myDataApter.Fill(MyDataSet, "YYY")
            MyOleDbConnection1.Close()
            Return MyDataSet
        Catch
            MyOleDbConnection1.Close()
            Return MyDataSet
        End Try


    End Function

    ''' <summary>
    ''' Returns the contract's PC sessions, newest first, in table "ZZZ". For each session it shows
    ''' the time and megabytes consumed, not the balance left.
    ''' </summary>
    Function getDSPCUseHistory(ByVal str_ID As String) As DataSet
        Dim MyCommand1 As OleDbCommand = New OleDbCommand
        Dim myDataApter1 As OleDbDataAdapter

        Dim MyDataSet1 As DataSet
        Dim myDataTable1 As DataTable = New DataTable
        Dim i As Integer

        Try

            ' Time used is the balance at logon plus time bought during the session minus the
            ' balance left. For example 3600 + 600 - 1800 = 2400 s, shown as "00:40:00". Megabytes
            ' used are worked out the same way and shown with one decimal.
            Dim strsqlgetDSPCUseHistory As String = "Select Logontime, balanceSecAtLogon + PurchasedSecDuringUse - balanceSec  as newtime,Fix(newtime / 3600) as hhours, Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [balanceMin], format((balanceMBAtLogon + PurchasedMBDuringUse - balanceMB)/1000000,'#0.0') as MMMegabytes,PCName, Employee from tblContractPCUse where ContractID = ? order by  -ID"

            MyOleDbConnection1.Open()
            myDataApter1 = New OleDbDataAdapter(strsqlgetDSPCUseHistory, MyOleDbConnection1)

            MyDataSet1 = New DataSet
            myDataApter1.SelectCommand.Parameters.AddWithValue("?", CInt(str_ID))
            i = myDataApter1.Fill(MyDataSet1, "ZZZ")
            MyOleDbConnection1.Close()
            Return MyDataSet1

        Catch
            MyOleDbConnection1.Close()
            Return MyDataSet1
        End Try
    End Function


    ''' <summary>
    ''' Gives the SecondsBalance of the contract's most recent payment as minutes rounded to one
    ''' decimal. For example 5430 s gives 90.5. It returns "-1" when the contract has no payments or
    ''' the query fails.
    ''' </summary>
    Function getContractPCuseBalance(ByVal str_ID As String) As String

        Dim MyCommand1 As OleDbCommand = New OleDbCommand
        Dim myDataApter1 As OleDbDataAdapter
        Dim MyDataSet1 As DataSet
        Dim myDataTable1 As DataTable = New DataTable
        Dim i As Integer

        Try
            Dim strsqlgetContractPCuseBalance As String = "Select top 1 Round(Secondsbalance/60,1) as [balanceMin] from tblContractPayments where ContractID = ? order by  -ID"
            MyOleDbConnection1.Open()
            myDataApter1 = New OleDbDataAdapter(strsqlgetContractPCuseBalance, MyOleDbConnection1)

            MyDataSet1 = New DataSet
            myDataApter1.SelectCommand.Parameters.AddWithValue("?", CInt(str_ID))
            i = myDataApter1.Fill(MyDataSet1, "ZZZ")

            myDataTable1 = MyDataSet1.Tables(0)
            If i > 0 Then
                myDataApter1.Dispose()
                MyOleDbConnection1.Close()
                ' The cell value is converted implicitly to the String return type.
                Return myDataTable1.Rows(0)(0)
            Else
                MyOleDbConnection1.Close()
                Return "-1"
            End If
        Catch
            MyOleDbConnection1.Close()
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Looks up a contract's username by its numeric ID. It returns "-1" when no row matches or
    ''' when the ID is not numeric, because CInt throws inside the Try.
    ''' </summary>
    Function getContractUsernameknowingID(ByVal str_ID As String) As String

        Dim MyCommand2 As OleDbCommand = New OleDbCommand
        Dim myDataApter2 As OleDbDataAdapter
        Dim MyDataSet2 As DataSet
        Dim myDataTable2 As New DataTable
        Dim i As Integer

        Try
            Dim strsqlgetContractUsernameknowingID As String = "Select Username from tblContractNames where ID = ?"
            MyOleDbConnection1.Open()
            myDataApter2 = New OleDbDataAdapter(strsqlgetContractUsernameknowingID, MyOleDbConnection1)

            MyDataSet2 = New DataSet
            myDataApter2.SelectCommand.Parameters.AddWithValue("?", CInt(str_ID))
            i = myDataApter2.Fill(MyDataSet2, "ZZZ")

            myDataTable2 = MyDataSet2.Tables(0)
            If i > 0 Then
                myDataApter2.Dispose()
                MyOleDbConnection1.Close()
                Return myDataTable2.Rows(0)(0)

            Else
                MyOleDbConnection1.Close()
                Return "-1"

            End If
        Catch
            MyOleDbConnection1.Close()
            Return "-1"
        End Try
    End Function

    ''' <summary>
    ''' Records a contract top-up as three writes in one transaction: it adds to the contract's
    ''' AddSeconds and AddBytes, inserts a sales row for reports, and inserts a payment row. It
    ''' returns True only if all three commit.
    ''' </summary>
    Function SellContract(ByVal int_ContractID As Integer, ByVal str_Productname As String, ByVal str_productCat As String, ByVal dbl_Cost As Double, ByVal int_SecondsBought As Integer, ByVal int_SecondsBalance As Integer, ByVal str_Employee As String, ByVal strUsername As String, ByVal int_MBBought As Double, ByVal int_MBBalance As Double) As Boolean

        Dim objCommand1 As OleDbCommand = New OleDbCommand
        Dim Vbcls As New ClsGeneral

        MyOleDbConnection1.Open()
        Dim objTrans1 As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        objCommand1.Transaction = objTrans1

        ' Megabyte arguments are scaled to bytes before any SQL is built, so every table gets byte
        ' counts: 2.5 MB becomes 2500000. The readers divide by 1000000 to undo this.
        int_MBBalance = int_MBBalance * 1000000
        int_MBBought = int_MBBought * 1000000

        Try

            'updates the contractname table with the new time..
            Dim strsqlUpdateContract As String = "Update tblContractNames set AddSeconds = AddSeconds + " & int_SecondsBought & ", AddBytes = AddBytes + " & int_MBBought & " where ID = " & int_ContractID

            'inserts into tblSales for reports
            Dim strsqlAddnewSales As String
            ' The shift ID, the hh:mm:ss text from ClsGeneral.hhmmssConverter, the cost and the
            ' byte count are embedded as quoted literals. Only product name, category and employee
            ' are placeholders, in that order.
            Dim strValues As String = "'" & int_ShiftID & "',?,?,'" & Vbcls.hhmmssConverter(int_SecondsBought) & "','" & dbl_Cost & "',?,'" & int_MBBought & "'"
            strsqlAddnewSales = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee,MMegabytes) " & "VALUES (" & strValues & ")"


            'inserts into tblContarctPayments
            Dim strsqlAddContractPayments As String
            Dim strValues1 As String = "?,?,?,?,?,?,?,?"
            strsqlAddContractPayments = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) " & "VALUES (" & strValues1 & ")"


            objCommand1.CommandText = strsqlUpdateContract
            objCommand1.Connection = MyOleDbConnection1
            ' The balance update has no placeholders, so it runs before any parameters are added
            ' to the shared command.
            objCommand1.ExecuteNonQuery()
            objCommand1.CommandText = strsqlAddnewSales
            objCommand1.Connection = MyOleDbConnection1
            ' The sales product name joins product and username with a hyphen, e.g. "1
            ' hour-jsmith", so report rows show which contract bought it.
            objCommand1.Parameters.AddWithValue("?", str_Productname & "-" & strUsername)
            objCommand1.Parameters.AddWithValue("?", If(str_productCat, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_Employee, ""))
            objCommand1.ExecuteNonQuery()
            objCommand1.CommandText = strsqlAddContractPayments
            objCommand1.Connection = MyOleDbConnection1
            ' OLE DB binds "?" by position. The three parameters from the sales insert must be
            ' cleared first, because the payments insert has placeholders of its own.
            objCommand1.Parameters.Clear()
            objCommand1.Parameters.AddWithValue("?", int_ContractID)
            objCommand1.Parameters.AddWithValue("?", int_SecondsBought)
            objCommand1.Parameters.AddWithValue("?", int_SecondsBalance)
            objCommand1.Parameters.AddWithValue("?", dbl_Cost)
            objCommand1.Parameters.AddWithValue("?", int_ShiftID)
            objCommand1.Parameters.AddWithValue("?", If(str_Employee, ""))
            objCommand1.Parameters.AddWithValue("?", int_MBBought)
            objCommand1.Parameters.AddWithValue("?", int_MBBalance)
            objCommand1.ExecuteNonQuery()

            objTrans1.Commit()
            objCommand1.Dispose()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            ' Rollback undoes any of the three writes that already ran, so a contract is never
            ' credited without its sale and payment rows.
            objTrans1.Rollback()
            objCommand1.Dispose()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 9", MsgBoxStyle.Critical)
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Returns the contract's total seconds as the Seconds column plus AddSeconds, the column
    ''' SellContract increases. It returns 0 when the ID has no row or the query fails. A non-zero
    ''' result therefore shows a row exists, but 0 alone does not show that none does.
    ''' </summary>
    Function getSecondsBalanceContract(ByVal int_ID As Integer) As Integer
        Dim MyCommand3 As OleDbCommand = New OleDbCommand
        Dim myDataApter3 As OleDbDataAdapter
        Dim MyDataSet3 As DataSet
        Dim myDataTable3 As New DataTable
        Dim RndPSWD As New Random
        Dim i As Integer


        Try
            ' The ID is an Integer, so concatenating it can only produce digits and a sign.
            Dim strsqlgetSecondsBalanceContract As String = "Select Seconds + Addseconds from tblContractNames where ID = " & int_ID

            MyOleDbConnection1.Open()
            myDataApter3 = New OleDbDataAdapter(strsqlgetSecondsBalanceContract, MyOleDbConnection1)

            MyDataSet3 = New DataSet
            MyDataSet3.Dispose()
            i = myDataApter3.Fill(MyDataSet3)
            myDataApter3.Dispose()

            myDataTable3 = MyDataSet3.Tables(0)
            If i > 0 Then

                ' If either column is Null, the sum is Null, and converting it to Integer throws.
                ' The Catch then shows a MsgBox and returns 0.
                getSecondsBalanceContract = myDataTable3.Rows(0)(0)

                myDataApter3.Dispose()
                MyOleDbConnection1.Close()

                Return getSecondsBalanceContract

            Else
                getSecondsBalanceContract = 0
                myDataApter3.Dispose()
                MyOleDbConnection1.Close()
                Return 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " 10", MsgBoxStyle.OkOnly)
            MyOleDbConnection1.Close()
            If myDataApter3 IsNot Nothing Then myDataApter3.Dispose()
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as getSecondsBalanceContract but for the byte balance, Bytes plus AddBytes. The
    ''' Double result is in bytes, not megabytes.
    ''' </summary>
    Function getMBBalanceContract(ByVal int_ID As Integer) As Double
        Dim MyCommand3 As OleDbCommand = New OleDbCommand
        Dim myDataApter3 As OleDbDataAdapter
        Dim MyDataSet3 As DataSet
        Dim myDataTable3 As New DataTable
        Dim RndPSWD As New Random
        Dim i As Integer


        Try
            Dim strsqlgetSecondsBalanceContract As String = "Select Bytes + AddBytes from tblContractNames where ID = " & int_ID

            MyOleDbConnection1.Open()
            myDataApter3 = New OleDbDataAdapter(strsqlgetSecondsBalanceContract, MyOleDbConnection1)

            MyDataSet3 = New DataSet
            MyDataSet3.Dispose()
            i = myDataApter3.Fill(MyDataSet3)
            myDataApter3.Dispose()

            myDataTable3 = MyDataSet3.Tables(0)
            If i > 0 Then

                getMBBalanceContract = myDataTable3.Rows(0)(0)

                myDataApter3.Dispose()
                MyOleDbConnection1.Close()

                Return getMBBalanceContract

            Else
                getMBBalanceContract = 0
                myDataApter3.Dispose()
                MyOleDbConnection1.Close()
                Return 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " 10", MsgBoxStyle.OkOnly)
            MyOleDbConnection1.Close()
            If myDataApter3 IsNot Nothing Then myDataApter3.Dispose()
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Draws four random bytes and clears the sign bit with And Integer.MaxValue, giving a value
    ''' from 1 to 2147483647. For example bytes that read as -1 become 2147483647. The loop discards
    ''' 0, which callers treat as failure.
    ''' </summary>
    Private Shared Function NextPasswordValue() As Integer
        Dim bytes(3) As Byte
        Dim value As Integer
        Using rng As New RNGCryptoServiceProvider
            Do
                rng.GetBytes(bytes)
                value = BitConverter.ToInt32(bytes, 0) And Integer.MaxValue
            Loop While value = 0
        End Using
        Return value
    End Function

    ''' <summary>
    ''' Returns a new random debtor password only when tblTempDebtors already has at least one row.
    ''' The row it reads is not used beyond that check. An empty table or a query error returns 0,
    ''' the same value that signals failure.
    ''' </summary>
    Function CreatePasswordDebtor() As Integer
        Dim MyCommand3 As OleDbCommand = New OleDbCommand
        Dim myDataApter3 As OleDbDataAdapter
        Dim MyDataSet3 As DataSet
        Dim myDataTable3 As New DataTable
        Dim i As Integer


        Try
            Dim strsqlCreatePasswordDebtor As String = "Select top 1 PPassword from tblTempDebtors order by -Id"

            MyOleDbConnection1.Open()
            myDataApter3 = New OleDbDataAdapter(strsqlCreatePasswordDebtor, MyOleDbConnection1)

            MyDataSet3 = New DataSet


            i = myDataApter3.Fill(MyDataSet3)

            myDataTable3 = MyDataSet3.Tables(0)
            If i > 0 Then
                CreatePasswordDebtor = NextPasswordValue()

                myDataApter3.Dispose()
                MyOleDbConnection1.Close()


                Return CreatePasswordDebtor

            Else
                MyOleDbConnection1.Close()
                Return 0

            End If
        Catch
            MyOleDbConnection1.Close()
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one debtor session row in a transaction. Customer name, PC name and employee are
    ''' placeholders in that order, while password, shift and flag values are written in as quoted
    ''' literals. The argument int_ShiftID takes precedence inside this method over any class member
    ''' with the same name.
    ''' </summary>
    Function CreateNewSessionDebtor(ByVal str_CustomerName As String, ByVal Str_PCName As String, ByVal int_PSWD As Integer, ByVal int_ShiftID As Integer, ByVal bl_loggedoff As Integer, ByVal bl_busy As Integer, ByVal str_employee As String) As Boolean

        Dim objCommand1 As OleDbCommand = New OleDbCommand
        MyOleDbConnection1.Open()
        Dim objTrans1 As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        objCommand1.Transaction = objTrans1
        Dim strsqlCreateNewSessionDebtor As String
        Dim strValues As String
        Try

            strValues = "?,?,'" & int_PSWD & "','" & int_ShiftID & "','" & bl_loggedoff & "','" & bl_busy & "',?"
            strsqlCreateNewSessionDebtor = "Insert into tblTempDebtors (CustomerName,PCName,PPassword,ShiftID,loggedOff,Busy,employee) " & "VALUES (" & strValues & ")"


            objCommand1.CommandText = strsqlCreateNewSessionDebtor
            objCommand1.Connection = MyOleDbConnection1
            objCommand1.Parameters.AddWithValue("?", If(str_CustomerName, ""))
            objCommand1.Parameters.AddWithValue("?", If(Str_PCName, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_employee, ""))
            objCommand1.ExecuteNonQuery()

            objTrans1.Commit()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            objTrans1.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 11", MsgBoxStyle.Critical)
            Return False

        End Try


    End Function

    ''' <summary>
    ''' Same insert as CreateNewSessionDebtor plus the Lptoptimecorctn column. That value is a
    ''' String bound as the fourth parameter, after employee, matching the column list.
    ''' </summary>
    Function CreateNewSessionDebtorLaptop(ByVal str_CustomerName As String, ByVal Str_PCName As String, ByVal int_PSWD As Integer, ByVal int_ShiftID As Integer, ByVal bl_loggedoff As Integer, ByVal bl_busy As Integer, ByVal str_employee As String, ByVal int_Lptoptimecorctn As String) As Boolean

        Dim objCommand1 As OleDbCommand = New OleDbCommand
        MyOleDbConnection1.Open()
        Dim objTrans1 As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        objCommand1.Transaction = objTrans1
        Dim strsqlCreateNewSessionDebtor As String
        Dim strValues As String
        Try

            strValues = "?,?,'" & int_PSWD & "','" & int_ShiftID & "','" & bl_loggedoff & "','" & bl_busy & "',?,?"
            strsqlCreateNewSessionDebtor = "Insert into tblTempDebtors (CustomerName,PCName,PPassword,ShiftID,loggedOff,Busy,employee,Lptoptimecorctn) " & "VALUES (" & strValues & ")"


            objCommand1.CommandText = strsqlCreateNewSessionDebtor
            objCommand1.Connection = MyOleDbConnection1
            objCommand1.Parameters.AddWithValue("?", If(str_CustomerName, ""))
            objCommand1.Parameters.AddWithValue("?", If(Str_PCName, ""))
            objCommand1.Parameters.AddWithValue("?", If(str_employee, ""))
            objCommand1.Parameters.AddWithValue("?", If(int_Lptoptimecorctn, ""))
            objCommand1.ExecuteNonQuery()

            objTrans1.Commit()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            objTrans1.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 11", MsgBoxStyle.Critical)
            Return False

        End Try


    End Function

    ''' <summary>
    ''' Reads the newest session for a PC. Indices 0 to 2 hold password, ID and customer name, and
    ''' index 3 holds "1" when found. When nothing is found or an error occurs, indices 0 to 3 are
    ''' all "-1". The array has five slots, and index 4 is never set.
    ''' </summary>
    Function getlatestDebtorNameID(ByVal str_PCName As String) As Array
        Dim MyCommand4 As OleDbCommand = New OleDbCommand
        Dim myDataApter4 As OleDbDataAdapter
        Dim MyDataSet4 As DataSet
        Dim myDataTable4 As New DataTable
        Dim RndPSWD4 As New Random
        Dim i As Integer
        Dim arr(4) As String
        Try
            Dim strsqlgetlatestDebtorNameID As String = "Select top 1 PPassword,ID,CustomerName from tblTempDebtors where PCName= ? order by -ID"

            MyOleDbConnection1.Open()
            myDataApter4 = New OleDbDataAdapter(strsqlgetlatestDebtorNameID, MyOleDbConnection1)
            myDataApter4.SelectCommand.Parameters.AddWithValue("?", If(str_PCName, ""))

            MyDataSet4 = New DataSet
            MyDataSet4.Dispose()
            i = myDataApter4.Fill(MyDataSet4)
            myDataApter4.Dispose()

            myDataTable4 = MyDataSet4.Tables(0)
            If i > 0 Then


                ' Database values are converted to strings on assignment, so a Null column here
                ' throws and takes the Catch path.
                arr(0) = myDataTable4.Rows(0)(0)
                arr(1) = myDataTable4.Rows(0)(1)
                arr(2) = myDataTable4.Rows(0)(2)
                arr(3) = "1"

                myDataApter4.Dispose()
                MyOleDbConnection1.Close()
                Return arr

            Else
                arr(0) = "-1"
                arr(1) = "-1"
                arr(2) = "-1"
                arr(3) = "-1"
                myDataApter4.Dispose()
                MyOleDbConnection1.Close()
                Return arr
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            arr(0) = "-1"
            arr(1) = "-1"
            arr(2) = "-1"
            arr(3) = "-1"
            If myDataApter4 IsNot Nothing Then myDataApter4.Dispose()
            MyOleDbConnection1.Close()
            Return arr
        End Try
    End Function

    ''' <summary>
    ''' Updates a session's customer name and its logged-off and busy flags by ID. Name and ID are
    ''' placeholders in that order; the flags are inlined as quoted literals. A non-numeric ID makes
    ''' CInt throw, which returns False with a MsgBox.
    ''' </summary>
    Function EditDebtor(ByVal strCustName As String, ByVal str_ID As String, ByVal bl_loggedoff As Integer, ByVal bl_busy As Integer) As Boolean
        Dim MyCommand4 As OleDbCommand = New OleDbCommand

        Dim strsqlEditDebtor As String


        Try
            strsqlEditDebtor = "Update tblTempDebtors set CustomerName = ?, loggedOff = '" & bl_loggedoff & "', Busy = '" & bl_busy & "'  where ID = ?"
            MyCommand4.CommandText = strsqlEditDebtor
            MyCommand4.Parameters.AddWithValue("?", If(strCustName, ""))
            MyCommand4.Parameters.AddWithValue("?", CInt(str_ID))

            MyOleDbConnection1.Open()
            MyCommand4.Connection = MyOleDbConnection1
            MyCommand4.ExecuteNonQuery()

            MyOleDbConnection1.Close()

            Return True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 12", MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns every session for a PC, newest first, in table "XXX", formatted for display: time
    ''' used as hh:mm:ss, costs to two decimals, and megabytes to one decimal.
    ''' </summary>
    Function getTblDebtorDetails(ByVal strPCName As String) As DataSet
        Dim Recordoutcome As Boolean = False


        Dim myDataApter2 As OleDbDataAdapter
        Dim MyCommand2 As OleDbCommand = New OleDbCommand
        Dim MyDataSet2 As DataSet
        Dim myDataTable2 As New DataTable
        Dim i As Integer

        Try

            ' totalCost adds the time cost and megabyte cost before formatting. For example MBCost
            ' 3.25 and CCost 12.5 give "15.75". MMegabytes is stored in bytes and divided by
            ' 1000000 here.
            Dim strsqlgetTblDebtorDetails As String = "Select PCName,PPassword,Timeusedup as newtime,Fix(newtime / 3600) as hhours, Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [TimeUsedUp], format(CCost,'#0.00') as CCCost, format(MMegabytes/1000000,'#0.0') as MMMegabytes, CustomerName, AcctCreationTime, ID,format(MBCost,'#0.00') as MBCostt, format(MBCost + CCost,'#0.00') as totalCost   from tblTempDebtors where  PCName = ? order by -id"

            MyOleDbConnection1.Open()
            myDataApter2 = New OleDbDataAdapter(strsqlgetTblDebtorDetails, MyOleDbConnection1)
            myDataApter2.SelectCommand.Parameters.AddWithValue("?", If(strPCName, ""))

            MyDataSet2 = New DataSet
            i = myDataApter2.Fill(MyDataSet2, "XXX")
            MyOleDbConnection1.Close()
            Return MyDataSet2

        Catch
            MyOleDbConnection1.Close()
            Return MyDataSet2
        End Try
    End Function

    ''' <summary>
    ''' Marks as logged off every session matching both PC name and password. The count of affected
    ''' rows is ignored, so it also returns True when nothing matched; failures return False without
    ''' a message.
    ''' </summary>
    Function LoggoffinDbaseDebtor(ByVal str_PCname As String, ByVal str_PSWD As String) As Boolean
        Dim MyCommand3 As OleDbCommand = New OleDbCommand

        Try
            Dim strsqlLoggoffinDbaseDebtor As String
            strsqlLoggoffinDbaseDebtor = "Update tblTempDebtors set LoggedOff = '" & 1 & "' where PCName = ? and ppassword = ?"
            MyCommand3.CommandText = strsqlLoggoffinDbaseDebtor
            MyCommand3.Parameters.AddWithValue("?", If(str_PCname, ""))
            MyCommand3.Parameters.AddWithValue("?", If(str_PSWD, ""))

            MyOleDbConnection1.Open()
            MyCommand3.Connection = MyOleDbConnection1
            MyCommand3.ExecuteNonQuery()

            MyOleDbConnection1.Close()

            Return True
        Catch
            MyOleDbConnection1.Close()
            Return False

        End Try

    End Function

End Class
