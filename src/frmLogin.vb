''' <summary>
''' The employee login. On success it opens the main window and hides itself; the main window
''' shows it again through setVisible.
''' </summary>
Partial Public Class frmLogin

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim objdbconn As New clsMDBConn
        If objdbconn.CheckifEmployeeUsernameexists(Trim(txtUsername.Text)) = False Then
            MsgBox("Username does not exist!", MsgBoxStyle.Critical)
            Me.txtUsername.Focus()
            Exit Sub
        End If
        If objdbconn.CheckIFEmployeePswdCorrect(Trim(txtUsername.Text), txtPassword.Text) = False Then
            MsgBox("Wrong password!", MsgBoxStyle.Critical)
            Me.txtPassword.Focus()
            Exit Sub
        End If
        g_str_employee = Trim(txtUsername.Text)
        int_ShiftID = objdbconn.getHighestShiftNo()
        ' Form1 reads this at load to show its hint and the getting-started window.
        bl_Showhelp = chkShowhelp.Checked
        txtPassword.Text = ""

        Dim objMain As New MDIForm
        objMain.mycaller = Me
        Me.Hide()
        objMain.Show()
    End Sub

    Public Sub setVisible()
        Me.Show()
    End Sub
End Class
