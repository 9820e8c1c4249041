''' <summary>
''' Asks the user name and password of a protected deductor. OK leaves the database password in
''' sPWd; Cancel sets gLoginAbort.
''' </summary>
Public Class DialogLogin
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtUser As New TextBox With {.Location = New Point(100, 15), .Width = 180, .Text = "admin"}
    Friend WithEvents txtPassword As New TextBox With {.Location = New Point(100, 45), .Width = 180, .UseSystemPasswordChar = True}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Location = New Point(124, 80)}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Location = New Point(205, 80)}

    Public Sub New()
        Me.Text = "Login"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(300, 115)
        Me.Controls.Add(New Label With {.Text = "User:", .Location = New Point(15, 18), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Password:", .Location = New Point(15, 48), .AutoSize = True})
        Me.Controls.AddRange(New Control() {txtUser, txtPassword, OK_Button, Cancel_Button})
        ' Enter runs the OK handler and Escape runs the Cancel handler, so the keyboard paths set
        ' the same globals as the buttons.
        Me.AcceptButton = OK_Button
        Me.CancelButton = Cancel_Button
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only a successful AuthenticateLogin stores the typed password in sPWd and sets the
        ' flags; a failure leaves them untouched and keeps the dialog open for another try.
        If AuthenticateLogin(txtUser.Text, txtPassword.Text) Then
            sPWd = txtPassword.Text
            gIsLoggedIn = True
            gLoginAbort = False
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("Invalid user name or password.", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Closing the window from its title bar skips this handler, so gLoginAbort then keeps
        ' whatever value it had before.
        gLoginAbort = True
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
