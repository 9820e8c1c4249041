''' <summary>
''' Shown when the mail client could not be started (error 80080005): asks the user to start it
''' and try again.
''' </summary>
Public Class FormErrRecover
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(360, 80), .DialogResult = DialogResult.OK}

    Public Sub New()
        Me.Text = "Mail client not available"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(450, 115)
        Me.AcceptButton = btnOK
        Me.Controls.Add(New Label With {.Location = New Point(15, 15), .Size = New Size(420, 55), .Text = "The mail client could not be started. Please close it if it is running, start it again, and then resend the mail(s)."})
        Me.Controls.Add(btnOK)
    End Sub

End Class
