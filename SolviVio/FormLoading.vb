''' <summary>
''' Shown while an organisation is opened: loads the deductor as DeductorChanged does, then closes.
''' </summary>
Public Class FormLoading
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Organisation name given to the constructor; Shown passes it to DeductorChanged, which also
    ''' uses it as the .mdb file name.
    ''' </summary>
    Private ReadOnly sDeductor As String

    Public Sub New(ByVal DeductorName As String)
        sDeductor = DeductorName
        Me.Text = "Loading ..."
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ControlBox = False
        Me.ClientSize = New Size(360, 80)
        Me.Controls.Add(New Label With {.Text = "Loading " & DeductorName & " ...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
    End Sub

    Private Sub FormLoading_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' DoEvents lets the label paint before the blocking load. gLoginAbort is cleared first
        ' because DeductorChanged exits early when it is still True after its login dialog.
        Application.DoEvents()
        gLoginAbort = False
        DeductorChanged(sDeductor)
        Me.Close()
    End Sub

End Class
