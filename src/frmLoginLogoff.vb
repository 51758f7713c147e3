''' <summary>
''' Lets an operator extend or reverse time on a PC session by choosing a product. Fillform runs on
''' load. It finds the PC from the button identifier, which setButtonNo must supply before the form
''' loads. It then splits a comma-separated record into password, stored time and logon time, and
''' lists the products from the time/cost table. Choosing a product copies its time, cost and
''' category into labels and int_timetoAdd. Add passes these to AddMoreTime, negated when the
''' reverse box is checked.
''' </summary>
Public Class frmLoginLogoff
    Private g_StrMybutton As String
    Private mytbl As DataTable = New DataTable
    Private mystring2 As String
    Private int_timetoAdd As Integer
    Private mycaller As Form1


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmLoginLogoff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Fillform()
    End Sub

    Private Sub CombProductName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CombProductName.SelectedIndexChanged
        Dim myGeneralcls As New ClsGeneral
        ' Products were added to the list in table row order, so SelectedIndex picks the matching
        ' row: column 0 is time, 1 cost, 2 name, 3 category.
        lblcost.Text = Format(mytbl.Rows(CombProductName.SelectedIndex).Item(1), "#0.00")

        lblTimetoAdd.Text = myGeneralcls.hhmmssConverter(mytbl.Rows(CombProductName.SelectedIndex).Item(0))
        int_timetoAdd = CInt(mytbl.Rows(CombProductName.SelectedIndex).Item(0))
        lblProductcategory.Text = CStr(mytbl.Rows(CombProductName.SelectedIndex).Item(3))
    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CombProductName.KeyDown
        Select Case e.KeyData
            Case Keys.Enter
                Add()

            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Sub Fillform()
        Dim myconn As New clsMDBConn
        Dim myGeneralcls As New ClsGeneral
        lblPCName.Text = myconn.GetPCKnowingArrayPos(g_StrMybutton)
        Dim intCount As Integer
        Dim defaultlogontime As Date
        Dim adddtime As Integer
        Dim tempstring As String
        tempstring = myconn.getPSWDTimeforMostRecentUser(lblPCName.Text)

        ' The record is expected as password, stored time and logon time separated by commas, so
        ' "abc,120,..." yields "abc"; if there is no comma, IndexOf returns -1 and Substring
        ' throws.
        g_strtempPaswd = tempstring.Substring(0, tempstring.IndexOf(","))

        lblpassword.Text = g_strtempPaswd

        tempstring = tempstring.Remove(0, tempstring.IndexOf(",") + 1)
        mystring2 = tempstring.Substring(0, tempstring.IndexOf(","))

        adddtime = myconn.getAddtime(g_strtempPaswd)
        ' The shown time is the stored time plus this password's extra time, so 120 and 30 pass
        ' 150 to the converter.
        lbltime.Text = myGeneralcls.hhmmssConverter(CInt(mystring2) + adddtime)

        tempstring = tempstring.Remove(0, tempstring.IndexOf(",") + 1)
        ' The text after the second comma is implicitly converted to a Date, which throws if it is
        ' not a valid date.
        defaultlogontime = tempstring
        lbloriglogontime.Text = defaultlogontime.ToString("ddd dd MMM yyyy HH:mm ss")

        mytbl = myconn.getTbltimeCost()

        For intCount = 0 To mytbl.Rows.Count - 1
            CombProductName.Items.Add(mytbl.Rows(intCount).Item(2))
        Next intCount

        ' DropDownList blocks typed text, so the product text is either empty or a listed name,
        ' which is what the check in Add relies on.
        CombProductName.DropDownStyle = ComboBoxStyle.DropDownList


    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Add()
    End Sub
    Sub Add()
        Dim myconn As New clsMDBConn
        Dim added As Boolean
        ' adds minutes, can be negative for deduction
        'check if a product was selected
        If CombProductName.Text <> "" Then
            'check box unchecked ie adding
            If chkReverse.Checked = False Then
                added = myconn.AddMoreTime(g_strtempPaswd, int_timetoAdd, lblPCName.Text, CombProductName.Text, lblProductcategory.Text, lblcost.Text, g_str_employee)
                If added = True Then
                    MsgBox("Session extended!", MsgBoxStyle.Exclamation)
                    Me.Close()
                End If
                'else deduct
            ElseIf chkReverse.Checked = True Then
                ' Time and cost are both negated, so a reversal records the opposite of an
                ' extension; the label text is implicitly converted to a number before negation.
                added = myconn.AddMoreTime(g_strtempPaswd, -int_timetoAdd, lblPCName.Text, CombProductName.Text, lblProductcategory.Text, -lblcost.Text, g_str_employee)

                If added = True Then
                    MsgBox("Reverse successful!", MsgBoxStyle.Exclamation)
                    Me.Close()
                End If
            End If
            'if action failed
            If added = False Then
                MsgBox("Action failed!", MsgBoxStyle.Critical)

            End If
        Else
            MsgBox("Product name required!", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub chkReverse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReverse.CheckedChanged
        If chkReverse.Checked = True Then
            cmdAdd.Text = "Reverse"
        ElseIf chkReverse.Checked = False Then
            cmdAdd.Text = "Add"
        End If

    End Sub

    Sub setButtonNo(ByVal str_mybutton As String)
        ' Fillform reads this value, so it must be set before the form loads.
        g_StrMybutton = str_mybutton
    End Sub
End Class
