Public Class frmPrintMonitorSettings

    ''' <summary>
    ''' getPrintControlSettings returns printer 1 name, its cost per page, printer 2 name, its
    ''' cost per page, the number of printers and the popup flag in slots 0 to 5, "-1" in each
    ''' when they cannot be read.
    ''' </summary>
    Private Sub frmPrintMonitorSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim arrSettings() As String = objdbconn.getPrintControlSettings
        If arrSettings(0) <> "-1" Then
            txtPrinter1.Text = arrSettings(0)
            txtP1Cost.Text = arrSettings(1)
            txtPrinter2.Text = arrSettings(2)
            txtP2Cost.Text = arrSettings(3)
            cboNoOfPrinters.SelectedIndex = cboNoOfPrinters.FindStringExact(arrSettings(4))
            chkShowPopup.Checked = (arrSettings(5) = "1")
        End If
    End Sub

    ''' <summary>
    ''' One printer controls printer 1 only; two control both. After saving, startPrinters applies
    ''' the settings at once, as it does at start (pausing the printers under control).
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If cboNoOfPrinters.SelectedIndex < 0 Then
            MsgBox("Number of printers required!", MsgBoxStyle.Critical)
            cboNoOfPrinters.Focus()
            Exit Sub
        End If
        If cboNoOfPrinters.SelectedIndex >= 1 And Trim(txtPrinter1.Text) = "" Then
            MsgBox("Printer 1 name required!", MsgBoxStyle.Critical)
            txtPrinter1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtP1Cost.Text) Then
            MsgBox("Printer 1 cost per page must be numeric!", MsgBoxStyle.Critical)
            txtP1Cost.Focus()
            Exit Sub
        End If
        If cboNoOfPrinters.SelectedIndex = 2 And Trim(txtPrinter2.Text) = "" Then
            MsgBox("Printer 2 name required!", MsgBoxStyle.Critical)
            txtPrinter2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtP2Cost.Text) Then
            MsgBox("Printer 2 cost per page must be numeric!", MsgBoxStyle.Critical)
            txtP2Cost.Focus()
            Exit Sub
        End If
        Dim objdbconn As New clsMDBConn
        If objdbconn.EditPrintControlSettings(Trim(txtPrinter1.Text), txtP1Cost.Text, Trim(txtPrinter2.Text), txtP2Cost.Text, cboNoOfPrinters.Text, If(chkShowPopup.Checked, "1", "0")) Then
            startPrinters()
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
