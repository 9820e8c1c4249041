Imports SolviVio
Imports Xunit

Public Class VerifyTests
    ' Opens a screen of the Verify hub (Verify menu, then the hub's button).
    Private Shared Sub OpenFromVerify(caption As String)
        SolviVio.My.MyProject.Forms.MDIMain.VerifyToolStripMenuItem.PerformClick()
        ' First throws if no button on the hub has exactly this caption.
        SolviVio.My.MyProject.Forms.FormVerifyData.Controls.OfType(Of Button).First(Function(b) b.Text = caption).PerformClick()
    End Sub

    Private Shared Function Browse() As formForm16
        OpenFromVerify("Browse")
        Dim f As formForm16 = SolviVio.My.MyProject.Forms.formForm16
        ' Browse loads its records on a background worker. The test waits until the worker is idle
        ' and the grid has a data source.
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso f.dgvF16.DataSource IsNot Nothing)
        Return f
    End Function

    Private Shared Function Shown(f As formForm16) As String()
        ' The grid's new-row placeholder is skipped, so only real records are listed.
        Return f.dgvF16.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells("Employee_Serial_Number").Value.ToString).ToArray()
    End Function

    <Fact>
    Public Sub BrowseAddsChangesAndDeletesRecords()
        ' ExcelTests.ImportEmployees gives the organisation the employees X1, X2 and X3, as the
        ' first assertion checks.
        ExcelTests.ImportEmployees("BROWSE ORG")
        Dim f As formForm16 = Browse()
        Assert.Equal({"X1", "X2", "X3"}, Shown(f))
        ' Edits go through the DataView bound to the grid, so they reach the grid the same way
        ' typed edits would.
        Dim view As DataView = CType(f.dgvF16.DataSource, DataView)
        Dim added As DataRowView = view.AddNew()
        added("Employee_Serial_Number") = "X4"
        added("Full_Name") = "DEVI"
        ' EndEdit commits the new X4 row to the view.
        added.EndEdit()
        ' view(0) is X1, the first row in the grid's order.
        view(0)("Full_Name") = "ASHA RAO"
        f.dgvF16.ClearSelection()
        f.dgvF16.Rows(1).Selected = True
        ' Row 1, which is X2, is the only selected row when delete is clicked. The database
        ' afterwards holds X1 renamed and X4 added, so the delete also saves the pending edits.
        f.btnDelete.PerformClick()
        Dim f16 As DataTable = ModuleMain.GetData("Select * From F16 Order By Employee_Serial_Number")
        ' Ordered by serial, the rows are X1, X3 and X4, so row 0 is X1 and row 2 is X4.
        Assert.Equal({"X1", "X3", "X4"}, f16.Rows.Cast(Of DataRow).Select(Function(r) r("Employee_Serial_Number").ToString).ToArray())
        Assert.Equal("ASHA RAO", f16.Rows(0)("Full_Name"))
        Assert.Equal("DEVI", f16.Rows(2)("Full_Name"))
    End Sub

    <Fact>
    Public Sub BatchFilterShortlistsPastedSerialsAndPans()
        ExcelTests.ImportEmployees("FILTER ORG")
        Dim f As formForm16 = Browse()
        ' One serial and one PAN are separated by CRLF. With exact matching, X1 is selected by its
        ' serial and X3 by its PAN, ABCPX3333C.
        Dim filter As String = "X1" & vbCrLf & "ABCPX3333C"
        Program.WhenShown(Of formBatchFilter)(Sub(d)
                                                  Dim template As String = IO.Path.Combine(IO.Path.GetTempPath(), "Filter Template.xls")
                                                  ' The template path is queued in Program.Answers
                                                  ' before the link is clicked. The message added
                                                  ' afterwards records whether the template file was
                                                  ' written there.
                                                  Program.Answers.Enqueue(template)
                                                  d.llTemplate.Links(0).Enabled = True
                                                  ' LinkLabel has no public way to raise LinkClicked,
                                                  ' so its protected OnLinkClicked is invoked through
                                                  ' reflection, after the link is enabled.
                                                  GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d.llTemplate, {New LinkLabelLinkClickedEventArgs(d.llTemplate.Links(0))})
                                                  Program.Messages.Add("template " & IO.File.Exists(template))
                                                  d.chkExact.Checked = True
                                                  d.txtFilter.Text = filter
                                                  d.btnFilter.PerformClick()
                                              End Sub)
        f.btnBatchFilter.PerformClick()
        ' Filtering runs on the background worker and shows a progress bar, so the test waits
        ' until both are done.
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso Not f.ProgressBar1.Visible)
        Assert.Contains("template True", Program.Messages)
        ' "Batch Filter" is also the ShortListCode written to the matching F16 rows, as the next
        ' assertion counts.
        Assert.Equal("Batch Filter", f.txtFilter.Text)
        Assert.Equal({"X1", "X3"}, Shown(f))
        Assert.Equal(2, ModuleMain.GetData("Select * From F16 Where ShortListCode='Batch Filter'").Rows.Count)
        Dim refilter As Action(Of String) = Sub(list)
                                                Program.WhenShown(Of formBatchFilter)(Sub(d)
                                                                                          d.txtFilter.Text = list
                                                                                          d.btnFilter.PerformClick()
                                                                                      End Sub)
                                                f.btnBatchFilter.PerformClick()
                                                Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso Not f.ProgressBar1.Visible)
                                            End Sub
        ' A serial that matches nothing shortlists nothing.
        refilter("Z9")
        Assert.Empty(Shown(f))
        ' A list typed line by line: under Mono, Enter ends a line with LF alone.
        refilter("X2" & vbLf & "ABCPX1111A" & vbLf & "NOSUCH99")
        ' X2 matches by serial and ABCPX1111A matches X1 by PAN. NOSUCH99 matches nothing, so the
        ' result is X1 and X2.
        Assert.Equal({"X1", "X2"}, Shown(f))
        f.btnClearFilter.PerformClick()
        Program.WaitFor(Function() Not f.BackgroundWorkerRecords.IsBusy AndAlso Not f.ProgressBar1.Visible)
        ' Clearing the filter brings back all three employees.
        Assert.Equal(3, Shown(f).Length)
    End Sub

    <Fact>
    Public Sub CheckTotalsFlagsBadPanAndTdsMismatch()
        Program.AddOrganisation(Program.Start(), "TOTALS ORG")
        Dim dir As String = IO.Path.GetTempPath()
        ExcelTests.ImportExcel(Program.MakeXls(dir & "totals_f16.xls", "F16", {"Employee_Serial_Number", "Employee_PAN", "Full_Name", "Total_TDS"}, {
            New Object() {"T1", "ABCPT1111A", "GOOD", 12000}, New Object() {"T2", "ABCXT2222B", "BADPAN", 9000}}), "Form 16")
        ExcelTests.ImportExcel(Program.MakeXls(dir & "totals_tds.xls", "TDS", {"Employee_Serial_Number", "Total_Tax_Deducted"}, {
            New Object() {"T1", 5000}, New Object() {"T1", 7000}, New Object() {"T2", 8000}}), "TDS Details")
        OpenFromVerify("Check totals")
        Dim c As formCorrection = SolviVio.My.MyProject.Forms.formCorrection
        ' The check grid is already filled when the screen opens, so its table is read directly.
        Dim rows = CType(c.dgvCheck.DataSource, DataTable).Rows
        Assert.Equal("OK", rows(0)("PAN_Check"))
        Assert.Equal(0.0, rows(0)("Difference"))
        Assert.StartsWith("The fourth Character", rows(1)("PAN_Check").ToString)
        Assert.Equal(1000.0, rows(1)("Difference"))
        ' Form 16 totals 12000 + 9000 = 21000, and the TDS details total 5000 + 7000 + 8000 =
        ' 20000.
        Assert.Contains("Invalid PAN: 1   TDS mismatch: 1   Total TDS (Form 16): 21000.00   Total Tax Deducted (TDS Details): 20000.00", c.lblSummary.Text)
    End Sub

    <Fact>
    Public Sub ChangedHeadingsAreSavedAndUsed()
        Program.AddOrganisation(Program.Start(), "HEADINGS ORG")
        Dim changed As formChangeHeadings = Nothing
        Try
            ' Each pair holds a button name on the headings screen and the index of the row to
            ' change in the headings table.
            For Each heading In {({"btnChapterVIA", 0}), ({"btnIFOS", 1})}
                OpenFromVerify("Alter headings")
                CType(SolviVio.My.MyProject.Forms.formAlterheadings.Controls.Find(CStr(heading(0)), True)(0), Button).PerformClick()
                ' Each opening adds another child window, so the last formChangeHeadings is the
                ' one just opened.
                changed = SolviVio.My.MyProject.Forms.MDIMain.MdiChildren.OfType(Of formChangeHeadings).Last()
                Dim row As DataRow = changed.dtHeadings.Rows(CInt(heading(1)))
                row("Custom_Heading") = "Changed " & row("Table_Column").ToString
                changed.btnSave.PerformClick()
            Next
            Assert.True(ModuleMain.GetOptions())
            ' GetOptions reloads the saved options. The title reads "Changed House Income", which
            ' shows that the changed row's Table_Column was "House Income".
            Assert.Equal("Changed House Income", ModuleMain.gHPTitle)
            ExcelTests.ImportExcel(Program.MakeXls(IO.Path.GetTempPath() & "headings.xls", "F16", {"Employee_Serial_Number", "Employee_PAN", "CVIA1_GrossAmount", "CVIA1_DeductibleAmount"}, {New Object() {"H1", "ABCPH1111A", 150000, 150000}}), "Form 16")
            ' The Sec_80C row takes its label from the saved custom heading for CVIA1.
            Assert.Equal("Changed CVIA1", ModuleMain.GetData("Select Fields_Section_80C From Sec_80C").Rows(0)(0))
        Finally
            ' The CVIA1 heading is set back to "80C" and written to the alter-headings file, even
            ' when an assertion above has failed.
            Dim ah() As DataRow = ModuleMain.DT_AH_Options.Select("Table_Column='CVIA1'")
            ah(0)("Custom_Heading") = "80C"
            ModuleMain.Save_Options(ModuleMain.DT_AH_Options, ModuleMain.gAlterHeadingsXMLPath)
        End Try
    End Sub
End Class
