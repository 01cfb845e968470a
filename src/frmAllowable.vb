Public Class frmAllowable
    Inherits System.Windows.Forms.Form
    Public ProjectID As Long
End Class
