Imports SolviVio
Imports Xunit

''' <summary>
''' The Create Form16 wizard is run to the end over employees imported through ExcelTests. The PDFs
''' are then checked with pdfinfo, pdfsig and pdftotext run through Program.Run, and the F16 rows
''' the run marks are checked last.
''' </summary>
Public Class Form16Tests
    ' Create Form16 for two of three imported employees (their links filled): the wizard is set up
    ' as a user would and started; the restart that ends a run is left out of the test. A turbo run
    ' takes all three, imported in reverse order, so the table's order isn't the serial order.
    Private Shared Function RunWizard(org As String, folder As String, setup As Action(Of CytaTra.Dallalin_Form16), Optional turbo As Boolean = False, Optional prepare As Action = Nothing) As formForm16
        ExcelTests.ImportEmployees(org, turbo)
        ' prepare runs after the import but before linking, so rows it changes are seen by the
        ' link step and by the wizard.
        If prepare IsNot Nothing Then prepare()
        ModuleMain.gOtherProcess = False
        ' The linking worker is started and awaited before Create Form16 opens, so the grid loads
        ' employees whose links are already filled.
        ModuleMain.StartBackgroundWorkermitrlink()
        Program.WaitFor(Function() Not SolviVio.My.MyProject.Forms.MDIMain.BackgroundWorkermitrlink.IsBusy)
        SolviVio.My.MyProject.Forms.MDIMain.CreateForm16ToolStripMenuItem.PerformClick()
        Dim f As formForm16 = SolviVio.My.MyProject.Forms.formForm16
        ' This waits until the records worker is idle and the grid is bound; before that, no row
        ' can be selected.
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso f.dgvF16.DataSource IsNot Nothing)
        ' Rows 0 and 2 are X1 and X3 in a normal run's import order. A turbo run selects every row
        ' afterwards anyway.
        f.dgvF16.Rows(0).Cells("Select").Value = True
        f.dgvF16.Rows(2).Cells("Select").Value = True
        If turbo Then f.btnSelectAll.PerformClick()
        f.btnCreateForm16.PerformClick()
        Dim w As CytaTra.Dallalin_Form16 = f.wizard
        ' The wizard's own completion handler is removed so the end of the run doesn't restart it.
        ' RemoveHandler finds it because a delegate built for the same target and the same method
        ' compares equal to the one that was added.
        RemoveHandler w.BackgroundWorkerForm16.RunWorkerCompleted, CType([Delegate].CreateDelegate(GetType(ComponentModel.RunWorkerCompletedEventHandler), w, "BackgroundWorkerForm16_RunWorkerCompleted"), ComponentModel.RunWorkerCompletedEventHandler)
        ' Output from an earlier run is deleted, so the file checks see only this run's files.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        ' CheckNSDLForm16 is off unless setup turns it on, as the traces test does.
        w.CheckNSDLForm16.Checked = False
        w.tbSourceFolder.Text = folder & "/Unsigned"
        w.tbDestFolder.Text = folder & "/Signed"
        setup(w)
        ' One No is queued ahead of time for a question the wizard asks on the way.
        Program.Answers.Enqueue(DialogResult.No)
        ' Next is clicked until it disables itself, which walks every page of the wizard and
        ' starts the generation.
        Do While w.ButtonNext.Enabled
            w.ButtonNext.PerformClick()
        Loop
        ' The test waits for the generation worker, then pumps so the messages it leaves behind
        ' have arrived before the caller checks them.
        Program.WaitFor(Function() Not w.BackgroundWorkerForm16.IsBusy, 60)
        Program.Pump()
        Return f
    End Function

    ''' <summary>
    ''' The PFX from Program.MakePfx is protected with "certpass", so any other certPassword fails
    ''' to load it. Each PDF is also locked with the employee's date of birth.
    ''' </summary>
    Private Shared Sub SignWith(w As CytaTra.Dallalin_Form16, certPassword As String)
        w.CheckDSC.Checked = True
        w.rbUseCertFile.Checked = True
        w.tbCert.Text = Program.MakePfx("certpass")
        w.tbCertPassword.Text = certPassword
        w.CheckBoxAddPassword.Checked = True
        w.cmbPwd.Text = "Date of Birth"
    End Sub

    <Fact>
    Public Sub WizardCreatesSignedPasswordProtectedForm16s()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16run")
        Dim f As formForm16 = RunWizard("FORM16 ORG", folder, Sub(w) SignWith(w, "certpass"))
        Assert.Contains(Program.Messages, Function(m) m.StartsWith("Finished generating forms."))
        ' Only the two selected rows, X1 and X3, get files, each named serial[PAN].pdf.
        Assert.Equal({"X1[ABCPX1111A].pdf", "X3[ABCPX3333C].pdf"}, IO.Directory.GetFiles(folder & "/Unsigned").Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
        ' Each file opens with its own employee's date of birth, not with the PAN.
        Dim signed As String = folder & "/Signed/X3[ABCPX3333C].pdf"
        ' Neither the PAN nor another employee's birth date opens X3's file. X3's own date
        ' 03/03/1983 opens it, shows a valid signature and gives text holding X3's name.
        Assert.Contains("Incorrect password", Program.Run("pdfinfo", "-upw ABCPX3333C """ & signed & """"))
        Assert.Contains("Incorrect password", Program.Run("pdfinfo", "-upw 01/01/1981 """ & signed & """"))
        Assert.Contains("Signature is Valid", Program.Run("pdfsig", "-upw 03/03/1983 """ & signed & """"))
        Assert.Contains("CHITRA", Program.Run("pdftotext", "-upw 03/03/1983 """ & signed & """ -"))
        f.Close()
        ' A Form16_Created value starting with "Created on" marks the rows the run finished, and
        ' X3's PDF_Filepath ends in its file name.
        Dim created As DataTable = ModuleMain.GetData("Select Employee_Serial_Number, PDF_Filepath From F16 Where Form16_Created Like 'Created on%' Order By Employee_Serial_Number")
        Assert.Equal({"X1", "X3"}, created.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Assert.EndsWith("X3[ABCPX3333C].pdf", created.Rows(1)(1).ToString)
    End Sub

    <Fact>
    Public Sub WrongCertificatePasswordStopsTheRun()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16wrongcert")
        Dim f As formForm16 = RunWizard("FORM16 BADCERT ORG", folder, Sub(w) SignWith(w, "wrong"))
        ' A wrong PFX password ends the run with this message. No signed file exists, whether or
        ' not the Signed folder was made, and no F16 row is marked created.
        Assert.Contains("Failed to load encryption certificate", Program.Messages)
        Assert.False(IO.Directory.Exists(folder & "/Signed") AndAlso IO.Directory.GetFiles(folder & "/Signed").Any())
        f.Close()
        Assert.Equal(0, ModuleMain.GetData("Select * From F16 Where Form16_Created Like 'Created on%'").Rows.Count)
    End Sub

    <Fact>
    Public Sub UnsignedRunRecordsTheUnsignedFiles()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16unsigned")
        RunWizard("FORM16 UNSIGNED ORG", folder, Sub(w) w.CheckDSC.Checked = False).Close()
        ' Backslashes are turned into slashes, so the "/Unsigned/" check also holds for Windows
        ' paths.
        Dim paths() As String = ModuleMain.GetData("Select PDF_Filepath From F16 Where Form16_Created Like 'Created on%'").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Replace("\", "/")).ToArray()
        Assert.Equal(2, paths.Length)
        Assert.All(paths, Sub(p) Assert.True(IO.File.Exists(p) AndAlso p.Contains("/Unsigned/"), p))
    End Sub

    ''' <summary>
    ''' The page count is read from pdfinfo's "Pages:" line. When there is no such line, the group
    ''' is empty and CInt throws.
    ''' </summary>
    Private Shared Function Pages(file As String) As Integer
        Return CInt(Text.RegularExpressions.Regex.Match(Program.Run("pdfinfo", """" & file & """"), "Pages:\s+(\d+)").Groups(1).Value)
    End Function

    <Fact>
    Public Sub TurboSplitsTheBatchPerEmployeeAndAttachesPdfs()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16turbo")
        Dim attach As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16attach")
        IO.Directory.CreateDirectory(attach)
        ' Only X2 gets an attachment: "Extra_" plus its serial, two pages long, matched through
        ' the Extra_ prefix set in the wizard.
        Program.MakePdf(attach & "/Extra_X2.pdf", 2)
        ' X2's signed file can't be written (a folder has its name): its unsigned file stays.
        RunWizard("TURBO ORG", folder, Sub(w)
                                            w.chkTurbo.Checked = True
                                            SignWith(w, "certpass")
                                            w.CheckBoxAddPassword.Checked = False
                                            IO.Directory.CreateDirectory(folder & "/Signed/X2[ABCPX2222B].pdf")
                                            w.Check12BA.Checked = True
                                            w.CheckS10.Checked = True
                                            w.txtDynaFilePath.Text = attach
                                            w.chkFile1.Checked = True
                                            w.txtAFileF1.Text = "Extra_"
                                        End Sub, True)
        ' In a signed turbo run, Unsigned keeps only the file that couldn't be signed, X2's.
        Assert.Equal({"X2[ABCPX2222B].pdf"}, IO.Directory.GetFiles(folder & "/Unsigned").Select(Function(p) IO.Path.GetFileName(p)).ToArray())
        Dim files() As String = IO.Directory.GetFiles(folder & "/Unsigned").Concat(IO.Directory.GetFiles(folder & "/Signed")).OrderBy(Function(p) IO.Path.GetFileName(p)).ToArray()
        Assert.Equal({"X1[ABCPX1111A].pdf", "X2[ABCPX2222B].pdf", "X3[ABCPX3333C].pdf"}, files.Select(Function(p) IO.Path.GetFileName(p)).ToArray())
        ' X2 has two pages more than the others, the size of its attachment Extra_X2.pdf.
        Assert.Equal({6, 8, 6}, files.Select(Function(p) Pages(p)).ToArray())
        ' Each file split from the batch must hold exactly 6 "Employee: " lines. All of them name
        ' its own employee, and no other employee's name appears in it.
        For Each pair In {({"X1", "ASHA"}), ({"X2", "BALU"}), ({"X3", "CHITRA"})}
            Dim content As String = Program.Run("pdftotext", """" & files.First(Function(p) p.Contains(pair(0))) & """ -")
            Assert.Contains("Employee: " & pair(1), content)
            Assert.Equal(6, Text.RegularExpressions.Regex.Matches(content, "Employee: ").Count)
            Assert.DoesNotContain({"ASHA", "BALU", "CHITRA"}.Where(Function(n) n <> pair(1)), Function(n) content.Contains(n))
        Next
        SolviVio.My.MyProject.Forms.formForm16.Close()
        ' X2's recorded path points to its unsigned file, since writing its signed file failed.
        Dim x2 As String = ModuleMain.GetData("Select PDF_Filepath From F16 Where Employee_Serial_Number='X2'").Rows(0)(0).ToString.Replace("\", "/")
        Assert.True(IO.File.Exists(x2) AndAlso x2.Contains("/Unsigned/"), x2)
        ' A link's address is made secure without waiting for a key on the console.
        Dim linked As String = attach & "/linked.pdf"
        Using doc As New PdfSharp.Pdf.PdfDocument
            doc.AddPage().AddWebLink(New PdfSharp.Pdf.PdfRectangle(New PdfSharp.Drawing.XRect(10, 10, 100, 20)), "http://www.taxportal.example/form16")
            doc.Save(linked)
        End Using
        Dim input As IO.TextReader = Console.In
        Console.SetIn(New IO.StringReader("k"))
        CytaTra.ModuleSplitter.ChangeToHttps(linked)
        Assert.Equal(AscW("k"c), Console.In.Peek())
        ' The real console input is restored for the tests that follow.
        Console.SetIn(input)
        Assert.Contains("https://taxportal.example/form16", IO.File.ReadAllText(linked))
    End Sub

    <Fact>
    Public Sub TracesStatementsAreInsertedAndMissingOnesLogged()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16traces")
        Dim statements As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16statements")
        ' The statement folder is rebuilt with PAN_2018-19.pdf files for X1 and X3 only, so X2 has
        ' no statement.
        If IO.Directory.Exists(statements) Then IO.Directory.Delete(statements, True)
        IO.Directory.CreateDirectory(statements)
        Program.MakePdf(statements & "/ABCPX1111A_2018-19.pdf", 2)
        Program.MakePdf(statements & "/ABCPX3333C_2018-19.pdf", 2)
        ' The salary annexure (its block's 12BA page left out) and the 80G pages of X1 and X2.
        Dim f As formForm16 = RunWizard("TRACES ORG", folder, Sub(w)
                                                                   w.chkTurbo.Checked = True
                                                                   w.CheckDSC.Checked = False
                                                                   w.Check12BA.Checked = False
                                                                   w.CheckS10.Checked = True
                                                                   w.chk80Cert.Checked = True
                                                                   w.CheckNSDLForm16.Checked = True
                                                                   w.tbNSDLFolder.Text = statements
                                                               End Sub, True, Sub() ModuleMain.ExecuteSQL("Update F16 Set section80G_GrossAmount=5000 Where Employee_Serial_Number In ('X1', 'X2')"))
        Dim files() As String = IO.Directory.GetFiles(folder & "/Unsigned").OrderBy(Function(p) p).ToArray()
        ' X2, lacking a statement, gets no file, and only its PAN is written to NSDLMissing.txt in
        ' the temp folder.
        Assert.Equal({"X1[ABCPX1111A].pdf", "X3[ABCPX3333C].pdf"}, files.Select(Function(p) IO.Path.GetFileName(p)).ToArray())
        ' X1 has 7 pages, one more than X3, and its seventh page is Form 80G; X3 has no 80G
        ' amount, and its fifth page is Verification.
        Assert.Equal({7, 6}, files.Select(Function(p) Pages(p)).ToArray())
        Assert.Contains("Form 80G", Program.Run("pdftotext", "-f 7 -l 7 """ & files(0) & """ -"))
        Assert.Contains("Verification", Program.Run("pdftotext", "-f 5 -l 5 """ & files(1) & """ -"))
        ' X3's file comes from the split batch yet holds no text of X2, the employee whose
        ' statement was missing.
        Assert.DoesNotContain("BALU", Program.Run("pdftotext", """" & files(1) & """ -"))
        Assert.Equal("ABCPX2222B", IO.File.ReadAllText(IO.Path.GetTempPath() & "NSDLMissing.txt").Trim())
        f.Close()
        ' The recorded paths of X1 and X3 end in their own file names.
        Dim paths As DataTable = ModuleMain.GetData("Select PDF_Filepath From F16 Where Employee_Serial_Number In ('X1', 'X3') Order By Employee_Serial_Number")
        Assert.EndsWith("X1[ABCPX1111A].pdf", paths.Rows(0)(0).ToString)
        Assert.EndsWith("X3[ABCPX3333C].pdf", paths.Rows(1)(0).ToString)
    End Sub
End Class
