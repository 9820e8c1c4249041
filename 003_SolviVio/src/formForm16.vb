' Bare screen until issues 10, 11, 13 and 14 write it.
Public Class formForm16
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtFilter As New TextBox
    Friend WithEvents ProgressBar1 As New ProgressBar
    Friend WithEvents BackgroundWorker2 As New System.ComponentModel.BackgroundWorker

End Class
