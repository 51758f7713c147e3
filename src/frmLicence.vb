''' <summary>
''' Shown by main when the pin in the database does not fit this machine. The right pin for the
''' serial number shown is saved and licenses the program from its next start; closing the form
''' any other way leaves bl_licenced False, so main goes on to the login in trial mode.
''' </summary>
Partial Public Class frmLicence

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmLicence_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objGeneral As New ClsGeneral
        lblSerial.Text = objGeneral.getSerialNo()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim objGeneral As New ClsGeneral
        If Trim(txtPin.Text) = "" Then
            MsgBox("Pin required!", MsgBoxStyle.Critical)
            Me.txtPin.Focus()
            Exit Sub
        End If
        If Trim(txtPin.Text) <> objGeneral.ConvertSerialtoPin(lblSerial.Text) Then
            MsgBox("Wrong pin!", MsgBoxStyle.Critical)
            Me.txtPin.Focus()
            Exit Sub
        End If
        Dim objdbconn As New clsMDBConn
        If objdbconn.savepin(Trim(txtPin.Text)) Then
            bl_licenced = True
            MsgBox("Registration successful. Please restart " & g_strProductname & ".", MsgBoxStyle.Information)
            Me.Close()
        End If
    End Sub

    Private Sub btnTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrial.Click
        Me.Close()
    End Sub
End Class
