''' <summary>
''' Import from MS Excel: the user picks an .xls workbook, one of its sheets (row 1 holds the column
''' names) and the target table; the sheet's rows are added to that table of the open deductor by
''' column name, as the text import does.
''' </summary>
Public Class FormImpFromExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are built and placed in their field initialisers rather than by a designer
    ''' method, and the constructor adds them to the form.
    ''' </summary>
    Friend WithEvents btnBrowse As New Button With {.Text = "Select Excel File ...", .Location = New Point(20, 20), .Size = New Size(150, 25)}
    Friend WithEvents txtFilePath As New TextBox With {.Location = New Point(180, 22), .Width = 450, .ReadOnly = True}
    Friend WithEvents cmbSheets As New ComboBox With {.Location = New Point(20, 60), .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents cmbTable As New ComboBox With {.Location = New Point(180, 60), .Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents btnImport As New Button With {.Text = "Import", .Location = New Point(340, 58), .Size = New Size(100, 25)}
    Friend WithEvents dgv As New DataGridView With {.Location = New Point(20, 100), .Size = New Size(760, 420), .AllowUserToAddRows = False, .ReadOnly = True, .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right}
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog With {.Title = "Select The MS Excel File To Be Import", .Filter = "Excel Files (*.xls)|*.xls"}
    ''' <summary>
    ''' The rows of the sheet last loaded, shared by the preview grid and ImportSheet; it starts
    ''' empty, so Import refuses to run until a sheet has been read.
    ''' </summary>
    Dim dtSheet As New DataTable

    Public Sub New()
        Me.Text = "Import From MS Excel"
        ' These texts must match the Case labels in btnImport_Click exactly, or Import only asks
        ' for a table.
        cmbTable.Items.AddRange(New Object() {"Form 16", "TDS Details", "Form 12BA", "Annexure"})
        Me.Controls.AddRange(New Control() {btnBrowse, txtFilePath, cmbSheets, cmbTable, btnImport, dgv})
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        txtFilePath.Text = OpenFileDialog1.FileName
        ' Clearing first means that if no sheet names come back the list stays empty, while
        ' dtSheet and the grid still hold the previous sheet.
        cmbSheets.Items.Clear()
        Dim sSheetName() As String = GetExcelSheetNames(txtFilePath.Text)
        If sSheetName Is Nothing Then Exit Sub
        cmbSheets.Items.AddRange(sSheetName)
        ' Moving the selection from -1 to 0 raises SelectedIndexChanged, so the first sheet loads
        ' at once.
        If cmbSheets.Items.Count > 0 Then cmbSheets.SelectedIndex = 0
    End Sub

    ' Shows the chosen sheet's rows.
    Private Sub cmbSheets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSheets.SelectedIndexChanged
        ' The Jet 4.0 provider with Excel 8.0 reads .xls workbooks; HDR=Yes takes row 1 as column
        ' names and IMEX=1 reads mixed-type columns as text.
        Dim oledbconn As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & txtFilePath.Text & _
            "';Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";")
        ' Quotes are stripped and brackets added, so a sheet listed as 'Data 1$' is queried as
        ' [Data 1$].
        Dim DA As New OleDb.OleDbDataAdapter("select * from [" & Replace(cmbSheets.Text, "'", "") & "];", oledbconn)
        ' A fresh table for each sheet keeps the columns of one sheet from mixing with another's.
        dtSheet = New DataTable
        Try
            DA.Fill(dtSheet)
        Catch ex As Exception
            MsgBox("Unable to read the sheet '" & cmbSheets.Text & "'. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
        dgv.DataSource = dtSheet
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If dtSheet.Rows.Count = 0 Then
            MsgBox("Please select the MS Excel file and a sheet with data to import.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The chosen name picks the table and the adapter that writes it back.
        Select Case cmbTable.Text
            Case "Form 16"
                ImportSheet(DT_F16, DA_F16)
            Case "TDS Details"
                ImportSheet(DT_TDS_Details, DA_TDS_Details)
            Case "Form 12BA"
                ImportSheet(DT_12BA, DA_12BA)
            Case "Annexure"
                ImportSheet(DT_Annexure, DA_Annexure)
            Case Else
                MsgBox("Please select the table to import into.", MsgBoxStyle.Information)
        End Select
    End Sub

    ' One new row per sheet row: each column of the table that the sheet has, converted to the
    ' column's type (spaces removed from numbers); blank cells stay unset.
    Friend Sub ImportSheet(ByVal DT_Import As DataTable, ByVal DA_Import As OleDb.OleDbDataAdapter)
        ' These columns are never taken from the sheet, even when it has a column of the same
        ' name.
        Dim sSkipped() As String = {"Form16_Created", "Form16_Emailed", "mITrString", "TDSID", "PDF_Filepath"}
        Try
            For Each r As DataRow In dtSheet.Rows
                Dim dRow As DataRow = DT_Import.NewRow()
                For Each col As DataColumn In DT_Import.Columns
                    If sSkipped.Contains(col.ColumnName) OrElse Not dtSheet.Columns.Contains(col.ColumnName) Then Continue For
                    Dim sValue As String = Trim(r(col.ColumnName).ToString)
                    ' A blank cell leaves the column at its default, so an empty number cell does
                    ' not fail conversion.
                    If sValue = "" Then Continue For
                    ' Only non-text, non-date columns lose their spaces: "1 250" becomes "1250"
                    ' before conversion to a number.
                    If col.DataType IsNot GetType(String) AndAlso col.DataType IsNot GetType(DateTime) Then sValue = Replace(sValue, " ", "")
                    ' A value that cannot be converted throws, and the Catch below drops the whole
                    ' import.
                    dRow(col.ColumnName) = Convert.ChangeType(sValue, col.DataType)
                Next
                DT_Import.Rows.Add(dRow)
            Next
            ' All new rows are written in one Update, only after every sheet row has converted.
            DA_Import.Update(DT_Import)
            DT_Import.AcceptChanges()
            ' Only the F16 and Annexure tables go on to DialogFillProgress, which gets the table's
            ' name.
            If DT_Import.TableName = "F16" Or DT_Import.TableName = "Annexure" Then
                Dim f As New DialogFillProgress(DT_Import.TableName)
                f.StartPosition = FormStartPosition.CenterParent
                f.ShowDialog()
            End If
            MsgBox("Data Import Completed Successfully.", MsgBoxStyle.Information)
            ' The flag is set only when the import reached this point without an error.
            gJustImported = True
        Catch ex As Exception
            ' Rejecting the changes removes every row this call added, together with any other
            ' uncommitted edits to the table.
            DT_Import.RejectChanges()
            MsgBox("Please check Form Type:" & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
