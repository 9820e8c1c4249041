' Bare dialog until issue 7 writes it.
Public Class DialogFillProgress
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal TableName As String)
    End Sub

End Class
