' Compile-only stand-in for the DAO COM library (DAO.DBEngine, DAO.Database), which is not on this
' machine. Only MDIForm.ChangePassword uses it, and nothing calls that; every call here refuses.
Namespace Global.DAO
    Public Class DBEngine
        Public Function OpenDatabase(ByVal name As String, ByVal exclusive As Boolean, ByVal [readOnly] As Boolean, ByVal connect As String) As Database
            Throw New NotSupportedException("DAO is not available on this machine.")
        End Function
    End Class

    Public Class Database
        Public Sub NewPassword(ByVal oldPassword As String, ByVal newPassword As String)
            Throw New NotSupportedException("DAO is not available on this machine.")
        End Sub

        Public Sub Close()
        End Sub
    End Class
End Namespace
