Imports SolviVio
Imports Xunit

Public Class MailTests
    ' Distribute Form16 for two of three employees whose Form16 PDFs exist (X1, X3), with the
    ' mailing control open beside them.
    Private Shared Function OpenMailing(org As String) As CytaTra.DallalinEmailControl
        ' The PDFs go into a temp folder per organisation, and each path is written to the
        ' employee's row by a parameterised update.
        ExcelTests.ImportEmployees(org)
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16mail", org)
        IO.Directory.CreateDirectory(dir)
        For Each emp As String In {"X1", "X3"}
            Program.MakePdf(dir & "/" & emp & ".pdf", 1)
            ModuleMain.ExecuteSQLWithParams("Update F16 Set PDF_Filepath=? Where Employee_Serial_Number=?", dir & "/" & emp & ".pdf", emp)
        Next
        SolviVio.My.MyProject.Forms.MDIMain.DistributeForm16ToolStripMenuItem.PerformClick()
        Dim f As formForm16 = SolviVio.My.MyProject.Forms.formForm16
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso f.dgvF16.DataSource IsNot Nothing)
        f.dgvF16.Rows(0).Cells("Select").Value = True
        f.dgvF16.Rows(2).Cells("Select").Value = True
        ' btnMail opens the mailing control that the test reads as f.mailer; the pump lets it
        ' finish appearing.
        f.btnMail.PerformClick()
        Program.Pump()
        Dim m As CytaTra.DallalinEmailControl = f.mailer
        m.TxtEmailAddress.Text = "hr@acme.example"
        m.TxtEmailName.Text = "HR"
        ' Password mails start switched off; the SMTP test turns them on.
        m.ChkSendPassword.Checked = False
        Return m
    End Function

    Private Shared Function Emailed() As String()
        ' Returns the serial numbers whose status begins with "Emailed", ordered so that array
        ' comparisons do not depend on row order.
        Return ModuleMain.GetData("Select Employee_Serial_Number From F16 Where Form16_Emailed Like 'Emailed%' Order By Employee_Serial_Number").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray()
    End Function

    <Fact>
    Public Sub UnregisteredProgramRefusesMailing()
        Dim m As CytaTra.DallalinEmailControl = OpenMailing("MAIL REFUSED ORG")
        ' gAllowMailing is not set in this test. The test send and OK must each give one "Service
        ' not available" message, which makes two.
        m.btnTestSendMail.PerformClick()
        m.OK_Button.PerformClick()
        Assert.Equal(2, Program.Messages.Where(Function(s) s.StartsWith("Service not available")).Count())
        SolviVio.My.MyProject.Forms.formForm16.Close()
        Assert.Empty(Emailed())
    End Sub

    <Fact>
    Public Sub SmtpTestMailAndMailingReachTheServerWithThePdfs()
        Dim port As Integer
        ' Binding to port 0 lets the system pick a free port; the listener is then stopped so the
        ' mail server can take that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim received As New Text.StringBuilder
        ' Python's debugging SMTP server prints each message it receives after a "MESSAGE FOLLOWS"
        ' line. The -u flag keeps its output unbuffered, so lines arrive while the test is still
        ' waiting.
        Using server As Process = Process.Start(New ProcessStartInfo("python3", "-u -m smtpd -n -c DebuggingServer 127.0.0.1:" & port) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            ' Output arrives on a pool thread while the test thread reads the builder, so both
            ' sides lock it.
            AddHandler server.OutputDataReceived, Sub(s, e)
                                                      SyncLock received
                                                          received.AppendLine(e.Data)
                                                      End SyncLock
                                                  End Sub
            server.BeginOutputReadLine()
            Try
                ' Gives the server time to start listening before the first connection.
                Threading.Thread.Sleep(1000)
                Dim m As CytaTra.DallalinEmailControl = OpenMailing("MAIL SMTP ORG")
                CytaTra.ModuleMain.gAllowMailing = True
                m.rbSMTP.Checked = True
                m.TxtIP.Text = "127.0.0.1"
                m.TxtPort.Text = port.ToString
                m.ChkSendPassword.Checked = True
                m.rbSendInSeparateMail.Checked = True
                m.TxtEmailBody.Text = "Your ""Form16"" is attached."
                m.btnTestSendMail.PerformClick()
                Assert.Contains(Program.Messages, Function(s) s.StartsWith("Test mail(s) was sent to hr@acme.example"))
                m.OK_Button.PerformClick()
                Program.Pump()
                ' Six messages are expected: three mails, each followed by its password mail.
                Program.WaitFor(Function() Text.RegularExpressions.Regex.Matches(received.ToString, "MESSAGE FOLLOWS").Count >= 6)
            Finally
                ' Killing the server in Finally stops it even when an assertion fails. It also
                ' frees the port for the server-down case below.
                server.Kill()
            End Try
        End Using
        ' The test mail and each employee's mail, each followed by its password mail (its own
        ' subject, no attachment).
        Dim mails As String = received.ToString
        Assert.Equal(6, Text.RegularExpressions.Regex.Matches(mails, "MESSAGE FOLLOWS").Count)
        ' X1.pdf appears twice because the test mail also carries X1's PDF, alongside X1's own
        ' mail.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(mails, "filename=X1\.pdf").Count)
        Assert.Equal(1, Text.RegularExpressions.Regex.Matches(mails, "filename=X3\.pdf").Count)
        ' Splitting on the marker gives one part per message, plus a first part holding the text
        ' before any message.
        Dim parts() As String = mails.Split({"MESSAGE FOLLOWS"}, StringSplitOptions.None)
        ' The password sent is the employee's PAN. X1's password appears twice because the test
        ' mail's password mail carries it too.
        Assert.Equal(2, parts.Count(Function(x) x.Contains("Password: ABCPX1111A") AndAlso x.Contains("Subject: Password for Digitally Signed Document") AndAlso Not x.Contains("filename=")))
        Assert.Single(parts, Function(x) x.Contains("Password: ABCPX3333C") AndAlso x.Contains("Subject: Password for Digitally Signed Document"))
        Assert.Contains("Mailing finished: 2 of 2 sent.", Program.Messages)
        Assert.Equal({"X1", "X3"}, Emailed())
        ' The body is saved as typed, quotes and all.
        Assert.Equal("Your ""Form16"" is attached.", CytaTra.ModuleMain.gOptionsDt.Rows(0)("Body").ToString)
        ' With the server gone, each mail is recorded as not emailed, with the reason.
        Dim down As CytaTra.DallalinEmailControl = OpenMailing("MAIL SMTP DOWN ORG")
        CytaTra.ModuleMain.gAllowMailing = True
        down.rbSMTP.Checked = True
        down.TxtIP.Text = "127.0.0.1"
        down.TxtPort.Text = port.ToString
        ' The server was killed, so connections to the same port now fail.
        down.OK_Button.PerformClick()
        Program.Pump()
        Dim statuses = ModuleMain.GetData("Select Form16_Emailed From F16 Where Employee_Serial_Number In ('X1', 'X3')").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)
        ' Each status must give a reason after the prefix, not the prefix alone.
        Assert.Equal(2, statuses.Count(Function(st) st.StartsWith("Not emailed: ") AndAlso st.Length > "Not emailed: ".Length))
    End Sub

    <Fact>
    Public Sub BadSenderAddressIsRefused()
        Dim m As CytaTra.DallalinEmailControl = OpenMailing("MAIL BADADDR ORG")
        CytaTra.ModuleMain.gAllowMailing = True
        ' An address without "@" is refused before anything is sent.
        m.TxtEmailAddress.Text = "hr-at-acme"
        m.OK_Button.PerformClick()
        Assert.Contains("Please fill the email address and email name of the sender before continuing.", Program.Messages)
        SolviVio.My.MyProject.Forms.formForm16.Close()
        Assert.Empty(Emailed())
    End Sub

    <Fact>
    Public Sub OutlookWritesEachMailWithItsPdfToTheOutbox()
        Dim outbox As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data/Outbox")
        ' Deleting the outbox first makes the count cover only the .eml files from this run.
        If IO.Directory.Exists(outbox) Then IO.Directory.Delete(outbox, True)
        Dim m As CytaTra.DallalinEmailControl = OpenMailing("MAIL OUTLOOK ORG")
        CytaTra.ModuleMain.gAllowMailing = True
        m.rbMSOutlook.Checked = True
        m.OK_Button.PerformClick()
        Program.Pump()
        Dim mails() As String = IO.Directory.GetFiles(outbox, "*.eml").Select(Function(p) IO.File.ReadAllText(p)).ToArray()
        Assert.Equal(2, mails.Length)
        Assert.Single(mails, Function(s) s.Contains("X1.pdf"))
        Assert.Single(mails, Function(s) s.Contains("X3.pdf"))
        Assert.All(mails, Sub(s) Assert.Contains("hr@acme.example", s))
        Assert.Equal({"X1", "X3"}, Emailed())
    End Sub

    <Fact>
    Public Sub PrintReportsAMissingForm16()
        OpenMailing("PRINT ORG")
        ' X3 is pointed at a missing file after the form has already loaded.
        ModuleMain.ExecuteSQLWithParams("Update F16 Set PDF_Filepath=? Where Employee_Serial_Number='X3'", "/nonexistent/X3.pdf")
        Dim f As formForm16 = SolviVio.My.MyProject.Forms.formForm16
        ' Clearing the filter reloads the grid from the database, which picks up the changed path.
        ' The wait lets that worker finish before row 2 is selected.
        f.btnClearFilter.PerformClick()
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy)
        f.dgvF16.Rows(2).Cells("Select").Value = True
        f.btnPrint.PerformClick()
        Assert.Contains("The File /nonexistent/X3.pdf is not found.It May be deleted/not created.", Program.Messages)
        f.Close()
    End Sub
End Class
