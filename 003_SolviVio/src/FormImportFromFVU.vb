' Bare screen until issue(s) 8 write it.
Public Class FormImportFromFVU
    Inherits System.Windows.Forms.Form

End Class
