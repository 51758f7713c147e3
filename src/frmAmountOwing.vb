' Bare form: only the members its callers call, so that the program compiles. Written for real under its own issue.
Public Class frmAmountOwing
    Inherits System.Windows.Forms.Form
    Public myCaller As frmSellDebtor
    Public Sub setPCUseTimeandPSWD(ByVal strPCUseTime As String, ByVal intTempDebtorsID As Integer)
    End Sub
End Class
