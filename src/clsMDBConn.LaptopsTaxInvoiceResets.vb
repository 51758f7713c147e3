' Data-access methods of clsMDBConn run against an Access-style database through OleDb and the
' shared MyOleDbConnection1. They cover laptop busy state, session discounts and totals, the
' end-of-shift session list, tax invoice and print-slip settings, download overage pricing, and
' contract resets and top-ups. Each method opens the shared connection, runs its commands and
' closes it on its exit paths, so calls must not overlap: opening an already open OleDbConnection
' throws. Failures mostly come back as return values ("0,-1,-1,-1", 0, -1, False), sometimes after
' a message box. Changes that span several statements run inside one OleDbTransaction.
Imports System.Data.OleDb
Imports System.Object

Partial Public Class clsMDBConn


#Region "Private SUbs"

    ''' <summary>
    ''' Returns a 22-slot string array with one comma-joined entry per busy laptop; slots that are
    ''' not filled stay Nothing.
    ''' </summary>
    Public Function getAllLaptopsthatarebusy() As Array
        Dim objclsMDBConn As New clsMDBConn()
        Dim arrPasswords(0 To 21) As String
        Dim n_Laptops, i As Integer
        Try
            ' The count comes from getNumberofLaptopsthatarebusy on a fresh instance and drives
            ' both the early exit and the loop below, not the row count of this query.
            n_Laptops = objclsMDBConn.getNumberofLaptopsthatarebusy()
            If n_Laptops <= 0 Then
                ' Only two fields are used here, unlike the four-field entries below, so callers
                ' can tell "no busy laptops" from a failed lookup.
                arrPasswords(0) = "0,0"
                Return arrPasswords
            End If

            Dim rrStaff As New OleDb.OleDbCommand
            Dim dasStaff As OleDbDataAdapter
            Dim dstStaff As DataSet
            Dim dtblStaff As New DataTable()
            Dim intFormCount As Integer

            ' A laptop counts as busy when its LaptopPSWD is anything but -1 and it is flagged
            ' both as laptop and active.
            Dim QRYStaff As String = "Select LaptopPSWD,PCName,arraypos from  tblPcs where LaptopPSWD <> -1 and UseasLaptop = True and  AActive = True"
            MyOleDbConnection1.Open()
            dasStaff = New OleDbDataAdapter(QRYStaff, MyOleDbConnection1)
            dstStaff = New System.Data.DataSet
            intFormCount = dasStaff.Fill(dstStaff)
            dtblStaff = dstStaff.Tables(0)
            If intFormCount > 0 Then
                dasStaff.Dispose()
                MyOleDbConnection1.Close()
                ' Each entry is "count,password,PCName,arraypos"; for example, with 2 busy
                ' laptops, row ("abc","PC1",3) gives "2,abc,PC1,3". If the count exceeds the
                ' returned rows or 22 slots, the index error is caught and the failure marker is
                ' returned.
                For i = 0 To (n_Laptops - 1)
                    arrPasswords(i) = CStr(n_Laptops) & "," & CStr(dtblStaff.Rows(i).Item(0)) & "," & CStr(dtblStaff.Rows(i).Item(1)) & "," & CStr(dtblStaff.Rows(i).Item(2))
                Next

                Return arrPasswords
            Else

                dasStaff.Dispose()
                MyOleDbConnection1.Close()
                ' The leading 0 and three -1 fields mirror the normal four-field layout.
                arrPasswords(0) = "0,-1,-1,-1"
                Return arrPasswords

            End If
        Catch ex As Exception
            MyOleDbConnection1.Close()
            arrPasswords(0) = "0,-1,-1,-1"
            Return arrPasswords

        End Try
    End Function


    ''' <summary>
    ''' Same layout as getAllLaptopsthatarebusy but limited to the laptop holding str_PSWD; only
    ''' slot 0 is filled, with a leading count of 1.
    ''' </summary>
    Public Function get1LaptopthatIsBusy(ByVal str_PSWD As String) As Array
        Dim objclsMDBConn As New clsMDBConn()
        Dim arrPasswords(0 To 21) As String
        Dim n_Laptops, i As Integer
        Try
            ' When no laptop at all is busy, this returns "0,0" without running the password
            ' query.
            n_Laptops = objclsMDBConn.getNumberofLaptopsthatarebusy()
            If n_Laptops <= 0 Then
                arrPasswords(0) = "0,0"
                Return arrPasswords
            End If

            Dim rrStaff As New OleDb.OleDbCommand
            Dim dasStaff As OleDbDataAdapter
            Dim dstStaff As DataSet
            Dim dtblStaff As New DataTable()
            Dim intFormCount As Integer

            ' OleDb binds "?" placeholders by position, so the single parameter added below fills
            ' this one marker.
            Dim QRYStaff As String = "Select LaptopPSWD,PCName,arraypos from  tblPcs where LaptopPSWD = ? and UseasLaptop = True and  AActive = True"
            MyOleDbConnection1.Open()
            dasStaff = New OleDbDataAdapter(QRYStaff, MyOleDbConnection1)
            dasStaff.SelectCommand.Parameters.AddWithValue("?", If(str_PSWD, ""))
            dstStaff = New System.Data.DataSet
            intFormCount = dasStaff.Fill(dstStaff)
            dtblStaff = dstStaff.Tables(0)
            If intFormCount > 0 Then
                dasStaff.Dispose()
                MyOleDbConnection1.Close()
                For i = 0 To 0
                    ' The loop runs once and reads only the first matching row, even if several
                    ' laptops share the password.
                    arrPasswords(i) = CStr(1) & "," & CStr(dtblStaff.Rows(i).Item(0)) & "," & CStr(dtblStaff.Rows(i).Item(1)) & "," & CStr(dtblStaff.Rows(i).Item(2))
                Next

                Return arrPasswords
            Else

                dasStaff.Dispose()
                MyOleDbConnection1.Close()
                arrPasswords(0) = "0,-1,-1,-1"
                Return arrPasswords

            End If
        Catch ex As Exception
            MyOleDbConnection1.Close()
            arrPasswords(0) = "0,-1,-1,-1"
            Return arrPasswords

        End Try
    End Function


    ''' <summary>
    ''' Sets Busy and replaces the laptop password, but only on the row whose PCName and current
    ''' password both match, so a stale str_PSWDReal updates nothing.
    ''' </summary>
    Public Function MakeLaptopFree(ByVal strPCName As String, ByVal int_TrueFalse As Integer, ByVal str_PSWD As String, ByVal str_PSWDReal As String) As Boolean
        Dim rr As New OleDb.OleDbCommand
        Try

            ' Busy is written as quoted text from int_TrueFalse, while the three "?" markers are
            ' bound in order: new password, PC name, old password.
            Dim qry As String = "Update tblPCs set Busy = '" & int_TrueFalse & "', LaptopPSWD = ? where PCName = ? and LaptopPSWD = ?"
            rr.CommandText = qry
            rr.Parameters.AddWithValue("?", If(str_PSWD, ""))
            rr.Parameters.AddWithValue("?", If(strPCName, ""))
            rr.Parameters.AddWithValue("?", If(str_PSWDReal, ""))
            MyOleDbConnection1.Open()
            rr.Connection = MyOleDbConnection1
            ' The affected-row count is not checked, so True means the statement ran, not that a
            ' row changed.
            rr.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            MyOleDbConnection1.Close()
            Return False
        End Try
    End Function


