Public Class frmDownloadSetting

    ''' <summary>
    ''' getDownloadLimit returns the free MB, the block of minutes they are given for and the
    ''' charge per excess MB in slots 0 to 2. The postpaid logon reply and frmDownloadCoasting read
    ''' the same row.
    ''' </summary>
    Private Sub frmDownloadSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objdbconn As New clsMDBConn
        Dim arrDownloadLimit() As String = objdbconn.getDownloadLimit
        txtMB.Text = arrDownloadLimit(0)
        txtMinutes.Text = arrDownloadLimit(1)
        txtCostperMB.Text = arrDownloadLimit(2)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If Not IsNumeric(txtMB.Text) Then
            MsgBox("Free megabytes must be numeric!", MsgBoxStyle.Critical)
            txtMB.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMinutes.Text) Then
            MsgBox("Minutes must be numeric!", MsgBoxStyle.Critical)
            txtMinutes.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCostperMB.Text) Then
            MsgBox("Charge per MB must be numeric!", MsgBoxStyle.Critical)
            txtCostperMB.Focus()
            Exit Sub
        End If
        Dim objdbconn As New clsMDBConn
        If objdbconn.setDownloadLimit(txtMB.Text, txtMinutes.Text, txtCostperMB.Text) Then
            SetBandwithCostVariables()
            Me.Close()
        Else
            MsgBox("Saving failed!", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
