''' <summary>
''' Import from NSDL FVU: up to four quarterly FVU files (gSourceTextFile(0..3)), read by
''' DialogImportFromFVU.
''' </summary>
Public Class FormImportFromFVU
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnImport As New Button With {.Text = "Import", .Location = New Point(20, 190), .Size = New Size(120, 28)}
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog With {.Title = "Select the FVU file", .Filter = "FVU Files (*.fvu;*.txt)|*.fvu;*.txt|All Files (*.*)|*.*"}
    ''' <summary>
    ''' An upper bound of 3 gives four labels, one per quarter, indexed 0 to 3.
    ''' </summary>
    Friend lblQuarter(3) As Label

    Public Sub New()
        Me.Text = "Import From NSDL FVU"
        For k As Integer = 0 To 3
            ' Each new form resets the four shared entries to prompt text, so a path chosen on an
            ' earlier form does not carry over.
            gSourceTextFile(k) = "Select Quarter " & (k + 1) & " FVU File"
            ' The Tag carries the quarter index that the one shared click handler reads back.
            Dim btnBrowse As New Button With {.Text = "Quarter " & (k + 1) & " ...", .Tag = k, .Location = New Point(20, 20 + k * 40), .Size = New Size(120, 28)}
            AddHandler btnBrowse.Click, AddressOf btnBrowse_Click
            lblQuarter(k) = New Label With {.Text = gSourceTextFile(k), .Location = New Point(150, 26 + k * 40), .AutoSize = True}
            Me.Controls.Add(btnBrowse)
            Me.Controls.Add(lblQuarter(k))
        Next
        Me.Controls.Add(btnImport)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim k As Integer = CInt(CType(sender, Button).Tag)
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Cancelling the dialog returns early, so the earlier choice for that quarter stays.
        gSourceTextFile(k) = OpenFileDialog1.FileName
        lblQuarter(k).Text = gSourceTextFile(k)
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' A new dialog each time: its grids and flags belong to one import.
        Using dlg As New DialogImportFromFVU
            dlg.ShowDialog()
        End Using
    End Sub

End Class
