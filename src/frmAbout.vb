''' <summary>
''' Shows the product name from g_strProductname and the application's assembly version in the About
''' box and its title; OK closes it.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProduct.Text = g_strProductname
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        Me.Text = "About " & g_strProductname
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
