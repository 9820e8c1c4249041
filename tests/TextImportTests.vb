Imports SolviVio
Imports Xunit

Public Class TextImportTests
    ' Writes a comma-separated file with a header row and imports it into target through
    ' FormImportFromText (opened from the Import menu) and DialogImportFromText.
    Private Shared Sub ImportText(target As String, header As IEnumerable(Of String), rows As IEnumerable(Of IEnumerable(Of String)))
        ' The file name is taken from the target with its spaces removed, so "Form 16" becomes
        ' import_Form16.txt in the temp folder. A later import to the same target overwrites that
        ' file.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "import_" & target.Replace(" ", "") & ".txt")
        ' The header line comes first, then one comma-joined line per row. Values are not quoted,
        ' so a value that contains a comma would split into extra columns.
        IO.File.WriteAllLines(file, {String.Join(",", header)}.Concat(rows.Select(Function(r) String.Join(",", r))))
        ' The screen is opened from the menu first. The source file and target table are set after
        ' that, so they replace any values the screen set while opening.
        SolviVio.My.MyProject.Forms.MDIMain.FromTextFileToolStripMenuItem.PerformClick()
        Dim screen As FormImportFromText = SolviVio.My.MyProject.Forms.FormImportFromText
        ModuleMain.gSourceTextFile(0) = file
        screen.cmbTable.Text = target
        ' The dialog handler clicks import and then closes the dialog. The second lambda
        ' recognises a finished import: the progress bar is hidden and the result label starts
        ' with "Total Records".
        Program.WhenShown(Of DialogImportFromText)(Sub(d)
                                                       d.btnImport.PerformClick()
                                                       d.Close()
                                                   End Sub, Function(d) Not d.ProgressBar1.Visible AndAlso d.lblResult.Text.StartsWith("Total Records"))
        ' This click opens DialogImportFromText, which the handler above drives. Pump then lets
        ' the import finish before the caller asserts.
        screen.btnImport.PerformClick()
        Program.Pump()
    End Sub

    Private Shared Function Columns(table As DataTable) As List(Of String)
        ' These bookkeeping columns are left out of the file's header. Is_CVIA_Filled, for
        ' example, is set by the import itself, as the Form 16 test checks.
        Dim skipped() As String = {"Form16_Created", "Form16_Emailed", "mITrString", "TDSID", "PDF_Filepath", "Is_CVIA_Filled", "Is_Annx_Filled"}
        Return table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Where(Function(c) Not skipped.Contains(c)).ToList()
    End Function

    ' One row per employee: the given values by column, "0" or "" elsewhere.
    Private Shared Function Rows(cols As List(Of String), table As DataTable, values As IEnumerable(Of Dictionary(Of String, String))) As IEnumerable(Of IEnumerable(Of String))
        ' Each missing column gets a default based on its type: "" for string columns and "0" for
        ' all others. For example, a dictionary holding only Employee_Serial_Number gives that
        ' serial, with "0" or "" in every other column, in the order of cols.
        Return values.Select(Function(v) cols.Select(Function(c) If(v.ContainsKey(c), v(c), If(table.Columns(c).DataType Is GetType(String), "", "0"))))
    End Function

    Private Shared Function Count(sql As String) As Integer
        ' Counts the rows a query returns, using the application's own data access.
        Return ModuleMain.GetData(sql).Rows.Count
    End Function

    <Fact>
    Public Sub Form16FileFillsF16AndSection80C()
        ' The test starts the application and adds a fresh organisation before importing; the
        ' counts below expect only this import's rows.
        Program.AddOrganisation(Program.Start(), "TEXT F16 ORG")
        Dim cols = Columns(ModuleMain.DT_F16)
        ' A line with no serial number is left out.
        Dim emps = {"T1", "T2", "T3", ""}.Select(Function(s) New Dictionary(Of String, String) From {{"Employee_Serial_Number", s}, {"Employee_PAN", "ABCPT1234" & s.LastOrDefault}, {"Full_Name", "Name " & s}, {"Total_Gross_Salary", "600000"}, {"CVIA1_GrossAmount", "150000"}, {"CVIA1_DeductibleAmount", "150000"}})
        ImportText("Form 16", cols, Rows(cols, ModuleMain.DT_F16, emps))
        Assert.Contains("Data Import Completed Successfully.", Program.Messages)
        ' The count is three, not four, because the row without a serial is dropped.
        Assert.Equal(3, Count("Select * From F16 Where Total_Gross_Salary=600000"))
        ' The 80C gross and deductible pair from each kept F16 row becomes one Sec_80C row.
        Assert.Equal(3, Count("Select * From Sec_80C Where Gross_Amount=150000 And Deductable_amount=150000"))
        ' The import sets Is_CVIA_Filled even though that column was left out of the file.
        Assert.Equal(3, Count("Select * From F16 Where Is_CVIA_Filled=1"))
    End Sub

    <Fact>
    Public Sub AnnexureFileFillsAnnexureAndSection17Tables()
        Program.AddOrganisation(Program.Start(), "TEXT ANNX ORG")
        Dim cols = Columns(ModuleMain.DT_Annexure)
        Dim emps = {"A1", "A2"}.Select(Function(s) New Dictionary(Of String, String) From {{"Employee_Serial_Number", s}, {"Sec17_1_1", "300000"}, {"Sec17_1_2", "12000"}, {"Expt10Sec17_2_1", "20000"}})
        ImportText("Annexure", cols, Rows(cols, ModuleMain.DT_Annexure, emps))
        Assert.Equal(2, Count("Select * From Annexure"))
        ' Sec17_1_1 lands in Sec_17_1 as 'Basic Salary', and Expt10Sec17_2_1 lands in Sec_17_2_10
        ' as house rent allowance.
        Assert.Equal(2, Count("Select * From Sec_17_1 Where Fields_Section_17_1='Basic Salary' And Gross_Salary=300000"))
        Assert.Equal(2, Count("Select * From Sec_17_2_10 Where Amount=20000 And Fields_Section_10_and_17_2='House Rent Allowance u/s 10(13A)'"))
    End Sub

    <Fact>
    Public Sub TdsDetailsAndForm12BAFilesLandInTheirTables()
        Program.AddOrganisation(Program.Start(), "TEXT TDS ORG")
        Dim cols = Columns(ModuleMain.DT_TDS_Details)
        ImportText("TDS Details", cols, Rows(cols, ModuleMain.DT_TDS_Details, {New Dictionary(Of String, String) From {{"Employee_Serial_Number", "D1"}, {"TDS", "5000"}, {"Challan_Number", "00012"}}}))
        ' Challan_Number is compared as text, so the leading zeros of "00012" must survive the
        ' import.
        Assert.Equal(1, Count("Select * From TDS_Details Where TDS=5000 And Challan_Number='00012'"))
        cols = Columns(ModuleMain.DT_12BA)
        ImportText("Form 12BA", cols, Rows(cols, ModuleMain.DT_12BA, {New Dictionary(Of String, String) From {{"Employee_Serial_Number", "D1"}, {"Accommodation", "90000"}}}))
        ' The table name is bracketed because it starts with a digit.
        Assert.Equal(1, Count("Select * From [12BA] Where Accommodation=90000"))
    End Sub

    <Fact>
    Public Sub FileOfAnotherFormIsRefused()
        Program.AddOrganisation(Program.Start(), "TEXT BAD ORG")
        Dim cols = Columns(ModuleMain.DT_Annexure)
        ' Annexure columns are sent to the Form 16 target, so the header does not match and the
        ' file must be refused with a form-type message, writing nothing.
        ImportText("Form 16", cols, Rows(cols, ModuleMain.DT_Annexure, {New Dictionary(Of String, String) From {{"Employee_Serial_Number", "B1"}}}))
        Assert.Contains(Program.Messages, Function(m) m.StartsWith("Please check Form Type:"))
        Assert.Equal(0, Count("Select * From F16"))
        ' A row that can't be read stops the import and leaves none of its rows pending.
        cols = Columns(ModuleMain.DT_F16)
        ' B1 is readable, but B2 has "abc" in the numeric Total_Gross_Salary column.
        ImportText("Form 16", cols, Rows(cols, ModuleMain.DT_F16, {"B1", "B2"}.Select(Function(s) New Dictionary(Of String, String) From {{"Employee_Serial_Number", s}, {"Total_Gross_Salary", If(s = "B2", "abc", "1000")}})))
        ' The unreadable row raises the same form-type message, which makes two such messages in
        ' all.
        Assert.Equal(2, Program.Messages.Where(Function(m) m.StartsWith("Please check Form Type:")).Count)
        ' This is checked on the in-memory table, so the readable B1 row is not left behind
        ' either.
        Assert.Equal(0, ModuleMain.DT_F16.Rows.Count)
    End Sub
End Class
