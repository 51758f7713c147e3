Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class clsMDBConn

    ''' <summary>
    ''' The single connection every method of this class opens and closes around its own work.
    ''' Opening it while already open throws, so a caller needing it across calls, as
    ''' FrmOtherProducts.Savetransaction does, opens it only after the other calls on that instance
    ''' have closed it.
    ''' </summary>
    Public MyOleDbConnection1 As New OleDbConnection

    ''' <summary>
    ''' Binds a value as text, with Nothing becoming an empty string. OleDb "?" placeholders are
    ''' filled by position, not by name, so calls must follow the placeholder order in the SQL.
    ''' </summary>
    Private Shared Sub AddTextParameter(ByVal command As OleDbCommand, ByVal value As String)
        command.Parameters.AddWithValue("?", If(value, String.Empty))
    End Sub

    ''' <summary>
    ''' Sets LoggedOff on every tblTempDebtors row with this PPassword. No matching row still
    ''' returns True, since the affected count is not checked; False only when the command throws.
    ''' </summary>
    Public Function SetLoggedOffInTempDebtor(ByVal str_PSWD As String, ByVal str_logoff As String) As Boolean
        Dim myoledbcommand As New OleDbCommand()
        Try
            Dim mystring As String = "Update tblTempDebtors set LoggedOff = ? where PPassword = ?"
            myoledbcommand.CommandText = mystring
            AddTextParameter(myoledbcommand, str_logoff)
            AddTextParameter(myoledbcommand, str_PSWD)
            MyOleDbConnection1.Open()
            myoledbcommand.Connection = MyOleDbConnection1
            myoledbcommand.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Products as columns 0 productname, 1 price, 2 category, 3 TaxPcnt, ordered by category;
    ''' FrmOtherProducts reads them by these indexes. No products or a failed query gives an empty
    ''' table, never Nothing.
    ''' </summary>
    Public Function getProductandPrice() As DataTable

        Dim myOleDbDataAdapter As OleDbDataAdapter = Nothing
        Dim myDataTable As New DataTable

        Try
            Dim blnresult As Boolean = False

            Dim mystring As String = "Select productname, price,category,TaxPcnt from tblProductsforSale order by category"
            MyOleDbConnection1.Open()
            myOleDbDataAdapter = New OleDbDataAdapter(mystring, MyOleDbConnection1)
            Dim DS As New DataSet
            Dim rowsaffected As Integer = myOleDbDataAdapter.Fill(DS)
            myDataTable = DS.Tables(0)
            ' Both branches close and return the same table; the row count changes nothing.
            If rowsaffected > 0 Then
                myOleDbDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return myDataTable
            Else
                myOleDbDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return myDataTable
            End If
        Catch ex As Exception
            If myOleDbDataAdapter IsNot Nothing Then myOleDbDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return myDataTable
        End Try

    End Function
    ''' <summary>
    ''' Lines of the debtor account whose rlnID is strID, newest first, since "order by -id" sorts
    ''' on the negated ID. They come in a table named "XXX" to match the grids' DataGridTableStyle.
    ''' </summary>
    Public Function getDSOtherproducts(ByVal strID As String) As DataSet
        Dim blnresult As Boolean = False
        Dim rowsaffected As Integer
        Dim myoledbcommand As New OleDbCommand()
        Dim myOleDbDataAdapter As OleDbDataAdapter
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable

        Try
            ' Amount is worked per line and rounded to cents, the same way as for the counter-sale
            ' lines.
            Dim mystring As String = "Select productname, price, Quantity, Discount, Round(price*Quantity-Discount,2) as [Amount], Comment, ID, Category, ShiftID,taxPcnt " & _
                                " from tblTempDebtorSales where rlnID = ? order by -id"

            MyOleDbConnection1.Open()

            myOleDbDataAdapter = New OleDbDataAdapter(mystring, MyOleDbConnection1)
            AddTextParameter(myOleDbDataAdapter.SelectCommand, strID)
            myDataSet = New DataSet()

            ' The connection is closed right after the fill; the returned DataSet holds its own
            ' copy of the rows.
            rowsaffected = myOleDbDataAdapter.Fill(myDataSet, "XXX")
            MyOleDbConnection1.Close()
            Return myDataSet
        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return myDataSet
        End Try
    End Function

    ''' <summary>
    ''' Adds one line to a debtor account's temporary sales. Every value, numbers included, is bound
    ''' as text in the order of the column list, and the product name is stored with one space
    ''' appended. Shows the error and returns False when the insert fails.
    ''' </summary>
    Public Function SaveproductlineDebtor(ByVal rlnID As String, ByVal strproductname As String, ByVal strPrice As String, _
            ByVal strQTY As String, ByVal strDisc As String, ByVal strComment As String, ByVal str_ShiftID As String, _
            ByVal str_employee As String, ByVal strCategory As String) As Boolean
        Dim myoledbcommand As New OleDbCommand()
        Try
            Dim strValues As String = "?,?,?,?,?,?,?,?,?"
            Dim mystring As String = "Insert into tblTempDebtorSales (rlnID,ProductName,Price,Quantity,Discount,Comment,ShiftID,Employee,category) VALUES (" & strValues & ")"
            myoledbcommand.CommandText = mystring
            AddTextParameter(myoledbcommand, rlnID)
            AddTextParameter(myoledbcommand, strproductname & " ")
            AddTextParameter(myoledbcommand, strPrice)
            AddTextParameter(myoledbcommand, strQTY)
            AddTextParameter(myoledbcommand, strDisc)
            AddTextParameter(myoledbcommand, strComment)
            AddTextParameter(myoledbcommand, str_ShiftID)
            AddTextParameter(myoledbcommand, str_employee)
            AddTextParameter(myoledbcommand, strCategory)
            MyOleDbConnection1.Open()
            myoledbcommand.Connection = MyOleDbConnection1
            myoledbcommand.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 13", MsgBoxStyle.Critical, Nothing)
            Return False
        End Try
    End Function

 
	''' <summary>
	''' Removes one debtor line by ID; an ID that no longer exists still gives True.
	''' </summary>
	Public Function DeleteOtherProductline(ByVal str_ID As String) As Boolean
		Dim myoledbcommand As New OleDbCommand()
		Try
			Dim mystring As String = "Delete from tblTempDebtorSales where ID = ?"

			myoledbcommand.CommandText = mystring
			AddTextParameter(myoledbcommand, str_ID)

			MyOleDbConnection1.Open()
			myoledbcommand.Connection = MyOleDbConnection1

			myoledbcommand.ExecuteNonQuery()
			myoledbcommand.Dispose()
			MyOleDbConnection1.Close()
			Return True
		Catch ex As Exception
			myoledbcommand.Dispose()
			MyOleDbConnection1.Close()
			MsgBox(ex.Message & " 15", MsgBoxStyle.Critical, Nothing)
			Return False
		End Try
	End Function

	''' <summary>
	''' One tblTempDebtors account by ID. Slots 0 to 5 hold creation time, time used, cost before
	''' discount, discount, reason for discount and MB cost. The array has seven slots and slot 6 is
	''' never set. No matching row, or an error, gives "-1" in slots 0 to 5, which callers test for.
	''' </summary>
	Public Function getPCUseCreationDateTime(ByVal str_ID) As Array
		Dim myOleDbDataAdapter As OleDbDataAdapter = Nothing
		Dim myDataTable As New DataTable
		Dim arrItemDetails As New Random
		Dim myArray(6) As String
		Try
            Dim sqlString As String = "Select AcctCreationTime,Timeusedup,CCost as costbeforediscount, ddiscount, Reasonfordiscount,MBCost from tblTempDebtors where ID = ?"
			MyOleDbConnection1.Open()
			myOleDbDataAdapter = New OleDbDataAdapter(sqlString, MyOleDbConnection1)
			AddTextParameter(myOleDbDataAdapter.SelectCommand, str_ID)
			Dim DS As New DataSet
			DS.Dispose()
			Dim numrows = myOleDbDataAdapter.Fill(DS)
			myOleDbDataAdapter.Dispose()
			myDataTable = DS.Tables(0)
			If numrows > 0 Then
                ' Format with an empty format string gives the creation time's default text form.
                myArray(0) = Format(myDataTable.Rows(0).Item(0), "")
				myArray(1) = myDataTable.Rows(0).Item(1)
                myArray(2) = myDataTable.Rows(0).Item(2)
                myArray(3) = myDataTable.Rows(0).Item(3)
                myArray(4) = myDataTable.Rows(0).Item(4)
                myArray(5) = myDataTable.Rows(0).Item(5)
				myOleDbDataAdapter.Dispose()
				MyOleDbConnection1.Close()
				Return myArray

			Else
				myArray(0) = "-1"' We need to handle error in calling function
                myArray(1) = "-1"
                myArray(2) = "-1"
                myArray(3) = "-1"
                myArray(4) = "-1"
                myArray(5) = "-1"
				myOleDbDataAdapter.Dispose()
				MyOleDbConnection1.Close()
				Return myArray
			End If
		Catch ex As Exception
			MsgBox(ex.Message & " 16", MsgBoxStyle.Critical, Nothing)
			myArray(0) = "-1"
            myArray(1) = "-1"
            myArray(2) = "-1"
            myArray(3) = "-1"
            myArray(4) = "-1"
            myArray(5) = "-1"
			If myOleDbDataAdapter IsNot Nothing Then myOleDbDataAdapter.Dispose()
			MyOleDbConnection1.Close()
			Return myArray
		End Try
	End Function


	''' <summary>
	''' "order by -ID" with top 1 takes the largest ID, e.g. 41 when the IDs run 1 to 41. An empty
	''' tblSales or an error gives 0.
	''' </summary>
	Public Function getHighestIDinTblSales() As Integer
		Dim myOleDbDataAdapter As OleDbDataAdapter = Nothing
		Dim myDataTable As New DataTable
		Dim arrItemDetails As New Random
		Try
			Dim sqlString As String = "Select top 1 ID from tblSales order by -ID"
			MyOleDbConnection1.Open()
			myOleDbDataAdapter = New OleDbDataAdapter(sqlString, MyOleDbConnection1)

			Dim DS As New DataSet
			DS.Dispose()
			Dim rowsaffected = myOleDbDataAdapter.Fill(DS)
			myOleDbDataAdapter.Dispose()
			myDataTable = DS.Tables(0)
			If rowsaffected > 0 Then
				Dim highestID As Integer = CInt(myDataTable.Rows(0).Item(0))
				myOleDbDataAdapter.Dispose()
				MyOleDbConnection1.Close()
				Return highestID
			Else
				myOleDbDataAdapter.Dispose()
				MyOleDbConnection1.Close()
				Return 0
			End If
		Catch ex As Exception
			MsgBox(ex.Message & " 17")
			If myOleDbDataAdapter IsNot Nothing Then myOleDbDataAdapter.Dispose()
			MyOleDbConnection1.Close()
			Return 0
		End Try
	End Function

	''' <summary>
	''' One row per account in tblTempDebtors, newest first, in table "XXX". Grouping by ID leaves
	''' one row per group, so each max() picks that row's own value while letting ungrouped columns
	''' be selected.
	''' </summary>
	Public Function getDSunpaidAccts() As DataSet
		Dim blnresult As Boolean = False
		Dim rowsaffected As Integer
		Dim myoledbcommand As New OleDbCommand()
		Dim myOleDbDataAdapter As OleDbDataAdapter
		Dim myDataSet As DataSet
		Dim myDataTable As New DataTable

		Try
            ' Access lets later columns reuse earlier aliases. Thus timeusedup 3725 gives hhours
            ' 1, mminutes Fix(125/60) = 2 and sseconds 5, shown as "01:02:05". CCCost adds the
            ' account's product lines (price times quantity less discount, 0 when it has none) to
            ' its CCost, and MMMegabytes is MMegabytes over 1,000,000 with one decimal.
            Dim mystring As String = "Select max(PPassword) as PPassword,max(PCName) as PCName, max(timeusedup) as newtime," & _
                                     "Fix(newtime / 3600) as hhours, Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds," & _
                                    " format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [TimeUsed], " & _
                                    "max(AcctCreationTime) as AcctCreationTime, max(customername), max(tblTempDebtors.employee) as employee,(val(select IIF(isnull(sum(tblTempDebtorSales.Price))=true,0,sum((tblTempDebtorSales.Price)* val(tblTempDebtorSales.Quantity)-val(tblTempDebtorSales.Discount))) from  tblTempDebtorSales where tblTempDebtors.ID=tblTempDebtorSales.rlnID)) + val(max(tblTempDebtors.CCost)) as CCCost," & _
                                    " format(max(MMegabytes)/1000000,'#0.0') as MMMegabytes, max(tblTempDebtors.ID) as ID,format(max(tblTempDebtors.MBCost),'#0.00')  as MBCostt,format(max(tblTempDebtors.MBCost+tblTempDebtors.CCost),'#0.00')  as TotalCost,format(max(tblTempDebtors.CCost),'#0.00')  as PCUseCost " & _
                                    " from tblTempDebtors group by tblTempDebtors.ID  order by -tblTempDebtors.id"

            MyOleDbConnection1.Open()

            myOleDbDataAdapter = New OleDbDataAdapter(mystring, MyOleDbConnection1)
            myDataSet = New DataSet()

            rowsaffected = myOleDbDataAdapter.Fill(myDataSet, "XXX")
            MyOleDbConnection1.Close()


            Return myDataSet
        Catch ex As Exception
            MsgBox(ex.Message)
            MyOleDbConnection1.Close()
            Return myDataSet
        End Try

    End Function

    ''' <summary>
    ''' Same rows as getDSunpaidAccts, limited to accounts on PC strPCName. Here CCCost also
    ''' subtracts the account's ddiscount, which the unfiltered query does not.
    ''' </summary>
    Public Function getDSunpaidAcctsPCSpecific(ByVal strPCName As String) As DataSet
        Dim blnresult As Boolean = False
        Dim rowsaffected As Integer
        Dim myoledbcommand As New OleDbCommand()
        Dim myOleDbDataAdapter As OleDbDataAdapter
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable

        Try
            Dim mystring As String = "Select max(PPassword) as PPassword,max(PCName) as PCName, max(timeusedup) as newtime," & _
                                    "Fix(newtime / 3600) as hhours, Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds," & _
                                    " format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [TimeUsed], " & _
                                    "max(AcctCreationTime) as AcctCreationTime, max(customername), max(tblTempDebtors.employee) as employee,val(select IIF(isnull(sum(tblTempDebtorSales.Price))=true,0,sum((tblTempDebtorSales.Price)* val(tblTempDebtorSales.Quantity)-val(tblTempDebtorSales.Discount))) from  tblTempDebtorSales where tblTempDebtors.ID=tblTempDebtorSales.rlnID) + val(max(tblTempDebtors.CCost)) - val(max(tblTempDebtors.ddiscount)) as CCCost," & _
                                    " format(max(MMegabytes)/1000000,'#0.0') as MMMegabytes, max(tblTempDebtors.ID) as ID,format(max(tblTempDebtors.MBCost),'#0.00')  as MBCostt,format(max(tblTempDebtors.MBCost+tblTempDebtors.CCost),'#0.00')  as TotalCost,format(max(tblTempDebtors.CCost),'#0.00')  as PCUseCost" & _
                                    " from tblTempDebtors where tblTempDebtors.PCName = ? group by tblTempDebtors.ID  order by -tblTempDebtors.id"
            MyOleDbConnection1.Open()

            myOleDbDataAdapter = New OleDbDataAdapter(mystring, MyOleDbConnection1)
            AddTextParameter(myOleDbDataAdapter.SelectCommand, strPCName)
            myDataSet = New DataSet()

            rowsaffected = myOleDbDataAdapter.Fill(myDataSet, "XXX")


            MyOleDbConnection1.Close()


            Return myDataSet
        Catch ex As Exception
            MsgBox(ex.Message)
            MyOleDbConnection1.Close()
            Return myDataSet
        End Try

    End Function

    ''' <summary>
    ''' Every line waiting in tblTempSalesImmidiate, with no shift or employee filter, newest first,
    ''' in table "XXX" for FrmOtherProducts' grid.
    ''' </summary>
    Public Function getDSOtherproductsImmidiate() As DataSet
        Dim blnresult As Boolean = False
        Dim rowsaffected As Integer
        Dim myoledbcommand As New OleDbCommand()
        Dim myOleDbDataAdapter As OleDbDataAdapter
        Dim myDataSet As DataSet
        Dim myDataTable As New DataTable

        Try
            ' Amount per line, e.g. price 12.50, Quantity 3, Discount 2 gives Round(37.50 - 2, 2)
            ' = 35.50; FrmOtherProducts posts and totals this value.
            Dim mystring As String = "Select productname, price, Quantity, Discount,Round(price*Quantity-Discount,2) as [Amount],Comment,ID,Category,taxPCNT from tblTempSalesImmidiate order by -id"
            MyOleDbConnection1.Open()

            myOleDbDataAdapter = New OleDbDataAdapter(mystring, MyOleDbConnection1)
            myDataSet = New DataSet()

            rowsaffected = myOleDbDataAdapter.Fill(myDataSet, "XXX")
            MyOleDbConnection1.Close()
            Return myDataSet

        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return myDataSet
        End Try

    End Function
    ''' <summary>
    ''' Deletes one waiting counter-sale line by ID; FrmOtherProducts passes the grid's hidden ID
    ''' column.
    ''' </summary>
    Public Function DeleteOtherProductlineImmidiate(ByVal str_ID As String) As Boolean
        Dim myoledbcommand As New OleDbCommand()
        Try
            Dim mystring As String = "Delete from tblTempSalesImmidiate where ID = ?"

            myoledbcommand.CommandText = mystring
            AddTextParameter(myoledbcommand, str_ID)

            MyOleDbConnection1.Open()
            myoledbcommand.Connection = MyOleDbConnection1

            myoledbcommand.ExecuteNonQuery()
            myoledbcommand.Dispose()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            myoledbcommand.Dispose()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 18", MsgBoxStyle.Critical, Nothing)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Adds one waiting counter-sale line. As in SaveproductlineDebtor, every value is bound as
    ''' text and the product name gets one space appended; the eight parameters must keep the order
    ''' of the column list.
    ''' </summary>
    Public Function SaveproductlineImmidiate(ByVal strproductname As String, ByVal strPrice As String, ByVal strQTY As String, _
        ByVal strDisc As String, ByVal strComment As String, ByVal str_ShiftID As String, ByVal str_employee As String, _
        ByVal strCategory As String) As Boolean
        Dim myoledbcommand As New OleDbCommand()
        Try
            Dim strValues As String = "?,?,?,?,?,?,?,?"
            Dim mystring As String = "Insert into tblTempSalesImmidiate(ProductName,Price,Quantity,Discount,Comment,ShiftID,Employee,category) VALUES (" & strValues & ")"
            myoledbcommand.CommandText = mystring
            AddTextParameter(myoledbcommand, strproductname & " ")
            AddTextParameter(myoledbcommand, strPrice)
            AddTextParameter(myoledbcommand, strQTY)
            AddTextParameter(myoledbcommand, strDisc)
            AddTextParameter(myoledbcommand, strComment)
            AddTextParameter(myoledbcommand, str_ShiftID)
            AddTextParameter(myoledbcommand, str_employee)
            AddTextParameter(myoledbcommand, strCategory)
            MyOleDbConnection1.Open()
            myoledbcommand.Connection = MyOleDbConnection1
            myoledbcommand.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            MsgBox(ex.Message & " 19", MsgBoxStyle.Critical, Nothing)
            Return False
        End Try
    End Function

	''' <summary>
	''' Empties tblTempSalesImmidiate of all lines; FrmOtherProducts calls it only after they were
	''' posted to tblSales.
	''' </summary>
	Public Function RefreshTempSalesImmidiate() As Boolean
		Dim myoledbcommand As New OleDbCommand()
		Try
			Dim mystring As String = "Delete * from tblTempSalesImmidiate"
			myoledbcommand.CommandText = mystring
			MyOleDbConnection1.Open()
			myoledbcommand.Connection = MyOleDbConnection1
			myoledbcommand.ExecuteNonQuery()
			MyOleDbConnection1.Close()
			Return True
		Catch ex As Exception
			MyOleDbConnection1.Close()
			MsgBox(ex.Message & " 20", MsgBoxStyle.Critical, Nothing)
			Return False
		End Try
	End Function
	''' <summary>
	''' Moves a post-pay account to another PC by setting PCName on the tblTempDebtors row with that
	''' ID.
	''' </summary>
	Public Function changePCNameintblTempDebtors(ByVal str_PCName As String, ByVal str_ID As String) As Boolean
		Dim myoledbcommand As New OleDbCommand()
		Try
			Dim mystring As String = "Update tblTempDebtors set PCName = ? where ID = ?"
			myoledbcommand.CommandText = mystring
			AddTextParameter(myoledbcommand, str_PCName)
			AddTextParameter(myoledbcommand, str_ID)
			MyOleDbConnection1.Open()
			myoledbcommand.Connection = MyOleDbConnection1
			myoledbcommand.ExecuteNonQuery()
			MyOleDbConnection1.Close()

			Return True
		Catch ex As Exception
			MyOleDbConnection1.Close()
			MsgBox(ex.Message & 21, MsgBoxStyle.Critical, Nothing)
			Return False
		End Try

	End Function
	''' <summary>
	''' Points the connection at database.mdb in the application's startup folder through the Jet
	''' 4.0 OLE DB provider. The connection is only configured here; each method opens it.
	''' </summary>
	Public Sub New()
		Try
			MyOleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Password=""""; User ID=Admin;Data Source=" _
	   & System.Windows.Forms.Application.StartupPath & "\database.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password=""YOUR_DATABASE_PASSWORD"";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=False"

		Catch appex As ApplicationException
			MsgBox(appex.Message)
		End Try
	End Sub
	''' <summary>
	''' Moves a prepaid session to strToPCName. False when tblTemp has no row with the password, or
	''' when the delete or insert fails and is rolled back.
	''' </summary>
	Public Function TransferRecordToHighestID(ByVal strPSWD As String, ByVal strToPCName As String) As Boolean
		' This function copies the tblTemp record pertaining to the 
		' passed password, deletes it , adds it with a new ID
		Dim rowsaffected As Integer
		Dim myDataTable As New DataTable
		Dim arrItemDetails As New Random

        ' Indexes used for the copy below: 1 logontime, 2 Addtime, 3 duration, 7 Employee.
        Dim sqlString As String = "Select ppassword,logontime,Addtime,duration,PCName,LoggedOff,ShiftID,Employee from tblTemp where ppassword = ?"
        MyOleDbConnection1.Open()
        Dim myOleDbDataAdapter As New OleDbDataAdapter(sqlString, MyOleDbConnection1)
        AddTextParameter(myOleDbDataAdapter.SelectCommand, strPSWD)
        Dim DS As New DataSet
        rowsaffected = myOleDbDataAdapter.Fill(DS, "YYY")
        myOleDbDataAdapter.Dispose()
        myDataTable = DS.Tables(0)
        ' The delete and the insert commit together, so a failing insert restores the deleted row
        ' on rollback.
        Dim myTransaction As OleDbTransaction = MyOleDbConnection1.BeginTransaction
        Dim myoledbcommand As New OleDbCommand()
        myoledbcommand.Transaction = myTransaction
        Try
            ' The delete removes every row with the password, while only the first row read is
            ' reinserted.
            If rowsaffected > 0 Then
                Dim myString As String
                myString = "Delete from tblTemp where ppassword = ?"

                myoledbcommand.CommandText = myString
                AddTextParameter(myoledbcommand, strPSWD)

                myoledbcommand.Connection = MyOleDbConnection1
                myoledbcommand.ExecuteNonQuery()

                ' LoggedOff is written as 0, and ShiftID takes the current int_ShiftID instead of
                ' the stored one.
                Dim myString2 As String = "?,?,?,?,?,?,0,?"
                Dim newmyString As String = "Insert into tblTemp (shiftID,ppassword,Addtime,PCName,employee,logontime,loggedoff,duration) VALUES (" & myString2 & ")"

                myoledbcommand.CommandText = newmyString
                ' The delete's password parameter must go, or it would fill the first placeholder
                ' of the insert.
                myoledbcommand.Parameters.Clear()
                ' Added in the column order shiftID, ppassword, Addtime, PCName, employee,
                ' logontime, duration; LoggedOff has no placeholder.
                myoledbcommand.Parameters.AddWithValue("?", ModuleConn.int_ShiftID)
                AddTextParameter(myoledbcommand, strPSWD)
                myoledbcommand.Parameters.AddWithValue("?", myDataTable.Rows(0).Item(2))
                AddTextParameter(myoledbcommand, strToPCName)
                myoledbcommand.Parameters.AddWithValue("?", myDataTable.Rows(0).Item(7))
                myoledbcommand.Parameters.AddWithValue("?", myDataTable.Rows(0).Item(1))
                myoledbcommand.Parameters.AddWithValue("?", myDataTable.Rows(0).Item(3))
                myoledbcommand.Connection = MyOleDbConnection1
                myoledbcommand.ExecuteNonQuery()
                myTransaction.Commit()
                myOleDbDataAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return (True)
            Else
                ' Nothing was changed yet, so the rollback only ends the transaction before the
                ' connection closes.
                myTransaction.Rollback()
                MyOleDbConnection1.Close()
                Return (False)
            End If
        Catch
            myTransaction.Rollback()
            myOleDbDataAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return False
        End Try
	End Function

	''' <summary>
	''' True when tblTemp has no row for strPSWD, when its first row's password and PC name both
	''' match ignoring case, or when the lookup throws. It is False only for a password held on
	''' another PC, e.g. a row on "PC3" checked with "pc3" gives True, and with "PC4" gives False.
	''' </summary>
	Public Function checkifPSWDandPCNameCoexistPrepaid(ByVal strPSWD As String, ByVal str_PCName As String) As Boolean
		Dim myOleDbDataAdapter As OleDbDataAdapter = Nothing
		Try
			Dim myDataTable As New DataTable
			Dim sqlstring As String = "Select ppassword,PCName from tblTemp where ppassword= ?"

			MyOleDbConnection1.Open()
			myOleDbDataAdapter = New OleDbDataAdapter(sqlstring, MyOleDbConnection1)
			AddTextParameter(myOleDbDataAdapter.SelectCommand, strPSWD)
			Dim DS As New DataSet
			DS.Dispose()
			Dim numrows = myOleDbDataAdapter.Fill(DS)
			myOleDbDataAdapter.Dispose()
			myDataTable = DS.Tables(0)

			If numrows > 0 Then
				If UCase(myDataTable.Rows(0).Item(0)) = UCase(strPSWD) And UCase(myDataTable.Rows(0).Item(1)) = UCase(str_PCName) Then
					MyOleDbConnection1.Close()
					Return True
				Else
					MyOleDbConnection1.Close()
					Return False
				End If
			Else
				myOleDbDataAdapter.Dispose()
				MyOleDbConnection1.Close()
				Return True
			End If
		Catch ex As Exception
			If myOleDbDataAdapter IsNot Nothing Then myOleDbDataAdapter.Dispose()
			MyOleDbConnection1.Close()
			Return True
		End Try

	End Function
End Class
