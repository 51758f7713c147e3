' Bare form: only the members its callers call, so that the program compiles. Written for real under its own issue.
Public Class FrmOtherProducts
    Inherits System.Windows.Forms.Form

End Class
