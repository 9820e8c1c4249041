''' <summary>
''' A borderless 400 by 200 window, centred on screen, that shows the application's title and
''' version.
''' </summary>
Public NotInheritable Class SplashScreen
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(400, 200)
        ' Both texts come from the assembly's information at run time.
        Me.Controls.Add(New Label With {.Text = My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Microsoft Sans Serif", 14.0!)})
    End Sub

End Class
