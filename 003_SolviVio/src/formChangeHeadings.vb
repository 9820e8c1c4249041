' Bare screen until issue 10 writes it.
Public Class formChangeHeadings
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal index As Integer)
    End Sub

End Class
