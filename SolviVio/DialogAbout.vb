''' <summary>
''' Shows the application's version when loaded, and closes with a Cancel result when its button is
''' clicked.
''' </summary>
Public Class DialogAbout

    Private Sub DialogAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ToString gives all four version parts, such as 1.0.0.0.
        Me.lblVersion.Text = "Version: " & My.Application.Info.Version.ToString
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
