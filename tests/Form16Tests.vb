Imports SolviVio
Imports Xunit

Public Class Form16Tests
    ' Create Form16 for two of three imported employees (their links filled): the wizard is set up
    ' as a user would and started; the restart that ends a run is left out of the test.
    Private Shared Function RunWizard(org As String, certPassword As String, folder As String) As formForm16
        ExcelTests.ImportEmployees(org)
        ModuleMain.gOtherProcess = False
        ModuleMain.StartBackgroundWorkermitrlink()
        Program.WaitFor(Function() Not SolviVio.My.MyProject.Forms.MDIMain.BackgroundWorkermitrlink.IsBusy)
        SolviVio.My.MyProject.Forms.MDIMain.CreateFdorm16ToolStripMenuItem.PerformClick()
        Dim f As formForm16 = SolviVio.My.MyProject.Forms.formForm16
        Program.WaitFor(Function() Not f.BackgroundWorker2.IsBusy AndAlso f.dgvF16.DataSource IsNot Nothing)
        f.dgvF16.Rows(0).Cells("Select").Value = True
        f.dgvF16.Rows(2).Cells("Select").Value = True
        f.btnCreateForm16.PerformClick()
        Dim w As CytaTra.Dallalin_Form16 = f.wizard
        RemoveHandler w.BackgroundWorker1.RunWorkerCompleted, CType([Delegate].CreateDelegate(GetType(ComponentModel.RunWorkerCompletedEventHandler), w, "BackgroundWorker1_RunWorkerCompleted"), ComponentModel.RunWorkerCompletedEventHandler)
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        w.CheckNSDLFOrm16.Checked = False
        w.CheckDSC.Checked = True
        w.rbUseCertFile.Checked = True
        w.tbCert.Text = Program.MakePfx("certpass")
        w.tbCertPassword.Text = certPassword
        w.CheckBoxAddPassword.Checked = True
        w.cmbPwd.Text = "PAN"
        w.tbSourceFolder.Text = folder & "/Unsigned"
        w.tbDestFolder.Text = folder & "/Signed"
        Program.Answers.Enqueue(DialogResult.No)
        Do While w.ButtonNext.Enabled
            w.ButtonNext.PerformClick()
        Loop
        Program.WaitFor(Function() Not w.BackgroundWorker1.IsBusy, 60)
        Program.Pump()
        Return f
    End Function

    <Fact>
    Public Sub WizardCreatesSignedPasswordProtectedForm16s()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16run")
        Dim f As formForm16 = RunWizard("FORM16 ORG", "certpass", folder)
        Assert.Contains(Program.Messages, Function(m) m.StartsWith("Finished generating forms."))
        Assert.Equal({"X1[ABCPX1111A].pdf", "X3[ABCPX3333C].pdf"}, IO.Directory.GetFiles(folder & "/Unsigned").Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n).ToArray())
        Dim signed As String = folder & "/Signed/X3[ABCPX3333C].pdf"
        Assert.Contains("Incorrect password", Program.Run("pdfinfo", """" & signed & """"))
        Assert.Contains("Signature is Valid", Program.Run("pdfsig", "-upw ABCPX3333C """ & signed & """"))
        Assert.Contains("CHITRA", Program.Run("pdftotext", "-upw ABCPX3333C """ & signed & """ -"))
        f.Close()
        Dim created As DataTable = ModuleMain.GetData("Select Employee_Serial_Number, PDF_Filepath From F16 Where Form16_Created Like 'Created on%' Order By Employee_Serial_Number")
        Assert.Equal({"X1", "X3"}, created.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray())
        Assert.EndsWith("X3[ABCPX3333C].pdf", created.Rows(1)(1).ToString)
    End Sub

    <Fact>
    Public Sub WrongCertificatePasswordStopsTheRun()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16wrongcert")
        Dim f As formForm16 = RunWizard("FORM16 BADCERT ORG", "wrong", folder)
        Assert.Contains("Failed to load encryption certificate", Program.Messages)
        Assert.False(IO.Directory.Exists(folder & "/Signed") AndAlso IO.Directory.GetFiles(folder & "/Signed").Any())
        f.Close()
        Assert.Equal(0, ModuleMain.GetData("Select * From F16 Where Form16_Created Like 'Created on%'").Rows.Count)
    End Sub
End Class
