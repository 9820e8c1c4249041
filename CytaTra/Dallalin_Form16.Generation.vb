' Generates Form16 PDFs on a BackgroundWorker thread, loading an encrypted Crystal Reports
' template once and then following one of two paths chosen by chkTurbo. The per-record path walks
' gSelectedRecs, renders one PDF per row with GenerateForm16, optionally signs it, and records
' each success in gUpdateTable and the audit log. The turbo path walks the F16 table of gDS_Data
' in batches of 100 employees, renders each batch into one temporary PDF with
' GenerateForm16_Turbo, hands it to the splitter for per-employee files, then signs and records
' them. Both paths share module-level state (gPwd, sUnsignedFile, sSignedFile, sRptCount,
' gUpdateTable) and report progress in dgvProcess, whose rows 0 to 5 hold created count, total,
' start time, time remaining, expected finish and elapsed time.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Resources
Imports ObraLia

Imports System.Deployment.Application

Partial Public Class Dallalin_Form16

#Region "BackgroundWorkerForm16 DoWork"

    ''' <summary>
    ''' Runs on the worker thread and relies on gSelectedRecs or gDS_Data, gLogfile, gSEFFile and
    ''' the output paths being set before it starts. Setup runs in a fixed order: options,
    ''' certificate, report template, report connections, status table. A failure in log-file
    ''' creation, options or template loading cancels the run before any PDF is written. Every
    ''' normal finish sets e.Cancel to True, while a failed certificate load throws and a failed
    ''' signature in the per-record path returns without setting it.
    ''' </summary>
    Private Sub BackgroundWorkerForm16_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerForm16.DoWork

        Dim rpt As ReportDocument
        Dim dTimeTaken As Double
        Dim exp As Exception
        Dim dStartTime As Date

        Dim counter As Integer

        Dim Form16StartTime As Date

        Dim strMsg As String = ""

        Dim iStatusRow As Integer = 0

        Dim FileName As String = ""
        Dim sPanTag As String = ""

        Dim DisplayStr As String

        Dim sTempReport As String

        Dim dInterval As Double

        Try
            ' The decrypted template is written to this fixed name in the user's temp folder and
            ' deleted again when the run ends or the per-record path is cancelled.
            sTempReport = Path.GetTempPath & "TempeForm16.rpt"

        Catch ex As Exception
            MsgBox("Unable to create temp file crystal report. Error: " & ex.Message)
        End Try

        Try
            ' Removing the previous error log means the log offered at the end lists only failures
            ' from this run; if the delete fails it is ignored and older entries stay.
            If My.Computer.FileSystem.FileExists(Path.GetTempPath & "\Form16Error.log") = True Then
                My.Computer.FileSystem.DeleteFile(Path.GetTempPath & "\Form16Error.log")
            End If
        Catch exp
            'less possibility of failure
        End Try

        DisplayStr = "Dallalin Digital Form16 Generator"
        DisplayStr += vbCrLf & "*****************************"
        DisplayStr += vbCrLf & "Emp Serial No" & vbTab & "Pan" & vbTab & "Name" & vbTab & "Date & Time"
        DisplayStr += vbCrLf & "------------------------------------------------------------------------"

        ' The check box choices are copied into module-level flags once per run, so ticking or
        ' clearing them during generation does not change these globals.
        ModuleMain.gIsShareData = CheckBoxSharedata.Checked
        ModuleMain.gIsShowBranding = CheckBoxAllowMITRBranding.Checked

        'Jan 7th 2011
        Try
            ' Records the worker thread in the shared thrCreateForm16 variable.
            thrCreateForm16 = System.Threading.Thread.CurrentThread
        Catch exp
            MsgBox("Error while getting current thread at formpreform16. Error:" & exp.Message)

        End Try


        Try
            ' An empty audit log is created up front so the per-record path can append to it
            ' later; if it cannot be created the whole run is cancelled.
            If Not My.Computer.FileSystem.FileExists(ModuleMain.gLogfile) Then
                My.Computer.FileSystem.WriteAllText(ModuleMain.gLogfile, String.Empty, False)
            End If
        Catch exp
            MsgBox("Error while creating form16 log file" & vbCrLf)
            e.Cancel = True
            Exit Sub
        End Try


        ' Row 2 of the progress grid holds the start time as hours, minutes, seconds and AM/PM.
        dgvProcess.Rows(2).Cells(1).Value = Format(Date.Now, "hh:mm:ss tt")


        ProgressBar1.Maximum = 0


        ' The progress bar range is the number of rows the chosen path will walk: every F16 row in
        ' turbo mode, otherwise every selected record.
        If chkTurbo.Checked = True Then
            ProgressBar1.Maximum = ModuleMain.gDS_Data.Tables("F16").Rows.Count
        Else

            ProgressBar1.Maximum = gSelectedRecs.Rows.Count

        End If


        ProgressBar1.Minimum = 0
        ' sRptCount counts forms created without error and drives the title text, the finish
        ' message and the time estimate, so it is reset for each run.
        sRptCount = 0

        dStartTime = Now


        lblStatus.Text = "Applying settings ..."
        Application.DoEvents()
        ' GetOptions must succeed before anything else; on failure the run is cancelled before the
        ' report template is touched.
        If ModuleMain.GetOptions() = False Then
            MsgBox("Unable to apply options. System will exit creating form16.", MsgBoxStyle.Critical)
            e.Cancel = True
            Exit Sub
        End If

        ' When the 12BA headings were changed and the alternate headings XML exists, g12BAHeads is
        ' reloaded and renamed Alter_Headings; if the file is missing the existing table is kept.
        If ModuleMain.gIs12BAHeadsChanged = True Then
            If File.Exists(ModuleMain.gAlterHeadingsXMLPath) Then
                ModuleMain.g12BAHeads = Get_AH()
                ModuleMain.g12BAHeads.TableName = "Alter_Headings"
            End If
        End If

        lblStatus.Text = "Getting certificate details ..."
        Application.DoEvents()
        ' Signing needs a certificate, so a missing one stops the run here; the thrown exception
        ' ends DoWork and the BackgroundWorker passes it to its completion event as the error.
        If ModuleMain.gSign = True Then
            If Cert() Is Nothing Then
                MsgBox("Failed to load encryption certificate", MsgBoxStyle.Critical)
                Throw New Exception("Failed to load encryption certificate")
            End If
        End If


        lblStatus.Text = "Checking disk space ..."
        Application.DoEvents()

        lblStatus.Text = "Please wait starting ..."
        Me.Text = "Please wait starting ..."
        dgvProcess.Rows(0).Cells(1).Value = ""
        dgvProcess.Rows(1).Cells(1).Value = ""


        Application.DoEvents()

        Form16StartTime = Now

        lblStatus.Text = "Loading Form16 ..."

        Try

            ' One ReportDocument serves the whole run; gSEFFile is decrypted into sTempReport and
            ' the report is loaded from that file.
            report = New ReportDocument

            Dallalin_Class_EncryptDecrypt.Decrypt(gSEFFile, sTempReport, gDallalinProductID, False)

            Application.DoEvents()
            report.Load(sTempReport)
            Application.DoEvents()

        Catch exp

            MsgBox("Error while loading crystal report. System will exit Create Form16." & exp.Message, MsgBoxStyle.Critical)

            e.Cancel = True
            Exit Sub

        End Try


        Try
            ' Each data source connection of the main report and of every subreport is pointed at
            ' gFileDataPath with gDBPwd, looked up by its own server and database name.
            For Each connection In report.DataSourceConnections
                report.DataSourceConnections(connection.ServerName, connection.DatabaseName).SetConnection("", gFileDataPath, "", gDBPwd)
            Next

            For Each rpt In report.Subreports

                For Each connection In rpt.DataSourceConnections
                    rpt.DataSourceConnections(connection.ServerName, connection.DatabaseName).SetConnection("", gFileDataPath, "", gDBPwd)
                Next

            Next

            'Since we have already got connection to subreports through main report, lets try using tables object to get data into main report for tables other than foot print and individual addresses

            report.Database.Tables("Options").SetDataSource(gOptionsDt)

        Catch exp
            ' rpt is still Nothing if the failure happened before the subreport loop, so the
            ' subreport name is shown empty; the run continues after this message.
            MsgBox("Error while asigning database to report. Error :" & exp.Message & vbCrLf & "Sub Report Name: " & If(rpt Is Nothing, "", rpt.Name))
        End Try


        ' gUpdateTable collects one status row per created form; clearing it here makes the row
        ' indexes used below start at zero.
        CreateUpdateTable()

        gUpdateTable.Rows.Clear()


        lblStatus.Text = "Creating F16 ..."
        Application.DoEvents()

        If chkTurbo.Checked = False Then


            'mapping the password according to the events
            Select Case gPwd
                ' The chosen password source is rewritten in place to the matching column name of
                ' gSelectedRecs; a value not listed is left unchanged and used as a column name as
                ' it stands.
                Case "PAN"
                    gPwd = "PAN"
                Case "Date of Birth"
                    gPwd = "DOB"
                Case "Employee Serial Number"
                    gPwd = "EmpCode"
                Case "Security Field"
                    gPwd = "SecurityFld"
            End Select


            ' Each selected record yields at most one PDF; rows skipped by the checks below do not
            ' raise sRptCount, which later makes the finish message offer the error log.
            For counter = 0 To gSelectedRecs.Rows.Count - 1

                ' Reset per record so dInterval below measures the time spent on this record
                ' alone.
                Form16StartTime = Now

                ' On cancellation the report and its decrypted temp file are released before
                ' leaving.
                If BackgroundWorkerForm16.CancellationPending Then
                    report.Close()
                    report.Dispose()
                    If IO.File.Exists(sTempReport) Then IO.File.Delete(sTempReport)
                    e.Cancel = True
                    Exit Sub
                End If

                ' A row with no employee code, no PAN and no Form16 date is treated as empty and
                ' skipped.
                If (gSelectedRecs.Rows(counter)("EmpCode").ToString = "" And gSelectedRecs.Rows(counter)("PAN").ToString = "" And gSelectedRecs.Rows(counter)("Form16Date").ToString = "") Then
                    'No action is required
                    Continue For
                End If

                ' The output name follows gPDFName: the e-mail address or PAN when present, else
                ' the employee code with an [EMAILNOTAVBL] or [PANNOTAVBL] tag; System uses the
                ' code followed by the PAN in brackets. Example: code E17 with PAN X9 under System
                ' gives E17[X9].pdf, and with no PAN just E17.pdf.
                Select Case gPDFName


                    Case "Email Address"

                        If Not Trim(gSelectedRecs.Rows(counter)("Email").ToString) = "" Then
                            FileName = Trim(gSelectedRecs.Rows(counter)("Email").ToString) & ".pdf"
                        Else
                            FileName = Trim(gSelectedRecs.Rows(counter)("EmpCode").ToString) & "[EMAILNOTAVBL].pdf"
                        End If

                    Case "Employee Serial Number"

                        FileName = Trim(gSelectedRecs.Rows(counter)("EmpCode").ToString) & ".pdf"

                    Case "PAN"
                        If Not Trim(gSelectedRecs.Rows(counter)("PAN").ToString) = "" Then
                            FileName = Trim(gSelectedRecs.Rows(counter)("PAN").ToString) & ".pdf"
                        Else
                            FileName = Trim(gSelectedRecs.Rows(counter)("EmpCode").ToString) & "[PANNOTAVBL].pdf"
                        End If

                    Case "System"
                        sPanTag = IIf(Trim(gSelectedRecs.Rows(counter)("PAN").ToString) = "", "", "[" & gSelectedRecs.Rows(counter)("PAN").ToString & "]")
                        FileName = gSelectedRecs.Rows(counter)("EmpCode").ToString & sPanTag & ".pdf"


                End Select

                ' ReplaceCharsinFilename is applied to whichever name was chosen before it is
                ' joined to the output folders.
                FileName = ReplaceCharsinFilename(FileName)


                ' Both output folders are checked and created for each processed record, so
                ' removing one during a run does not stop later records.
                If Not System.IO.Directory.Exists(ModuleMain.gUnsignedPath) Then

                    System.IO.Directory.CreateDirectory(ModuleMain.gUnsignedPath)
                End If

                If Not System.IO.Directory.Exists(ModuleMain.gSignedPath) Then


                    System.IO.Directory.CreateDirectory(ModuleMain.gSignedPath)
                End If

                'sUnsignedFile and sSignedFile are global vars.
                sUnsignedFile = ModuleMain.gUnsignedPath & "\" & FileName
                sSignedFile = gSignedPath & "\" & FileName
                gTotalTDSTotalTaxPaidOnPerquisite = gSelectedRecs.Rows(counter)("TotalTDSTotalTaxPaidOnPerquisite").ToString

                sEmpCode = gSelectedRecs.Rows(counter)("EmpCode").ToString

                ' With CheckBoxNotCreateForm16 ticked, the employee whose code matches
                ' txtAuthEmpCode, compared after trimming both, gets no form.
                If Trim(sEmpCode) = Trim(txtAuthEmpCode.Text) Then
                    If CheckBoxNotCreateForm16.Checked = True Then
                        Continue For
                    End If
                End If

                ' gPreEmplrTDS is only refreshed when gShowPreTDS is set; otherwise it keeps
                ' whatever value it already had.
                If gShowPreTDS Then
                    'used in Get PPB coloumn in splitter
                    gPreEmplrTDS = gSelectedRecs.Rows(counter)("PreEmplrTDS").ToString
                End If

                ' Second cancellation check, after the per-row setup and before the report is
                ' generated.
                If BackgroundWorkerForm16.CancellationPending Then
                    report.Close()
                    report.Dispose()
                    If IO.File.Exists(sTempReport) Then IO.File.Delete(sTempReport)
                    e.Cancel = True
                    Exit Sub
                End If

                lblStatus.Text = "Reading Data ..."
                Application.DoEvents()


                ' Only rows whose myITreturnString contains myITreturn.com, compared without
                ' regard to case, are generated; InStr returns 0 when the text is absent, so every
                ' other row is skipped without a message.
                If InStr(gSelectedRecs.Rows(counter)("myITreturnString").ToString, "myITreturn.com", CompareMethod.Text) <= 0 Then
                    Continue For
                End If

                ' counter is zero-based, so the title shows one less than the position of the
                ' record being worked on; after the form is made it is replaced by the created
                ' count.
                Me.Text = counter & "/" & gSelectedRecs.Rows.Count
                lblStatus.Text = "Creating Form16 ..."
                Application.DoEvents()


                ' gPreEmplrIncome is set for every generated row, unlike gPreEmplrTDS above.
                gPreEmplrIncome = gSelectedRecs.Rows(counter)("PreEmplrIncome").ToString

                ' GenerateForm16 writes to sUnsignedFile and its result is treated as an error
                ' message when not empty; the last argument passes whether CheckNSDLForm16 is
                ' ticked.
                If CheckNSDLForm16.Checked = True Then
                    strMsg = GenerateForm16(sEmpCode, sUnsignedFile, True)
                Else
                    strMsg = GenerateForm16(sEmpCode, sUnsignedFile, False)
                End If

                ' These two steps run on sUnsignedFile before strMsg is checked, so they also run when
                ' GenerateForm16 returned an error.
                ChangeToHttps(sUnsignedFile)

                AttachPDF(sEmpCode, sUnsignedFile)

                If strMsg = "" Then

                    ' Only forms generated without error are counted.
                    sRptCount += 1


                    If ModuleMain.gSign = True Then

                        ' The password is the trimmed value of the gPwd column for this row, or
                        ' empty when no password is requested.
                        If CheckBoxAddPassword.Checked = True Then
                            sPdfPassword = Trim(gSelectedRecs.Rows(counter).Item(gPwd).ToString)
                        Else
                            sPdfPassword = ""
                        End If
                        lblStatus.Text = "Signing Form16 ..."

                        Application.DoEvents()

                        ' If signing fails the report and temp template are released and the
                        ' method returns at once, leaving the remaining records unprocessed and
                        ' e.Cancel unset.
                        If Not SignPDF(sUnsignedFile, sSignedFile, sPdfPassword) Then
                            report.Close()
                            report.Dispose()
                            If IO.File.Exists(sTempReport) Then IO.File.Delete(sTempReport)
                            Exit Sub
                        End If

                        ' The unsigned copy is removed only after a successful signature and only
                        ' when chkDeleteUnsigned is ticked.
                        If chkDeleteUnsigned.Checked Then
                            If File.Exists(sUnsignedFile) Then
                                File.Delete(sUnsignedFile)
                            End If
                        End If


                    End If

                    lblStatus.Text = "Updating Record ..."
                    Application.DoEvents()


                    ' iStatusRow equals the number of rows added since the table was cleared, so it
                    ' indexes the row just added.
                    gUpdateTable.Rows.Add()  'Increase the Rows
                    gUpdateTable.Rows(iStatusRow)("EmpNo") = sEmpCode
                    ' The recorded path is the signed file when signing is on, otherwise the
                    ' unsigned one.
                    gUpdateTable.Rows(iStatusRow)("PDFFilePath") = IIf(ModuleMain.gSign = True, sSignedFile, sUnsignedFile)
                    gUpdateTable.Rows(iStatusRow)("Password") = sPdfPassword
                    gUpdateTable.Rows(iStatusRow)("Status") = "Created on " & Format(Now, "dd/MM/yyyy hh:mm tt")
                    iStatusRow += 1


                    'Audit Logging
                    My.Computer.FileSystem.WriteAllText(ModuleMain.gLogfile, "" & _
                                                        vbCrLf & Trim(sEmpCode & vbTab & gSelectedRecs.Rows(counter)("PAN").ToString) & vbTab & _
                                                        Trim(gSelectedRecs.Rows(counter)("EmpName").ToString) & vbTab & Now, True)

                Else

                    ' A failed form is shown in a message box and appended to the error log in the
                    ' temp folder, then the loop moves on without advancing the progress bar or
                    ' the estimates.
                    MsgBox("Form16 not created for : " & sEmpCode & ". Error : " & strMsg)
                    My.Computer.FileSystem.WriteAllText(Path.GetTempPath() & "\Form16Error.log", vbCrLf & sEmpCode & " - " & strMsg, True)
                    Continue For

                End If

                ' DateDiff in seconds counts whole seconds, so a record finishing within one
                ' second gives dInterval 0 and the remaining-time cell below is left unchanged.
                dInterval = DateDiff(DateInterval.Second, Form16StartTime, Now)
                'Afterwards find out the total mins it will take for all and then say 
                'Expected Time Remaining: 00:22 mins

                Me.ProgressBar1.Value += 1

                dgvProcess.Rows(0).Cells(1).Value = sRptCount
                Me.Text = sRptCount & "/" & gSelectedRecs.Rows.Count

                dgvProcess.Rows(1).Cells(1).Value = gSelectedRecs.Rows.Count

                Application.DoEvents()


                If dInterval > 0 Then
                    ' Remaining time assumes each outstanding record takes as long as this one:
                    ' (total − 1 − created) × dInterval. Example: 50 selected, 10 created and 3 s
                    ' for this record give 39 × 3 = 117 seconds.
                    dgvProcess.Rows(3).Cells(1).Value = SecondsToText((gSelectedRecs.Rows.Count - 1 - sRptCount) * dInterval)
                End If
                ' Expected finish is now plus that estimate; above 60 seconds it is added as
                ' minutes, so 117 s becomes AddMinutes(1.95), the same instant as AddSeconds(117).
                ' With dInterval 0 the finish shows the current time.
                If ((gSelectedRecs.Rows.Count - 1 - sRptCount) * dInterval) > 60 Then
                    dgvProcess.Rows(4).Cells(1).Value = Format(DateTime.Now.AddMinutes(((gSelectedRecs.Rows.Count - 1 - sRptCount) * dInterval) / 60), "hh:mm:ss tt")
                Else
                    dgvProcess.Rows(4).Cells(1).Value = Format(DateTime.Now.AddSeconds((gSelectedRecs.Rows.Count - 1 - sRptCount) * dInterval), "hh:mm:ss tt")
                End If

                ' Row 5 shows total elapsed time since dStartTime.
                dgvProcess.Rows(5).Cells(1).Value = SecondsToText(DateDiff(DateInterval.Second, dStartTime, Now))

                lblStatus.Text = "Form16 Created"
                Application.DoEvents()

            Next

            ' The normal end of the per-record loop releases the report and deletes the decrypted
            ' template.
            report.Close()
            report.Dispose()

            If IO.File.Exists(sTempReport) Then IO.File.Delete(sTempReport)

            dTimeTaken = DateAndTime.DateDiff(DateInterval.Second, dStartTime, Now)

            ' Any skipped or failed row makes the counts differ, so the error-log prompt also
            ' appears when only skipped rows are missing; the log is opened only if it exists.
            If sRptCount <> gSelectedRecs.Rows.Count Then
                If (MsgBox("Finished generating forms. Time taken " & SecondsToText(dTimeTaken) & ". Seems to be some form16s not created, Click 'Yes' to see the Error log.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    If My.Computer.FileSystem.FileExists(Path.GetTempPath() & "\Form16Error.log") Then
                        Process.Start(Path.GetTempPath() & "\Form16Error.log")
                    End If
                End If
            Else
                If (MsgBox("Finished generating forms. Time taken " & SecondsToText(dTimeTaken) & ". Click 'Yes' to open the Form16 folder.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    If ModuleMain.gSign = True Then
                        Process.Start(gSignedPath)
                    Else
                        Process.Start(gUnsignedPath)
                    End If
                End If
                ' When every selected row produced a form the method ends here; when counts
                ' differ, control continues after the If to the closing steps shared with turbo
                ' mode.
                e.Cancel = True
                Exit Sub
            End If


        Else
            '----------------------------------------FAST FORM 16 CRETAION START------------------------------------------'


            Dim TempForm16, Empcode As String
            ' pos is the slot of the current employee within a batch and fills the parallel arrays
            ' below in the same order.
            Dim pos As Integer
            Dim dtTempTable As DataSet
            ' These parallel arrays hold, per employee in a batch, the unsigned and signed paths,
            ' PAN, code, 80G amount and password, all in Employee_Serial_Number order.
            Dim PDFFiles(), PANS(), EmpCodeList(), Sec80GAmounts() As String
            Dim PdfSignedFilenames(), PdfPasswords() As String
            Dim HeadCount As Integer
            Dim i As Integer
            Dim selectrows() As DataRow
            Dim header As Boolean = False

            Dim curr As Integer = 0


            Form16StartTime = Now




            'mapping the passwordDB according to the events
            Select Case gPwd
                ' In turbo mode passwords come from the F16 table of gDS_Data, so the choice is
                ' mapped to that table's column names instead.
                Case "PAN"
                    gPwd = "Employee_PAN"
                Case "Date of Birth"
                    gPwd = "Date_of_Birth"
                Case "Employee Serial Number"
                    gPwd = "Employee_Serial_Number"
                Case "Security Field"
                    gPwd = "SecurityField"
            End Select

            ' A marquee bar ignores Value, so progress here is shown only through the grid and the
            ' window title.
            ProgressBar1.Style = ProgressBarStyle.Marquee
            Dim progress, addprogress As Double

            ' progress is the batch size of 100 employees; addprogress is the exclusive end of the
            ' current batch and grows by 100 after each batch.
            progress = 100
            addprogress = progress

            dgvProcess.Rows(0).Cells(1).Value = 0
            dgvProcess.Rows(1).Cells(1).Value = ModuleMain.gDS_Data.Tables("F16").Rows.Count

            ' counter is moved forward inside the loop to the last row of each batch, so each pass
            ' handles one batch rather than one row.
            For counter = 0 To ModuleMain.gDS_Data.Tables("F16").Rows.Count - 1

                ' Clone copies the dataset's schema without its rows, giving an empty dataset to
                ' fill for this batch.
                dtTempTable = ModuleMain.gDS_Data.Clone() 'Create newinstance of the xSD


                Form16StartTime = Now

                ' Cancellation is checked at the start and at the end of each batch.
                If BackgroundWorkerForm16.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                'Add all the datarow of Form16

                dtTempTable.Tables("Deductor").Rows.Add(ModuleMain.gDS_Data.Tables("Deductor").Rows(0).ItemArray)
                'to put the records in the 12BA order - will only be used in Appendix

                HeadCount = 0

                ' Rows from counter to addprogress − 1, capped at the last F16 row, form the
                ' batch; for each, every F16 row with the same serial number is copied together
                ' with its 12BA and Annexure rows. Example: with 250 rows the batches are 0–99,
                ' 100–199 and 200–249.
                For i = counter To Math.Min(addprogress - 1, ModuleMain.gDS_Data.Tables("F16").Rows.Count - 1)

                    'find empserialnumber+1 , empserialnumber+2 ..... empserialnumber+n set Select condition accordingly

                    selectrows = ModuleMain.gDS_Data.Tables("F16").Select("Employee_Serial_Number = '" & ModuleMain.gDS_Data.Tables("F16").Rows(i).Item("Employee_Serial_Number").ToString & "'", "Employee_Serial_Number")

                    For Each dr In selectrows
                        dtTempTable.Tables(ModuleMain.gDS_Data.Tables("F16").TableName).Rows.Add(dr.ItemArray)
                        For Each dr2 In ModuleMain.gDS_Data.Tables("12BA").Select("Employee_Serial_Number = '" & dr.Item("Employee_Serial_Number").ToString & "'", "Employee_Serial_Number")
                            dtTempTable.Tables("12BA").Rows.Add(dr2.ItemArray)
                        Next
                        For Each dr2 In ModuleMain.gDS_Data.Tables("Annexure").Select("Employee_Serial_Number = '" & dr.Item("Employee_Serial_Number").ToString & "'", "Employee_Serial_Number")
                            dtTempTable.Tables("Annexure").Rows.Add(dr2.ItemArray)
                        Next

                    Next

                Next
                ' After the For loop i is one past its last value, so counter = i − 1 lands on the
                ' batch's last row and Next counter moves it to the first row of the next batch.
                ' With 250 rows, i ends at 100 after the first batch, counter becomes 99 and the
                ' next pass starts at 100.
                addprogress += progress
                counter = i - 1

                ' The whole batch is rendered into one PDF with a random name in the temp folder;
                ' a non-empty result from GenerateForm16_Turbo means failure, after which
                ' Try_Again decides between another attempt with a fresh temp file and cancelling
                ' the run.
                While True
                    TempForm16 = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName() + ".pdf") 'Create new file for the Turbo Form16

                    Me.lblStatus.Text = "Creating Form16 ..."
                    Application.DoEvents()


                    If ModuleMain.GenerateForm16_Turbo(dtTempTable, TempForm16, CheckNSDLForm16.Checked) <> "" Then
                        Me.lblStatus.Text = "Error occured trying to recover..."
                        Application.DoEvents()
                        If Try_Again() = False Then  'If the recover is not successful then Show error form 
                            MsgBox("Unable to recover error.", MsgBoxStyle.Critical)
                            e.Cancel = True
                            Exit Sub
                        End If
                    Else
                        Exit While
                    End If
                End While

                ' HeadCount and header depend on the NSDL choice, the salary annexure flag and the
                ' 12BA flag, and are passed to the splitter with the batch PDF. Example: NSDL
                ' ticked with both annexure and 12BA gives 7 and sets header.
                If CheckNSDLForm16.Checked = False Then
                    If ModuleMain.gIsGenerateSalaryAnnx = True And ModuleMain.gISgenerateForm12BA = True Then
                        HeadCount += 6
                    ElseIf ModuleMain.gIsGenerateSalaryAnnx = False And ModuleMain.gISgenerateForm12BA = True Then
                        HeadCount += 5
                    ElseIf ModuleMain.gIsGenerateSalaryAnnx = True And ModuleMain.gISgenerateForm12BA = False Then
                        HeadCount += 6
                        header = True
                    ElseIf ModuleMain.gIsGenerateSalaryAnnx = False And ModuleMain.gISgenerateForm12BA = False Then
                        HeadCount += 4 'only form16
                    End If
                Else
                    If ModuleMain.gIsGenerateSalaryAnnx = True And ModuleMain.gISgenerateForm12BA = True Then
                        HeadCount += 7
                        header = True
                    ElseIf ModuleMain.gIsGenerateSalaryAnnx = False And ModuleMain.gISgenerateForm12BA = True Then
                        HeadCount += 6
                    ElseIf ModuleMain.gIsGenerateSalaryAnnx = True And ModuleMain.gISgenerateForm12BA = False Then
                        HeadCount += 6
                        header = True
                    ElseIf ModuleMain.gIsGenerateSalaryAnnx = False And ModuleMain.gISgenerateForm12BA = False Then
                        HeadCount += 5 'only form16
                    End If

                End If

                ' Each array gets one slot per F16 row in the batch.
                ReDim PDFFiles(dtTempTable.Tables("F16").Rows.Count - 1)
                pos = 0

                ReDim EmpCodeList(dtTempTable.Tables("F16").Rows.Count - 1)
                ReDim PdfSignedFilenames(dtTempTable.Tables("F16").Rows.Count - 1)
                ReDim PdfPasswords(dtTempTable.Tables("F16").Rows.Count - 1)
                ReDim Sec80GAmounts(dtTempTable.Tables("F16").Rows.Count - 1)
                ReDim PANS(dtTempTable.Tables("F16").Rows.Count - 1)


                ' Rows are taken sorted by Employee_Serial_Number; the status loop below uses the
                ' same sort, so pos here and a row's index in selectrows there point at the same
                ' slot.
                selectrows = dtTempTable.Tables("F16").Select("", "Employee_Serial_Number")


                For Each datarowF16 In selectrows

                    Select Case gPDFName

                        Case "Email Address"
                            If Not Trim(datarowF16("Email_Address").ToString) = "" Then
                                FileName = Trim(datarowF16("Email_Address").ToString) & ".pdf"
                            Else
                                FileName = Trim(datarowF16("Employee_Serial_Number").ToString) & "[EMAILNOTAVBL].pdf"
                            End If

                        Case "Employee Serial Number"
                            FileName = Trim(datarowF16("Employee_Serial_Number").ToString) & ".pdf"
                        Case "PAN"
                            If Not Trim(datarowF16("Employee_PAN").ToString) = "" Then
                                FileName = Trim(datarowF16("Employee_PAN").ToString) & ".pdf"
                            Else
                                FileName = Trim(datarowF16("Employee_Serial_Number").ToString) & "[PANNOTAVBL].pdf"
                            End If
                        Case "System"
                            sPanTag = IIf(Trim(datarowF16("Employee_PAN").ToString) = "", "", "[" & datarowF16("Employee_PAN").ToString & "]")
                            FileName = datarowF16("Employee_Serial_Number").ToString & sPanTag & ".pdf"

                    End Select

                    FileName = ReplaceCharsinFilename(FileName)

                    Empcode = Trim(datarowF16("Employee_Serial_Number").ToString)

                    If Not System.IO.Directory.Exists(ModuleMain.gUnsignedPath) Then

                        System.IO.Directory.CreateDirectory(ModuleMain.gUnsignedPath)
                    End If

                    If Not System.IO.Directory.Exists(ModuleMain.gSignedPath) Then


                        System.IO.Directory.CreateDirectory(ModuleMain.gSignedPath)
                    End If

                    'sUnsignedFile and sSignedFile are global vars.
                    sUnsignedFile = ModuleMain.gUnsignedPath & "\" & FileName
                    sSignedFile = gSignedPath & "\" & FileName

                    'File placing the order of the datarow
                    PDFFiles(pos) = sUnsignedFile
                    PANS(pos) = Trim(datarowF16("Employee_PAN").ToString)
                    EmpCodeList(pos) = Empcode
                    PdfSignedFilenames(pos) = sSignedFile

                    ' In turbo mode the password switch is gAddPwd rather than the form's check
                    ' box, and the value is not trimmed.
                    If ModuleMain.gAddPwd = True Then
                        PdfPasswords(pos) = datarowF16.Item(gPwd).ToString

                    Else
                        PdfPasswords(pos) = ""
                    End If
                    ' With chk80Cert ticked the gross 80G amount is passed per employee, or an
                    ' empty string when the column is DBNull.
                    If chk80Cert.Checked Then
                        ' Sec80GAmounts is a String array, so the 0 below is stored as "0".
                        Sec80GAmounts(pos) = IIf(IsDBNull(datarowF16.Item("section80G_GrossAmount")), "", datarowF16.Item("section80G_GrossAmount"))
                    Else
                        Sec80GAmounts(pos) = 0
                    End If

                    pos += 1

                Next
                Me.lblStatus.Text = "Organising F16 ..."
                Application.DoEvents()
                ' The splitter receives the batch PDF and the target paths in PDFFiles, which are
                ' signed from those same paths next; the NSDL variant also receives the 12BA flag.
                If CheckNSDLForm16.Checked = False Then
                    Main_Split(TempForm16, PDFFiles, HeadCount, Sec80GAmounts, dtTempTable.Tables("F16").Rows.Count, EmpCodeList, header, CheckNSDLForm16.Checked, tbNSDLFolder.Text, PANS)
                Else
                    ModuleSplitter.Main_SplitNSDL(TempForm16, PDFFiles, HeadCount, Sec80GAmounts, dtTempTable.Tables("F16").Rows.Count, EmpCodeList, header, CheckNSDLForm16.Checked, tbNSDLFolder.Text, PANS, ModuleMain.gISgenerateForm12BA)
                End If

                ' The temporary batch PDF is deleted, and a failure to delete it is ignored.
                Try
                    If IO.File.Exists(TempForm16) Then IO.File.Delete(TempForm16)
                Catch ex As Exception

                End Try

                Me.lblStatus.Text = "Signing F16 ..."
                Application.DoEvents()

                For count = 0 To PDFFiles.Length - 1
                    If ModuleMain.gSign = True Then
                        ' A file that fails to sign is kept and recorded unsigned, without a password.
                        If SignPDF(PDFFiles(count), PdfSignedFilenames(count), PdfPasswords(count)) Then
                            If IO.File.Exists(PDFFiles(count)) Then IO.File.Delete(PDFFiles(count))
                        Else
                            PdfSignedFilenames(count) = PDFFiles(count)
                            PdfPasswords(count) = ""
                        End If
                    End If

                    ' The created count in grid row 0 rises for every file in the batch, whether
                    ' it was signed, failed to sign or signing is off.
                    dgvProcess.Rows(0).Cells(1).Value += 1
                Next

                ' In turbo mode dInterval covers the whole batch, from filling its dataset to
                ' signing its files.
                dInterval = DateDiff(DateInterval.Second, Form16StartTime, Now)


                selectrows = dtTempTable.Tables("F16").Select("", "Employee_Serial_Number")
                For Each drowf16 As DataRow In selectrows

                    'Update status 
                    gUpdateTable.Rows.Add()  'Increase the Rows
                    ' curr keeps counting across batches, so it indexes the row just added to
                    ' gUpdateTable; Array.IndexOf gives the row's position in selectrows, which
                    ' equals its slot in the arrays.
                    gUpdateTable.Rows(curr)("EmpNo") = drowf16("Employee_Serial_Number").ToString
                    gUpdateTable.Rows(curr)("PDFFilePath") = IIf(ModuleMain.gSign = True, PdfSignedFilenames(Array.IndexOf(selectrows, drowf16)), PDFFiles(Array.IndexOf(selectrows, drowf16)))
                    gUpdateTable.Rows(curr)("Password") = PdfPasswords(Array.IndexOf(selectrows, drowf16))
                    gUpdateTable.Rows(curr)("Status") = "Created on " & Format(Now, "dd/MM/yyyy hh:mm tt")
                    curr += 1
                Next

                Me.Text = dgvProcess.Rows(0).Cells(1).Value & "/" & ModuleMain.gDS_Data.Tables("F16").Rows.Count

                ' sRptCount is read back from grid row 0, which holds the running created count.
                sRptCount = Val(dgvProcess.Rows(0).Cells(1).Value.ToString)
                'Afterwards find out the total mins it will take for all and then say 
                'Expected Time Remaining: 00:22 mins

                If dInterval > 0 Then
                    ' Remaining time is remaining batches times this batch's time: (total −
                    ' created) / 100 × dInterval. Example: 250 rows, 100 done and 40 s per batch
                    ' give 1.5 × 40 = 60 s, which is not above 60, so the finish time is now plus
                    ' 60 seconds.
                    dgvProcess.Rows(3).Cells(1).Value = SecondsToText(((ModuleMain.gDS_Data.Tables("F16").Rows.Count / progress - sRptCount / progress) * dInterval))
                End If
                If ((ModuleMain.gDS_Data.Tables("F16").Rows.Count / progress - sRptCount / progress) * dInterval) > 60 Then
                    dgvProcess.Rows(4).Cells(1).Value = Format(DateTime.Now.AddMinutes(((ModuleMain.gDS_Data.Tables("F16").Rows.Count / progress - sRptCount / progress) * dInterval) / 60), "hh:mm:ss tt")
                Else
                    dgvProcess.Rows(4).Cells(1).Value = Format(DateTime.Now.AddSeconds(((ModuleMain.gDS_Data.Tables("F16").Rows.Count / progress - sRptCount / progress) * dInterval)), "hh:mm:ss tt")
                End If

                dgvProcess.Rows(5).Cells(1).Value = SecondsToText(DateDiff(DateInterval.Second, dStartTime, Now))

                lblStatus.Text = "Form16 Created"
                Application.DoEvents()

                lblStatus.Text = "Updating Records ..."
                Application.DoEvents()

                If BackgroundWorkerForm16.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If
            Next counter

            '-----------------------------------------FAST FORM 16 CRETAION ENDS------------------------------------------'
        End If

        ' Reached after turbo mode, and after the per-record path when not every selected record
        ' produced a form; releases the report and deletes the decrypted template.
        report.Close()
        report.Dispose()

        If IO.File.Exists(sTempReport) Then IO.File.Delete(sTempReport)

        dTimeTaken = DateAndTime.DateDiff(DateInterval.Second, dStartTime, Now)


        If (MsgBox("Finished generating forms. Time taken " & SecondsToText(dTimeTaken) & ". Click 'Yes' to open the Form16 folder.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
            If ModuleMain.gSign = True Then
                Process.Start(gSignedPath)
            Else
                Process.Start(gUnsignedPath)
            End If
            ' NSDLMissingCount is used as the condition, so any non-zero count also opens the
            ' NSDLMissing path.
            If CheckNSDLForm16.Checked And NSDLMissingCount Then
                Process.Start(NSDLMissing)
            End If
        End If

        ' Set on every normal finish of the turbo path and of the per-record path that reaches
        ' this point.
        e.Cancel = True

    End Sub

#End Region

End Class
