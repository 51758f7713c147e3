' Reads and writes the single pricing row (ID 1) of tblPostpaypricestructure, marks PCs as
' laptops, and keeps per-password usage totals in tblTempDebtors. Each save method writes one
' option's columns and sets intStructureChoice: 2 for option A, 3 for option B and 1 for option C.
' It then copies that value into str_Pricestructuretype, so the laptop upload methods can price
' time without reading the row again. Every method opens MyOleDbConnection1, runs one statement
' and closes the connection on success and in Catch, so calls must run one at a time. Failures
' come back as sentinel values (False, "0", "-1", -1) rather than as exceptions.
Imports System.Data.OleDb

Partial Public Class clsMDBConn

    'method to save the options
    ''' <summary>
    ''' Saves option A pricing into the single settings row (ID 1). Null arguments are stored as
    ''' empty strings.
    ''' </summary>
    Public Function saveoptionA(ByVal dbl_OptAmin As String, ByVal dbl_OptAfirstCost As String, ByVal dbl_OptAfixedblockcost As String, ByVal dbl_OptADiscountSeconds As String, ByVal dbl_txtoptAfixedblockmin As String) As Boolean

        Dim MyCommand As New OleDbCommand
        Dim strsql As String
        Try
            ' OleDb binds "?" placeholders by position, not by name, so the parameters added below
            ' must follow the column order in this SET clause exactly.
            strsql = "Update tblPostpaypricestructure set txtOptAfirstCost = ?, txtOptAmin = ?, txtOptADiscountSeconds = ?, txtOptAfixedblockCost = ?, txtoptAfixedblockmin = ?,intStructureChoice=2 where ID = 1"
            MyCommand.CommandText = strsql
            ' The If(x, "") form turns a Nothing argument into an empty string, because a null
            ' value would leave the positional parameter without a usable value.
            MyCommand.Parameters.AddWithValue("?", If(dbl_OptAfirstCost, ""))
            MyCommand.Parameters.AddWithValue("?", If(dbl_OptAmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(dbl_OptADiscountSeconds, ""))
            MyCommand.Parameters.AddWithValue("?", If(dbl_OptAfixedblockcost, ""))
            MyCommand.Parameters.AddWithValue("?", If(dbl_txtoptAfixedblockmin, ""))
            ' The connection is opened only after the command is fully built, so a failure while
            ' building it never leaves the shared connection open.
            MyOleDbConnection1.Open()
            MyCommand.Connection = MyOleDbConnection1
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            ' This keeps the in-memory structure type equal to the intStructureChoice just
            ' written, which the upload methods read when they decide whether to charge.
            str_Pricestructuretype = "2"
            Return True
        Catch ex As Exception
            ' This is the only save method that shows the error to the user; saveoptionB and
            ' saveoptionC fail silently with False.
            MsgBox(ex.Message)

            MyCommand.Dispose()
            MyOleDbConnection1.Close()


            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns option A's five stored values in the same order that saveoptionA binds them: first
    ''' cost, first minutes, discount seconds, fixed block cost, fixed block minutes.
    ''' </summary>
    Public Function getOptionApriceStructure() As Array
        Dim int_Count As Integer
        ' The array has seven slots, but only indexes 0 to 4 are ever filled. When no row matches,
        ' all slots stay Nothing.
        Dim str_OptionA(6) As String
        Dim MyAdapter As OleDbDataAdapter
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            Dim strsql As String = "Select txtOptAfirstCost, txtOptAmin,txtOptADiscountSeconds ,txtOptAfixedblockCost, txtoptAfixedblockmin from  tblPostpaypricestructure where ID = 1"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyDataSet = New DataSet
            ' Fill returns the number of rows loaded. Because of the ID = 1 filter this is 0 or 1.
            int_Count = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            If int_Count > 0 Then
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                ' CStr throws on a DBNull column, so one empty column sends the whole call to the
                ' Catch block, which returns all zeros instead of partial data.
                str_OptionA(0) = CStr(MyTable.Rows(0)(0))
                str_OptionA(1) = CStr(MyTable.Rows(0)(1))
                str_OptionA(2) = CStr(MyTable.Rows(0)(2))
                str_OptionA(3) = CStr(MyTable.Rows(0)(3))
                str_OptionA(4) = CStr(MyTable.Rows(0)(4))
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return str_OptionA
        Catch ex As Exception
            MyOleDbConnection1.Close()
            ' On any failure, indexes 0 to 4 are set to "0", so callers get numeric-looking
            ' strings rather than Nothing.
            str_OptionA(0) = "0"
            str_OptionA(1) = "0"
            str_OptionA(2) = "0"
            str_OptionA(3) = "0"
            str_OptionA(4) = "0"
            Return str_OptionA
        End Try
    End Function
    ''' <summary>
    ''' Takes the six block rates, the six block minute limits, the fixed block cost and minutes,
    ''' and the seconds discount, in the order they are bound below.
    ''' </summary>
    Public Function saveoptionB(ByVal str_OptB1stblock As String, ByVal str_OptB2ndBlock As String, ByVal str_OptB3rdBlock As String, ByVal str_OptB4thblock As String, ByVal str_OptB5thblock As String, ByVal str_OptB6thblock As String, ByVal str_OptB1stmin As String, ByVal str_OptB2ndmin As String, ByVal str_OptB3rdmin As String, ByVal str_OptB4thmin As String, ByVal str_OptB5thmin As String, ByVal str_OptB6thmin As String, ByVal str_OptBfixedblockCost As String, ByVal str_optBfixedblockmin As String, ByVal str_OptBsecondsdiscount As String) As Boolean
        Dim MyCommand As New OleDbCommand
        Dim strsql As String
        Try
            ' Fifteen placeholders are bound by position, so the AddWithValue calls below must
            ' keep this column order. The same statement also selects structure 3.
            strsql = "Update tblPostpaypricestructure set txtOptB1stblock = ?, txtOptB2ndBlock = ?, txtOptB3rdBlock = ?, txtOptB4thblock = ?, txtOptB5thblock = ?, txtOptB6thblock = ?, txtOptB1stmin = ?, txtOptB2ndmin = ?, txtOptB3rdmin = ?, txtOptB4thmin = ?, txtOptB5thmin = ?, txtOptB6thmin = ?, txtOptBfixedblockCost = ?, txtoptBfixedblockmin = ?, txtOptBsecondsdiscount = ?,intStructureChoice=3 where ID = 1"
            MyCommand.CommandText = strsql
            MyCommand.Parameters.AddWithValue("?", If(str_OptB1stblock, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB2ndBlock, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB3rdBlock, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB4thblock, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB5thblock, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB6thblock, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB1stmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB2ndmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB3rdmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB4thmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB5thmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptB6thmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptBfixedblockCost, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_optBfixedblockmin, ""))
            MyCommand.Parameters.AddWithValue("?", If(str_OptBsecondsdiscount, ""))
            MyOleDbConnection1.Open()
            MyCommand.Connection = MyOleDbConnection1
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            ' The value "3" is set only after ExecuteNonQuery succeeds, so a failed save leaves
            ' the cached structure type unchanged.
            str_Pricestructuretype = "3"
            Return True
        Catch ex As Exception
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Option C has no parameters of its own. It only sets the structure choice to 1, and the
    ''' stored A and B values stay as they are.
    ''' </summary>
    Public Function saveoptionC() As Boolean
        Dim MyCommand As New OleDbCommand
        Try
            Dim strsql As String = "Update tblPostpaypricestructure set intStructureChoice=1 where ID = 1"
            MyCommand.CommandText = strsql
            MyOleDbConnection1.Open()
            MyCommand.Connection = MyOleDbConnection1
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            ' The upload methods treat structure "1" as free time and charge a cost of 0.
            str_Pricestructuretype = "1"
            Return True
        Catch ex As Exception
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns option B's fifteen stored values in saveoptionB's parameter order. Indexes 0 to 5
    ''' are block rates, 6 to 11 are block minutes, 12 and 13 are the fixed block cost and minutes,
    ''' and 14 is the seconds discount.
    ''' </summary>
    Public Function getOptionBpriceStructure() As Array
        Dim int_Count As Integer
        ' The array has seventeen slots, and only 0 to 14 are filled. It stays all Nothing when
        ' row ID 1 is missing.
        Dim str_OptionB(16) As String
        Dim MyAdapter As OleDbDataAdapter
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            Dim strsql As String = "Select txtOptB1stblock, txtOptB2ndBlock, txtOptB3rdBlock, txtOptB4thblock, txtOptB5thblock, txtOptB6thblock, txtOptB1stmin, txtOptB2ndmin, txtOptB3rdmin, txtOptB4thmin, txtOptB5thmin, txtOptB6thmin, txtOptBfixedblockCost, txtoptBfixedblockmin , txtOptBsecondsdiscount from tblPostpaypricestructure where ID = 1"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyDataSet = New DataSet
            int_Count = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            ' Any DBNull among the fifteen columns makes CStr throw, and the Catch block then
            ' returns fifteen "0" values.
            If int_Count > 0 Then
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                str_OptionB(0) = CStr(MyTable.Rows(0)(0))
                str_OptionB(1) = CStr(MyTable.Rows(0)(1))
                str_OptionB(2) = CStr(MyTable.Rows(0)(2))
                str_OptionB(3) = CStr(MyTable.Rows(0)(3))
                str_OptionB(4) = CStr(MyTable.Rows(0)(4))
                str_OptionB(5) = CStr(MyTable.Rows(0)(5))
                str_OptionB(6) = CStr(MyTable.Rows(0)(6))
                str_OptionB(7) = CStr(MyTable.Rows(0)(7))
                str_OptionB(8) = CStr(MyTable.Rows(0)(8))
                str_OptionB(9) = CStr(MyTable.Rows(0)(9))
                str_OptionB(10) = CStr(MyTable.Rows(0)(10))
                str_OptionB(11) = CStr(MyTable.Rows(0)(11))
                str_OptionB(12) = CStr(MyTable.Rows(0)(12))
                str_OptionB(13) = CStr(MyTable.Rows(0)(13))
                str_OptionB(14) = CStr(MyTable.Rows(0)(14))
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return str_OptionB
        Catch ex As Exception
            MyOleDbConnection1.Close()
            ' The fallback mirrors getOptionApriceStructure: every filled index becomes "0", and
            ' indexes 15 and 16 stay Nothing.
            str_OptionB(0) = "0"
            str_OptionB(1) = "0"
            str_OptionB(2) = "0"
            str_OptionB(3) = "0"
            str_OptionB(4) = "0"
            str_OptionB(5) = "0"
            str_OptionB(6) = "0"
            str_OptionB(7) = "0"
            str_OptionB(8) = "0"
            str_OptionB(9) = "0"
            str_OptionB(10) = "0"
            str_OptionB(11) = "0"
            str_OptionB(12) = "0"
            str_OptionB(13) = "0"
            str_OptionB(14) = "0"
            Return str_OptionB
        End Try
    End Function
    ''' <summary>
    ''' Returns intStructureChoice as text ("1", "2" or "3" as written by the save methods), or "-1"
    ''' when the row is missing or the read fails.
    ''' </summary>
    Public Function getPriceStructureType() As String
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim str_Type As String
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            Dim strsql As String = "Select intStructureChoice from tblPostpaypricestructure where ID = 1"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            ' The value is read before the adapter is disposed and the connection closed, though
            ' the DataSet copy would still be readable afterwards.
            If int_Count > 0 Then
                str_Type = CStr(MyTable.Rows(0)(0))
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return str_Type
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            ' "-1" cannot be mistaken for a real structure type, because the save methods only
            ' ever write 1, 2 or 3.
            Return "-1"
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' The argument is matched against the arraypos column, so callers pass the button's array
    ''' position text, not a PC name.
    ''' </summary>
    Public Function checkifboxisaLaptop(ByVal str_buttonname As String) As Boolean
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            ' When several rows share an arraypos, only the first row returned decides the answer.
            Dim strsql As String = "Select UseasLaptop from tblPCS where arraypos  = ?"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_buttonname, ""))
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            If int_Count > 0 Then
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                ' A DBNull UseasLaptop makes CBool throw, so that case ends in the Catch block and
                ' also returns False.
                Return CBool(MyTable.Rows(0)(0))
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return False
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the net total owed for one relation ID as text, or "0" when it has no rows or the
    ''' query fails.
    ''' </summary>
    Public Function getSumcostFromtblTempDebtorSales(ByVal str_ReltnID As String) As String
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim str_Sum As String
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            ' Each row adds price times quantity minus that row's discount. For example, rows (2,
            ' 3, 1) and (4, 1, 0) give 5 + 4 = 9. GROUP BY makes an unknown rlnID return no rows
            ' instead of one NULL row.
            Dim strsql As String = "Select sum(price * Quantity - discount) from tblTempDebtorSales where rlnID = ? group by rlnID"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_ReltnID, ""))
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            ' With the single-ID filter and grouping, at most one row comes back, so Rows(0) is
            ' the whole sum.
            If int_Count > 0 Then
                str_Sum = CStr(MyTable.Rows(0)(0))
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return str_Sum
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            ' This path is reached when no rows match, so callers get "0" for an empty relation,
            ' the same as on error.
            Return "0"
        Catch ex As Exception
            MsgBox(ex.Message)
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Looks up a temporary debtor by password and returns the first matching ID as text, or "0"
    ''' when none matches or the read fails.
    ''' </summary>
    Public Function getIDFromtblTempDebtors(ByVal str_PSWD As String) As String
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim str_ID As String
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            ' Several debtors with the same PPassword would all match, and only the first returned
            ' row's ID is used.
            Dim strsql As String = "Select ID from tblTempDebtors where PPassword = ?"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_PSWD, ""))
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            If int_Count > 0 Then
                str_ID = CStr(MyTable.Rows(0)(0))
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return str_ID
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "0"
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Stores the debtor password in LaptopPSWD on the PC with the given arraypos.
    ''' getNumberofLaptopsthatarebusy counts a laptop as busy while this value is not -1.
    ''' </summary>
    Public Function InsertLaptopIDinTblPCs(ByVal strPSWD As String, ByVal strArrayPos As String) As Boolean
        Dim MyCommand As New OleDbCommand
        Dim strsql As String
        Try
            ' The parameters are bound in the order password, then arraypos, which matches the
            ' order of the placeholders.
            strsql = "Update tblPCs set LaptopPSWD = ? where arraypos = ?"
            MyCommand.CommandText = strsql
            MyCommand.Parameters.AddWithValue("?", If(strPSWD, ""))
            MyCommand.Parameters.AddWithValue("?", If(strArrayPos, ""))
            MyOleDbConnection1.Open()
            MyCommand.Connection = MyOleDbConnection1
            MyCommand.ExecuteNonQuery()
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MyCommand.Dispose()
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the accumulated Timeusedup for a password, or 0 when there is no row or the read
    ''' fails.
    ''' </summary>
    Public Function getTimeusedfromtempDebtorsknowingPSWD(ByVal str_PSWD As String) As Integer
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim int_Timeused As Integer
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            ' Only the first row is read, so one password is expected to map to one tblTempDebtors
            ' row.
            Dim strsql As String = "Select Timeusedup from tblTempDebtors where PPassword = ?"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_PSWD, ""))
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            If int_Count > 0 Then
                MyAdapter.Dispose()
                int_Timeused = CInt(MyTable.Rows(0)(0))
                MyOleDbConnection1.Close()
                Return int_Timeused
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return 0
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Adds a time increment to a logged-on laptop session, prices the new running total, and
    ''' overwrites the cost, megabytes and page counts with the values passed in.
    ''' </summary>
    Public Function UploadLaptopDeltaTimeInTempDebtors(ByVal Deltatime As Integer, ByVal strPCName As String, ByVal strPSWD As String, ByVal dblBytes As Double, ByVal int_Colourpages As Integer, ByVal int_BWpages As Integer, ByVal int_Lptoptimecorrection As Integer) As Boolean
        Dim dbl_Cost As Double
        Dim int_Timeused As Integer
        Dim objGeneral As ClsGeneral
        Dim MyCommand As New OleDbCommand
        objGeneral = New ClsGeneral
        Dim strsql As String
        Try
            Dim objConn As New clsMDBConn
            ' The previous total comes from a separate clsMDBConn instance and is fetched before
            ' this method opens its own connection. A lookup failure gives 0, so the price is then
            ' based on Deltatime alone.
            int_Timeused = objConn.getTimeusedfromtempDebtorsknowingPSWD(strPSWD)
            ' Structures "2" (option A) and "3" (option B) are both priced by getOptionACost,
            ' which receives the type as its first argument. Only "1" skips pricing.
            If str_Pricestructuretype <> "1" Then
                ' The new total is divided by 60 before pricing. For example, Deltatime 30 plus a
                ' stored 150 gives 180 / 60 = 3.0, since VB's / operator always yields a Double.
                ' The rate arguments are class-level values held outside this method.
                dbl_Cost = CDbl(objGeneral.getOptionACost(str_Pricestructuretype, (Deltatime + int_Timeused) / 60, dbl_firstMin, dbl_firstCost, dbl_fixedratecost, dbl_fixedratemin, dbldiscountSec, gdbl_r1A, gdbl_r1B, gdbl_r2A, gdbl_r2B, gdbl_r3A, gdbl_r3B, gdbl_r4A, gdbl_r4B, gdbl_r5A, gdbl_r5B, gdbl_r6A, gdbl_r6B, g_optBFixedCost, g_optBfixedMin, g_optBDiscountSeconds))
            Else
                dbl_Cost = 0
            End If
            ' Timeusedup and Lptoptimecorctn are increased in SQL, while CCost, MMegabytes and
            ' both page counts are replaced. Only rows still logged on (loggedOff=0) for this
            ' password and PC name are changed.
            strsql = "Update tblTempDebtors set Timeusedup = Timeusedup + ?, Lptoptimecorctn = Lptoptimecorctn + ?,  CCost = ?, MMegabytes = ?, Colourpages = ?, Blackwhitepges = ? where ppassword = ? and loggedOff=0 and PCName = ?"
            MyCommand.CommandText = strsql
            ' Numeric values are passed as strings, and the database converts them to the column
            ' types. The eight parameters follow the placeholder order in the statement.
            MyCommand.Parameters.AddWithValue("?", CStr(Deltatime))
            MyCommand.Parameters.AddWithValue("?", CStr(int_Lptoptimecorrection))
            MyCommand.Parameters.AddWithValue("?", CStr(dbl_Cost))
            MyCommand.Parameters.AddWithValue("?", CStr(dblBytes))
            MyCommand.Parameters.AddWithValue("?", CStr(int_Colourpages))
            MyCommand.Parameters.AddWithValue("?", CStr(int_BWpages))
            MyCommand.Parameters.AddWithValue("?", If(strPSWD, ""))
            MyCommand.Parameters.AddWithValue("?", If(strPCName, ""))
            MyOleDbConnection1.Open()
            MyCommand.Connection = MyOleDbConnection1
            MyCommand.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs exactly the same lookup, pricing and update steps as UploadLaptopDeltaTimeInTempDebtors
    ''' with the same arguments, so a change made to one of them also has to be made here.
    ''' </summary>
    Public Function UploadLaptopDeltaTimeInTempDebtorsB(ByVal Deltatime As Integer, ByVal strPCName As String, ByVal strPSWD As String, ByVal dblBytes As Double, ByVal int_Colourpages As Integer, ByVal int_BWpages As Integer, ByVal int_Lptoptimecorrection As Integer) As Boolean
        Dim dbl_Cost As Double
        Dim int_Timeused As Integer
        Dim objGeneral As ClsGeneral
        Dim MyCommand As New OleDbCommand
        objGeneral = New ClsGeneral
        Dim strsql As String
        Try
            Dim objConn As New clsMDBConn
            int_Timeused = objConn.getTimeusedfromtempDebtorsknowingPSWD(strPSWD)
            If str_Pricestructuretype <> "1" Then
                dbl_Cost = CDbl(objGeneral.getOptionACost(str_Pricestructuretype, (Deltatime + int_Timeused) / 60, dbl_firstMin, dbl_firstCost, dbl_fixedratecost, dbl_fixedratemin, dbldiscountSec, gdbl_r1A, gdbl_r1B, gdbl_r2A, gdbl_r2B, gdbl_r3A, gdbl_r3B, gdbl_r4A, gdbl_r4B, gdbl_r5A, gdbl_r5B, gdbl_r6A, gdbl_r6B, g_optBFixedCost, g_optBfixedMin, g_optBDiscountSeconds))
            Else
                dbl_Cost = 0
            End If
            strsql = "Update tblTempDebtors set Timeusedup = Timeusedup + ?, Lptoptimecorctn = Lptoptimecorctn + ?,  CCost = ?, MMegabytes = ?, Colourpages = ?, Blackwhitepges = ? where ppassword = ? and loggedOff=0 and PCName = ?"
            MyCommand.CommandText = strsql
            MyCommand.Parameters.AddWithValue("?", CStr(Deltatime))
            MyCommand.Parameters.AddWithValue("?", CStr(int_Lptoptimecorrection))
            MyCommand.Parameters.AddWithValue("?", CStr(dbl_Cost))
            MyCommand.Parameters.AddWithValue("?", CStr(dblBytes))
            MyCommand.Parameters.AddWithValue("?", CStr(int_Colourpages))
            MyCommand.Parameters.AddWithValue("?", CStr(int_BWpages))
            MyCommand.Parameters.AddWithValue("?", If(strPSWD, ""))
            MyCommand.Parameters.AddWithValue("?", If(strPCName, ""))
            MyOleDbConnection1.Open()
            MyCommand.Connection = MyOleDbConnection1
            MyCommand.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the LaptopPSWD recorded for a PC name as an Integer, or -1 when no PC matches or the
    ''' read fails.
    ''' </summary>
    Public Function getLaptopPSWDfromtblPCS(ByVal str_PCName As String) As Integer
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim int_PSWD As Integer
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            Dim strsql As String = "Select LaptopPSWD from tblPCS where PCName = ?"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_PCName, ""))
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            If int_Count > 0 Then
                MyAdapter.Dispose()
                ' CInt throws on a non-numeric or DBNull LaptopPSWD, so such values come back as
                ' -1, the same value as "no PC found".
                int_PSWD = CInt(MyTable.Rows(0)(0))
                MyOleDbConnection1.Close()
                Return int_PSWD
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return -1
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns "net,cost" for a password, where net is Timeusedup minus Lptoptimecorctn, or "-1"
    ''' when nothing matches or the read fails.
    ''' </summary>
    Public Function getLaptoptimeusedfromtbltempdebtors(ByVal str_PSWD As String) As String
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim str_Timeused As String
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            ' The net time never goes below zero. For example, 500 and 120 give 380, while 100 and
            ' 120 give 0.
            Dim strsql As String = "Select iif(Timeusedup < Lptoptimecorctn,0, Timeusedup-Lptoptimecorctn) as nettimeused,CCost from tblTempDebtors where PPassword = ?"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyAdapter.SelectCommand.Parameters.AddWithValue("?", If(str_PSWD, ""))
            MyDataSet = New DataSet
            Dim int_Count As Integer = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            If int_Count > 0 Then
                MyAdapter.Dispose()
                ' The two columns are joined with a comma, so callers must split on "," to
                ' separate the time from the cost.
                str_Timeused = CStr(MyTable.Rows(0)(0) & "," & MyTable.Rows(0)(1))
                MyOleDbConnection1.Close()
                Return str_Timeused
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "-1"
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return "-1"
        End Try
    End Function
    ''' <summary>
    ''' Counts the active PCs marked as laptops that currently hold a password. It returns -1 only
    ''' when the query fails.
    ''' </summary>
    Public Function getNumberofLaptopsthatarebusy() As Integer
        Dim MyAdapter As OleDbDataAdapter = Nothing
        Dim int_Count As Integer
        Dim MyDataSet As DataSet
        Dim MyTable As New DataTable
        Try
            ' A laptop is busy when LaptopPSWD is anything other than -1, the value
            ' getLaptopPSWDfromtblPCS also uses for "none".
            Dim strsql As String = "Select count(PCName) from tblPcs where LaptopPSWD <> -1 and UseasLaptop = True and  AActive = True"
            MyOleDbConnection1.Open()
            MyAdapter = New OleDbDataAdapter(strsql, MyOleDbConnection1)
            MyDataSet = New DataSet
            int_Count = MyAdapter.Fill(MyDataSet)
            MyTable = MyDataSet.Tables(0)
            ' An aggregate COUNT always returns one row, so int_Count is 1 here and the actual
            ' count is read from the cell, which is 0 when no laptop is busy.
            If int_Count > 0 Then
                MyAdapter.Dispose()
                MyOleDbConnection1.Close()
                Return CInt(MyTable.Rows(0)(0))
            End If
            MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return -1
        Catch ex As Exception
            If MyAdapter IsNot Nothing Then MyAdapter.Dispose()
            MyOleDbConnection1.Close()
            Return -1
        End Try
    End Function

End Class
