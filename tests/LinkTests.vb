Imports SolviVio
Imports Xunit

Public Class LinkTests
    <Fact>
    Public Sub WorkerLinkDecodesToTheEmployeesFields()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "LINK ORG")
        ' Rows are added straight to the F16 table and saved through its adapter, then reloaded so
        ' the table matches the database.
        For Each emp As String() In {New String() {"E1", "ABCPE1234F", "ASHA RAO"}, New String() {"E2", "ABCPE5678G", "RAVI DAS"}}
            Dim dr As DataRow = ModuleMain.DT_F16.NewRow()
            dr("Employee_Serial_Number") = emp(0)
            dr("Employee_PAN") = emp(1)
            dr("Full_Name") = emp(2)
            dr("Total_Gross_Salary") = 500000
            ModuleMain.DT_F16.Rows.Add(dr)
        Next
        ModuleMain.DA_F16.Update(ModuleMain.DT_F16)
        ModuleMain.Get_Data_DT("F16")
        Dim main As MDIMain = SolviVio.My.MyProject.Forms.MDIMain
        ' gOtherProcess is cleared before the worker starts; OrganisationTests expects AY_Changed
        ' to leave it False as well.
        ModuleMain.gOtherProcess = False
        ModuleMain.StartBackgroundWorkermitrlink()
        ' Pumping while the worker is busy lets its events run on this thread until it completes.
        While main.BackgroundWorkermitrlink.IsBusy
            Program.Pump()
        End While
        ' Reloading picks up the link strings the worker wrote back to the database.
        ModuleMain.Get_Data_DT("F16")
        Dim links = ModuleMain.DT_F16.Rows.Cast(Of DataRow).Select(Function(r) r("mITrString").ToString).ToList()
        Assert.All(links, Sub(l) Assert.Contains("myitreturn.com", l))

        Dim decoder As New DialogCheckLink
        decoder.Show()
        ' links(1) belongs to the second row added, so the decoded fields must be those of E2.
        decoder.txtLink.Text = links(1)
        decoder.btnDecode.PerformClick()
        ' Pairs the label column with the value column and skips rows with an empty label; a
        ' repeated label would make ToDictionary throw.
        Dim shown = decoder.dgvFields.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(0).Value) <> "").ToDictionary(Function(r) CStr(r.Cells(0).Value), Function(r) CStr(r.Cells(1).Value))
        decoder.Close()
        Assert.Equal("E2", shown("Employee Serial Number"))
        Assert.Equal("ABCPE5678G", shown("Employee PAN"))
        Assert.Equal("RAVI DAS", shown("Full Name"))
        Assert.Equal("500000", shown("Total Gross Salary"))
        Assert.Equal("LINK ORG", shown("Name of Deductor"))
        ' The deductor name and TAN come from AddOrganisation, not from the employee row.
        Assert.Equal("MUMA12345B", shown("TAN of Deductor"))
        Assert.Equal(ModuleMain.AYear, shown("Assessment Year"))
        Assert.Equal("2", shown("EncryptionCVal"))
        ' A short link shows its few fields; a link that isn't Base64 is refused with a message.
        decoder = New DialogCheckLink
        decoder.Show()
        decoder.txtLink.Text = "https://myitreturn.com/f16?Input=" & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("E7^ABCPE7777K"))
        decoder.btnDecode.PerformClick()
        ' Row 1 holds the second "^"-separated field, which is the PAN.
        Assert.Equal("ABCPE7777K", CStr(decoder.dgvFields.Rows(1).Cells(1).Value))
        decoder.txtLink.Text = links(1) & "&lang=en"
        decoder.btnDecode.PerformClick()
        decoder.Close()
        Assert.Contains(Program.Messages, Function(m) m.StartsWith("Unable to decode the link."))
    End Sub
End Class
