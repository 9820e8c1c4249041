' Runs a step-by-step wizard inside Dallalin_Form16 and hands its choices to a background Form16
' run. ShowStage makes one GroupBox visible at a time, the Back and Next buttons move through
' Stages, and Next on the last stage calls StartCreation. StartCreation writes the choices through
' SaveOptions and shared globals, then starts BackgroundWorkerForm16; when that worker completes,
' the application restarts. The Dallalin_ properties read and write those same globals for the
' host. Try_Again rebuilds the report from the decrypted template and repoints its connections.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports ObraLia.Dallalin_Class_EncryptDecrypt
Imports ObraLia

Partial Public Class Dallalin_Form16

    ''' <summary>
    ''' Disposes the current report, decrypts gSEFFile to a fixed temp .rpt path, and loads that
    ''' file into a new ReportDocument. It then appends a recovery note to gTempFile and opens it.
    ''' Returns False if the reload or the connection setup throws. Returns True only after every
    ''' main-report and subreport connection uses gFileDataPath with gDBPwd and the Options table is
    ''' bound to gOptionsDt.
    ''' </summary>
    Public Function Try_Again() As Boolean
        report.Close()
        report.Dispose()
        Try
            Dim sTempReport As String = System.IO.Path.GetTempPath & "TempeForm16.rpt"
            Try
                ' A failed delete is ignored, so the run goes on to Decrypt with the old file
                ' still at that path.
                If System.IO.File.Exists(sTempReport) Then System.IO.File.Delete(sTempReport)
            Catch ex As Exception

            End Try
            report = New ReportDocument
            Decrypt(gSEFFile, sTempReport, gDallalinProductID, False)
            System.Windows.Forms.Application.DoEvents()
            report.Load(sTempReport)
            ' The True argument appends, so text already in gTempFile is kept.
            My.Computer.FileSystem.WriteAllText(gTempFile, "Error recovery successful at " & Now & ". Generating Form16..." & vbNewLine & vbNewLine, True)
            ' Process.Start opens the log with whatever program the shell associates with its
            ' extension.
            Process.Start(gTempFile)
            System.Windows.Forms.Application.DoEvents()

        Catch ex As Exception
            Return False
        End Try

        Try
            ' Each connection is looked up by its own server and database names and is given an
            ' empty server and user, gFileDataPath as the database and gDBPwd as the password.
            For Each connection In report.DataSourceConnections
                report.DataSourceConnections.Item(connection.ServerName, connection.DatabaseName).SetConnection("", gFileDataPath, "", gDBPwd)
            Next
            ' Subreports keep their own connection lists, so they need the same rebinding as the
            ' main report.
            For Each subreportDoc As CrystalDecisions.CrystalReports.Engine.ReportDocument In report.Subreports
                For Each connection In subreportDoc.DataSourceConnections
                    subreportDoc.DataSourceConnections.Item(connection.ServerName, connection.DatabaseName).SetConnection("", gFileDataPath, "", gDBPwd)
                Next
            Next
            ' The "Options" table is fed from the in-memory gOptionsDt rather than from the
            ' database.
            report.Database.Tables("Options").SetDataSource(gOptionsDt)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shapes gUpdateTable, the table Dallalin_Output returns, as "Status" with EmpNo, PDFFilePath,
    ''' Password and Status columns. Rows are cleared on every call, but columns are added only when
    ''' there are none, so a second call keeps the schema and just empties the table. Any exception
    ''' is swallowed.
    ''' </summary>
    Public Sub CreateUpdateTable()
        Try
            gUpdateTable.TableName = "Status"
            If Not gUpdateTable Is Nothing Then gUpdateTable.Rows.Clear()
            If gUpdateTable.Columns.Count > 0 Then Exit Sub
            gUpdateTable.Columns.Add("EmpNo")
            gUpdateTable.Columns.Add("PDFFilePath")
            gUpdateTable.Columns.Add("Password")
            gUpdateTable.Columns.Add("Status")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs however the worker ended (finished, failed or cancelled) and restarts the whole
    ''' application; if the restart throws, a critical message box shows the error.
    ''' </summary>
    Private Sub BackgroundWorkerForm16_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerForm16.RunWorkerCompleted
        Try
            System.Windows.Forms.Application.Restart()
        Catch ex As Exception
            MsgBox("Error while closing. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' These properties wrap shared globals directly, so a value set here is what FillSummary,
    ''' StartCreation and the background run read.
    ''' </summary>
    <DescriptionAttribute("Sets Deductor Details")> Public Property Dallalin_Deductor() As System.Data.DataTable
        Get
            Return gSchemaTableDeductor
        End Get
        Set(ByVal value As System.Data.DataTable)
            gSchemaTableDeductor = value
        End Set
    End Property
    <DescriptionAttribute("Sets Database Connectivity")> Public Property Dallalin_DatabasePath() As String
        Get
            Return gFileDataPath
        End Get
        Set(ByVal value As String)
            gFileDataPath = value
        End Set
    End Property
    <DescriptionAttribute("Sets Database Connectivity")> Public Property Dallalin_DatabasePassword() As String
        Get
            Return gDBPwd
        End Get
        Set(ByVal value As String)
            gDBPwd = value
        End Set
    End Property
    <DescriptionAttribute("Sets Employee Details")> Public Property Dallalin_EmpData() As System.Data.DataTable
        Get
            Return gSelectedRecs
        End Get
        Set(ByVal value As System.Data.DataTable)
            gSelectedRecs = value
        End Set
    End Property
    <DescriptionAttribute("Sets SEF Password")> Public Property Dallalin_SEFPassword() As String
        Get
            Return gSEFPassword
        End Get
        Set(ByVal value As String)
            gSEFPassword = value
        End Set
    End Property
    ''' <summary>
    ''' This backs AYear, which is a separate field from the gAYFY value behind
    ''' Dallalin_AssessmentYear.
    ''' </summary>
    <DescriptionAttribute("Sets Assessment Year. Should be in format of 2010-11")> Public Property Dallalin_AYear() As String
        Get
            Return AYear
        End Get
        Set(ByVal value As String)
            AYear = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the same gUpdateTable that CreateUpdateTable clears and shapes.
    ''' </summary>
    <DescriptionAttribute("Gets Output Table")> Public Property Dallalin_Output() As System.Data.DataTable
        Get
            Return gUpdateTable
        End Get
        Set(ByVal value As System.Data.DataTable)

        End Set
    End Property
    <DescriptionAttribute("Gets and sets Assessment Year")> Public Property Dallalin_AssessmentYear() As String
        Get
            Return gAYFY
        End Get
        Set(ByVal value As String)
            gAYFY = value
        End Set
    End Property
    <DescriptionAttribute("Sets Registration")> Public Property Dallalin_IsRegistered() As Boolean
        Get
            Return gIsRegister
        End Get
        Set(ByVal value As Boolean)
            gIsRegister = value
        End Set
    End Property
    <DescriptionAttribute("Sets Data")> Public Property Dallalin_F16_SelectedData() As System.Data.DataSet
        Get
            Return gDS_Data
        End Get
        Set(ByVal value As System.Data.DataSet)
            gDS_Data = value
        End Set
    End Property
    ''' <summary>
    ''' An error from any step is shown in a message box instead of being thrown to the caller.
    ''' </summary>
    Public Sub FlushMemory()
        Try
            ' Forcing application release the unreferenced memory
            GC.Collect()
            ' Wait until all finalized objects have been removed from the freachable queue
            ' This step is necessary because some managed objects also implement a Finalize method
            GC.WaitForPendingFinalizers()
            ' Ask Windows to trim the working set when running on an NT platform
            Dim os As System.OperatingSystem = System.Environment.OSVersion
            If os.Platform = PlatformID.Win32NT Then
                SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess.Handle, -1, -1)
                ' Every process found under that name gets the same -1, -1 trim request; if none
                ' is found the loop does nothing.
                For Each p As Process In Process.GetProcessesByName("SolviVio.vshost")
                    SetProcessWorkingSetSize(p.Handle, -1, -1)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub llbWhatisTurbo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbWhatisTurbo.LinkClicked
        MsgBox("'Turbo Generation' is a faster way of generating Form16 but may require higher RAM(Minimum 2GB).", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Cancelling clears the folder, and StartCreation builds PDFAttach only from a non-empty
    ''' folder, so cancelling here drops the attachment.
    ''' </summary>
    Private Sub btnFolderBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnFolderBrowse.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDynaFilePath.Text = FolderBrowserDialog1.SelectedPath
        Else
            txtDynaFilePath.Text = ""
        End If

    End Sub

    Private Sub btnNSDL_Click(sender As System.Object, e As System.EventArgs) Handles btnNSDL.Click
        ' Seeding the dialog with the current text opens it at the folder already chosen;
        ' cancelling leaves the text as it was.
        FolderBrowserDialog.SelectedPath = tbNSDLFolder.Text
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            tbNSDLFolder.Text = FolderBrowserDialog.SelectedPath
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The list is rebuilt from disk on both CheckedChanged and Click.
    ''' </summary>
    Private Sub CheckNSDLForm16_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckNSDLForm16.CheckedChanged
        Load_SEF()
    End Sub

    Private Sub CheckNSDLForm16_Click(sender As System.Object, e As System.EventArgs) Handles CheckNSDLForm16.Click
        Load_SEF()
    End Sub
    ''' <summary>
    ''' Rebuilds the template combo from the *.sef files at the top level of the NSDL or the other
    ''' template folder, chosen by CheckNSDLForm16. The folders are created first, so GetFiles does
    ''' not fail on a missing folder; an empty folder gives the critical message and an empty combo.
    ''' Names are shown without their extension because StartCreation adds the folder and ".sef"
    ''' back. The first file found is selected.
    ''' </summary>
    Public Sub Load_SEF()
        ComboBoxForm16SEF.Items.Clear()
        My.Computer.FileSystem.CreateDirectory(sTemplatePath)
        My.Computer.FileSystem.CreateDirectory(sTemplateSEF_NSDLPath)
        My.Computer.FileSystem.CreateDirectory(sTemplateSEF_OtherPath)
        Dim fileList As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        If CheckNSDLForm16.Checked Then
            fileList = My.Computer.FileSystem.GetFiles(sTemplateSEF_NSDLPath, FileIO.SearchOption.SearchTopLevelOnly, "*.sef")
        Else
            fileList = My.Computer.FileSystem.GetFiles(sTemplateSEF_OtherPath, FileIO.SearchOption.SearchTopLevelOnly, "*.sef")
        End If
        If fileList.Count = 0 Then
            MsgBox("No Template Files found. Please check setup version and try again or contact helpdesk.", MsgBoxStyle.Critical)
        End If
        ' The loop counts from 1 and indexes with i - 1, so three files add fileList(0) through
        ' fileList(2).
        For i As Integer = 1 To fileList.Count
            ComboBoxForm16SEF.Items.Add(System.IO.Path.GetFileNameWithoutExtension(fileList(i - 1)))
        Next
        If fileList.Count > 0 Then ComboBoxForm16SEF.Text = System.IO.Path.GetFileNameWithoutExtension(fileList(0))
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("if you require a customised Form16 you are requested to please call helpdesk on +91 9000000000 or email helpdesk@vendor.example", MsgBoxStyle.Information)
    End Sub

    Private Sub Check12BA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check12BA.CheckedChanged
        ' CheckS10 is cleared once both Check12BA and CheckNSDLForm16 are off; it is not ticked
        ' again when either one comes back on.
        If Check12BA.Checked = False And CheckNSDLForm16.Checked = False Then
            CheckS10.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by both radio buttons: the certificate grid is shown only for the system store, and
    ''' the PFX file group is shown otherwise, sign-later included.
    ''' </summary>
    Private Sub RadioButtonSignLater_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonSignLater.CheckedChanged, rbUseSystemCert.CheckedChanged
        DGCertList.Visible = rbUseSystemCert.Checked
        GroupBoxPFX.Visible = Not rbUseSystemCert.Checked
    End Sub
#Region "Wizard"
    ' The wizard's groups in the order Next shows them; Next on the last one starts the run.
    Private Function Stages() As GroupBox()
        ' groupStage indexes this array; the index equal to its length (8) stands for the run
        ' screen, GroupBox11.
        Return {GroupBox1, GroupBox2, GroupBox3, GroupBox4, GroupBox6, GroupBox7, GroupBox8, GroupBox10}
    End Function

    ''' <summary>
    ''' Hides every stage group plus GroupBox5 and GroupBox11, then shows groups(stage), or
    ''' GroupBox11 when stage is past the end. For example, stage 7 shows GroupBox10, labels Next
    ''' "&amp;Start" and fills the summary; stage 8 shows GroupBox11 with both buttons disabled.
    ''' </summary>
    Private Sub ShowStage(ByVal stage As Integer)
        groupStage = stage
        Dim groups() As GroupBox = Stages()
        For Each g As GroupBox In groups.Concat({GroupBox5, GroupBox11})
            g.Visible = False
        Next
        Dim shown As GroupBox = If(stage < groups.Length, groups(stage), GroupBox11)
        ' Every stage sits at the same point, so the groups overlap and only visibility tells them
        ' apart. The size is taken from the furthest child edge plus 8, and Max throws if a group
        ' has no child controls.
        shown.Location = New Point(162, 9)
        ' Each stage is as large as its own controls need (they grow with the font's scaling).
        shown.Size = New Size(shown.Controls.Cast(Of Control).Max(Function(c) c.Right) + 8, shown.Controls.Cast(Of Control).Max(Function(c) c.Bottom) + 8)
        shown.Visible = True
        shown.BringToFront()
        ' Back is off on the first stage and on the run screen, so the user cannot navigate back
        ' from a run once it has started.
        ButtonBack.Enabled = stage > 0 AndAlso stage < groups.Length
        ButtonNext.Enabled = stage < groups.Length
        ButtonNext.Text = If(stage = groups.Length - 1, "&Start", "&Next >")
        If shown Is GroupBox10 Then FillSummary()
    End Sub

    ' The choices of the Options row (GetOptions), the templates and the system store's certificates.
    Private Sub Dallalin_Form16_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Controls are filled only when GetOptions returns True. The flags come from globals such
        ' as gSign and gAddPwd, and the texts come from gOptionsDt.Rows(0) by column name, where
        ' ToString turns DBNull into an empty string.
        If GetOptions() Then
            With gOptionsDt.Rows(0)
                CheckDSC.Checked = gSign
                CheckBoxAddPassword.Checked = gAddPwd
                CheckS10.Checked = gIsGenerateSalaryAnnx
                Check12BA.Checked = gISgenerateForm12BA
                chkPreEmplr.Checked = gShowPreTDS
                tbSourceFolder.Text = gUnsignedPath
                tbDestFolder.Text = gSignedPath
                cmbPdfName.Text = gPDFName
                cmbPwd.Text = gPwd
                TxtForm16DecHeader.Text = .Item("Form16 Text Header").ToString
                TxtForm16Dec.Text = .Item("Form16 Text").ToString
                txtForm12BAText.Text = .Item("Form 12BA Text").ToString
                TxtCoveringText.Text = .Item("Covering Page Text").ToString
                txtForm16Note.Text = .Item("Form16 Note").ToString
                txtForm12BANote.Text = .Item("Form12BA Note").ToString
                txtFooterName.Text = .Item("PageFooterName").ToString
                txtTDSPrevDecText.Text = .Item("TDSDeclaration").ToString
            End With
        End If
        ' This is set directly after the checkbox gets its saved value, so the combo matches even
        ' if CheckedChanged did not fire.
        cmbPwd.Enabled = CheckBoxAddPassword.Checked
        If cbReason.Text = "" Then cbReason.Text = "I am the author of this document"
        Load_SEF()
        ' Lists the subject, issuer and expiry of each certificate in the "MY" store; grid row i
        ' matches store certificate i.
        SystemStore.Open("MY")
        DGCertList.Rows.Clear()
        For i As Integer = 0 To SystemStore.Count - 1
            DGCertList.Rows.Add(SystemStore.Certificates(i).SubjectName, SystemStore.Certificates(i).IssuerName, SystemStore.Certificates(i).ValidTo)
        Next
        ' Defaults to a certificate file on every load. The handler is then called directly so
        ' visibility is correct even when the radio was already checked and no event fires.
        rbUseCertFile.Checked = True
        RadioButtonSignLater_CheckedChanged(Nothing, Nothing)
        ShowStage(0)
    End Sub

    Private Sub ButtonNext_Click(sender As System.Object, e As System.EventArgs) Handles ButtonNext.Click
        ' On the last stage (index 7), Next starts the run instead of advancing.
        If groupStage < Stages().Length - 1 Then
            ShowStage(groupStage + 1)
        Else
            StartCreation()
        End If
    End Sub

    Private Sub ButtonBack_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBack.Click
        If groupStage > 0 Then ShowStage(groupStage - 1)
    End Sub

    ' Stops a run, else closes the screen that hosts the wizard.
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' During a run this only sets CancellationPending; the worker has to check it to stop.
        If BackgroundWorkerForm16.IsBusy Then
            BackgroundWorkerForm16.CancelAsync()
        ElseIf ParentForm IsNot Nothing Then
            ParentForm.Close()
        End If
    End Sub

    Private Sub CheckBoxAddPassword_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxAddPassword.CheckedChanged
        cmbPwd.Enabled = CheckBoxAddPassword.Checked
    End Sub

    Private Sub btnBrowseCert_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowseCert.Click
        openDialogCert.Filter = "Certificate Files (*.pfx;*.p12)|*.pfx;*.p12"
        If openDialogCert.ShowDialog() = DialogResult.OK Then tbCert.Text = openDialogCert.FileName
    End Sub

    Private Sub btnSource_Click(sender As System.Object, e As System.EventArgs) Handles btnSource.Click
        FolderBrowserDialog.SelectedPath = tbSourceFolder.Text
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then tbSourceFolder.Text = FolderBrowserDialog.SelectedPath
    End Sub

    Private Sub btnDestination_Click(sender As System.Object, e As System.EventArgs) Handles btnDestination.Click
        FolderBrowserDialog.SelectedPath = tbDestFolder.Text
        If FolderBrowserDialog.ShowDialog() = DialogResult.OK Then tbDestFolder.Text = FolderBrowserDialog.SelectedPath
    End Sub

    ''' <summary>
    ''' The employee count comes from gDS_Data's "F16" table when Turbo is on and the data set is
    ''' set, otherwise from gSelectedRecs. Sign shows "No" when signing is off or sign-later is
    ''' picked.
    ''' </summary>
    Private Sub FillSummary()
        dgvSummary.Rows.Clear()
        dgvSummary.Rows.Add("Employees", If(chkTurbo.Checked AndAlso gDS_Data IsNot Nothing, gDS_Data.Tables("F16").Rows.Count, gSelectedRecs.Rows.Count))
        dgvSummary.Rows.Add("Template", ComboBoxForm16SEF.Text)
        dgvSummary.Rows.Add("Sign", If(CheckDSC.Checked AndAlso Not RadioButtonSignLater.Checked, If(rbUseSystemCert.Checked, "System store", tbCert.Text), "No"))
        dgvSummary.Rows.Add("Password", If(CheckBoxAddPassword.Checked, cmbPwd.Text, "No"))
        dgvSummary.Rows.Add("Unsigned Form16", tbSourceFolder.Text)
        dgvSummary.Rows.Add("Signed Form16", tbDestFolder.Text)
        dgvSummary.Rows.Add("Turbo Generation", If(chkTurbo.Checked, "Yes", "No"))
    End Sub

    ' Saves the choices where the run reads them (the Options row, the template, the attach
    ' nomenclature), then starts the run.
    Public Sub StartCreation()
        ' Folder, name and ".sef" are joined with no separator, so the template folder paths must
        ' end with a backslash; for example, "C:\T\" and "Std" give "C:\T\Std.sef".
        gSEFFile = If(CheckNSDLForm16.Checked, sTemplateSEF_NSDLPath, sTemplateSEF_OtherPath) & ComboBoxForm16SEF.Text & ".sef"
        ' Folder "D:\Att", prefix "F_" and suffix ".pdf" give "D:\Att\F_<EmpNo>.pdf", keeping
        ' <EmpNo> as literal text. The result is empty when chkFile1 is off or no folder is set.
        PDFAttach = If(chkFile1.Checked AndAlso txtDynaFilePath.Text <> "", txtDynaFilePath.Text & "\" & txtAFileF1.Text & "<EmpNo>" & txtAFileS1.Text, "")
        ' The flag is reset and the old NSDLMissing file is deleted so each run starts with no
        ' missing entries.
        NSDLMissingCount = False
        If IO.File.Exists(NSDLMissing) Then IO.File.Delete(NSDLMissing)
        ' IsSign is False when sign-later is chosen, even with CheckDSC ticked, which matches what
        ' FillSummary shows.
        SaveOptions(New Dictionary(Of String, Object) From {
            {"IsSign", CheckDSC.Checked AndAlso Not RadioButtonSignLater.Checked}, {"IsAddPwd", CheckBoxAddPassword.Checked},
            {"Pwd", cmbPwd.Text}, {"IsSalaryAnnx", CheckS10.Checked}, {"IsForm12BA", Check12BA.Checked},
            {"Form16 Text Header", TxtForm16DecHeader.Text}, {"Form16 Text", TxtForm16Dec.Text}, {"Form 12BA Text", txtForm12BAText.Text},
            {"Covering Page Text", TxtCoveringText.Text}, {"Form16 Note", txtForm16Note.Text}, {"Form12BA Note", txtForm12BANote.Text},
            {"PageFooterName", txtFooterName.Text}, {"PdfName", cmbPdfName.Text}, {"IsShowTDSDeclaration", chkPreEmplr.Checked},
            {"TDSDeclaration", txtTDSPrevDecText.Text}, {"SignedPDFPath", tbDestFolder.Text}, {"UnsignedPDFPath", tbSourceFolder.Text}})
        dgvProcess.Rows.Clear()
        ' Six caption rows with empty values are added for the run to fill in.
        For Each caption As String In {"Form16 created", "Total", "Start time", "Time remaining", "Expected finish", "Time elapsed"}
            dgvProcess.Rows.Add(caption, "")
        Next
        ' Stage index Stages().Length shows GroupBox11 and disables both navigation buttons before
        ' the worker starts.
        ShowStage(Stages().Length)
        ProgressBar1.Visible = True
        BackgroundWorkerForm16.RunWorkerAsync()
    End Sub
#End Region
End Class
