' Bare screen until issue(s) 10 write it.
Public Class formCorrection
    Inherits System.Windows.Forms.Form

End Class
