''' <summary>
''' About Form16: hands the page at gAboutForm16Url to the desktop's browser, or says why it can't.
''' </summary>
Public Class FormWebForm16
    Inherits System.Windows.Forms.Form

    Private ReadOnly lblStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private ReadOnly sUrl As String

    Public Sub New(ByVal s As String)
        ' An empty argument falls back to gAboutForm16Url, and OpenForm always passes "".
        sUrl = If(s = "", gAboutForm16Url, s)
        Me.Text = "About Form16"
        Me.Controls.Add(lblStatus)
    End Sub

    Private Sub FormWebForm16_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        lblStatus.Text = "Opening " & sUrl & " ..."
        ' DoEvents paints the "Opening" text before the connection check, which can block for up
        ' to a second.
        Application.DoEvents()
        If Not fIsConnectionAvailable() Then
            lblStatus.Text = "Unable to open " & sUrl & ": no internet connection is available."
            Exit Sub
        End If
        Try
            ' Process.Start with a URL hands it to the shell's default handler. Any failure's
            ' message replaces the status text.
            Process.Start(sUrl)
            lblStatus.Text = sUrl & " has been opened in your browser."
        Catch ex As Exception
            lblStatus.Text = "Unable to open " & sUrl & ": " & ex.Message
        End Try
    End Sub

End Class
