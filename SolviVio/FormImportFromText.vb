''' <summary>
''' Import from a text file: the user picks a delimited text file with a header row and the target
''' table, maps the file's columns (cell 1) to the table's (cell 4) in dgv1, and imports through
''' DialogImportFromText.
''' </summary>
Public Class FormImportFromText
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnBrowse As New Button With {.Text = "Select Text File ...", .Location = New Point(20, 20), .Size = New Size(150, 25)}
    Friend WithEvents lblFile As New Label With {.Location = New Point(180, 25), .AutoSize = True}
    Friend WithEvents cmbTable As New ComboBox With {.Location = New Point(20, 60), .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btnImport As New Button With {.Text = "Import", .Location = New Point(180, 58), .Size = New Size(100, 25)}
    Friend WithEvents dgv1 As New DataGridView With {.Location = New Point(20, 100), .Size = New Size(760, 420), .AllowUserToAddRows = False, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right}
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog With {.Title = "Select the text file to import", .Filter = "Text Files (*.txt;*.csv)|*.txt;*.csv|All Files (*.*)|*.*"}

    Public Sub New()
        Me.Text = "Import From Text File"
        cmbTable.Items.AddRange(New Object() {"Form 16", "TDS Details", "Form 12BA", "Annexure"})
        ' Column order matters: TextColumn is cell 1 and TableColumn cell 4 of each row.
        dgv1.Columns.Add("SrNo", "Sr No")
        dgv1.Columns.Add("TextColumn", "Text File Column")
        dgv1.Columns.Add("Arrow", "")
        dgv1.Columns.Add("Table", "Table")
        dgv1.Columns.Add("TableColumn", "Table Column")
        Me.Controls.AddRange(New Control() {btnBrowse, lblFile, cmbTable, btnImport, dgv1})
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Only the first entry of the shared file array is used by the text import.
        gSourceTextFile(0) = OpenFileDialog1.FileName
        lblFile.Text = gSourceTextFile(0)
        ' The file and the table can be chosen in either order; FillMapping does nothing until
        ' both are set.
        FillMapping()
    End Sub

    Private Sub cmbTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTable.SelectedIndexChanged
        FillMapping()
    End Sub

    ' One row per column of the file's header, mapped to the table's column of the same name.
    Sub FillMapping()
        dgv1.Rows.Clear()
        If gSourceTextFile(0) = "" OrElse Not IO.File.Exists(gSourceTextFile(0)) OrElse cmbTable.Text = "" Then Exit Sub
        Dim dtTable As DataTable = Nothing
        ' The combo is a drop-down list holding only these four names, so one of the cases always
        ' sets dtTable.
        Select Case cmbTable.Text
            Case "Form 16" : dtTable = DT_F16
            Case "TDS Details" : dtTable = DT_TDS_Details
            Case "Form 12BA" : dtTable = DT_12BA
            Case "Annexure" : dtTable = DT_Annexure
        End Select
        Dim sHeader() As String
        ' Only the first line is read: it is taken as the header, split on commas with quoted
        ' fields allowed.
        Using parser As New FileIO.TextFieldParser(gSourceTextFile(0))
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            ' An empty file gives an empty header, and the grid stays empty.
            sHeader = If(parser.EndOfData, New String() {}, parser.ReadFields())
        End Using
        For i As Integer = 0 To sHeader.Length - 1
            Dim sTableColumn As String = Trim(sHeader(i))
            For Each col As DataColumn In dtTable.Columns
                ' A case-insensitive match swaps in the table's own spelling, so a header "pan"
                ' maps to a column named "PAN"; with no match, the header text is kept as it is.
                If String.Equals(col.ColumnName, sTableColumn, StringComparison.OrdinalIgnoreCase) Then sTableColumn = col.ColumnName
            Next
            dgv1.Rows.Add(i + 1, Trim(sHeader(i)), "->", cmbTable.Text, sTableColumn)
        Next
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If gSourceTextFile(0) = "" Then
            MsgBox("Please select the text file to import.", MsgBoxStyle.Information)
        ElseIf cmbTable.Text = "" Then
            MsgBox("Please select the table to import into.", MsgBoxStyle.Information)
        Else
            ' The form's default instance is shown; it reads the mapping from this form's grid.
            DialogImportFromText.ShowDialog()
        End If
    End Sub

End Class
