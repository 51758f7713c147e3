' Bare form: only the members its callers call, so that the program compiles. Written for real under its own issue.
Public Class frmtransferPost
    Inherits System.Windows.Forms.Form
    Public Sub setPCName(ByVal strPCName As String)
    End Sub
End Class
