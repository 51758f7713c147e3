' Compile-only stand-in for Crystal Reports' CrystalDecisions.Windows.Forms.CrystalReportViewer,
' which cannot be had here. MDIForm.Designer declares a field of this type and never creates it.
Namespace Global.CrystalDecisions.Windows.Forms
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