#End Region


    ''' <summary>
    ''' Stores a discount amount and reason on every temporary debtor row with the given password;
    ''' True is returned even when no row matched.
    ''' </summary>
    Public Function savePCUseDiscount(ByVal str_Discount As String, ByVal str_Reasonfordiscount As String, ByVal str_PSWD As String) As Boolean
        Dim rrADD As New OleDb.OleDbCommand

        Try
            ' Parameter order must follow the markers: discount, reason, then password.
            Dim qry As String = "Update tblTempDebtors set ddiscount = ?, Reasonfordiscount = ? where PPassword = ?"
            rrADD.CommandText = qry
            rrADD.Parameters.AddWithValue("?", If(str_Discount, ""))
            rrADD.Parameters.AddWithValue("?", If(str_Reasonfordiscount, ""))
            rrADD.Parameters.AddWithValue("?", If(str_PSWD, ""))
            MyOleDbConnection1.Open()
            rrADD.Connection = MyOleDbConnection1
            rrADD.ExecuteNonQuery()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            MyOleDbConnection1.Close()

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Totals the sale lines of the session with this password; missing data and errors both give
    ''' 0.
    ''' </summary>
    Public Function getSumCostFromTblTempDebtorSalesB(ByVal str_PSWD As String) As Double
        Dim da As OleDbDataAdapter = Nothing
        Dim ds As DataSet
        Dim dt As New DataTable
        Dim rd As New Random
        Try

            Dim inK As Integer

            Dim dbl_Sum As Double
            Dim QUERY As String = "Select count(tblTempDebtors.PPassword), count(tblTempDebtors.ID), count(tblTempDebtorSales.rlnID), sum(tblTempDebtorSales.Price*tblTempDebtorSales.Quantity - tblTempDebtorSales.Discount) from " & _
                "tblTempDebtors,tblTempDebtorSales where tblTempDebtors.ID = tblTempDebtorSales.rlnID and tblTempDebtors.PPassword = ? group by tblTempDebtors.PPassword"
            MyOleDbConnection1.Open()
            da = New OleDbDataAdapter(QUERY, MyOleDbConnection1)
            da.SelectCommand.Parameters.AddWithValue("?", If(str_PSWD, ""))
            ds = New System.Data.DataSet
            ds.Dispose()
            inK = da.Fill(ds)
            da.Dispose()
            dt = ds.Tables(0)
            If inK > 0 Then


                ' Only column 3 is read; the three counts exist in the query but are not used.
                dbl_Sum = Val(dt.Rows(0).Item(3))

                da.Dispose()
                MyOleDbConnection1.Close()

                Return dbl_Sum
            Else
                da.Dispose()
                MyOleDbConnection1.Close()
                Return 0

            End If
        Catch ex As Exception
            MyOleDbConnection1.Close()
            If da IsNot Nothing Then da.Dispose()
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Lists every row of tblTempDebtors with time, cost and megabytes preformatted for display,
    ''' newest first because of "order by -id".
    ''' </summary>
    Public Function AllUnpaidsessionsforendshiftdisplay() As DataSet
        Dim da1 As OleDbDataAdapter
        Dim ds1 As DataSet
        Dim dt1 As New DataTable
        Dim QUERY As String
        Dim rrADD As New OleDb.OleDbCommand
        Dim inAU1 As Integer

        Try
            ' Access lets later aliases reuse earlier ones: 3725 seconds give hhours 1, mminutes
            ' Fix(125/60) = 2, sseconds 5, shown as "01:02:05". MMegabytes divided by 1,000,000 is
            ' shown to one decimal.
            QUERY = "Select 1 as boolEndshift,PCName,PPassword, timeusedup as newtime,Fix(newtime / 3600) as hhours, Fix((newtime - hhours * 3600) / 60) as mminutes, newtime - hhours * 3600 - mminutes * 60 as sseconds, format(hhours,'00') & ':' & format(mminutes,'00') & ':' & format(sseconds,'00') as [TimeUsed], format(CCost,'#0.00') as CCCost, format(MMegabytes/1000000,'#0.0') as MMMegabytes, AcctCreationTime, customername, employee, ID from tblTempDebtors order by -id"
            MyOleDbConnection1.Open()

            da1 = New OleDbDataAdapter(QUERY, MyOleDbConnection1)
            ds1 = New DataSet
            ' The result table is named "ZZZ", which callers use to find it in the DataSet.
            inAU1 = da1.Fill(ds1, "ZZZ")
            MyOleDbConnection1.Close()

            Return ds1
        Catch ex As Exception
            MyOleDbConnection1.Close()

            Return ds1
        End Try
    End Function

    'Function to save Tax Invoice printing and Tax settings
    Public Function SaveTaxInvoiceSettings(ByVal str_1stLine As String, ByVal str_2ndline As String, ByVal str_2ndLastLine As String, ByVal str_LastLine As String, ByVal str_TaxPCNT As Double, ByVal str_Printername As String) As Boolean

        ' Overwrites the single settings row with ID 1; if that row does not exist nothing is
        ' inserted, yet True is still returned.
        Dim rrADD As New OleDb.OleDbCommand

        Try

            ' The five "?" markers are bound in this order: first line, second line, second-last
            ' line, last line, printer name. The tax percentage is concatenated as quoted text.
            Dim qry As String = "Update tblTaxInvSettings set FirststLine = ?" & _
                                                            ", SecondLine = ?" & _
                                                            ", SecondLastLine = ?" & _
                                                            ", LastLine = ?" & _
                                                            ", PrinterName = ?" & _
                                                            ", PcntTax = '" & str_TaxPCNT & _
                                                            "' where ID = 1"
            rrADD.CommandText = qry
            rrADD.Parameters.AddWithValue("?", If(str_1stLine, ""))
            rrADD.Parameters.AddWithValue("?", If(str_2ndline, ""))
            rrADD.Parameters.AddWithValue("?", If(str_2ndLastLine, ""))
            rrADD.Parameters.AddWithValue("?", If(str_LastLine, ""))
            rrADD.Parameters.AddWithValue("?", If(str_Printername, ""))

            MyOleDbConnection1.Open()

            rrADD.Connection = MyOleDbConnection1
            rrADD.ExecuteNonQuery()

            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            MsgBox(ex.Message)

            MyOleDbConnection1.Close()
            Return False

        End Try

    End Function


    'Function to get Tax invoice settings
    Public Function getTaxInvoiceSettings() As Array
        Dim obj_BnB As New clsMDBConn()
        ' Slots 0 to 5 follow the column order of the query; slot 6 is never filled.
        Dim arrTaxInv(0 To 6) As String
        Dim n_Laptops, i As Integer
        Try
            Dim rrStaff As New OleDb.OleDbCommand
            Dim dasStaff As OleDbDataAdapter
            Dim dstStaff As DataSet
            Dim dtblStaff As New DataTable()
            Dim intFormCount As Integer

            Dim QRYStaff As String = "Select FirststLine, SecondLine, SecondLastLine, LastLine, PrinterName, PcntTax from  tblTaxInvSettings where ID = 1"
            MyOleDbConnection1.Open()
            dasStaff = New OleDbDataAdapter(QRYStaff, MyOleDbConnection1)
            dstStaff = New System.Data.DataSet
            intFormCount = dasStaff.Fill(dstStaff)
            dtblStaff = dstStaff.Tables(0)
            If intFormCount > 0 Then
                dasStaff.Dispose()
                MyOleDbConnection1.Close()
                ' CStr throws on a DBNull column, so an empty field sends control to the Catch and
                ' yields all "-1" values.
                arrTaxInv(0) = CStr(dtblStaff.Rows(0).Item(0))
                arrTaxInv(1) = CStr(dtblStaff.Rows(0).Item(1))
                arrTaxInv(2) = CStr(dtblStaff.Rows(0).Item(2))
                arrTaxInv(3) = CStr(dtblStaff.Rows(0).Item(3))
                arrTaxInv(4) = CStr(dtblStaff.Rows(0).Item(4))
                arrTaxInv(5) = CStr(dtblStaff.Rows(0).Item(5))
                Return arrTaxInv
            Else

                dasStaff.Dispose()
                MyOleDbConnection1.Close()
                ' "-1" in every slot marks a missing settings row, the same marker used after an
                ' error.
                arrTaxInv(0) = "-1"
                arrTaxInv(1) = "-1"
                arrTaxInv(2) = "-1"
                arrTaxInv(3) = "-1"
                arrTaxInv(4) = "-1"
                arrTaxInv(5) = "-1"

                Return arrTaxInv

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            MyOleDbConnection1.Close()
            arrTaxInv(0) = "-1"
            arrTaxInv(1) = "-1"
            arrTaxInv(2) = "-1"
            arrTaxInv(3) = "-1"
            arrTaxInv(4) = "-1"
            arrTaxInv(5) = "-1"
            Return arrTaxInv
        End Try
    End Function


    ''' <summary>
    ''' Reads the print-slip flag of row ID 1 as 1 or 0; a missing row or an error both give 0.
    ''' </summary>
    Public Function getPrintSlip() As Integer
        Dim rrADD As New OleDb.OleDbCommand
        Dim da As OleDbDataAdapter = Nothing
        Try
            Dim ds As DataSet
            Dim dt As New DataTable
            Dim inWP As Integer

            Dim QUERY As String = "Select PrintSlip from  tblPrintSlip where ID = 1"
            MyOleDbConnection1.Open()
            da = New OleDbDataAdapter(QUERY, MyOleDbConnection1)
            ds = New System.Data.DataSet
            inWP = da.Fill(ds)
            dt = ds.Tables(0)
            If inWP > 0 Then

                da.Dispose()
                MyOleDbConnection1.Close()

                ' The stored value is uppercased and compared with "TRUE", so a Boolean True or
                ' any casing of that text returns 1 and anything else returns 0.
                If UCase(dt.Rows(0).Item(0)) = "TRUE" Then
                    Return 1
                Else
                    Return 0
                End If
            Else
                da.Dispose()
                MyOleDbConnection1.Close()
                Return 0

            End If
        Catch ex As Exception
            If da IsNot Nothing Then da.Dispose()
            MyOleDbConnection1.Close()
            Return 0
        End Try
    End Function


    Public Function setPrintSlip(ByVal int_Value As Integer) As Boolean
        Dim rrADD As New OleDb.OleDbCommand

        Try

            ' The value is written as quoted text; getPrintSlip only reports 1 when it reads back
            ' as TRUE.
            Dim qry As String = "Update tblPrintSlip set PrintSlip = '" & int_Value & "' where ID = 1"
            rrADD.CommandText = qry
            MyOleDbConnection1.Open()
            rrADD.Connection = MyOleDbConnection1
            rrADD.ExecuteNonQuery()
            rrADD.Dispose()
            MyOleDbConnection1.Close()

            Return True

        Catch ex As Exception
            rrADD.Dispose()
            MyOleDbConnection1.Close()
            Return False

        End Try
    End Function


    ''' <summary>
    ''' Computes the charge for megabytes downloaded beyond the allowance earned by the time spent,
    ''' returned as text with two decimals.
    ''' </summary>
    Public Function getdownloadcost(ByVal txtTimeSpentbycustomer As String, ByVal txtMinutes As String, ByVal txttotalMBDownloaded As String, ByVal txtCostperMB As String, ByVal txtMB As String) As String
        ' Each started time block of txtMinutes earns txtMB megabytes; for example, time 90 with
        ' 60 per block gives Ceiling(1.5) = 2 blocks, so 200 MB with txtMB 100. Val turns empty or
        ' non-numeric text into 0.
        Dim totalmbinpackage As Double = Math.Ceiling(Val(txtTimeSpentbycustomer) / Val(txtMinutes)) * Val(txtMB)
        Dim mbDownloaded As Double = Val(txttotalMBDownloaded)
        Dim chargeamt As String = 0
        Dim tmb As String
        ' Downloads within the allowance cost "0.00"; beyond it only the excess is billed, so 250
        ' MB at 0.1 per MB over a 200 MB allowance gives "5.00". If the division gives NaN, for
        ' example 0/0, neither branch runs and "0" is returned.
        If totalmbinpackage >= mbDownloaded Then
            tmb = 0
            chargeamt = Format(Val(tmb) * Val(txtCostperMB), "#0.00")


        ElseIf totalmbinpackage < mbDownloaded Then
            tmb = (mbDownloaded - totalmbinpackage)
            chargeamt = Format((mbDownloaded - totalmbinpackage) * Val(txtCostperMB), "#0.00")

        End If
        Return chargeamt
    End Function

    ''' <summary>
    ''' Logs a zero-amount sale that records the contract's remaining time and megabytes, then
    ''' clears its counters and sets its password to the username. Both changes are in one
    ''' transaction.
    ''' </summary>
    Public Function resetSingleContract(ByVal strUsername As String) As Boolean
        Dim rrADD As New OleDb.OleDbCommand
        Dim dasCT As OleDbDataAdapter
        Dim dstCT As DataSet
        Dim dtblCT As New DataTable()
        Dim inCT As Integer

        ' The connection is opened before the Try, so a failure to open goes straight to the
        ' caller.
        MyOleDbConnection1.Open()
        Dim tx As OleDbTransaction = Nothing

        Try
            Dim QRYResetContracts As String = "Select Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes from tblContractNames where username = ?"


            dasCT = New OleDbDataAdapter(QRYResetContracts, MyOleDbConnection1)
            dasCT.SelectCommand.Parameters.AddWithValue("?", If(strUsername, ""))
            dstCT = New DataSet
            inCT = dasCT.Fill(dstCT, "YYY")
            dasCT.Dispose()
            dtblCT = dstCT.Tables(0)

            Dim objGeneral As New ClsGeneral()
            ' Rows(0) throws when the username is unknown; that happens before the transaction
            ' starts, so tx is still Nothing in the Catch.
            Dim strExtras As String = objGeneral.hhmmssConverter(dtblCT.Rows(0).Item(0)) & "/" & dtblCT.Rows(0).Item(1) 'strExtras = hhmmss + "/" + Mbytes
            ' Value order is shiftID (the shared int_ShiftID), "?" username as ProductName, the
            ' fixed category, "?" remaining balance as qnty, Amount 0, and "?" employee. The three
            ' parameters below must be added in that order.
            Dim strOTHERextrasParams As String = int_ShiftID & ",?,'" & "Resetting of contract" & "',?,0,?"

            ' The sale record and the counter reset commit together or roll back together.
            tx = MyOleDbConnection1.BeginTransaction()
            rrADD.Transaction = tx
            Dim qry As String = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee) VALUES (" & strOTHERextrasParams & ")"

            rrADD.CommandText = qry
            rrADD.Parameters.AddWithValue("?", If(strUsername, ""))
            rrADD.Parameters.AddWithValue("?", strExtras)
            rrADD.Parameters.AddWithValue("?", If(g_str_employee, ""))

            rrADD.Connection = MyOleDbConnection1
            rrADD.ExecuteNonQuery()
            ' The parameters are cleared because the command is reused. Both markers get the
            ' username: the first sets the new password, the second selects the row.
            Dim str As String = "Update tblContractNames set Seconds = 0, AddSeconds = 0, Bytes = 0, AddBytes = 0,  PPassword = ? where Username = ?"
            rrADD.CommandText = str
            rrADD.Parameters.Clear()
            rrADD.Parameters.AddWithValue("?", If(strUsername, ""))
            rrADD.Parameters.AddWithValue("?", If(strUsername, ""))
            rrADD.Connection = MyOleDbConnection1
            rrADD.ExecuteNonQuery()
            tx.Commit()
            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception
            ' Rolls back only when the transaction began; errors raised while reading the balance
            ' have nothing to undo.
            If tx IsNot Nothing Then tx.Rollback()
            MyOleDbConnection1.Close()
            MsgBox(ex.Message + " 200811", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Resets every contract in one transaction and returns 0 when there are none, 1 on success and
    ''' -1 on any failure.
    ''' </summary>
    Public Function resetAllContractbalances() As Integer
        Dim intK As Integer
        Dim tx As OleDbTransaction
        Dim rrADD As New OleDb.OleDbCommand
        Dim dasCT As OleDbDataAdapter
        Dim dstCT As DataSet
        Dim dtblCT As New DataTable()
        Dim intFormCount As Integer

        Dim objGeneral As New ClsGeneral()

        Try
            MyOleDbConnection1.Open()
            Dim QRYResetContracts As String = "Select username, Seconds + AddSeconds as ttime, format((Bytes + AddBytes)/1000000,'#0.0 MB') as Mbytes from tblContractNames"


            dasCT = New OleDbDataAdapter(QRYResetContracts, MyOleDbConnection1)


            dstCT = New DataSet
            intFormCount = dasCT.Fill(dstCT, "YYY")
            dasCT.Dispose()
            dtblCT = dstCT.Tables(0)
            ' With no contracts nothing is logged or updated.
            If intFormCount = 0 Then
                MyOleDbConnection1.Close()
                Return 0
            Else
                If intFormCount > 0 Then

                    Try
                        ' All per-contract sale rows and the final bulk update share this
                        ' transaction, so one failed insert undoes every row already written.
                        tx = MyOleDbConnection1.BeginTransaction()
                        rrADD.Transaction = tx
                        For intK = 0 To (intFormCount - 1)
                            ' Same sale layout as resetSingleContract: username as ProductName,
                            ' remaining time/megabytes as qnty, Amount 0, and the current
                            ' employee.
                            Dim strOTHERextrasParams As String = int_ShiftID & ",?,'" & "Resetting of contract" & "',?,0,?"
                            Dim qry As String = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee) VALUES (" & strOTHERextrasParams & ")"

                            rrADD.CommandText = qry
                            rrADD.Parameters.Clear()
                            ' Appending "" turns a DBNull username into an empty string instead of
                            ' failing.
                            rrADD.Parameters.AddWithValue("?", dtblCT.Rows(intK).Item(0) & "")
                            rrADD.Parameters.AddWithValue("?", objGeneral.hhmmssConverter(dtblCT.Rows(intK).Item(1)) & "/" & dtblCT.Rows(intK).Item(2))
                            rrADD.Parameters.AddWithValue("?", If(g_str_employee, ""))

                            rrADD.Connection = MyOleDbConnection1
                            rrADD.ExecuteNonQuery()

                        Next

                        ' A single unfiltered update zeroes every contract and resets each
                        ' password to its own username, after all balances have been logged.
                        Dim str As String = "Update tblContractNames set Seconds = 0, AddSeconds = 0,Bytes = 0, AddBytes = 0, PPassword = Username"

                        rrADD.CommandText = str
                        rrADD.Parameters.Clear()

                        rrADD.Connection = MyOleDbConnection1

                        rrADD.ExecuteNonQuery()
                        tx.Commit()
                        MyOleDbConnection1.Close()
                        Return 1
                    Catch ex As Exception
                        If tx IsNot Nothing Then tx.Rollback()
                        MyOleDbConnection1.Close()
                        MsgBox(ex.Message + " 20083", MsgBoxStyle.Critical)
                        ' The inner Catch returns -1 itself, so the outer handler only sees errors
                        ' from opening the connection and the initial read.
                        Return (-1)
                    End Try
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message + " 20084", MsgBoxStyle.Critical)
            MyOleDbConnection1.Close()
            Return (-1)
        End Try
    End Function


    ''' <summary>
    ''' Returns MBytesBalance (bytes plus added bytes divided by 1,000,000) and Username for one
    ''' contract ID; with no match the table is empty.
    ''' </summary>
    Public Function gettblContractmbbalance(ByVal strID As String) As DataTable

        Dim dasBl As OleDbDataAdapter = Nothing
        Dim dstBl As DataSet
        Dim dtblBl As New DataTable()

        Try
            Dim bln_TXTID As Boolean = False
            Dim inBl As Integer

            Dim qryBl As String = "Select (bytes + AddBytes)/1000000 as MBytesBalance,Username from tblContractNames where ID = ?"

            MyOleDbConnection1.Open()
            dasBl = New OleDbDataAdapter(qryBl, MyOleDbConnection1)
            dasBl.SelectCommand.Parameters.AddWithValue("?", If(strID, ""))
            dstBl = New DataSet
            inBl = dasBl.Fill(dstBl)
            dtblBl = dstBl.Tables(0)

            If inBl > 0 Then

                dasBl.Dispose()
                MyOleDbConnection1.Close()
                Return dtblBl

            Else
                dasBl.Dispose()
                MyOleDbConnection1.Close()
                Return dtblBl

            End If
        Catch ex As Exception
            If dasBl IsNot Nothing Then dasBl.Dispose()
            MyOleDbConnection1.Close()
            ' On error this returns the DataTable created at the start, which has no columns.
            Return dtblBl
        End Try

    End Function
    ''' <summary>
    ''' Rounds a value to two decimals by formatting it as text and converting it back: 3.456 gives
    ''' "3.46" and then 3.46, while 0 is returned directly.
    ''' </summary>
    Private Function formatMup(ByVal str As Double) As Double

        Dim formattedMup As Double

        If str <> 0 Then
            formattedMup = Format(str, ".00")

        ElseIf str = 0 Then
            formattedMup = 0

        End If

        Return formattedMup

    End Function
    ''' <summary>
    ''' Despite the name, this adds purchased seconds and megabytes to a contract. It then logs the
    ''' sale and a payment history row, all in one transaction, and returns False after rolling back
    ''' on any error.
    ''' </summary>
    Public Function RemoveMB(ByVal int_ContractID As Integer, _
                             ByVal str_productCat As String, _
                             ByVal dbl_Cost As Double, _
                             ByVal int_SecondsBought As Integer, _
                             ByVal int_SecondsBalance As Integer, _
                             ByVal str_Employee As String, ByVal strUsername As String, _
                             ByVal int_MBBought As Double, ByVal int_MBBalance As Double) As Boolean


        Dim objGeneral As New ClsGeneral()

        Dim rrADD As New OleDb.OleDbCommand

        ' The connection opens and the transaction begins outside the Try, so errors there reach
        ' the caller and nothing is rolled back.
        MyOleDbConnection1.Open()
        Dim tx As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        rrADD.Transaction = tx


        ' Megabyte arguments are converted to bytes here, so 1.5 becomes 1,500,000; AddBytes,
        ' MMegabytes, MBbought and MBbalance all receive byte counts.
        int_MBBalance = int_MBBalance * 1000000
        int_MBBought = int_MBBought * 1000000


        Try
            ' The increments are added to the stored AddSeconds and AddBytes rather than replacing
            ' them, and the contract is matched by ID.
            Dim qryUpdateContracts As String = "Update tblContractNames set AddSeconds = AddSeconds + " & int_SecondsBought & ", AddBytes = AddBytes + " & int_MBBought & " where ID = " & int_ContractID


            ' The three "?" markers bind, in order, username as ProductName, the product category,
            ' and the employee. qnty receives the bought seconds formatted by hhmmssConverter.
            Dim strExtras As String = "'" & int_ShiftID & "'" & "," & "?" & "," & "?" & "," & "'" & objGeneral.hhmmssConverter(int_SecondsBought) & "'" & "," & "'" & dbl_Cost & "'" & "," & "?" & "," & "'" & int_MBBought & "'"

            Dim qrySale As String = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,employee,MMegabytes) VALUES (" & strExtras & ")"


            ' Only the employee is a parameter here; the other payment-history values are
            ' concatenated straight into the statement.
            Dim qryContractPayment As String = int_ContractID & "," & int_SecondsBought & "," & int_SecondsBalance & "," & dbl_Cost & "," & int_ShiftID & "," & "?," & int_MBBought & "," & int_MBBalance & ""

            Dim qryContractHistory As String = "Insert into tblContractPayments (ContractID,SecondsBought,SecondsBalance,Amount,ShiftID,employee,MBbought,MBbalance) VALUES (" & qryContractPayment & ")"

            rrADD.CommandText = qryUpdateContracts

            rrADD.Connection = MyOleDbConnection1

            rrADD.ExecuteNonQuery()

            rrADD.CommandText = qrySale
            rrADD.Parameters.AddWithValue("?", If(strUsername, ""))
            rrADD.Parameters.AddWithValue("?", If(str_productCat, ""))
            rrADD.Parameters.AddWithValue("?", If(str_Employee, ""))

            rrADD.Connection = MyOleDbConnection1

            rrADD.ExecuteNonQuery()

            rrADD.CommandText = qryContractHistory
            ' The reused command still holds the three sale parameters, so they are cleared before
            ' binding the single employee parameter.
            rrADD.Parameters.Clear()
            rrADD.Parameters.AddWithValue("?", If(str_Employee, ""))
            rrADD.Connection = MyOleDbConnection1

            rrADD.ExecuteNonQuery()
            tx.Commit()
            rrADD.Dispose()

            MyOleDbConnection1.Close()
            Return True
        Catch ex As Exception

            ' Rolling back undoes the contract increment and any rows already inserted, so the
            ' contract and the logs stay consistent.
            tx.Rollback()
            rrADD.Dispose()

            MyOleDbConnection1.Close()
            MsgBox(ex.Message + " 9", MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

End Class
