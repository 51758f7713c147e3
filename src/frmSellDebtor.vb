' Builds a debtor checkout form for a single account: it loads the account's PC-use charge, lists
' the extra product lines kept in tblTempDebtorSales, and lets the user add or void lines before
' taking payment. The constructor opens one Jet connection that every query here shares, and
' FormClosed closes it. Each change to the lines writes to the database first, then calls
' populateGrid, which re-reads the lines, rebuilds the grid, resets int_DGrowcount and recomputes
' the totals. processpayment runs the payment dialog and then Savetransaction, which posts every
' line and the PC charge to tblSales in one transaction and frees the PC.
Imports System.Data.OleDb
Imports System.Data.DataSet

Public Class frmSellDebtor
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Product rows from getProductandPrice: item 0 is the name, 1 the price, 2 the category and 3
    ''' the tax percent. Combo indexes are used as row indexes here, so the combo must be filled in
    ''' the same order.
    ''' </summary>
    Private mytbl As New DataTable
    ''' <summary>
    ''' Row count of the last grid load. The totals, void, payment and posting loops all depend on
    ''' it, so populateGrid must run after every change to tblTempDebtorSales.
    ''' </summary>
    Dim int_DGrowcount As Integer
    ''' <summary>
    ''' Account ID that links rows through rlnID. Load reads it, so the caller must set it with
    ''' setTempDebtorsID before showing the form.
    ''' </summary>
    Dim int_TempDebtorsID As Integer
    ''' <summary>
    ''' processpayment refreshes this caller's grid when str_type is "1pc", and mycaller2's grid
    ''' when it is "Allpcs".
    ''' </summary>
    Public myCaller As FrmUnpaidAcctsPC
    Public mycaller2 As frmAllunpaidaccts
    Dim str_millisec As Integer
    ''' <summary>
    ''' This one connection is opened in New, used by every command and transaction in the form, and
    ''' closed in FormClosed.
    ''' </summary>
    Public MyOleDbConnection1 As New OleDbConnection
    Public MydataAdapter As OleDbDataAdapter
    ''' <summary>
    ''' Computed once at load by setInvoiceID, so every line posted by Savetransaction gets the same
    ''' invoice number.
    ''' </summary>
    Dim str_InvoiceID As String
    ''' <summary>
    ''' dbl_PCuseTaxPCNT holds a string despite its prefix; gridsumTAX converts it with CDbl.
    ''' </summary>
    Public str_type, str_Pswd, str_PCinquestion, str_Timeused, dbl_PCuseTaxPCNT As String
    'sets firstline, 2ndline, 2ndlastline, lastline in progs settings relating to print options
    Public str_FirstLine, str_Secondline, str_2ndLastline, str_lastline, str_PrinterName As String
    Public str_PCUSETIME As String

    Sub New()
        'Initialize Form Designer
        InitializeComponent()

        ' If the database cannot be opened, two message boxes appear and End terminates the whole
        ' application, not just this form.
        Try
            'Open connection
            Me.MyOleDbConnection1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Password=""""; User ID=Admin;Data Source=" & Application.StartupPath & _
            "\database.mdb;Mode=Share Deny None;Extended Properties="""";Jet OLEDB:System database="""";Jet OLEDB:Registry Path="""";Jet OLEDB:Database Password=""YOUR_DB_PASSWORD"";Jet OLEDB:Engine Type=5" & _
            ";Jet OLEDB:Database Locking Mode=1;Jet OLEDB:Global Partial Bulk Ops=2;Jet OLEDB:Global Bulk Transactions=1;Jet OLEDB:New Database Password="""";Jet OLEDB:Create System Database=False;Jet OLEDB:En" & _
            "crypt Database=False;Jet OLEDB:Don't Copy Locale on Compact=False;Jet OLEDB:Compact Without Replica Repair=False;Jet OLEDB:SFP=False"
            Me.MyOleDbConnection1.Open()
        Catch myException As Exception
            MsgBox("EvlaTra won't start. EvlaTra.mdb must be configured correctly!", MsgBoxStyle.Critical)
            MsgBox(myException.Message)
            End
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmSellDebtor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.MyOleDbConnection1.Close()
    End Sub
    ''' <summary>
    ''' Re-reads the product table each time, so mytbl and the combo items are rebuilt together and
    ''' stay index-aligned. DropDownList stops free typing, so the combo text is always one of the
    ''' listed names.
    ''' </summary>
    Sub fillcombo()
        'fills combobox with products ,prices and category
        Dim x As Integer
        'declare an object of shared module to allow reading of database
        Dim myreader As New clsMDBConn
        Dim general As New ClsGeneral

        mytbl = myreader.getProductandPrice
        For x = 0 To mytbl.Rows.Count - 1

            CombProductName.Items.Add(mytbl.Rows(x).Item(0))

        Next
        CombProductName.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    ''' <summary>
    ''' The order of the Add calls below fixes the column indexes used everywhere through
    ''' DataGrid1.Item: 0 name, 1 price, 2 qty, 3 discount, 4 amount, 5 comment, 6 ID, 7 category, 8
    ''' shiftID, 9 void, 10 tax percent.
    ''' </summary>
    Sub populateGrid()
        Dim dsOtherproducts As New DataSet
        Dim TS As DataGridTableStyle

        Dim TextBoxTestProduct, TextBoxTestPrice, TextBoxTestQty, TextBoxTestDisc, TextBoxTestSUM, TextBoxTestComment As DataGridTextBoxColumn
        Dim TextBoxTestID As DataGridTextBoxColumn
        Dim TextBoxTestcategory As DataGridTextBoxColumn
        Dim TextBoxTestShiftID As DataGridTextBoxColumn
        Dim boolvoid As DataGridTextBoxColumn
        Dim tbl_VatPCNT As DataGridTextBoxColumn
        TextBoxTestProduct = New DataGridTextBoxColumn
        TextBoxTestPrice = New DataGridTextBoxColumn
        TextBoxTestQty = New DataGridTextBoxColumn
        TextBoxTestDisc = New DataGridTextBoxColumn
        TextBoxTestSUM = New DataGridTextBoxColumn
        TextBoxTestComment = New DataGridTextBoxColumn
        TextBoxTestID = New DataGridTextBoxColumn
        TextBoxTestcategory = New DataGridTextBoxColumn
        TextBoxTestShiftID = New DataGridTextBoxColumn
        boolvoid = New DataGridTextBoxColumn
        tbl_VatPCNT = New DataGridTextBoxColumn
        TS = New DataGridTableStyle
        ' Must equal the table name that getDSOtherproducts fills ("XXX"), or the style is not
        ' applied to the bound table.
        TS.MappingName = "XXX"

        'get dataset that each time 
        'populates datagrid with new lines of data entered by user
        dsOtherproducts = getDSOtherproducts(int_TempDebtorsID)

        'bind datagrid Product name column to datatable
        With TextBoxTestProduct
            .MappingName = "ProductName"
            .Width = 169
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        'bind datagrid Price column to datatable
        With TextBoxTestPrice
            .MappingName = "Price"
            .Width = 84
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            .Format = "#0.00"
        End With

        'bind datagrid Quantity column to datatable
        With TextBoxTestQty
            .MappingName = "Quantity"
            .Width = 50
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        'bind datagrid discount column to datatable
        With TextBoxTestDisc
            .MappingName = "Discount"
            .Width = 81
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            .Format = "#0.00"
        End With

        'bind datagrid Amount column to datatable
        With TextBoxTestSUM
            .MappingName = "Amount"
            .Width = 90
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
            .Format = "#0.00"
        End With

        'bind datagrid Comment column to datatable
        With TextBoxTestComment
            .MappingName = "Comment"
            .Width = 200
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        'bind datagrid ID column to datatable
        With TextBoxTestID
            .MappingName = "ID"
            ' A width of zero hides the column but keeps it in the index order, so ID, category,
            ' shiftID and void stay readable by position.
            .Width = 0
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        'bind datagrid category column to datatable
        With TextBoxTestcategory
            .MappingName = "Category"
            .Width = 0
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With

        'bind datagrid Shift ID column to datatable
        With TextBoxTestShiftID
            .MappingName = "shiftID"
            .Width = 0
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        'bind datagrid boolvoid column to datatable
        With boolvoid
            .MappingName = "void"
            .Width = 0
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With

        'bind datagrid tax percentage column to datatable
        With tbl_VatPCNT
            .MappingName = "taxPcnt"
            .Width = 50
            .Alignment = HorizontalAlignment.Right
            .NullText = ""
        End With


        'get map of datagrid columns to datatable columns
        With TS.GridColumnStyles
            .Add(TextBoxTestProduct)
            .Add(TextBoxTestPrice)
            .Add(TextBoxTestQty)

            .Add(TextBoxTestDisc)
            .Add(TextBoxTestSUM)
            .Add(TextBoxTestComment)
            .Add(TextBoxTestID)
            .Add(TextBoxTestcategory)
            .Add(TextBoxTestShiftID)
            .Add(boolvoid)
            .Add(tbl_VatPCNT)
        End With

        ' The old style is cleared first because this method runs after every change, and a second
        ' style with the same MappingName cannot be added.
        Me.DataGrid1.TableStyles.Clear()
        Me.DataGrid1.TableStyles.Add(TS)

        int_DGrowcount = dsOtherproducts.Tables(0).Rows.Count

        If (int_DGrowcount >= 0) Then
            With DataGrid1
                BindGrid(DataGrid1, dsOtherproducts.Tables(0))
            End With
        End If
        ' Totals are recomputed only after int_DGrowcount has been reset from the fresh data.
        displaysum()
    End Sub


    ''' <summary>
    ''' populateGrid runs last so that its displaysum call sees both the grid rows and the PC tax
    ''' percent set by SetTaxInvVariables. Earlier recalculations, fired when txtCharge is filled,
    ''' run with no rows counted yet.
    ''' </summary>
    Private Sub frmSellDebtor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fillcombo()
        FillTimeusedandAcctCreated()
        SetTaxInvVariables()
        populateGrid()

    End Sub
    ''' <summary>
    ''' The settings array is positional: 0 to 3 are the printed header and footer lines, 4 is the
    ''' printer name and 5 is the PC-use tax percent.
    ''' </summary>
    Sub SetTaxInvVariables()
        '0-firstline, 1-Second line, 2-2ndlast line, 3-last line
        Dim myreader As New clsMDBConn
        Dim rs As Array
        rs = myreader.getTaxInvoiceSettings
        str_FirstLine = rs.GetValue(0)
        str_Secondline = rs.GetValue(1)
        str_2ndLastline = rs.GetValue(2)
        str_lastline = rs.GetValue(3)
        dbl_PCuseTaxPCNT = rs.GetValue(5)
        str_PrinterName = rs.GetValue(4)

    End Sub

    ''' <summary>
    ''' Copies price, category and tax percent from the mytbl row at the same index as the chosen
    ''' item, and defaults the quantity to 1.
    ''' </summary>
    Private Sub CombProductName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombProductName.SelectedIndexChanged
        Dim general As New ClsGeneral
        txtprice.Text = Format(mytbl.Rows(CombProductName.SelectedIndex).Item(1), "#0.00")
        txtcategory.Text = mytbl.Rows(CombProductName.SelectedIndex).Item(2)
        txtTaxPcnt.Text = mytbl.Rows(CombProductName.SelectedIndex).Item(3)
        txtQty.Text = 1
    End Sub

    ''' <summary>
    ''' KeyData must equal the key exactly, so Enter pressed with a modifier held does not save.
    ''' </summary>
    Private Sub CombProductName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CombProductName.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                SaveOperation()
            Case Keys.Escape
                Me.Close()

        End Select

    End Sub

    Sub paid()

    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                SaveOperation()

            Case Keys.Escape
                Me.Close()

        End Select
    End Sub


    ''' <summary>
    ''' Checks run in order and stop at the first failure, moving focus to the field at fault. The
    ''' discount may equal but not exceed qty times price: with qty 2 and price 5.00, a discount of
    ''' 10 passes and 11 is rejected.
    ''' </summary>
    Sub save()
        Dim processed As Boolean
        If CombProductName.Text = "" Then
            MsgBox("Product name required!", MsgBoxStyle.Critical)
            CombProductName.Focus()
            Exit Sub
        End If

        If txtQty.Text = "" Then
            MsgBox("Quantity required!", MsgBoxStyle.Critical)
            txtQty.Focus()
            Exit Sub
        End If

        If txtDisc.Text = "" Then
            MsgBox("Discount required!", MsgBoxStyle.Critical)
            txtDisc.Focus()
            Exit Sub
        End If


        If Not (IsNumeric(txtQty.Text)) Then
            MsgBox("Quantity must be numeric!", MsgBoxStyle.Critical)
            txtQty.Focus()
            Exit Sub
        End If

        If Not (IsNumeric(txtDisc.Text)) Then
            MsgBox("Discount must be numeric!", MsgBoxStyle.Critical)
            txtDisc.Focus()
            Exit Sub
        End If

        If Val(txtDisc.Text) > (Val(txtQty.Text) * Val(txtprice.Text)) Then
            MsgBox("Discount cannot be greater than cost price!", MsgBoxStyle.Critical)
            txtDisc.Focus()
            Exit Sub
        End If

        ' The boolean False is passed to the Integer void parameter as 0. On success the entry
        ' fields are reset and the grid reloaded.
        processed = SaveproductlineDebtor(int_TempDebtorsID, CombProductName.Text, txtprice.Text, txtQty.Text, _
            txtDisc.Text, txtCommentOther.Text, int_ShiftID, g_str_employee, txtcategory.Text, False, txtTaxPcnt.Text)

        If (processed) = True Then
            Clearproductline()
            populateGrid()
            CombProductName.Focus()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveOperation()
    End Sub

    ''' <summary>
    ''' The discount comment box is visible whenever the discount text is not exactly "0" (see
    ''' txtDisc_TextChanged), so any discount requires a reason before save runs.
    ''' </summary>
    Function SaveOperation()

        If txtCommentOther.Visible = True And txtCommentOther.Text = "" Then
            MsgBox("Reason for discount required!", MsgBoxStyle.Critical)
            txtCommentOther.Focus()
            Exit Function
        End If
        save()
    End Function

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Clearproductline()
    End Sub

    ''' <summary>
    ''' Rebuilds the combo through fillcombo rather than just deselecting it. Setting the discount
    ''' to 0 hides the comment box again through txtDisc_TextChanged.
    ''' </summary>
    Sub Clearproductline()
        CombProductName.Items.Clear()
        fillcombo()
        txtprice.Text = ""
        txtQty.Text = ""
        txtDisc.Text = 0
        txtCommentOther.Text = ""
        txtcategory.Text = ""

    End Sub

    Sub DeleteProductline()
        'voids the selected product line
        Dim oOleDbConnection As New clsMDBConn

        ' Column 9 is the void flag. Both a voided original and its negated copy carry void = 1,
        ' so neither can be voided again.
        If int_DGrowcount > 0 Then
            If UCase(DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 9)) = UCase("True") Then
                MsgBox("Product has been voided already!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            'set the boolean "void" of the product line
            'to true
            voidProductline()
            displaysum()
        End If

    End Sub

    ''' <summary>
    ''' The negated copy cancels the original in the totals. Price 10, qty 2 and discount 1 give an
    ''' amount of 10*2-1 = 19, while the copy gives 10*(-2)-(-1) = -19, so the sum is 0. The tax
    ''' percent is copied, so the tax cancels too.
    ''' </summary>
    Sub voidProductline()
        'adds a copy of the product line to be voided into tblTempDebtorSales
        'but with negated values i.e negative qty and discount
        'then sets the void boolean of the original line to 1
        Dim blIsLineSaved As Boolean

        blIsLineSaved = SaveproductlineDebtorVOID((int_TempDebtorsID), DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0), DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1), -DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 2), -DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 3), DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 5), DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 8), _
        g_str_employee, DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 7), 1, DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 10))

        If (blIsLineSaved = True) Then
            populateGrid()
        End If
    End Sub

    ''' <summary>Hands Delete and Escape on the list to DataGrid1_KeyDown (see HandGridKey).</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Falls through to the base key handling whenever HandGridKey returns False.
        Return HandGridKey(DataGrid1, keyData, AddressOf DataGrid1_KeyDown, Keys.Delete, Keys.Escape) OrElse MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DataGrid1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGrid1.KeyDown
        Select Case e.KeyData
            Case Keys.Delete
                ' voidProductline already reloads the grid on success; this second reload also
                ' covers the paths where nothing was voided.
                DeleteProductline()
                populateGrid()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Puts the current row's name, price, qty, discount and comment (columns 0, 1, 2, 3, 5) back
    ''' into the entry fields.
    ''' </summary>
    Sub fillproductline()
        'method revalues back the fields in the form
        '(to reset these values)
        'if they are going to be edited

        CombProductName.Items.Insert(0, DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 0))

        txtprice.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 1)

        txtQty.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 2)

        txtDisc.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 3)
        txtCommentOther.Text = DataGrid1.Item(DataGrid1.CurrentCell.RowNumber, 5)

    End Sub

    ''' <summary>
    ''' Adds every row's Amount, including voided originals and their negated copies, which cancel
    ''' out, then adds the PC charge if it is numeric.
    ''' </summary>
    Function gridsum() As Double
        'function totals the datagrid rows
        Dim x As Integer
        Dim sum As Double
        sum = 0

        For x = 0 To (int_DGrowcount - 1)
            sum = sum + Val(DataGrid1.Item(x, 4))
        Next

        If IsNumeric(txtCharge.Text) Then
            Return (sum + Val(txtCharge.Text))
        Else
            Return (sum + 0)
        End If
    End Function

    ''' <summary>
    ''' Each row adds Amount times its own tax percent over 100, and the PC charge uses the PC tax
    ''' percent from settings. A row of 19 at 15% gives 2.85, plus a charge of 10 at 15% giving 1.5,
    ''' for a total of 4.35. A non-numeric charge adds no tax.
    ''' </summary>
    Function gridsumTAX() As Double
        'function totals the tax of the datagrid rows
        Dim x As Integer
        Dim sum As Double
        sum = 0

        For x = 0 To (int_DGrowcount - 1)
            sum = sum + Val(DataGrid1.Item(x, 4)) * Val(DataGrid1.Item(x, 10)) / 100
        Next

        If IsNumeric(txtCharge.Text) Then
            Return (sum + Val(txtCharge.Text) * CDbl(dbl_PCuseTaxPCNT) / 100)
        Else
            Return (sum + 0)
        End If
    End Function

    Sub displaysum()
        'displays datagrid sum

        lbltotalAmntOwed.Text = Format(gridsum(), "#0.00")
        txtTaxAmount.Text = Format(gridsumTAX(), "#0.00")
    End Sub

    ''' <summary>
    ''' Totals follow every keystroke in the charge box, including when FillTimeusedandAcctCreated
    ''' or another form sets the text.
    ''' </summary>
    Private Sub txtCharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCharge.TextChanged
        displaysum()

    End Sub

    Private Sub txtCharge_Keydown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCharge.KeyDown
        If e.KeyCode = Keys.Enter Then
            processpayment()
        End If
    End Sub

    Sub setTempDebtorsID(ByVal int_ID As Integer)
        int_TempDebtorsID = int_ID
    End Sub

    Sub setInvoiceID()
        Dim myReader As New clsMDBConn
        str_InvoiceID = myReader.getHighestIDinTblSales() + 1
    End Sub

    ''' <summary>
    ''' The account array is positional: 0 is the creation date, 1 the time used, 2 the cost before
    ''' discount, 3 the discount, 4 the comment and 5 the MB cost.
    ''' </summary>
    Sub FillTimeusedandAcctCreated()
        Dim myreader As New clsMDBConn
        Dim general As New ClsGeneral
        Dim prod_form As New frmAllunpaidaccts
        Dim rs As Array
        rs = myreader.getPCUseCreationDateTime(int_TempDebtorsID)

        str_Timeused = general.hhmmssConverter(rs(1))
        str_PCUSETIME = general.hhmmssConverter(rs.GetValue(1))

        GroupBox1.Text = "PC Use       (Account created on:" & Format(CDate(rs(0)), "ddd, dd-MMM-yy HH:mm ss") & ")       (Time used:" & str_PCUSETIME & ")"
        txtCommentPC.Text = rs.GetValue(4)

        lblCostbeforediscount.Text = Format(Val(rs.GetValue(2)), "#0.00")
        lbldiscount.Text = Format(Val(rs.GetValue(3)), "#0.00")
        lblMBCost.Text = Format(Val(rs.GetValue(5)), "#0.00")

        ' Charge = (cost before discount - discount) + MB cost. For example, 12.00 - 2.00 + 1.50
        ' gives 11.50.
        txtCharge.Text = Format(((Val(rs.GetValue(2)) - Val(rs.GetValue(3)))) + Val(rs.GetValue(5)), "#0.00")
        ' With zero time used the PC section is hidden. A hidden txtCharge then drops the PC
        ' charge check in processpayment and the PC line in Savetransaction.
        If CInt(rs.GetValue(1)) = 0 Then
            Me.GroupBox1.Visible = False
            Me.txtCharge.Visible = False
            Me.txtCommentPC.Visible = False
            Me.lblPCWasnotused.Visible = True
        End If
        setMillisec(rs.GetValue(1))
        ' The invoice number is the highest tblSales ID plus 1, fixed here at load.
        setInvoiceID()
    End Sub

    Private Sub btnPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayment.Click
        processpayment()
    End Sub

    ''' <summary>
    ''' Validation order: a non-empty charge must be numeric, a visible charge cannot be empty, and
    ''' with no PC section at least one grid row is required.
    ''' </summary>
    Sub processpayment()


        If Not (IsNumeric(txtCharge.Text)) And Not (txtCharge.Text = "") Then
            MsgBox("PC Use charge must be numeric!", MsgBoxStyle.Critical)
            txtCharge.Focus()
            Exit Sub
        End If

        If txtCharge.Visible = True And txtCharge.Text = "" Then
            MsgBox("PC Use must be charged for!", MsgBoxStyle.Critical)
            txtCharge.Focus()
            Exit Sub
        End If

        If txtCharge.Visible = False And int_DGrowcount < 1 Then
            MsgBox("No data to process!", MsgBoxStyle.Critical)
            Exit Sub
        End If


        'display form with amount owing and ask user if they want to make a payment or not
        Dim frmpayment As New frmAmountOwing
        frmpayment.myCaller = Me

        If Me.GroupBox1.Visible = True Then
            frmpayment.setPCUseTimeandPSWD(Me.str_PCUSETIME, int_TempDebtorsID)
        Else
            frmpayment.setPCUseTimeandPSWD("", int_TempDebtorsID)
        End If

        ' Reset before the dialog, so only a True left behind once the dialog closes lets the sale
        ' proceed.
        g_blCompleteTransaction = False
        frmpayment.ShowDialog()
        frmpayment.Dispose()

        If g_blCompleteTransaction = False Then Exit Sub
        'save payment etc
        Dim blCompleteTransaction As Boolean
        blCompleteTransaction = Savetransaction()

        'populate grid at caller
        If UCase(str_type) = UCase("1pc") Then
            myCaller.populateGrid()
        ElseIf UCase(str_type) = UCase("Allpcs") Then
            mycaller2.populateGrid()
        End If

        If blCompleteTransaction = True Then
            'log them off
            Dim blssuccessful As Boolean
            Dim reader As New clsMDBConn
            ' First throws if no Form1 is open, and (0) throws if Find matches no control.
            btn = Application.OpenForms.OfType(Of Form1)().First().Controls.Find(reader.getCmndBox(str_PCinquestion), True)(0)

            'take off the prefix at start of btnname and look up the pc
            Dim btnNameWithoutPC As String = btn.Name.Substring(3)
            btnNameWithoutPC = reader.GetPCKnowingArrayPos(btnNameWithoutPC)
            blssuccessful = reader.LoggoffinDbaseDebtor(btnNameWithoutPC, str_Pswd)
            reader.MakePCBusy(btnNameWithoutPC, 0)

            'set button back to free
            btn.Text = btnNameWithoutPC
            btn.BackColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' All inserts, the account delete and the PC release share one transaction, so any failure
    ''' rolls back all of them and returns False. Every grid row is posted, voided ones included,
    ''' and they net to zero in Amount.
    ''' </summary>
    Function Savetransaction() As Boolean
        'function goes thru the datagrid other products rows and posts them to tblSales
        Dim x As Integer
        'source, target
        Dim strSQL_target As String
        Dim strSQL_source As String
        Dim strSqlUpdatePC As String
        Dim cmd As New OleDbCommand
        'Begin a new transaction
        Dim trans As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        cmd.Transaction = trans


        Try
            If int_DGrowcount > 0 Then
                For x = 0 To int_DGrowcount - 1
                    ' All rows share str_InvoiceID and the current int_ShiftID, not the shiftID
                    ' stored on each line.
                    strSQL_target = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,InvoiceID,employee,Reasonfordiscount) VALUES (?,?,?,?,?,?,?,?)"

                    cmd.CommandText = strSQL_target
                    cmd.Connection = Me.MyOleDbConnection1
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@shiftID", int_ShiftID)
                    cmd.Parameters.AddWithValue("@ProductName", DataGrid1.Item(x, 0))
                    cmd.Parameters.AddWithValue("@ProductCatGry", DataGrid1.Item(x, 7))
                    cmd.Parameters.AddWithValue("@qnty", DataGrid1.Item(x, 2))
                    cmd.Parameters.AddWithValue("@Amount", DataGrid1.Item(x, 4))
                    cmd.Parameters.AddWithValue("@InvoiceID", str_InvoiceID)
                    cmd.Parameters.AddWithValue("@employee", g_str_employee)
                    cmd.Parameters.AddWithValue("@Reasonfordiscount", DataGrid1.Item(x, 5))
                    cmd.ExecuteNonQuery()
                Next
            End If

            If txtCharge.Visible Then   'if the txtCharge combo box is visible which means their was a pc used
                ' The category is the literal 'PayAfterPCUse', and the quantity column receives
                ' the formatted time used, not a count.
                strSQL_target = "Insert into tblSales (shiftID,ProductName,ProductCatGry,qnty,Amount,InvoiceID,employee,Discount) VALUES (?,?,'PayAfterPCUse',?,?,?,?,?)"

                cmd.CommandText = strSQL_target
                cmd.Connection = Me.MyOleDbConnection1
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@shiftID", int_ShiftID)
                cmd.Parameters.AddWithValue("@ProductName", str_PCinquestion)
                cmd.Parameters.AddWithValue("@qnty", str_Timeused)
                cmd.Parameters.AddWithValue("@Amount", txtCharge.Text)
                cmd.Parameters.AddWithValue("@InvoiceID", str_InvoiceID)
                cmd.Parameters.AddWithValue("@employee", g_str_employee)
                cmd.Parameters.AddWithValue("@Discount", lbldiscount.Text)
                cmd.ExecuteNonQuery()
            End If

            'delete the debtor account from tbltempdebtors
            strSQL_source = "Delete from tbltempdebtors where ID = " & int_TempDebtorsID
            cmd.CommandText = strSQL_source
            cmd.Connection = Me.MyOleDbConnection1
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()


            'make pc free in tblPCs
            strSqlUpdatePC = "Update tblPCs set Busy = '0', LaptopPSWD = '-1' where PCName = ? and LaptopPSWD = ?"

            cmd.CommandText = strSqlUpdatePC
            cmd.Connection = Me.MyOleDbConnection1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@PCName", str_PCinquestion)
            cmd.Parameters.AddWithValue("@LaptopPSWD", Val(str_Pswd))
            cmd.ExecuteNonQuery()

            'commit savings
            trans.Commit()
            ' Closing here fires FormClosed, which closes the shared connection before True is
            ' returned to processpayment.
            Me.Close()
            Return True

        Catch myException As Exception
            trans.Rollback()
            MsgBox(myException.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function


    Sub setMillisec(ByVal str_millisecs As String)
        str_millisec = CInt(str_millisecs)

    End Sub


    ''' <summary>
    ''' Rows come newest first because the query orders by the negated ID. Amount is computed by the
    ''' query as price*Quantity-Discount rounded to 2 places, so the grid's Amount column is never
    ''' stored.
    ''' </summary>
    Function getDSOtherproducts(ByVal strID As String) As DataSet
        'function reads tblTempDebtorSales to return dataset
        'function should be run each time a datagrid change is effected
        'to refresh the datagrid
        'dataset is stored in  ds
        'table is "XXX"

        Dim blIsDataSetFilled As Boolean = False
        Dim intDSFillcount As Integer
        Dim strSql As String
        Dim oleDbComand As New OleDbCommand
        Dim ds As DataSet
        Dim dt As New DataTable

        Try
            strSql = "Select productname, price, Quantity, Discount,Round(price*Quantity-Discount,2) as [Amount],Comment,ID,Category,ShiftID, void,taxPcnt from tblTempDebtorSales where rlnID = ? order by -id"
            MydataAdapter = New OleDbDataAdapter(strSql, Me.MyOleDbConnection1)
            MydataAdapter.SelectCommand.Parameters.AddWithValue("@rlnID", Val(strID))
            ds = New DataSet
            intDSFillcount = MydataAdapter.Fill(ds, "XXX")
            Return ds
        Catch
            Return ds

        End Try


    End Function

    ''' <summary>
    ''' Adds the negated copy and sets void = 1 on the current grid row's original (ID column 6) in
    ''' one transaction, so either both changes happen or neither does. It relies on the grid's
    ''' current row still being the one the caller read its values from.
    ''' </summary>
    Function SaveproductlineDebtorVOID(ByVal rlnID As String, ByVal strproductname As String,
        ByVal strPrice As String, ByVal strQTY As String,
        ByVal strDisc As String, ByVal strComment As String,
        ByVal str_ShiftID As String, ByVal str_employee As String, ByVal strCategory As String, ByVal int_void As Integer, ByVal str_VatPCNT As String) As Boolean

        'begins transaction to record to tblTempDebtorSales
        'if any failure, transactions are undone, else commited


        'source, target
        Dim strSQL_target As String
        Dim strSql As String

        Dim cmd As New OleDbCommand
        'Begin a new transaction
        Dim trans As OleDbTransaction = MyOleDbConnection1.BeginTransaction()
        cmd.Transaction = trans


        Try
            strSQL_target = "Insert into tblTempDebtorSales (rlnID,ProductName,Price,Quantity,Discount,Comment,ShiftID,Employee,category,void,taxPcnt) VALUES (?,?,?,?,?,?,?,?,?,?,?)"

            cmd.CommandText = strSQL_target
            cmd.Connection = Me.MyOleDbConnection1
            cmd.Parameters.AddWithValue("@rlnID", Val(rlnID))
            ' A space is appended to the product name, the same as in SaveproductlineDebtor.
            cmd.Parameters.AddWithValue("@ProductName", strproductname & " ")
            cmd.Parameters.AddWithValue("@Price", strPrice)
            cmd.Parameters.AddWithValue("@Quantity", strQTY)
            cmd.Parameters.AddWithValue("@Discount", strDisc)
            cmd.Parameters.AddWithValue("@Comment", strComment)
            cmd.Parameters.AddWithValue("@ShiftID", str_ShiftID)
            cmd.Parameters.AddWithValue("@Employee", str_employee)
            cmd.Parameters.AddWithValue("@category", strCategory)
            cmd.Parameters.AddWithValue("@void", int_void)
            cmd.Parameters.AddWithValue("@taxPcnt", str_VatPCNT)
            cmd.ExecuteNonQuery()

            'mark the original product line as void
            strSql = "Update tblTempDebtorSales set void = 1 where ID = ?"

            cmd.CommandText = strSql
            cmd.Connection = Me.MyOleDbConnection1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", Me.DataGrid1.Item(Me.DataGrid1.CurrentCell.RowNumber, 6))
            cmd.ExecuteNonQuery()

            'commit savings

            trans.Commit()
            Return True

        Catch myException As Exception
            trans.Rollback()
            SaveproductlineDebtorVOID = False
            MsgBox(myException.Message & " 13", MsgBoxStyle.Critical)
        End Try

    End Function


    ''' <summary>
    ''' A single insert with no transaction. On failure it shows the error and returns False, which
    ''' makes save leave the entry fields as they are.
    ''' </summary>
    Function SaveproductlineDebtor(ByVal rlnID As String, ByVal strproductname As String,
        ByVal strPrice As String, ByVal strQTY As String,
        ByVal strDisc As String, ByVal strComment As String,
        ByVal str_ShiftID As String, ByVal str_employee As String, ByVal strCategory As String, ByVal int_void As Integer, ByVal str_TaxPcnt As String) As Boolean

        'records a product line to tblTempDebtorSales


        'source, target
        Dim strSQL_target As String
        Dim cmd As New OleDbCommand


        Try
            strSQL_target = "Insert into tblTempDebtorSales (rlnID,ProductName,Price,Quantity,Discount,Comment,ShiftID,Employee,category,void,taxPcnt) VALUES (?,?,?,?,?,?,?,?,?,?,?)"

            cmd.CommandText = strSQL_target
            cmd.Connection = Me.MyOleDbConnection1
            cmd.Parameters.AddWithValue("@rlnID", Val(rlnID))
            cmd.Parameters.AddWithValue("@ProductName", strproductname & " ")
            cmd.Parameters.AddWithValue("@Price", strPrice)
            cmd.Parameters.AddWithValue("@Quantity", strQTY)
            cmd.Parameters.AddWithValue("@Discount", strDisc)
            cmd.Parameters.AddWithValue("@Comment", strComment)
            cmd.Parameters.AddWithValue("@ShiftID", str_ShiftID)
            cmd.Parameters.AddWithValue("@Employee", str_employee)
            cmd.Parameters.AddWithValue("@category", strCategory)
            cmd.Parameters.AddWithValue("@void", int_void)
            cmd.Parameters.AddWithValue("@taxPcnt", str_TaxPcnt)
            cmd.ExecuteNonQuery()
            Return True

        Catch myException As Exception
            SaveproductlineDebtor = False
            MsgBox(myException.Message & " 13", MsgBoxStyle.Critical)

        End Try


    End Function

    ''' <summary>
    ''' Deletes one line by ID and disposes the command on both paths. The return value reports
    ''' whether the delete raised no error.
    ''' </summary>
    Function DeleteOtherProductline(ByVal str_ID As String) As Boolean
        'deletes a product line from tblTempDebtorSales
        Dim strSql As String
        Dim cmd As New OleDbCommand

        Try
            strSql = "Delete from tblTempDebtorSales where ID = ?"

            cmd.CommandText = strSql
            cmd.Connection = Me.MyOleDbConnection1
            cmd.Parameters.AddWithValue("@ID", Val(str_ID))
            cmd.ExecuteNonQuery()

            cmd.Dispose()
            DeleteOtherProductline = True

        Catch myException As Exception
            cmd.Dispose()
            DeleteOtherProductline = False
            MsgBox(myException.Message & " 15", MsgBoxStyle.Critical)
        End Try

    End Function

    ''' <summary>
    ''' Sets the mode that processpayment compares, ignoring case, with "1pc" and "Allpcs".
    ''' </summary>
    Sub setMode(ByVal strType As String)
        str_type = strType
    End Sub

    ''' <summary>
    ''' Used both for logging off and for matching LaptopPSWD when the PC is freed.
    ''' </summary>
    Sub setPSWD(ByVal strPswd As String)
        str_Pswd = strPswd
    End Sub

    Sub setPCName(ByVal strPCName As String)
        str_PCinquestion = strPCName

    End Sub

    Private Sub txtDisc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisc.TextChanged
        ' Only the exact text "0" hides the reason box, so "0.00" or an empty box still shows it.
        If txtDisc.Text <> "0" Then
            txtCommentOther.Visible = True
            lblcommentother.Visible = True
        Else
            txtCommentOther.Visible = False
            lblcommentother.Visible = False

        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The discount form gets this form as myCaller, plus the client password and the current
        ' cost labels, before it is shown modally.
        Dim frmDiscount As New frmPCUseDiscount
        frmDiscount.myCaller = Me
        frmDiscount.setClientPSWD(str_Pswd)
        frmDiscount.lblCostbeforediscount.Text = Me.lblCostbeforediscount.Text
        frmDiscount.lblNetCost.Text = Me.txtCharge.Text
        frmDiscount.ShowDialog()
        frmDiscount.Dispose()

    End Sub

    ''' <summary>
    ''' Any typed text is cleared at once, which fires this handler again and exits on the empty
    ''' text. The category form then opens modally.
    ''' </summary>
    Private Sub txtCat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCat.TextChanged
        If txtCat.Text = "" Then Exit Sub
        Dim frm As New frmCategory
        txtCat.Text = ""
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
