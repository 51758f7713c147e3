' Bare form: only the members its callers call, so that the program compiles. Written for real under its own issue.
Public Class frmNewSession
    Inherits System.Windows.Forms.Form
    Public Sub setButtonNo(ByVal strButton As String)
    End Sub
End Class
