' Bare form: only the members its callers call, so that the program compiles. Written for real under its own issue.
Public Class frmLogin
    Inherits System.Windows.Forms.Form
    Public Sub setVisible()
    End Sub
End Class
