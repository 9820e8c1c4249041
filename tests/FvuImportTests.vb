Imports SolviVio
Imports Xunit

Public Class FvuImportTests
    ' One FVU record: fields separated by "^", field i+1 at index i.
    Private Shared Function Rec(count As Integer, values As Dictionary(Of Integer, String)) As String
        ' Example: count 3 with values {0:"1", 2:"x"} gives "1^^x"; indexes that are missing, or
        ' at or past count, add nothing.
        Return String.Join("^", Enumerable.Range(0, count).Select(Function(i) If(values.ContainsKey(i), values(i), "")))
    End Function

    ''' <summary>
    ''' Writes an FVU file to the temp folder, named after the deductor, so a later call with the
    ''' same name overwrites it. It holds a file header, then a batch header with the deductor's
    ''' TAN, PAN, assessment year, financial year and name, then one challan record. Next come one
    ''' deductee record per employee, and for each employee a salary record followed by a deduction
    ''' record.
    ''' </summary>
    Private Shared Function Fvu(name As String, ay As String, fy As String) As String
        Dim lines As New List(Of String) From {
            Rec(10, New Dictionary(Of Integer, String) From {{0, "1"}, {1, "FH"}}),
            Rec(40, New Dictionary(Of Integer, String) From {{0, "2"}, {1, "BH"}, {12, "PNEF12345G"}, {14, "AAACF1234K"}, {15, ay}, {16, fy}, {18, name}, {20, "5 Hill Road"}, {24, "Pune"}, {25, "19"}, {26, "411001"}, {27, "tds@fvu.example"}, {32, "MEERA"}, {33, "HR HEAD"}}),
            Rec(40, New Dictionary(Of Integer, String) From {{0, "3"}, {1, "CD"}, {11, "00077"}, {15, "0510001"}, {35, "DD123"}})}
        ' Each entry is serial number, PAN, name and amount; the amount is written at both index
        ' 13 and index 18.
        For Each emp In {({"F1", "ABCPF1111A", "KIRAN", "12000"}), ({"F2", "ABCPF2222B", "LATA", "8000"})}
            lines.Add(Rec(20, New Dictionary(Of Integer, String) From {{1, "DD"}, {6, emp(0)}, {9, emp(1)}, {12, emp(2)}, {13, emp(3)}, {14, "0"}, {15, "0"}, {18, emp(3)}}))
        Next
        ' Each entry adds a gender code and the gross salary; the first test reads that gross back
        ' as Total_Gross_Salary.
        For Each emp In {({"F1", "ABCPF1111A", "KIRAN", "G", "640000"}), ({"F2", "ABCPF2222B", "LATA", "W", "520000"})}
            Dim sd As New Dictionary(Of Integer, String) From {{1, "SD"}, {3, emp(0)}, {6, emp(1)}, {8, emp(2)}, {9, emp(3)}, {10, "01042017"}, {11, "31032018"}, {12, emp(4)}}
            ' Every amount field from 13 to 29 is filled with "0" so that none is left blank.
            For i As Integer = 13 To 29
                sd(i) = "0"
            Next
            lines.Add(Rec(31, sd))
            ' The 150000 in this record is what the first test expects as
            ' Total_of_80C_80CCC_80CCD.
            lines.Add(Rec(8, New Dictionary(Of Integer, String) From {{1, "C6A"}, {5, "80CCE"}, {6, "150000"}}))
        Next
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), name & ".fvu")
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' The file path is set before any click. The watcher for the result dialog is started before
    ''' the import click, so its timer is already polling while the click runs. It waits until
    ''' lblResult reads "Total...", then imports the rows or skips them, and closes the dialog.
    ''' </summary>
    Private Shared Sub ImportFvu(file As String, importRows As Boolean)
        SolviVio.My.MyProject.Forms.MDIMain.FromFVUToolStripMenuItem.PerformClick()
        Dim screen As FormImportFromFVU = SolviVio.My.MyProject.Forms.FormImportFromFVU
        ModuleMain.gSourceTextFile(0) = file
        Program.WhenShown(Of DialogImportFromFVU)(Sub(d)
                                                      If importRows Then d.btnImport.PerformClick()
                                                      d.Close()
                                                  End Sub, Function(d) d.lblResult.Text.StartsWith("Total"))
        screen.btnImport.PerformClick()
        Program.Pump()
    End Sub

    <Fact>
    Public Sub FvuFileCreatesDeductorWithTdsAndSalaryRows()
        Program.Start()
        ImportFvu(Fvu("FVU CORP", "201819", "201718"), True)
        Assert.Contains("Import Completed Successfully.", Program.Messages)
        Dim db As String = ModuleMain.DBPath & "FVU CORP.mdb"
        Assert.True(ModuleMain.Check_DB(db))
        Assert.Equal("PNEF12345G", ModuleMain.DT_Deductor.Rows(0)("TANofDeductorSeller"))
        Assert.Equal("MAHARASHTRA", ModuleMain.DT_Deductor.Rows(0)("StateoftheDeductorEmployerSeller").ToString.ToUpper)
        ' Two rows: one for each deductee record under challan 00077.
        Assert.Equal(2, ModuleMain.GetData("Select * From TDS_Details Where Challan_Number='00077'").Rows.Count)
        Dim f16 As DataTable = ModuleMain.GetData("Select * From F16 Where Employee_PAN='ABCPF2222B'")
        Assert.Equal(520000.0, CDbl(f16.Rows(0)("Total_Gross_Salary")))
        Assert.Equal("FEMALE", f16.Rows(0)("Gender"))
        Assert.Equal(150000.0, CDbl(f16.Rows(0)("Total_of_80C_80CCC_80CCD")))
    End Sub

    <Fact>
    Public Sub SecondFvuImportInTheSameSessionHoldsOnlyItsFileRows()
        Program.Start()
        Dim file As String = Fvu("FVU AGAIN", "201819", "201718")
        ImportFvu(file, True)
        ' "No": another database, FVU AGAIN[FVU].mdb, for the same file.
        Program.Answers.Enqueue(DialogResult.No)
        ImportFvu(file, True)
        Assert.EndsWith("FVU AGAIN[FVU].mdb", ModuleMain.FileDataPath)
        ' Two rows in each table shows that the new database holds only this file's records and
        ' none from the first import.
        Assert.Equal(2, ModuleMain.GetData("Select * From TDS_Details").Rows.Count)
        Assert.Equal(2, ModuleMain.GetData("Select * From F16").Rows.Count)
        ' "Cancel": the file's rows are appended to FVU AGAIN.mdb.
        Program.Answers.Enqueue(DialogResult.Cancel)
        ImportFvu(file, True)
        Assert.EndsWith("FVU AGAIN.mdb", ModuleMain.FileDataPath)
        ' Four rows: the two from the first import plus the two appended now.
        Assert.Equal(4, ModuleMain.GetData("Select * From TDS_Details").Rows.Count)
    End Sub

    <Fact>
    Public Sub FvuOfAnotherYearIsRefused()
        Program.Start()
        ' These years differ from the session's selected year, and importRows is False, so the
        ' dialog is only closed.
        ImportFvu(Fvu("FVU LATER", "201920", "201819"), False)
        Assert.Contains(Program.Messages, Function(m) m.StartsWith("Ivalid Assessment Year."))
        ' A refused file leaves no database behind.
        Assert.False(ModuleMain.Check_DB(ModuleMain.DBPath & "FVU LATER.mdb"))
    End Sub
End Class
