' Bare screen until issue(s) 5 write it.
Public Class DialogGift
    Inherits System.Windows.Forms.Form

End Class
