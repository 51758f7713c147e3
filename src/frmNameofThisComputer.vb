''' <summary>
''' Shows the machine's name from SystemInformation.ComputerName until OK closes the form.
''' </summary>
Public Class frmNameofThisComputer

    Private Sub frmNameofThisComputer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblComputerName.Text = SystemInformation.ComputerName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
