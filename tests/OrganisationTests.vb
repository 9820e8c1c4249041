Imports SolviVio
Imports Xunit

Public Class OrganisationTests
    <Fact>
    Public Sub AddOrganisationCreatesDatabaseWithDeductorRow()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "ACME TEST")
        Assert.True(IO.File.Exists(ModuleMain.DBPath & "ACME TEST.mdb"))
        Assert.Contains("ACME TEST", home.lbOrg.Items.Cast(Of Object).Select(Function(o) o.ToString))
        ' The expected TAN is the fixed one that AddOrganisation passes to FillDeductor.
        Assert.Equal("MUMA12345B", ModuleMain.DT_Deductor.Rows(0)("TANofDeductorSeller"))
        ' The same name again is saved under the name given in the save dialog.
        home.btnAddnewOrg.PerformClick()
        Program.FillDeductor(home, "ACME TEST", "PUNA12345C", "AAACA1234F")
        ' The message box about the existing name takes the queued OK. The save dialog then gets
        ' the file name typed into its name box and accepted.
        Program.Answers.Enqueue(DialogResult.OK)
        Program.Answers.Enqueue("ACME TEST 2.mdb")
        home.OK_Button.PerformClick()
        Program.Pump()
        Assert.Contains("The database with the name 'ACME TEST' already exists. Please give other name to save database.", Program.Messages)
        ' Selecting an entry loads that database, so DT_Deductor switches to its TAN.
        home.lbOrg.SelectedItem = "ACME TEST 2"
        Program.Pump()
        Assert.Equal("PUNA12345C", ModuleMain.DT_Deductor.Rows(0)("TANofDeductorSeller"))
        home.lbOrg.SelectedItem = "ACME TEST"
        Program.Pump()
        Assert.Equal("MUMA12345B", ModuleMain.DT_Deductor.Rows(0)("TANofDeductorSeller"))
        ' A year that can't be read gives the link worker back.
        Assert.False(home.AY_Changed(""))
        Assert.False(ModuleMain.gOtherProcess)
    End Sub

    <Fact>
    Public Sub BadPanOrTanIsRefused()
        Dim home As FormHome = Program.Start()
        home.btnAddnewOrg.PerformClick()
        ' The PAN is refused for its fourth character; the TAN in this attempt is valid.
        Program.FillDeductor(home, "BAD PAN", "MUMA12345B", "AAAXA1234F")
        home.OK_Button.PerformClick()
        Program.Pump()
        Assert.Contains(Program.Messages, Function(m) m.Contains("fourth Character"))
        ' Now the PAN is valid and the TAN is one character shorter than the accepted MUMA12345B,
        ' so it is refused for its length.
        Program.FillDeductor(home, "BAD PAN", "MUM12345B", "AAACA1234F")
        home.OK_Button.PerformClick()
        Program.Pump()
        Assert.Contains(Program.Messages, Function(m) m.Contains("TAN length"))
        ' Neither refused attempt leaves a database file.
        Assert.False(IO.File.Exists(ModuleMain.DBPath & "BAD PAN.mdb"))
    End Sub

    <Fact>
    Public Sub PickedOrganisationShowsAndEditIsStored()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "FIRST ORG")
        Program.AddOrganisation(home, "SECOND ORG")
        home.lbOrg.SelectedItem = "FIRST ORG"
        Program.Pump()
        Assert.Equal("FIRST ORG", home.TxtDeductor.Text)
        ' Selecting an organisation also puts its name in the main window's label.
        Assert.Contains("FIRST ORG", SolviVio.My.MyProject.Forms.MDIMain.LabelOrgName.Text)
        ' Tab 2 holds the address fields; OK saves the edited city.
        home.TabControlHome.SelectedIndex = 2
        home.TxtCity.Text = "Pune"
        home.OK_Button.PerformClick()
        Program.Pump()
        ' Switching away and back reloads from the database, so "Pune" must come from the saved
        ' row rather than from text left in the box.
        home.lbOrg.SelectedItem = "SECOND ORG"
        Program.Pump()
        home.lbOrg.SelectedItem = "FIRST ORG"
        Program.Pump()
        Assert.Equal("Pune", home.TxtCity.Text)
        Assert.Equal("Pune", ModuleMain.DT_Deductor.Rows(0)("TownCityDistrict"))
    End Sub

    <Fact>
    Public Sub ImagesAreUploadedAndDeleted()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "IMAGE ORG")
        ' A 4×4 bitmap in a temp file is uploaded as every image kind.
        Dim image As String = IO.Path.GetTempFileName() & ".bmp"
        Using bmp As New Bitmap(4, 4)
            bmp.Save(image, Imaging.ImageFormat.Bmp)
        End Using
        home.TabControlHome.SelectedIndex = 3
        For Each kind As String In {"Company Logo", "Company Seal", "Scanned Signature"}
            home.txtImgPath.Text = image
            home.cmbImageType.Text = kind
            home.btnUpload.PerformClick()
        Next
        Program.Pump()
        Dim row As DataRow = ModuleMain.DT_Deductor.Rows(0)
        ' The logo bytes must equal the file's bytes exactly; the stamp and signature only need to
        ' be non-null.
        Assert.Equal(IO.File.ReadAllBytes(image), CType(row("Logo"), Byte()))
        Assert.False(IsDBNull(row("StampImg")))
        Assert.False(IsDBNull(row("SignImage")))
        home.btnDeleteLogo.PerformClick()
        home.btnDeleteStamp.PerformClick()
        ' btnScanImg clears the signature, as the assertion below expects.
        home.btnScanImg.PerformClick()
        ' Reloading makes the check read the database, not the in-memory row.
        ModuleMain.Get_Data_DT("Deductor")
        row = ModuleMain.DT_Deductor.Rows(0)
        Assert.True(IsDBNull(row("Logo")) AndAlso IsDBNull(row("StampImg")) AndAlso IsDBNull(row("SignImage")))
    End Sub

    <Fact>
    Public Sub AnotherDatabaseFolderListsItsOrganisations()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "REMOTE ORG")
        Dim other As String = IO.Path.Combine(IO.Path.GetTempPath(), "f16remote")
        If IO.Directory.Exists(other) Then IO.Directory.Delete(other, True)
        IO.Directory.CreateDirectory(other)
        ' The database is moved out of the data folder, so only the chosen folder can list it.
        IO.File.Move(ModuleMain.DBPath & "REMOTE ORG.mdb", other & "/REMOTE ORG.mdb")
        home.FolderBrowserDialog1.SelectedPath = other
        Program.Answers.Enqueue(DialogResult.OK)
        home.llChooseDb.Links(0).Enabled = True
        ' LinkLabel has no PerformClick, so the protected OnLinkClicked is invoked by reflection.
        ' It is passed the first link, which was enabled just above.
        Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        click.Invoke(home.llChooseDb, {New LinkLabelLinkClickedEventArgs(home.llChooseDb.Links(0))})
        Program.Pump()
        ' Exactly one entry: the list now shows only the organisations in the chosen folder.
        Assert.Equal({"REMOTE ORG"}, home.lbOrg.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray())
    End Sub

    <Fact>
    Public Sub PasswordIsAskedRefusedChangedAndRemoved()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "SAFE ORG")
        Program.AddOrganisation(home, "OPEN ORG")
        home.lbOrg.SelectedItem = "SAFE ORG"
        Program.Pump()
        Dim main As MDIMain = SolviVio.My.MyProject.Forms.MDIMain
        ' The queued string is typed into the password prompt that the protect item opens.
        Program.Answers.Enqueue("secret")
        main.ProtectDeductorToolStripMenuItem.PerformClick()
        Program.Pump()
        Assert.True(main.RemovePasswordToolStripMenuItem.Available)

        home.lbOrg.SelectedItem = "OPEN ORG"
        Program.Pump()
        Assert.Equal("Set Password", main.ProtectDeductorToolStripMenuItem.Text)
        Assert.False(main.RemovePasswordToolStripMenuItem.Available)
        ' A cancelled login leaves OPEN ORG open and the menu as it was for it.
        Program.WhenShown(Of DialogLogin)(Sub(d) d.Cancel_Button.PerformClick())
        home.lbOrg.SelectedItem = "SAFE ORG"
        Program.Pump()
        Assert.Equal("Set Password", main.ProtectDeductorToolStripMenuItem.Text)
        Assert.False(main.RemovePasswordToolStripMenuItem.Available)
        Assert.Equal("OPEN ORG", ModuleMain.DeductorName)
        home.lbOrg.SelectedItem = "OPEN ORG"
        Program.Pump()
        ' The first login attempt gets the wrong password and a message; the retry with the right
        ' one opens SAFE ORG.
        Program.Answers.Enqueue("wrong")
        Program.Answers.Enqueue("secret")
        home.lbOrg.SelectedItem = "SAFE ORG"
        Program.Pump()
        Assert.Equal("Change Password", main.ProtectDeductorToolStripMenuItem.Text)
        Assert.Contains("Invalid user name or password.", Program.Messages)
        Assert.Equal("secret", ModuleMain.sPWd)
        Assert.Equal("SAFE ORG", ModuleMain.DT_Deductor.Rows(0)("NameofDeductorSellerEmployer"))

        ' The password is changed to "better" and then removed. Removal deletes the organisation's
        ' .Sef file under gAdminPwdfile, while the database still passes Check_DB.
        Program.Answers.Enqueue("better")
        main.ProtectDeductorToolStripMenuItem.PerformClick()
        main.RemovePasswordToolStripMenuItem.PerformClick()
        Program.Pump()
        Assert.False(IO.File.Exists(ModuleMain.gAdminPwdfile & "SAFE ORG.Sef"))
        Assert.True(ModuleMain.Check_DB(ModuleMain.DBPath & "SAFE ORG.mdb"))
    End Sub

    <Fact>
    Public Sub DatabaseOfAnotherYearIsNotListed()
        Dim home As FormHome = Program.Start()
        Program.AddOrganisation(home, "YEAR ORG")
        Dim saved As String = ModuleMain.gSelectedAY
        ' Check_DB refuses a database of another year. The selected year is restored in Finally so
        ' later tests keep the session's year.
        ModuleMain.gSelectedAY = "AY:2019-20 (FY:2018-19)"
        Try
            Assert.False(ModuleMain.Check_DB(ModuleMain.DBPath & "YEAR ORG.mdb"))
        Finally
            ModuleMain.gSelectedAY = saved
        End Try
        Assert.True(ModuleMain.Check_DB(ModuleMain.DBPath & "YEAR ORG.mdb"))
    End Sub
End Class
