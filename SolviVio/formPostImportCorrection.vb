' Lets a user correct F16 records after import by loading an Excel sheet into a grid and writing
' its non-blank cells back to matching rows. Browse lists the workbook's sheets, Import fills
' dgvList from columns A to K of the chosen sheet, and Correct walks the grid, matching each row's
' column 0 against Employee_Serial_Number in the shared DT_F16 table. For each match it changes
' the in-memory row and sends a one-row UPDATE through DA_F16. Rows that cannot be applied are
' collected into a temporary log the user may open. Reset empties the grid, and the template link
' hands a save path to ModuleMain.OpenTemplate.
Imports System.IO

Public Class formPostImportCorrection

    Dim sSQL As String
    Public Sub FillGrid()
    End Sub

    ''' <summary>
    ''' Binding an empty DataTable clears the grid, so a later Correct finds no rows to process.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim dTable As New DataTable
        dgvList.DataSource = dTable
    End Sub

    ''' <summary>
    ''' Builds a separate UPDATE for each grid row containing only the columns whose cells are
    ''' non-blank. It counts successes in icount and gathers failures in sInvalid, one line per
    ''' serial number, for the log and summary shown at the end.
    ''' </summary>
    Private Sub btnCorrect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorrect.Click
        Dim i As Integer
        Dim icount As Integer = 0
        Dim isMsg As MsgBoxResult
        Dim f16_PAN As String = ""
        Dim f16_email As String = ""
        Dim f16_name As String = ""
        Dim f16_desig As String = ""
        Dim f16_rest As String = ""
        Dim sInvalid As String = ""
        txtInvalidRecords.Text = ""

        isMsg = MsgBox("Are you sure you want to update these record(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)

        If isMsg = MsgBoxResult.Yes Then
            MDIMain.ToolStripProgressBar1.Style = ProgressBarStyle.Continuous
            ' Dropping Maximum to 0 first pulls Value back to 0, so a second run starts the bar
            ' empty instead of keeping the previous position.
            MDIMain.ToolStripProgressBar1.Maximum = 0
            MDIMain.ToolStripProgressBar1.Maximum = dgvList.Rows.Count
            MDIMain.ToolStripProgressBar1.Minimum = 0
            MDIMain.ToolStripProgressBar1.Visible = True
            MDIMain.ToolStripStatusLabel1.Visible = True
            MDIMain.ToolStripStatusLabel1.Text = "Correcting Records..."

            For i = 0 To dgvList.Rows.Count - 1
                f16_PAN = ""
                f16_email = ""
                f16_name = ""
                f16_desig = ""
                f16_rest = ""

                Try
                    ' A blank serial is skipped silently; it is not logged, not counted and does
                    ' not advance the progress bar.
                    If dgvList.Rows(i).Cells(0).Value.ToString = "" Then
                        Continue For
                    End If

                    ' Only the first matching row, drF16(0), is changed.
                    Dim drF16() As DataRow = DT_F16.Select("Employee_Serial_Number='" & dgvList.Rows(i).Cells(0).Value.ToString & "'")

                    ' An unmatched serial is logged with a fixed message and, like a blank serial,
                    ' still counts in the total shown as the denominator later.
                    If drF16.Length = 0 Then
                        sInvalid = sInvalid & dgvList.Rows(i).Cells(0).Value.ToString & " - No record found in database" & vbCrLf
                        Continue For
                    End If

                    ' OleDb binds ? markers by position, so parameters must be added in the same
                    ' order as their SET fragments, with the serial number added last.
                    Dim updParams As New List(Of OleDb.OleDbParameter)

                    ' A blank or whitespace cell leaves that column untouched in both the DataRow
                    ' and the SQL; each filled cell adds one "Column=?," fragment and one
                    ' parameter.
                    If Trim(dgvList.Rows(i).Cells(1).Value.ToString) <> "" Then
                        drF16(0)("Employee_PAN") = Trim(dgvList.Rows(i).Cells(1).Value.ToString)
                        f16_PAN = "Employee_PAN=?,"
                        updParams.Add(New OleDb.OleDbParameter("Employee_PAN", Trim(dgvList.Rows(i).Cells(1).Value.ToString)))
                    End If

                    If Trim(dgvList.Rows(i).Cells(2).Value.ToString) <> "" Then
                        drF16(0)("Email_Address") = Trim(dgvList.Rows(i).Cells(2).Value.ToString)
                        f16_email = "Email_Address=?,"
                        updParams.Add(New OleDb.OleDbParameter("Email_Address", Trim(dgvList.Rows(i).Cells(2).Value.ToString)))
                    End If

                    If Trim(dgvList.Rows(i).Cells(3).Value.ToString) <> "" Then
                        drF16(0)("Full_Name") = Trim(dgvList.Rows(i).Cells(3).Value.ToString)
                        f16_name = "Full_Name=?,"
                        updParams.Add(New OleDb.OleDbParameter("Full_Name", Trim(dgvList.Rows(i).Cells(3).Value.ToString)))
                    End If

                    If Trim(dgvList.Rows(i).Cells(4).Value.ToString) <> "" Then
                        drF16(0)("Designation") = Trim(dgvList.Rows(i).Cells(4).Value.ToString)
                        f16_desig = "Designation=?,"
                        updParams.Add(New OleDb.OleDbParameter("Designation", Trim(dgvList.Rows(i).Cells(4).Value.ToString)))
                    End If

                    If Trim(dgvList.Rows(i).Cells(5).Value.ToString) <> "" Then
                        ' Salary figures are read whole, separators and all: "12,500" is 12500,
                        ' and non-numeric text fails the row.
                        f16_rest = f16_rest & " Salary_as_per_Sec_17_1=?,"
                        drF16(0)("Salary_as_per_Sec_17_1") = CDbl(Trim(dgvList.Rows(i).Cells(5).Value.ToString))
                        ' The parameter reads the value back from the DataRow, so it carries the
                        ' converted Double rather than the cell text.
                        updParams.Add(New OleDb.OleDbParameter("Salary_as_per_Sec_17_1", drF16(0)("Salary_as_per_Sec_17_1")))
                    End If

                    If Trim(dgvList.Rows(i).Cells(6).Value.ToString) <> "" Then
                        f16_rest = f16_rest & " Perquisites_under_Sec_17_2=?,"
                        drF16(0)("Perquisites_under_Sec_17_2") = CDbl(Trim(dgvList.Rows(i).Cells(6).Value.ToString))
                        updParams.Add(New OleDb.OleDbParameter("Perquisites_under_Sec_17_2", drF16(0)("Perquisites_under_Sec_17_2")))
                    End If

                    If Trim(dgvList.Rows(i).Cells(7).Value.ToString) <> "" Then
                        f16_rest = f16_rest & " Profits_in_lieu_of_Salary_Sec_17_3=?,"
                        drF16(0)("Profits_in_lieu_of_Salary_Sec_17_3") = CDbl(Trim(dgvList.Rows(i).Cells(7).Value.ToString))
                        updParams.Add(New OleDb.OleDbParameter("Profits_in_lieu_of_Salary_Sec_17_3", drF16(0)("Profits_in_lieu_of_Salary_Sec_17_3")))
                    End If

                    If Trim(dgvList.Rows(i).Cells(8).Value.ToString) <> "" Then
                        f16_rest = f16_rest & " Total_Gross_Salary=?,"
                        drF16(0)("Total_Gross_Salary") = CDbl(Trim(dgvList.Rows(i).Cells(8).Value.ToString))
                        updParams.Add(New OleDb.OleDbParameter("Total_Gross_Salary", drF16(0)("Total_Gross_Salary")))
                    End If

                    If Trim(dgvList.Rows(i).Cells(9).Value.ToString) <> "" Then
                        f16_rest = f16_rest & " Allowance_exempt_us_10=?,"
                        drF16(0)("Allowance_exempt_us_10") = CDbl(Trim(dgvList.Rows(i).Cells(9).Value.ToString))
                        updParams.Add(New OleDb.OleDbParameter("Allowance_exempt_us_10", drF16(0)("Allowance_exempt_us_10")))
                    End If

                    If Trim(dgvList.Rows(i).Cells(10).Value.ToString) <> "" Then
                        f16_rest = f16_rest & " Balance_Gross_Salary_Allowance=?,"
                        drF16(0)("Balance_Gross_Salary_Allowance") = CDbl(Trim(dgvList.Rows(i).Cells(10).Value.ToString))
                        updParams.Add(New OleDb.OleDbParameter("Balance_Gross_Salary_Allowance", drF16(0)("Balance_Gross_Salary_Allowance")))
                    End If

                    ' Added last to fill the WHERE clause's ? after every SET value.
                    updParams.Add(New OleDb.OleDbParameter("Employee_Serial_Number", Trim(dgvList.Rows(i).Cells(0).Value.ToString)))
                    ' TrimEnd strips the trailing comma left by the last fragment, so
                    ' "Employee_PAN=?,Full_Name=?," becomes "Employee_PAN=?,Full_Name=?".
                    Dim updCommand As New OleDb.OleDbCommand("Update F16 Set " & (f16_PAN & f16_email & f16_name & f16_desig & f16_rest).TrimEnd(","c) & " Where " & "Employee_Serial_Number=?", DA_F16.SelectCommand.Connection)
                    updCommand.Parameters.AddRange(updParams.ToArray())
                    ' The adapter's UpdateCommand is replaced on every row, because each row can
                    ' set a different set of columns.
                    DA_F16.UpdateCommand = updCommand
                    ' Update sends every Modified row in DT_F16 through this command. Earlier rows
                    ' were either accepted by a previous successful Update or rolled back in the
                    ' Catch, so only the current row is pending. If no cell in columns 1 to 10 was
                    ' filled, the row was never modified, nothing is sent, and the row still
                    ' counts as updated.
                    DA_F16.Update(DT_F16)
                    icount = icount + 1

                    ' The bar advances only on success, so skipped or failed rows leave it short
                    ' of Maximum.
                    MDIMain.ToolStripProgressBar1.Value += 1

                Catch ex As Exception
                    ' A failure is logged against its serial number, its in-memory changes are
                    ' dropped so no later update sends them, and the loop moves on to the next row.
                    DT_F16.RejectChanges()
                    sInvalid = sInvalid & dgvList.Rows(i).Cells(0).Value.ToString & " - " & ex.Message & vbCrLf
                End Try
            Next
            ' The denominator is every grid row, including blank-serial and failed rows, so 8/10
            ' can mean two rows were skipped.
            lblTotalRecords.Text = "Total Record(s) updated " & icount & "/" & dgvList.Rows.Count
            If sInvalid <> "" Then
                ' Deleting the file first means the append-mode write below leaves only this run's
                ' entries in the log.
                Dim sPath As String = System.IO.Path.GetTempPath + "TempPIC.txt"
                If File.Exists(sPath) = True Then
                    File.Delete(sPath)
                End If
                My.Computer.FileSystem.WriteAllText(sPath, sInvalid, True)
                If File.Exists(sPath) = True Then
                    Dim ans As MsgBoxResult
                    ans = MsgBox("Some records has not updated. Please click 'Yes' to see the log.", MsgBoxStyle.Information + MsgBoxStyle.YesNo)
                    If ans = MsgBoxResult.Yes Then
                        ' The log opens in whatever application handles .txt files. This branch
                        ' resets the status bar itself and returns early, so the summary box is
                        ' not shown.
                        Process.Start(sPath)
                        MDIMain.ToolStripProgressBar1.Visible = False
                        MDIMain.ToolStripStatusLabel1.Text = "Ready"
                        Exit Sub
                    End If
                End If
            End If
            ' Reached when there were no failures or the user declined to view the log.
            MsgBox("Total Record(s) updated " & icount & "/" & dgvList.Rows.Count & ".", MsgBoxStyle.Information)
        ElseIf isMsg = MsgBoxResult.No Then
            ' Nothing has been shown on the status bar yet, so there is nothing to reset here.
            Exit Sub
        End If

        MDIMain.ToolStripProgressBar1.Visible = False
        MDIMain.ToolStripStatusLabel1.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Creates "Form16 Templates" on the Desktop if it is missing, suggests a default file name
    ''' there, and passes the chosen path with the PostImportCorrectionTemplate.xls source to
    ''' ModuleMain.OpenTemplate.
    ''' </summary>
    Private Sub llTemplate_LinkClicked(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llTemplate.LinkClicked
        SaveFileDialog.Title = "Select Path To Save Template"
        SaveFileDialog.Filter = "Microsoft Excel Files (*.xls) |*.xls;"
        If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\Form16 Templates") = False Then
            My.Computer.FileSystem.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\Form16 Templates")
        End If

        SaveFileDialog.FileName = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\Form16 Templates" + "\Correction Template.xls"
        If SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ModuleMain.OpenTemplate(sTemplatePath & "PostImportCorrectionTemplate.xls", SaveFileDialog.FileName)
        End If
    End Sub

    Private Sub formPostImportCorrection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The icon is taken from FormImport's resources, so this form matches the import form's
        ' icon.
        Dim formIcon As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormImport))
        Me.Icon = CType(formIcon.GetObject("$this.Icon"), System.Drawing.Icon)
        ' The shared gProgressCounter is reset to zero each time this form loads.
        gProgressCounter = 0
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim sSheetName() As String
        Dim i As Integer
        OpenFileDialog1.Title = "Select The MS Excel File To Be Import"
        OpenFileDialog1.Filter = "Excel Files (*.xls)|*.xls"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtFilePath.Text = OpenFileDialog1.FileName
            cmbSheets.Items.Clear()
            ' When GetExcelSheetNames returns Nothing, the combo box stays empty, and Import then
            ' does nothing because cmbSheets.Text is blank.
            sSheetName = ModuleMain.GetExcelSheetNames(Trim(txtFilePath.Text))
            If sSheetName Is Nothing Then Exit Sub
            For i = 0 To sSheetName.Length - 1
                cmbSheets.Items.Add(sSheetName(i).ToString) ' Add Sheet Name to ComboBox
                ' This is set on every pass, but the value is always 0, so the first sheet ends up
                ' selected.
                cmbSheets.SelectedIndex = 0
            Next
        Else
            ' Cancelling clears the path but keeps the sheet list from any earlier file.
            Me.txtFilePath.Text = ""
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If cmbSheets.Text <> "" Then
            ' The Jet 4.0 provider reads only .xls files. HDR=Yes takes row 1 as column names, and
            ' IMEX=1 reads mixed columns as text, which Correct then trims and converts with CDbl.
            Dim oledbconn As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & txtFilePath.Text & _
                "';Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";")
            ' Quotes are removed from the sheet name and the range A:K is appended, so 'Sheet 1$'
            ' becomes [Sheet 1$A:K]. That gives eleven columns, matching cells 0 to 10 in Correct.
            Dim DA As New OleDb.OleDbDataAdapter("select * from [" & Replace(cmbSheets.Text, "'", "") & "A:K];", oledbconn)
            Dim DS As New DataSet
            Try
                DA.Fill(DS)
                dgvList.DataSource = DS.Tables(0)
                oledbconn.Close()
                Application.DoEvents()
            Catch ex As Exception
                ' Any failure is reported as a template mismatch with the full exception text, and
                ' the grid keeps its previous contents.
                MsgBox("Invalid MS Excel Template. Please use MS Excel Template provided by the software." & vbCrLf & vbCrLf & "Error: " & ex.ToString)
            End Try
        End If
    End Sub

End Class
