''' <summary>
''' Edits the company details through clsMDBConn: loading fills the text boxes from
''' getCompanyDetails, and Save writes them back with EditCompanyDetails. Save requires a name that
''' is not blank after trimming; only the name is trimmed, and the other fields go as typed. The
''' current g_str_employee is passed as the last updater, while the Last updated by label only shows
''' the stored value. The form closes only when EditCompanyDetails returns True, so a failed save
''' keeps the entries; Cancel closes without saving.
''' </summary>
Public Class frmCompanyDetails

    ''' <summary>
    ''' getCompanyDetails returns name, reg no, tel, fax, e-mail, website, postal address, physical
    ''' address, VAT reg no and last updated by in slots 0 to 9; "false" in slot 0 leaves the
    ''' fields empty.
    ''' </summary>
    Private Sub frmCompanyDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim aryFields() As String = objdbconn.getCompanyDetails
        If aryFields(0) <> "false" Then
            txtName.Text = aryFields(0)
            txtRegNo.Text = aryFields(1)
            txtTelNo.Text = aryFields(2)
            txtFax.Text = aryFields(3)
            txtEmail.Text = aryFields(4)
            txtWebsite.Text = aryFields(5)
            txtPostalAddress.Text = aryFields(6)
            txtPhysicalAddress.Text = aryFields(7)
            txtVatRegNo.Text = aryFields(8)
            lblLastUpdatedBy.Text = "Last updated by: " & aryFields(9)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Trim(txtName.Text) = "" Then
            MsgBox("Company name required!", MsgBoxStyle.Critical)
            txtName.Focus()
            Exit Sub
        End If
        Dim objdbconn As New clsMDBConn
        If objdbconn.EditCompanyDetails(Trim(txtName.Text), txtRegNo.Text, txtTelNo.Text, txtFax.Text, txtEmail.Text, txtWebsite.Text, txtPostalAddress.Text, txtPhysicalAddress.Text, txtVatRegNo.Text, g_str_employee) Then
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
