' Bare screen until issue(s) 9 write it.
Public Class FormImpFromExcel
    Inherits System.Windows.Forms.Form

End Class
