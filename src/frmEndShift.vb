Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms.DataGrid
Public Class frmEndShift
    Public MyOleDbConnection1 As OleDbConnection = New OleDbConnection
    Public MydataAdapter As System.Data.OleDb.OleDbDataAdapter
    Public int_DGrowcount As Integer

#Region " "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Try
            Me.MyOleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
            "Password=""""; " & _
            "User ID=Admin;" & _
                "Data Source=" & Application.StartupPath & "\database.mdb;" & _
            "Mode=Share Deny None;" & _
            "Extended Properties=""""" & ";" & _
            "Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password=""<database-password>"";Jet OLEDB:Engine Type=5;Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLEDB:Create System Database=False;Jet OLEDB:Encrypt Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=False"

            ' The connection stays open for the life of the form and is used by
            ' EndShiftTransaction.
            Me.MyOleDbConnection1.Open()
        Catch exs As Exception
            MsgBox("EvlaTra won't start. EvlaTra.mdb must be configured correctly!", MsgBoxStyle.Critical)
            MsgBox(exs.Message)
            End
        End Try
    End Sub

#End Region

    Private Sub frmEndShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "End shift no. " & int_ShiftID
        FillDatagrid()
    End Sub

    Public Sub FillDatagrid()
        Dim myConn As New clsMDBConn
        Dim MyDataset As New DataSet
        Dim MyDGrid_BoolCol As New DataGridBoolColumn
        Dim MyDGrid_TxtCol2 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol3 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol4 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol5 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol6 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol7 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol8 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol10 As New DataGridTextBoxColumn
        Dim MyDGrid_TxtCol1 As New DataGridTextBoxColumn
        Dim MyDGrid_TableStyle As New DataGridTableStyle
        ' A table style is applied only to a bound table whose name matches this MappingName.
        MyDGrid_TableStyle.MappingName = "ZZZ"
        MyDataset = myConn.AllUnpaidsessionsforendshiftdisplay()
        ' The tick column is made Boolean: Mono's DataGridBoolColumn ticks only Boolean cells.
        Dim tblTicks As DataTable = MyDataset.Tables(0).Clone()
        tblTicks.Columns("boolEndshift").DataType = GetType(Boolean)
        For Each rowTick As DataRow In MyDataset.Tables(0).Rows
            tblTicks.ImportRow(rowTick)
        Next
        With MyDGrid_BoolCol
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "boolEndshift"
            .HeaderText = "Uncheck to move session to next shift"
            .Width = 170
            .ReadOnly = False
            'This indicates that displaying a 1 indicates that the box is ticked
            .TrueValue = True
            'This indicates that displaying a 0 indicates that the box is not ticked
            .FalseValue = False
            ' With nulls disallowed, the box has only two states, ticked or unticked.
            .AllowNull = False
        End With

        With MyDGrid_TxtCol2
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "PCName"
            .HeaderText = "PC Name"
            .Width = 84
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With
        With MyDGrid_TxtCol3
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "PPassword"
            .HeaderText = "Password"
            .Width = 64
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With

        With MyDGrid_TxtCol4
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "Timeused"
            .HeaderText = "Time used (H:M:S)"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With

        With MyDGrid_TxtCol5
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "CCCost"
            .HeaderText = "Total cost (Rands)"
            .Width = 150
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With
        With MyDGrid_TxtCol6
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "MMMegabytes"
            .HeaderText = "MB Downloaded"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With
        With MyDGrid_TxtCol7
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "AcctCreationTime"
            .HeaderText = "Account creation time"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .Format = "ddd, dd-MMM-yy HH:mm"
            .ReadOnly = True
        End With
        With MyDGrid_TxtCol8
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "Customername"
            .HeaderText = "Customer name"
            .Width = 100
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With
        With MyDGrid_TxtCol10
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "Employee"
            .HeaderText = "Employee"
            .Width = 81
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            .ReadOnly = True
        End With
        With MyDGrid_TxtCol1
            'For the purposes of the file structure this MappingName has to be the same as the fields in Microsoft Access
            .MappingName = "ID"
            ' A width of zero hides the ID, but it is still read back as column 9 to find the
            ' session.
            .Width = 0
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            .ReadOnly = True
        End With

        'Assign Column
        With MyDGrid_TableStyle.GridColumnStyles
            ' EndShiftTransaction reads the tick, PC name, password and ID by column index 0, 1, 2
            ' and 9, so this order must stay as it is.
            .Add(MyDGrid_BoolCol)
            .Add(MyDGrid_TxtCol2)
            .Add(MyDGrid_TxtCol3)
            .Add(MyDGrid_TxtCol4)
            .Add(MyDGrid_TxtCol5)
            .Add(MyDGrid_TxtCol6)
            .Add(MyDGrid_TxtCol7)
            .Add(MyDGrid_TxtCol8)
            .Add(MyDGrid_TxtCol10)
            .Add(MyDGrid_TxtCol1)
        End With

        Me.DataGrid1.TableStyles.Add(MyDGrid_TableStyle)

        ' This count sets how many rows EndShiftTransaction walks. The grid is bound even with no
        ' rows, to a view that adds no new row: Mono's DataGrid fails when an empty table's grid
        ' loses the focus. With no rows it is also disabled: Mono's tick column, current on row 0,
        ' then writes or redraws a row that is not there when the grid loses the focus.
        int_DGrowcount = MyDataset.Tables(0).Rows.Count
        With DataGrid1
            .DataSource = New DataView(tblTicks) With {.AllowNew = False}
            .Enabled = (int_DGrowcount > 0)
        End With
    End Sub

    Private Sub btnDonotendshift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonotendshift.Click
        Me.Close()
    End Sub

    Private Sub btnEndShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndShift.Click
        Dim success As Boolean
        success = EndShiftTransaction()

        If success = True Then
            ' This is True only when the transaction committed.
            bl_Proceedtoendshift = True
        Else
            bl_Proceedtoendshift = False
        End If
    End Sub

    Function EndShiftTransaction() As Boolean
        Dim ExecuteTransaction As Boolean
        Dim command As New OleDbCommand
        Dim datatable As New DataTable
        Dim sessionID, x As Integer
        Dim SelectFrmTemp, FwdToSales, FwdToSalesPCUsetime, DeleteFrmTemp, UpdatePCStatusTbl As String
        ' The transaction runs on the connection opened in the constructor. Every command run
        ' while it is open must carry it, which is why it is set on the command before any
        ' statement runs.
        Dim transaction As OleDbTransaction = Me.MyOleDbConnection1.BeginTransaction

        command.Transaction = transaction
        Try
            ' With no rows, an empty transaction is committed, the dialog closes and the result is
            ' True.
            If int_DGrowcount > 0 Then

                For x = 0 To int_DGrowcount - 1
                    ' Only sessions whose tick cell reads as True are closed. Unticked sessions
                    ' stay in tblTempDebtors and their PCs stay busy, so they carry over to the
                    ' next shift.
                    If UCase(Me.DataGrid1.Item(x, 0)) = UCase("True") Then
                        sessionID = Me.DataGrid1.Item(x, 9)
                        ' The two '0' literals fill MMegabytes and MBCost for purchase rows. The
                        ' select list must line up with the column list in FwdToSales position by
                        ' position. rlnID links each purchase to its session ID.
                        SelectFrmTemp = " Select ShiftID, Productname, Category, Quantity, Price, rlnID, Employee, Comment, Discount,'0','0' from tblTempDebtorSales where rlnID = " & sessionID
                        FwdToSales = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,InvoiceID,employee,Reasonfordiscount,Discount,MMegabytes,MBCost)" & SelectFrmTemp
                        command.CommandText = FwdToSales
                        command.Connection = Me.MyOleDbConnection1
                        command.ExecuteNonQuery()
                        'Forwards the PC use time to tblSales
                        FwdToSalesPCUsetime = "Insert into tblSales (ShiftID,Employee,ProductName,ProductCatgry,Qnty,Amount,Discount,VatPcnt,InvoiceID,PaymentTime,MMegabytes,MBCost) " & _
                        "Select ShiftID,Employee,PCName,'PayAfterPCUse'," & _
                        "format(Fix(Timeusedup / 3600),'00') & ':' & " & _
                        "format(Fix((Timeusedup - Fix(Timeusedup / 3600) * 3600)/60),'00') & ':' & " & _
                        " format(Timeusedup - Fix(Timeusedup / 3600)*3600 -Fix((Timeusedup - Fix(Timeusedup / 3600) * 3600)/60)*60,'00') ,CCOST,ddiscount,'0',ID,AcctCreationTime,MMegabytes,MBCost " & _
                        "from tblTempDebtors where ID = " & sessionID
                        ' Timeusedup holds seconds and is stored in Qnty as an H:M:S string. For
                        ' example, 3725 seconds gives 1 hour, (3725 - 3600) / 60 = 2 minutes and
                        ' 3725 - 3600 - 120 = 5 seconds, so "01:02:05".
                        command.CommandText = FwdToSalesPCUsetime
                        command.Connection = Me.MyOleDbConnection1
                        command.ExecuteNonQuery()

                        ' The session is deleted only after both inserts have copied it into
                        ' tblSales. If any step fails, the rollback undoes the whole shift,
                        ' including sessions already moved.
                        DeleteFrmTemp = "Delete from tblTempDebtors where ID = " & sessionID
                        command.CommandText = DeleteFrmTemp
                        command.Connection = Me.MyOleDbConnection1
                        command.ExecuteNonQuery()
                        '2/8/2009
                        UpdatePCStatusTbl = "Update tblPCs set Busy = '" & CInt(False) & "', LaptopPSWD = '" & CInt(True) & "' where PCName = ? and LaptopPSWD = ?"
                        command.CommandText = UpdatePCStatusTbl
                        command.Connection = Me.MyOleDbConnection1
                        ' OLE DB binds ? markers by position, not by name, so these values must be
                        ' added in the same order as the markers in the SQL. The list is cleared
                        ' because the same command object is reused for every statement.
                        command.Parameters.Clear()
                        command.Parameters.AddWithValue("@PCName", Me.DataGrid1.Item(x, 1))
                        command.Parameters.AddWithValue("@LaptopPSWD", Me.DataGrid1.Item(x, 2))
                        command.ExecuteNonQuery()
                        command.Parameters.Clear()
                    End If
                Next x
            End If
            transaction.Commit()
            ' The dialog closes only after a commit. After a rollback it stays open so staff can
            ' retry or cancel.
            Me.Close()
            ExecuteTransaction = True
        Catch exs As Exception
            transaction.Rollback()
            MsgBox(exs.Message, MsgBoxStyle.Critical)
            ExecuteTransaction = False
        End Try

        Return ExecuteTransaction
    End Function

End Class
