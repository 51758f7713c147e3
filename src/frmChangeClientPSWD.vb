' Bare form: only the members its callers call, so that the program compiles. Written for real under its own issue.
Public Class frmChangeClientPSWD
    Inherits System.Windows.Forms.Form
    Public Sub SetGUI(ByVal strTitle As String, ByVal strText As String)
    End Sub
End Class
