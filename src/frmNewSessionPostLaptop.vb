' Opens a debtor session on a laptop. setPCName must be called before the form loads and
' setbuttonNumber before OK is clicked; loading generates the ID shown in lblPswd. OK requires a
' customer name, saves the session once, and links the ID to the button number in the PCs table.
' It then gives btn a starting label, turns it gray and closes the form. The label shows a zero
' timer and, unless the price structure type is "1", the cost for zero time.
Option Explicit On

Public Class frmNewSessionPostLaptop
    Dim strPCName As String
    Dim strButtonnumber As String
    ''' <summary>
    ''' Remembers across clicks that the session record already exists.
    ''' </summary>
    Dim blnSessionSaved As Boolean
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim ok As Boolean
        Dim okPC As Boolean
        Dim minutes As Integer
        minutes = 0

        If txtCustName.Text = "" Then
            MsgBox("Customer's name required!", MsgBoxStyle.Critical)
            txtCustName.Focus()
        Else
            Dim connPB As clsMDBConn = New clsMDBConn()
            Dim pcheck As ClsGeneral = New ClsGeneral()
            ' OrElse skips CreateNewSessionDebtorLaptop once blnSessionSaved is True, so later
            ' clicks after a failed link reuse the saved record instead of creating another.
            ok = blnSessionSaved OrElse connPB.CreateNewSessionDebtorLaptop(txtCustName.Text, lblPCName.Text, lblPswd.Text, int_ShiftID, 0, 0, g_str_employee, g_int_15mincounter)
            blnSessionSaved = ok
            If ok Then
                'Update Laptop PC ID
                okPC = connPB.InsertLaptopIDinTblPCs(lblPswd.Text, strButtonnumber)
                ' If linking fails, the handler returns with the form open and the button
                ' unchanged, though the session record is already saved; OK again only links it.
                If okPC = False Then
                    Exit Sub
                End If
            End If
            If ok Then
                If str_Pricestructuretype <> "1" Then
                    ' minutes is always 0 here, so 0 hours is priced and the cost is formatted
                    ' with two decimals; for example, 5 becomes "5.00".
                    btn.Text = lblPCName.Text + vbLf + "00:00:00" + vbLf + "R " + Format(pcheck.getOptionACost(str_Pricestructuretype, (minutes / 60), dbl_firstMin, dbl_firstCost, _
                    dbl_fixedratecost, dbl_fixedratemin, _
                    dbldiscountSec, _
                    gdbl_r1A, gdbl_r1B, gdbl_r2A, gdbl_r2B, gdbl_r3A, _
                    gdbl_r3B, gdbl_r4A, gdbl_r4B, gdbl_r5A, gdbl_r5B, _
                    gdbl_r6A, gdbl_r6B, g_optBFixedCost, g_optBfixedMin, _
                                                                                       g_optBDiscountSeconds), "#0.00") + vbLf + "LaptopID:" + lblPswd.Text
                Else
                    btn.Text = lblPCName.Text _
                + vbLf + _
                             "00:00:00" + vbLf + _
                    "SessionID:" + _
                    lblPswd.Text
                End If

                btn.BackColor = Color.Gray
                Me.Close()
            End If
        End If
    End Sub

    Public Sub Fillform()
        Dim connPB As clsMDBConn = New clsMDBConn()
        lblPswd.Text = connPB.CreatePasswordDebtor()
        lblPCName.Text = strPCName

    End Sub

    Private Sub frmNewSessionPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Fillform()
    End Sub

    Public Sub setPCName(ByVal str_PCName As String)
        strPCName = str_PCName
    End Sub
    Public Sub setbuttonNumber(ByVal str_Buttonnumber As String)
        strButtonnumber = str_Buttonnumber
    End Sub

End Class
