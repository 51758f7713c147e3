Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class clsMDBConn

    ''' <summary>
    ''' Reads the Izwi column of the tblMusuwo row whose ID is 1 and returns it as text, or "-1"
    ''' when that row is missing or any step throws, so a stored value of "-1" looks the same to
    ''' callers as a failure. Like every method here it opens and closes the shared
    ''' MyOleDbConnection1 itself, so it must be called while that connection is closed; an Open on
    ''' an already open connection throws and lands in the Catch.
    ''' </summary>
    Public Function getLicencepinFromdatabase() As String
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim mysqlstring As String
        Dim DataTable1 As New DataTable

        Try
            ' Concatenating the literal 1 gives the fixed filter "ID = 1"; no caller input reaches
            ' this string.
            mysqlstring = "Select Izwi from tblMusuwo where ID = " & 1
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(mysqlstring, MyOleDbConnection1)
            Ds1 = New DataSet
            ' Fill returns the number of rows it added, and that count is what the branch below
            ' tests.
            Dim succ As Integer = DataAdapt1.Fill(Ds1)

            DataTable1 = Ds1.Tables(0)


            ' The count check guards Rows(0): with zero rows, indexing the table would throw. A
            ' DBNull in Izwi makes CStr throw instead, which the Catch turns into "-1".
            If succ > 0 Then
                DataAdapt1.Dispose()
                getLicencepinFromdatabase = CStr(DataTable1.Rows(0).Item(0))
                MyOleDbConnection1.Close()
                Exit Function
            Else
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                getLicencepinFromdatabase = "-1"
                Exit Function
            End If


        Catch ex As Exception
            DataAdapt1.Dispose()
            MyOleDbConnection1.Close()
            getLicencepinFromdatabase = "-1"
        End Try
    End Function

    ''' <summary>
    ''' Looks up the PPassword of the employee with the given username and returns it as stored, or
    ''' "-1" if no row matches or the query fails. With no ORDER BY, duplicate usernames yield
    ''' whichever matching row the provider returns first.
    ''' </summary>
    Public Function getPSWDserver(ByVal strUsername As String) As String
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim mysqlstring As String
        Dim DataTable1 As New DataTable

        Try
            mysqlstring = "Select PPassword from tblEmployees where username = ?"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(mysqlstring, MyOleDbConnection1)
            ' OLE DB binds "?" placeholders by position, not by name, so the "?" name passed here
            ' is ignored and only the order of Add calls matters.
            DataAdapt1.SelectCommand.Parameters.AddWithValue("?", strUsername)
            Ds1 = New DataSet
            Dim succ As Integer = DataAdapt1.Fill(Ds1)

            DataTable1 = Ds1.Tables(0)


            If succ > 0 Then
                DataAdapt1.Dispose()
                getPSWDserver = CStr(DataTable1.Rows(0).Item(0))
                MyOleDbConnection1.Close()
                Exit Function
            Else
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                getPSWDserver = "-1"
                Exit Function
            End If

        Catch ex As Exception
            ' The adapter is disposed only if it was created; an exception from Open happens
            ' before the assignment.
            If DataAdapt1 IsNot Nothing Then DataAdapt1.Dispose()
            MyOleDbConnection1.Close()
            getPSWDserver = "-1"
        End Try
    End Function

    ''' <summary>
    ''' Declared As String but assigned Boolean values, so under Option Strict Off callers receive
    ''' the text "True" or "False". The password value is bound first and the username second,
    ''' matching the placeholder order in the UPDATE.
    ''' </summary>
    Public Function savePSWDServer(ByVal str_Pswd As String, ByVal str_Username As String) As String
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String
        Try
            strSQl = "Update tblEmployees set PPassword = ? where username  = ?"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", str_Pswd)
            Acctcommand.Parameters.AddWithValue("?", str_Username)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            ' Every row with that username is updated; a username with no row updates nothing and
            ' still reports success.
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            savePSWDServer = True
        Catch ex As Exception
            ' On failure the error is shown in a message box titled with the method name before
            ' the connection is closed.
            MsgBox(ex.Message, , "savePSWDServer")
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            savePSWDServer = False
        End Try
    End Function

    ''' <summary>
    ''' Returns every employee's ID, username, stored password and full name, sorted by username, in
    ''' a DataSet whose table is named "XXX"; callers reach it through that name or Tables(0).
    ''' </summary>
    Public Function getDSEmployees() As DataSet
        Dim Myds As DataSet
        Dim succ As Integer
        Dim Acctcommand As New OleDb.OleDbCommand
        Dim DataAdapt1 As OleDbDataAdapter
        Dim DataTable1 As New DataTable
        Try


            Dim TrnsctnStrg As String = "Select ID,Username , PPassword, Fullname  from tblEmployees order by  Username"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(TrnsctnStrg, MyOleDbConnection1)

            Myds = New DataSet
            ' Naming the table "XXX" fixes how callers index the result; renaming it here breaks
            ' any caller that looks it up by name.
            succ = DataAdapt1.Fill(Myds, "XXX")

            MyOleDbConnection1.Close()
            getDSEmployees = Myds

            Exit Function

        Catch ex1 As Exception
            MyOleDbConnection1.Close()
            ' If the failure happens before the DataSet is created, Myds is still Nothing and that
            ' is what the caller receives.
            getDSEmployees = Myds
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Inserts an employee with username, password and full name, bound in that order to the three
    ''' placeholders. ID is not supplied, so the database has to provide it. Returns False and shows
    ''' the error on failure.
    ''' </summary>
    Public Function AddnewEmployee(ByVal strUsername As String, ByVal strPaswd As String, ByVal strFullname As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String
        Dim strVal As String

        Try
            strVal = "?,?,?"
            strSQl = "Insert into tblEmployees (Username,PPassword,Fullname) VALUES (" & strVal & ")"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", strUsername)
            Acctcommand.Parameters.AddWithValue("?", strPaswd)
            Acctcommand.Parameters.AddWithValue("?", strFullname)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            AddnewEmployee = True
        Catch ex As Exception
            AddnewEmployee = False
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " AddnewEmployee", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Returns tblTimeandCost rows sorted by ttime, adding a formatted hh:mm:ss string and a
    ''' megabyte figure computed inside the SQL. ttime is read as seconds: it is divided by 3600 for
    ''' hours and by 60 for minutes.
    ''' </summary>
    Public Function getDSContracttimeandCost() As DataSet
        Dim Myds As DataSet
        Dim succ As Integer
        Dim Acctcommand As New OleDb.OleDbCommand
        Dim DataAdapt1 As OleDbDataAdapter
        Dim DataTable1 As New DataTable
        Dim strSQl As String
        Try


            ' Access SQL lets later select-list expressions reuse earlier aliases, which is how
            ' hhours and mminutes feed the next columns. Example: ttime 3725 gives hhours
            ' Fix(1.03)=1, mminutes Fix(125/60)=2, sseconds 3725-3600-120=5, diff "01:02:05".
            ' bbbytes 2500000 gives "2.5". Format '00' pads but does not cap, so 100 or more hours
            ' show three digits.
            strSQl = "Select ID, ttime,Fix(ttime / 3600) as hhours, Fix((ttime - hhours * 3600) / 60) as mminutes, ttime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as diff,Cost , Productname, ProductCategory,AAACtive,Employee,ShiftID,format(bbytes/1000000,'0.0')  as bbbytes  from tblTimeandCost order by  ttime"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(strSQl, MyOleDbConnection1)

            Myds = New DataSet
            succ = DataAdapt1.Fill(Myds, "XXX")

            MyOleDbConnection1.Close()
            getDSContracttimeandCost = Myds

            Exit Function

        Catch ex1 As Exception
            MyOleDbConnection1.Close()
            getDSContracttimeandCost = Myds
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Deletes the tblTimeandCost row with the given ID. An ID that matches nothing deletes no rows
    ''' and still returns True; only an exception gives False and a message box.
    ''' </summary>
    Public Function DeleteContractTimeCost(ByVal str_ID As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String

        Try

            strSQl = "Delete from tblTimeandCost where ID = ?"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", str_ID)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            DeleteContractTimeCost = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            DeleteContractTimeCost = False
            MsgBox(ex.Message & " DeleteEmployees", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Updates time, cost, product name and byte count of one tblTimeandCost row. The caller gives
    ''' the time in minutes and it is stored in seconds, the unit getDSContracttimeandCost expects
    ''' when it divides by 3600 and 60.
    ''' </summary>
    Public Function EditContractTimeandCost(ByVal strMinutes As String, ByVal strCost As String, ByVal strProductName As String, ByVal strID As String, ByVal str_bytes As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String

        Try
            ' Val reads the leading number and ignores the rest, so "1.5" becomes 90 seconds,
            ' "12abc" becomes 720 and a non-numeric string becomes 0. Option Strict Off converts
            ' the product back into the string parameter.
            strMinutes = Val(strMinutes) * 60
            strSQl = "Update tblTimeandCost set ttime = ?, Cost = ?, ProductName = ?, bbytes = ? where ID = ?"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", strMinutes)
            Acctcommand.Parameters.AddWithValue("?", strCost)
            Acctcommand.Parameters.AddWithValue("?", strProductName)
            ' str_bytes is the last argument but binds to the fourth placeholder, bbytes, and
            ' strID the fifth, ID. Positional binding means these Add calls must follow the SQL's
            ' order, not the signature's. The byte count is written unscaled; only the read side
            ' divides it by 1,000,000.
            Acctcommand.Parameters.AddWithValue("?", str_bytes)
            Acctcommand.Parameters.AddWithValue("?", strID)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            EditContractTimeandCost = True
        Catch ex As Exception
            EditContractTimeandCost = False
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " EditContractTimeandCost", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Returns all products with category, price and tax percentage, sorted by product name, in a
    ''' DataSet table named "XXX". Failure returns Nothing or the DataSet as built so far, without a
    ''' message.
    ''' </summary>
    Public Function getDSProductsandPrices() As DataSet
        Dim Myds As DataSet
        Dim succ As Integer
        Dim Acctcommand As New OleDb.OleDbCommand
        Dim DataAdapt1 As OleDbDataAdapter
        Dim DataTable1 As New DataTable
        Dim strSQl As String
        Try


            strSQl = "Select ID, ProductName, Category, Price,TaxPcnt   from tblProductsforSale order by  productname"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(strSQl, MyOleDbConnection1)

            Myds = New DataSet
            succ = DataAdapt1.Fill(Myds, "XXX")

            MyOleDbConnection1.Close()
            getDSProductsandPrices = Myds

            Exit Function

        Catch ex1 As Exception
            MyOleDbConnection1.Close()
            getDSProductsandPrices = Myds
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Deletes the product with the given ID. A missing ID is not an error and still returns True.
    ''' </summary>
    Public Function DeleteProductsandPrices(ByVal str_ID As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String

        Try

            strSQl = "Delete from tblProductsforSale where ID = ?"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", str_ID)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            DeleteProductsandPrices = True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            DeleteProductsandPrices = False
            MsgBox(ex.Message & " DeleteProductsandPrices", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a product with name, category, price and tax percentage, bound in that order. All
    ''' four go in as strings, so the database converts price and tax to its column types, and a
    ''' value it cannot convert makes the insert throw and return False.
    ''' </summary>
    Public Function AddnewProductsandPrices(ByVal strProductName As String, ByVal strCategory As String, ByVal strPrice As String, ByVal strTax As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String
        Dim strVal As String

        Try
            strVal = "?,?,?,?"
            strSQl = "Insert into tblProductsforSale (ProductName,Category,Price,TaxPcnt) VALUES (" & strVal & ")"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", strProductName)
            Acctcommand.Parameters.AddWithValue("?", strCategory)
            Acctcommand.Parameters.AddWithValue("?", strPrice)
            Acctcommand.Parameters.AddWithValue("?", strTax)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            AddnewProductsandPrices = True
        Catch ex As Exception
            AddnewProductsandPrices = False
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " AddnewProductsandPrices", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' strID is the fourth argument but binds to the fifth placeholder in the WHERE clause, and
    ''' strTaxPcnt, the fifth argument, binds to TaxPcnt fourth. Reordering these Add calls silently
    ''' writes values to the wrong columns.
    ''' </summary>
    Public Function EditProductsandPrices(ByVal strProductName As String, ByVal strCategory As String, ByVal strPrice As String, ByVal strID As String, ByVal strTaxPcnt As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String

        Try
            strSQl = "Update tblProductsforSale set ProductName = ?, Category = ?, Price = ?, TaxPcnt = ? where ID = ?"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", strProductName)
            Acctcommand.Parameters.AddWithValue("?", strCategory)
            Acctcommand.Parameters.AddWithValue("?", strPrice)
            Acctcommand.Parameters.AddWithValue("?", strTaxPcnt)
            Acctcommand.Parameters.AddWithValue("?", strID)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            EditProductsandPrices = True
        Catch ex As Exception
            EditProductsandPrices = False
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " EditProductsandPrices", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Overwrites all ten company fields in the single tblCompanyDetails row with ID 1. If that row
    ''' is absent nothing is updated but True is still returned, so the row has to exist beforehand.
    ''' </summary>
    Public Function EditCompanyDetails(ByVal strCompanyName As String, ByVal strRegNo As String, ByVal strTelNo As String, ByVal strFax As String,
                                       ByVal strEmail As String, ByVal strWebsite As String, ByVal strPostAddress As String, ByVal strPhysAddress As String, ByVal strVatRegNo As String, ByVal strLastUpdatedby As String) As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim strSQl As String

        Try

            ' Ten placeholders in this order: name, registration number, phone, fax, email,
            ' website, postal address, physical address, VAT number, last updated by. The Add
            ' calls below follow the same order.
            strSQl = "Update tblCompanyDetails set Name = ?, RegNo = ?, " &
                    "TelNo = ?, Fax = ?, email = ?, " &
                    "Website = ?, PostalAddress = ?, PhysicalAddress = ?, " &
                    "VatRegNo = ?, LastUpdatedBy = ? where ID = 1"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", strCompanyName)
            Acctcommand.Parameters.AddWithValue("?", strRegNo)
            Acctcommand.Parameters.AddWithValue("?", strTelNo)
            Acctcommand.Parameters.AddWithValue("?", strFax)
            Acctcommand.Parameters.AddWithValue("?", strEmail)
            Acctcommand.Parameters.AddWithValue("?", strWebsite)
            Acctcommand.Parameters.AddWithValue("?", strPostAddress)
            Acctcommand.Parameters.AddWithValue("?", strPhysAddress)
            Acctcommand.Parameters.AddWithValue("?", strVatRegNo)
            Acctcommand.Parameters.AddWithValue("?", strLastUpdatedby)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            EditCompanyDetails = True
        Catch ex As Exception
            EditCompanyDetails = False
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " EditCompanyDetails", MsgBoxStyle.Critical)
        End Try
    End Function

    ''' <summary>
    ''' Returns the company row with ID 1 as a ten-element string array in the same column order
    ''' EditCompanyDetails writes. It comes back typed as Array, so callers cast or index it as
    ''' strings.
    ''' </summary>
    Public Function getCompanyDetails() As Array
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim mysqlstring As String
        Dim DataTable1 As New DataTable
        Dim Acctcommand As New OleDbCommand
        ' arrVAl(9) declares indices 0 to 9, one per selected column.
        Dim arrVAl(9) As String

        Try
            mysqlstring = "Select Name, RegNo,TelNo,Fax, Email, Website, PostalAddress, PhysicalAddress, VatRegNo, LastUpdatedby from  tblCompanyDetails where ID = 1"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(mysqlstring, MyOleDbConnection1)
            Ds1 = New DataSet
            Dim succ As Integer = DataAdapt1.Fill(Ds1)

            DataTable1 = Ds1.Tables(0)

            ' With no row, the array is returned with all ten entries left Nothing.
            If succ > 0 Then
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                ' A DBNull in any column makes CStr throw, so one empty field sends the whole call
                ' to the Catch and every entry becomes "false".
                arrVAl(0) = CStr(DataTable1.Rows(0).Item(0))
                arrVAl(1) = CStr(DataTable1.Rows(0).Item(1))
                arrVAl(2) = CStr(DataTable1.Rows(0).Item(2))
                arrVAl(3) = CStr(DataTable1.Rows(0).Item(3))
                arrVAl(4) = CStr(DataTable1.Rows(0).Item(4))
                arrVAl(5) = CStr(DataTable1.Rows(0).Item(5))
                arrVAl(6) = CStr(DataTable1.Rows(0).Item(6))
                arrVAl(7) = CStr(DataTable1.Rows(0).Item(7))
                arrVAl(8) = CStr(DataTable1.Rows(0).Item(8))
                arrVAl(9) = CStr(DataTable1.Rows(0).Item(9))
            End If

            ' Disposing and closing a second time on the success path has no further effect after
            ' the calls inside the If.
            DataAdapt1.Dispose()
            MyOleDbConnection1.Close()
            getCompanyDetails = arrVAl
            Exit Function

        Catch ex As Exception
            MyOleDbConnection1.Close()
            ' On any error every entry is set to the text "false", which callers can test for
            ' instead of an exception.
            arrVAl(0) = "false"
            arrVAl(1) = "false"
            arrVAl(2) = "false"
            arrVAl(3) = "false"
            arrVAl(4) = "false"
            arrVAl(5) = "false"
            arrVAl(6) = "false"
            arrVAl(7) = "false"
            arrVAl(8) = "false"
            arrVAl(9) = "false"
            getCompanyDetails = arrVAl
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Reads megabytes, time and cost per MB from the tblDownloadWarning row with ID 1, in the same
    ''' order setDownloadLimit writes them. The array has four slots but only indices 0 to 2 are
    ''' filled, so index 3 is always Nothing.
    ''' </summary>
    Public Function getDownloadLimit() As Array
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim mysqlstring As String
        Dim DataTable1 As New DataTable
        Dim Acctcommand As New OleDbCommand
        Dim arrVAl(3) As String

        Try
            mysqlstring = "Select MMegabytes, TTime,CCostperMB from  tblDownloadWarning where ID = 1"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(mysqlstring, MyOleDbConnection1)
            Ds1 = New DataSet
            Dim succ As Integer = DataAdapt1.Fill(Ds1)

            DataTable1 = Ds1.Tables(0)

            If succ > 0 Then
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                arrVAl(0) = CStr(DataTable1.Rows(0).Item(0))
                arrVAl(1) = CStr(DataTable1.Rows(0).Item(1))
                arrVAl(2) = CStr(DataTable1.Rows(0).Item(2))
            End If

            DataAdapt1.Dispose()
            MyOleDbConnection1.Close()
            getDownloadLimit = arrVAl
            Exit Function

        Catch ex As Exception
            MyOleDbConnection1.Close()
            ' Failure yields "0" for all three values, so callers cannot tell a read error from
            ' limits that are stored as zero.
            arrVAl(0) = "0"
            arrVAl(1) = "0"
            arrVAl(2) = "0"
            getDownloadLimit = arrVAl
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Drops tblDeleteme1 and tblDeleteme2 in a single DROP statement, showing a message box on
    ''' both success and failure. Returns True only when the statement runs without an exception.
    ''' </summary>
    Public Function DeleteTable() As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim str_strsql As String

        Try
            str_strsql = "Drop Table tblDeleteme1,tblDeleteme2"
            Acctcommand.CommandText = str_strsql
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            DeleteTable = True
            MsgBox("Hurray")
        Catch ex As Exception
            MsgBox(ex.Message)
            MyOleDbConnection1.Close()
            DeleteTable = False
        End Try
    End Function

    ''' <summary>
    ''' Without an As clause this returns Object under Option Strict Off. The value is a DataSet
    ''' whose "XXX" table holds each sale's product category, discount and amount, sorted by amount.
    ''' </summary>
    Public Function getDsSales()
        Dim Succ As Integer
        Dim b_perc As Boolean = False

        Dim Acctcommand As New OleDbCommand
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim DataTable1 As New DataTable

        Try
            Dim SQlString As String = "Select ProductCatgry,Discount, Amount from tblSales order by Amount"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(SQlString, MyOleDbConnection1)

            Ds1 = New DataSet
            Succ = DataAdapt1.Fill(Ds1, "XXX")

            MyOleDbConnection1.Close()
            getDsSales = Ds1

        Catch
            MyOleDbConnection1.Close()
            getDsSales = Ds1
        End Try
    End Function

    ''' <summary>
    ''' Returns the PaymentTime of the lowest-ID sale in the given shift, formatted as abbreviated
    ''' weekday, two-digit day, abbreviated month, two-digit year and 24-hour time, with the seconds
    ''' separated by a space. Returns "" when the shift has no sales, when PaymentTime is DBNull
    ''' (CDate throws) or on any error.
    ''' </summary>
    Public Function getBottomDatefromtblSales(ByVal str_ID As String) As String
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim mysqlstring As String
        Dim DataTable1 As New DataTable

        Try
            ' Ascending ID with TOP 1 picks the first recorded sale of the shift.
            mysqlstring = "Select top 1 PaymentTime,ID from tblSales where ShiftID = ? order by ID"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(mysqlstring, MyOleDbConnection1)
            DataAdapt1.SelectCommand.Parameters.AddWithValue("?", str_ID)
            Ds1 = New DataSet
            Dim succ As Integer = DataAdapt1.Fill(Ds1)

            DataTable1 = Ds1.Tables(0)

            If succ > 0 Then
                getBottomDatefromtblSales = CDate(DataTable1.Rows(0).Item(0)).ToString("ddd dd MMM yy HH:mm ss")
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            Else
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                getBottomDatefromtblSales = ""
            End If

        Catch ex As Exception
            MyOleDbConnection1.Close()
            getBottomDatefromtblSales = ""
        End Try
    End Function

    Public Function getTopDatefromtblSales(ByVal str_ID As String) As String
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim mysqlstring As String
        Dim DataTable1 As New DataTable

        Try
            ' Sorting on -ID reverses the order, so TOP 1 returns the highest-ID sale, the
            ' counterpart to getBottomDatefromtblSales.
            mysqlstring = "Select top 1 PaymentTime,ID from tblSales where ShiftID = ? order by -ID"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(mysqlstring, MyOleDbConnection1)
            DataAdapt1.SelectCommand.Parameters.AddWithValue("?", str_ID)
            Ds1 = New DataSet
            Dim succ As Integer = DataAdapt1.Fill(Ds1)

            DataTable1 = Ds1.Tables(0)

            If succ > 0 Then
                getTopDatefromtblSales = CDate(DataTable1.Rows(0).Item(0)).ToString("ddd dd MMM yy HH:mm ss")
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                Exit Function
            Else
                DataAdapt1.Dispose()
                MyOleDbConnection1.Close()
                getTopDatefromtblSales = ""
            End If

        Catch ex As Exception
            MyOleDbConnection1.Close()
            getTopDatefromtblSales = ""
        End Try
    End Function

    ''' <summary>
    ''' Moves every row of tblTempDebtors into tblSales as a 'PayAfterPCUse' sale, then empties
    ''' tblTempDebtors. Both statements run in one transaction, so a failure rolls back and neither
    ''' the copy nor the delete survives.
    ''' </summary>
    Public Function RefreshDebtorPSWDS() As Boolean
        Dim Acctcommand As New OleDbCommand
        Dim trans As OleDbTransaction
        Dim strSQl As String
        Dim strSQl2 As String

        Try
            ' Timeusedup is in seconds and is stored in Qnty as hh:mm:ss. For example 3725 gives
            ' "01:02:05", and 360000 gives "100:00:00" because '00' only pads. Amount, Discount,
            ' VatPcnt and InvoiceID are all set to '0', PaymentTime takes AcctCreationTime, and
            ' the category 'PayAfterPCUse' is what getDSunpaidAccts1 filters on.
            strSQl = "Insert into tblSales (ShiftID,Employee,ProductName,ProductCatgry,Qnty,Amount,Discount,VatPcnt,InvoiceID,PaymentTime) Select ShiftID,Employee,PCName,'PayAfterPCUse',format(Fix(Timeusedup / 3600),'00') & ':' & format(Fix((Timeusedup - Fix(Timeusedup / 3600) * 3600)/60),'00') & ':' &  format(Timeusedup - Fix(Timeusedup / 3600)*3600 -Fix((Timeusedup - Fix(Timeusedup / 3600) * 3600)/60)*60,'00') ,'0','0','0','0',AcctCreationTime from tblTempDebtors"
            strSQl2 = "Delete * from tblTempDebtors"
            Acctcommand.CommandText = strSQl
            MyOleDbConnection1.Open()
            trans = MyOleDbConnection1.BeginTransaction()
            ' OleDb requires every command on a connection with a pending transaction to carry
            ' that transaction, otherwise ExecuteNonQuery throws.
            Acctcommand.Transaction = trans
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.CommandText = strSQl2
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            trans.Commit()
            MyOleDbConnection1.Close()
            RefreshDebtorPSWDS = True
        Catch ex As Exception
            ' trans is Nothing if Open or BeginTransaction threw, so Rollback runs only when a
            ' transaction was started.
            If trans IsNot Nothing Then trans.Rollback()
            MyOleDbConnection1.Close()
            RefreshDebtorPSWDS = False
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Merges two row sources into one list ordered by Logontime: contract PC sessions from
    ''' tblContractPCUse and the pay-after-use sales that RefreshDebtorPSWDS writes to tblSales.
    ''' Each row gets a type label, a PC or product name, a time text and a numeric timeMIN. UNION
    ''' drops rows that are identical across both parts.
    ''' </summary>
    Public Function getDSunpaidAccts1() As DataSet
        'grabs records from contract pc use
        Dim bb_found As Boolean = False
        Dim succ As Integer
        Dim Acctcommand As New OleDbCommand
        Dim DataAdapt1 As OleDbDataAdapter
        Dim Ds1 As DataSet
        Dim DataTable1 As New DataTable
        Try
            ' Contract rows use balancesec minus Val(Employee), formatted hh:mm:ss like the other
            ' queries, with the raw difference as timeMIN. Sales rows parse Qnty from its end: the
            ' last two characters are seconds divided by 60, the two before the colon are minutes,
            ' and Val reads the leading hours and stops at the first colon. Example: "01:02:30"
            ' gives 0.5 + 2 + 60 = 62.5. Counting from the end keeps the parsing correct for hours
            ' longer than two digits.
            Dim SQlString As String = "Select Logontime,'Contract' as ttype, PCName, format(Fix((balancesec-val(Employee)) / 3600),'00') & ':' & format(Fix(((balancesec-val(Employee)) - Fix((balancesec-val(Employee)) / 3600) * 3600)/60),'00') & ':' &  format((balancesec-val(Employee)) - Fix((balancesec-val(Employee)) / 3600)*3600 -Fix(((balancesec-val(Employee)) - Fix((balancesec-val(Employee)) / 3600) * 3600)/60)*60,'00') as timeHMS,balancesec-val(Employee)  as timeMIN from tblContractPCUse union Select Paymenttime as Logontime,'PayafterPCUse' as ttype, ProductName as PCName, qnty as timeHMS,format(val(Mid(qnty, Len(qnty) - 1, 2))/60,'#0.0')+ val(Mid(qnty, Len(qnty) - 4, 2)) + Val(qnty)*60 as timeMIN from tblSales where ProductCatgry = 'PayAfterPCUse' order by Logontime"
            MyOleDbConnection1.Open()
            DataAdapt1 = New OleDb.OleDbDataAdapter(SQlString, MyOleDbConnection1)

            Ds1 = New DataSet
            succ = DataAdapt1.Fill(Ds1, "XXX")

            DataTable1 = Ds1.Tables(0)

            MyOleDbConnection1.Close()
            getDSunpaidAccts1 = Ds1
            Exit Function

        Catch ex1 As Exception
            ' Unlike most readers here it shows the error, then returns Nothing or the partly
            ' built DataSet.
            MsgBox(ex1.Message)
            MyOleDbConnection1.Close()
            getDSunpaidAccts1 = Ds1
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Writes megabytes, time and cost per MB to the tblDownloadWarning row with ID 1, bound in
    ''' that order, which is also the order getDownloadLimit returns them. A missing row updates
    ''' nothing yet returns True; an exception returns False without a message box.
    ''' </summary>
    Public Function setDownloadLimit(ByVal strMMegabytes As String, ByVal strTime As String, ByVal strCost As String) As Boolean
        Dim Acctcommand As New OleDbCommand

        Try
            Dim strSQl As String
            strSQl = "Update tblDownloadWarning set MMegabytes = ?, TTime = ?, CCostperMB = ? where ID = 1"

            Acctcommand.CommandText = strSQl
            Acctcommand.Parameters.AddWithValue("?", strMMegabytes)
            Acctcommand.Parameters.AddWithValue("?", strTime)
            Acctcommand.Parameters.AddWithValue("?", strCost)
            MyOleDbConnection1.Open()
            Acctcommand.Connection = MyOleDbConnection1
            Acctcommand.ExecuteNonQuery()
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            setDownloadLimit = True
        Catch e As Exception
            Acctcommand.Dispose()
            MyOleDbConnection1.Close()
            setDownloadLimit = False
        End Try
    End Function

End Class
