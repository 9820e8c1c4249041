Imports SolviVio
Imports Xunit

''' <summary>
''' The import screens are driven as a user would drive them, through menu items and buttons, and
''' the results are read back from the database tables and from the messages gathered in
''' Program.Messages.
''' </summary>
Public Class ExcelTests
    ''' <summary>
    ''' These are the sheet rows in column order: serial, PAN, name, email, gross salary and date of
    ''' birth. Form16Tests builds on them: X1 and X3 get Form16s, and the dates of birth serve as
    ''' the PDF passwords.
    ''' </summary>
    Private Shared ReadOnly Employees As Object()() = {
        New Object() {"X1", "ABCPX1111A", "ASHA", "x1@acme.example", 600000, "01/01/1981"},
        New Object() {"X2", "ABCPX2222B", "BALU", "x2@acme.example", 480000, "02/02/1982"},
        New Object() {"X3", "ABCPX3333C", "CHITRA", "x3@acme.example", 720000, "03/03/1983"}}

    ' Import > from MS Excel: the file is picked through the screen's file dialog, its first sheet
    ' and the target table chosen, then Import.
    Friend Shared Sub ImportExcel(file As String, target As String)
        SolviVio.My.MyProject.Forms.MDIMain.FromExcelToolStripMenuItem.PerformClick()
        Dim screen As FormImpFromExcel = SolviVio.My.MyProject.Forms.FormImpFromExcel
        ' The file path is queued before Browse is clicked, so the dialog that Browse opens finds
        ' its answer already waiting in Program.Answers.
        Program.Answers.Enqueue(file)
        screen.btnBrowse.PerformClick()
        screen.cmbTable.Text = target
        screen.btnImport.PerformClick()
        ' Program.Pump runs once more after Import, so the caller asserts on the state left after
        ' the import.
        Program.Pump()
    End Sub

    ''' <summary>
    ''' Each call starts a fresh session with a new organisation and writes Employees to
    ''' employees.xls in the temp folder. It then imports that file as Form 16 and returns its path.
    ''' </summary>
    Friend Shared Function ImportEmployees(org As String, Optional reversed As Boolean = False) As String
        Program.AddOrganisation(Program.Start(), org)
        ' With reversed set, the sheet holds X3, X2, X1, so the table's row order is the opposite
        ' of the serial order; the turbo runs in Form16Tests depend on this.
        Dim file As String = Program.MakeXls(IO.Path.Combine(IO.Path.GetTempPath(), "employees.xls"), "Staff", {"Employee_Serial_Number", "Employee_PAN", "Full_Name", "Email_Address", "Total_Gross_Salary", "Date_of_Birth"}, If(reversed, Employees.Reverse(), Employees))
        ImportExcel(file, "Form 16")
        Return file
    End Function

    <Fact>
    Public Sub SheetRowsAreImportedIntoForm16()
        ImportEmployees("EXCEL IMPORT ORG")
        Assert.Contains("Data Import Completed Successfully.", Program.Messages)
        ' The rows are ordered by serial, so indexes 0 to 2 below are X1, X2 and X3 whatever order
        ' the import stored them in.
        Dim f16 As DataTable = ModuleMain.GetData("Select * From F16 Order By Employee_Serial_Number")
        Assert.Equal({"X1", "X2", "X3"}, f16.Rows.Cast(Of DataRow).Select(Function(r) r("Employee_Serial_Number").ToString).ToArray())
        ' Row 1 is X2, and its salary of 480000 is compared as a Double whatever numeric type the
        ' column returns.
        Assert.Equal(480000.0, CDbl(f16.Rows(1)("Total_Gross_Salary")))
        Assert.Equal("CHITRA", f16.Rows(2)("Full_Name"))
    End Sub

    <Fact>
    Public Sub SecondForm16ImportInTheSameSessionFillsItsDeductions()
        ' Both files go into one session with no restart between them, and each import must still
        ' succeed on its own.
        Program.AddOrganisation(Program.Start(), "EXCEL TWICE ORG")
        Dim header() As String = {"Employee_Serial_Number", "Employee_PAN", "Full_Name", "CVIA1_GrossAmount", "CVIA1_DeductibleAmount"}
        Dim folder As String = IO.Path.GetTempPath()
        ImportExcel(Program.MakeXls(folder & "cvia1.xls", "Staff", header, {New Object() {"C1", "ABCPC1111A", "ASHA", 150000, 150000}, New Object() {"C2", "ABCPC2222B", "BALU", 150000, 150000}}), "Form 16")
        ImportExcel(Program.MakeXls(folder & "cvia2.xls", "Staff", header, {New Object() {"C3", "ABCPC3333C", "CHITRA", 90000, 90000}}), "Form 16")
        Assert.Equal(2, Program.Messages.Where(Function(m) m = "Data Import Completed Successfully.").Count)
        ' No DialogFillProgress may still be open once the second import has finished.
        Assert.Empty(Application.OpenForms.OfType(Of DialogFillProgress))
        ' C3's row from the second file carries 90000, and together with C1 and C2 from the first
        ' file there are three rows, so the second import added to Sec_80C rather than replacing
        ' it.
        Assert.Equal(1, ModuleMain.GetData("Select * From Sec_80C Where Employee_Serial_Number='C3' And Gross_Amount=90000").Rows.Count)
        Assert.Equal(3, ModuleMain.GetData("Select * From Sec_80C").Rows.Count)
    End Sub

    <Fact>
    Public Sub SheetWithoutTheKeyColumnIsRefused()
        Program.AddOrganisation(Program.Start(), "EXCEL MISFIT ORG")
        ' This sheet lacks the Employee_Serial_Number column, so the import stops with the
        ' form-type message and F16 stays empty.
        ImportExcel(Program.MakeXls(IO.Path.GetTempPath() & "misfit.xls", "Staff", {"EmpNo", "Name", "Salary"}, {New Object() {"E1", "ASHA", 500000}, New Object() {"E2", "BALU", 400000}}), "Form 16")
        Assert.Contains(Program.Messages, Function(m) m.StartsWith("Please check Form Type:"))
        Assert.Equal(0, ModuleMain.GetData("Select * From F16").Rows.Count)
    End Sub

    <Fact>
    Public Sub CorrectionTemplateChangesRowsAndLogsUnknownSerial()
        ImportEmployees("EXCEL PIC ORG")
        ' The correction screen is reached through Verify and then the button whose caption is
        ' "Post import correction".
        SolviVio.My.MyProject.Forms.MDIMain.VerifyToolStripMenuItem.PerformClick()
        SolviVio.My.MyProject.Forms.FormVerifyData.Controls.OfType(Of Button).First(Function(b) b.Text = "Post import correction").PerformClick()
        Dim pic As formPostImportCorrection = SolviVio.My.MyProject.Forms.formPostImportCorrection
        ' Create template: saved where the user says.
        Dim template As String = IO.Path.Combine(IO.Path.GetTempPath(), "Correction Template.xls")
        Program.Answers.Enqueue(template)
        pic.llTemplate.Links(0).Enabled = True
        ' The link is enabled and the protected OnLinkClicked is invoked through reflection, since
        ' LinkLabel offers no public call that raises a click; the template's path was queued
        ' before this for the save dialog.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pic.llTemplate, {New LinkLabelLinkClickedEventArgs(pic.llTemplate.Links(0))})
        Assert.True(IO.File.Exists(template))
        ' The user fills the template's columns A-K: two changes, a salary that isn't a number and a
        ' serial that doesn't exist.
        Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook(IO.File.OpenRead(template))
        ' The template's first row holds its 11 headers, columns A to K. The filled copy reuses
        ' them and overwrites the template file.
        Dim columns() As String = book.GetSheetAt(0).GetRow(0).Cells.Select(Function(c) c.StringCellValue).ToArray()
        Assert.Equal(11, columns.Length)
        ' Four rows are written. X1 gets a grouped salary "6,50,000" that should be stored as
        ' 650000. X2 gets "N/A" as its salary, and the checks below show its whole row left as it
        ' was, new email included. X3 gets a designation and two amounts. X9 matches no employee.
        Dim file As String = Program.MakeXls(template, book.GetSheetName(0), columns, {
            New Object() {"X1", "", "asha@new.example", "", "", "", "", "", "6,50,000", "", ""},
            New Object() {"X2", "", "balu@new.example", "", "", "", "", "", "N/A", "", ""},
            New Object() {"X3", "", "", "", "MANAGER", "", "", "", 750000, "", 750000},
            New Object() {"X9", "", "nobody@acme.example", "", "", "", "", "", "", "", ""}})
        Program.Answers.Enqueue(file)
        pic.btnBrowse.PerformClick()
        pic.btnImport.PerformClick()
        ' All four sheet rows are listed before the correction runs, the bad ones included.
        Assert.Equal(4, pic.dgvList.Rows.Count)
        ' Two answers are queued in order, Yes and then No, for the two questions the correction
        ' asks.
        Program.Answers.Enqueue(DialogResult.Yes)
        Program.Answers.Enqueue(DialogResult.No)
        pic.btnCorrect.PerformClick()
        Program.Pump()
        ' Only X1 and X3 of the four rows count as updated, so the message reads 2/4.
        Assert.Contains("Total Record(s) updated 2/4.", Program.Messages)
        ' X2 keeps its old email both in the in-memory DT_F16 and in the database.
        Assert.Equal("x2@acme.example", ModuleMain.DT_F16.Select("Employee_Serial_Number='X2'")(0)("Email_Address"))
        Dim f16 As DataTable = ModuleMain.GetData("Select * From F16 Order By Employee_Serial_Number")
        Assert.Equal("asha@new.example", f16.Rows(0)("Email_Address"))
        Assert.Equal(650000.0, CDbl(f16.Rows(0)("Total_Gross_Salary")))
        Assert.Equal(480000.0, CDbl(f16.Rows(1)("Total_Gross_Salary")))
        Assert.Equal("x2@acme.example", f16.Rows(1)("Email_Address"))
        Assert.Equal("MANAGER", f16.Rows(2)("Designation"))
        Assert.Equal(750000.0, CDbl(f16.Rows(2)("Balance_Gross_Salary_Allowance")))
        ' The serial with no match is logged to TempPIC.txt in the temp folder.
        Assert.Contains("X9 - No record found in database", IO.File.ReadAllText(IO.Path.GetTempPath() & "TempPIC.txt"))
    End Sub
End Class
