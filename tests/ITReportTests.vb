Imports SolviVio
Imports Xunit

Public Class ITReportTests
    <Fact>
    Public Sub SelectedEmployeesAreExportedToExcel()
        ExcelTests.ImportEmployees("IT REPORT ORG")
        SolviVio.My.MyProject.Forms.MDIMain.CreateForm16ToolStripMenuItem.PerformClick()
        Dim f As formForm16 = SolviVio.My.MyProject.Forms.formForm16
        ' Rows are selected only after the loading worker is done and the grid is bound; otherwise
        ' Rows(2) might not exist yet.
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso f.dgvF16.DataSource IsNot Nothing)
        ' Rows 0 and 2 are selected; row 1 stays unselected and must not appear in the export.
        f.dgvF16.Rows(0).Cells("Select").Value = True
        f.dgvF16.Rows(2).Cells("Select").Value = True
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data/Excel")
        ' Emptying the folder first lets Single() find only this run's CSV; Single throws if there
        ' is none or more than one.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        Program.WhenShown(Of DialogITReport)(Sub(d)
                                                 d.btnOk.PerformClick()
                                                 d.Close()
                                             End Sub)
        f.btnITReport.PerformClick()
        Program.Pump()
        Assert.Contains("Export to Excel Complete", Program.Messages)
        Dim lines() As String = IO.File.ReadAllLines(IO.Directory.GetFiles(folder, "*.csv").Single())
        ' Three lines: the header plus the two selected rows, in grid order.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("EmpCode,PAN,EmpName,Email,", lines(0))
        Assert.StartsWith("X1,ABCPX1111A,ASHA,x1@acme.example,", lines(1))
        Assert.StartsWith("X3,ABCPX3333C,CHITRA,x3@acme.example,", lines(2))
    End Sub
End Class
