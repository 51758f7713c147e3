''' <summary>
''' Edits the stored settings of one numbered button slot: PC name, position, active flag, whether
''' the machine is a customer laptop or a networked PC, and IP address. setButtonNo must be called
''' before the form is shown, because both Loadfields (run on Load) and save build their database
''' key as "btn" plus that stored number through clsMDBConn. save validates the input, writes it,
''' re-reads the saved name onto the button's label, turns it black and closes the form.
''' </summary>
Public Class FrmSetup
    ''' <summary>
    ''' Slot identifier from setButtonNo; "7" gives the key "btn7", and if it was never set the key
    ''' is just "btn".
    ''' </summary>
    Dim g_StrMybutton As String
    Dim toolTip1 As New ToolTip()
    Public mycaller7 As Form1

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        save()
    End Sub

    Private Sub txtPCName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPCName.KeyDown

        ' KeyData carries modifier keys, so Shift+Return or Ctrl+Escape match neither case and do
        ' nothing.
        Select Case e.KeyData
            Case Keys.Return
                save()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Checks stop at the first failure and focus the offending box; the database is touched only
    ''' after all pass. The name is trimmed before the space test, so " PC1 " is saved as "PC1"
    ''' while "PC 1" is rejected.
    ''' </summary>
    Public Sub save()
        If Trim(txtPCName.Text) = "" Then
            MsgBox("PC name required!", MsgBoxStyle.Critical)
            Me.txtPCName.Focus()
            Exit Sub
        End If
        If Trim(txtIPAddress.Text) = "" Then
            MsgBox("IPAddress required!", MsgBoxStyle.Critical)
            Me.txtIPAddress.Focus()
            Exit Sub
        End If
        ' Position is passed on as raw, untrimmed text, so any form IsNumeric accepts, such as
        ' "1.5", reaches the database.
        If IsNumeric(txtPosition.Text) = False Then
            MsgBox("Position must be numeric", MsgBoxStyle.Critical)
            Me.txtPosition.Focus()
            Exit Sub
        End If
        If Trim(Me.txtPCName.Text).Contains(" ") Then
            MsgBox("Spaces are forbidden!", MsgBoxStyle.Critical)
            Me.txtPCName.Focus()
            Exit Sub
        End If
        Dim blnSaved As Boolean
        Dim intCustomerLaptop As Integer
        Dim objdbconn As New clsMDBConn

        ' Unchecked means the other radio option, the networked PC, and is stored as 0.
        If Me.rdoCustomerlaptop.Checked = True Then
            intCustomerLaptop = 1
        Else
            intCustomerLaptop = 0
        End If
        If chkActive.Checked = True Then
            blnSaved = objdbconn.updatePCNameandPosition(Trim(txtPCName.Text), txtPosition.Text, "btn" & g_StrMybutton, 1, intCustomerLaptop, Trim(Me.txtIPAddress.Text))
        Else
            blnSaved = objdbconn.updatePCNameandPosition(Trim(txtPCName.Text), txtPosition.Text, "btn" & g_StrMybutton, 0, intCustomerLaptop, Trim(Me.txtIPAddress.Text))
        End If
        ' Any False result is reported as a duplicate name, and the form stays open so the input
        ' can be corrected.
        If blnSaved = True Then
            Dim objDBConn2 As New clsMDBConn
            btn.Text = objDBConn2.GetPCKnowingArrayPos(g_StrMybutton)
            btn.BackColor = Color.Black
            Me.Close()
        Else
            MsgBox("Saving failed because PC Name already exits!", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub FrmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Loadfields()
    End Sub
    ''' <summary>
    ''' Array layout used here: 0 name, 1 position, 2 active, 3 customer-laptop flag, 4 IP address;
    ''' "false" in slot 0 means no record, so the designer defaults stay. Flags compare
    ''' case-insensitively, and chkActive is only ever checked here, never cleared.
    ''' </summary>
    Public Sub Loadfields()
        Dim aryFields() As String
        Dim objdbconn As New clsMDBConn
        aryFields = objdbconn.getPCNameandPosition("btn" & g_StrMybutton)
        If aryFields(0) <> "false" Then
            Me.txtPCName.Text = aryFields(0)
            Me.txtPosition.Text = aryFields(1)
            Me.txtIPAddress.Text = aryFields(4)
            If UCase(aryFields(2)) = UCase("True") Then
                chkActive.Checked = True
            End If
            If UCase(aryFields(3)) = UCase("True") Then
                Me.rdoCustomerlaptop.Checked = True
            Else
                Me.RdoPConNetwork.Checked = True
            End If
        End If
    End Sub
    Public Sub setButtonNo(ByVal str_mybutton As String)
        g_StrMybutton = str_mybutton
    End Sub


    ''' <summary>
    ''' Despite its name this runs on each change of the name text and attaches the naming hint;
    ''' ShowAlways lets the tip appear even when the form is inactive.
    ''' </summary>
    Private Sub btn11_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPCName.TextChanged
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(txtPCName, "If this is a PC on this network, this name must be identical to the name of the client PC." & vbLf & " You can see the name of the client PC by starting EvlaTra client and " & vbLf & " looking at the name that flashes above the client login box.")
    End Sub

    Private Sub txtStartShiftNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPCName.TextChanged
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(txtPCName, "If this is a PC on this network, this name must be identical to the name of the client PC. " & vbLf & " You can see the name of the client PC by starting EvlaTra client and " & vbLf & " looking at the name that flashes above the client login box.")
    End Sub

End Class
