''' <summary>
''' The open deductor's F16 records, one screen for Browse, CreateForm16 ("CF16") and DF16Email
''' (gWhichForm). Browse adds, changes and deletes records through DA_F16. txtFilter holds the
''' ShortListCode that the batch filter wrote ("Batch Filter"): only those records are shown.
''' BackgroundWorkerRecords reloads the records. In CF16 and DF16Email the user ticks the records to work
''' on (Select column); FillSelectedRecs hands them on as gSelectedRecs. CF16 hosts the Form16
''' wizard (Dallalin_Form16) for them and writes its run's Status table back to F16 on closing.
''' DF16Email hosts the mailing control (DallalinEmailControl) for them, and prints them.
''' </summary>
Public Class formForm16
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlTop As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 40, .Padding = New Padding(6)}
    Friend WithEvents btnBatchFilter As New Button With {.Text = "Batch Filter ...", .Width = 110}
    Friend WithEvents btnClearFilter As New Button With {.Text = "Show All", .Width = 90}
    Friend WithEvents txtFilter As New TextBox With {.ReadOnly = True, .Width = 120}
    Friend WithEvents btnSave As New Button With {.Text = "Save", .Width = 90}
    Friend WithEvents btnDelete As New Button With {.Text = "Delete", .Width = 90}
    Friend WithEvents btnSelectAll As New Button With {.Text = "Select All", .Width = 90}
    Friend WithEvents btnITReport As New Button With {.Text = "IT Report ...", .Width = 100}
    Friend WithEvents btnCreateForm16 As New Button With {.Text = "Create Form16 ...", .Width = 120}
    Friend WithEvents pnlWizard As New Panel With {.Dock = DockStyle.Right, .Width = 600, .Visible = False, .AutoScroll = True}
    Friend WithEvents wizard As Dallalin_Form16
    Friend WithEvents btnMail As New Button With {.Text = "Mail Form16 ...", .Width = 110}
    Friend WithEvents btnPrint As New Button With {.Text = "Print", .Width = 90}
    Friend WithEvents mailer As DallalinEmailControl
    Friend WithEvents ProgressBar1 As New ProgressBar With {.Style = ProgressBarStyle.Marquee, .Width = 150, .Visible = False}
    Friend WithEvents dgvF16 As New DataGridView With {.Dock = DockStyle.Fill, .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect}
    Friend WithEvents BackgroundWorkerRecords As New System.ComponentModel.BackgroundWorker

    Public Sub New()
        Me.Text = "Form16"
        ' Docking is laid out from the last control added back to the first, so pnlTop takes the
        ' top edge, pnlWizard then takes the right edge, and dgvF16, added first, fills the space
        ' left; changing the order of these Add calls changes the layout.
        pnlTop.Controls.AddRange(New Control() {btnBatchFilter, btnClearFilter, txtFilter, btnSave, btnDelete, btnSelectAll, btnITReport, btnCreateForm16, btnMail, btnPrint, ProgressBar1})
        Me.Controls.Add(dgvF16)
        Me.Controls.Add(pnlWizard)
        Me.Controls.Add(pnlTop)
    End Sub

    Private Sub formForm16_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bBrowse As Boolean = (gWhichForm = "Browse")
        btnSave.Visible = bBrowse
        btnDelete.Visible = bBrowse
        btnSelectAll.Visible = Not bBrowse
        btnITReport.Visible = (gWhichForm = "CF16")
        btnCreateForm16.Visible = (gWhichForm = "CF16")
        btnMail.Visible = (gWhichForm = "DF16Email")
        btnPrint.Visible = (gWhichForm = "DF16Email")
        ' The Select column is added before the grid is bound, so it is an unbound column beside
        ' the bound F16 columns: its ticks live only in the grid, never in DT_F16, and are lost
        ' when the grid is rebound.
        If Not bBrowse Then dgvF16.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Select", .HeaderText = "Select"})
        ' New records can be typed in only in Browse; deleting goes through btnDelete, which asks
        ' first and saves at once.
        dgvF16.AllowUserToAddRows = bBrowse
        dgvF16.AllowUserToDeleteRows = False
        ' The filter is cleared so that the first load shows every record of the deductor.
        txtFilter.Text = ""
        ProgressBar1.Visible = True
        BackgroundWorkerRecords.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorkerRecords_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerRecords.DoWork
        ' This runs on the worker thread and touches no control; an exception thrown here reaches
        ' RunWorkerCompleted as e.Error.
        Get_Data_DT("F16")
    End Sub

    Private Sub BackgroundWorkerRecords_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerRecords.RunWorkerCompleted
        If e.Error IsNot Nothing Then MsgBox("Unable to load the records. Error: " & e.Error.Message, MsgBoxStyle.Critical)
        ' An empty filter shows all rows; otherwise apostrophes are doubled, so a code of B'1
        ' becomes the filter ShortListCode='B''1'.
        DT_F16.DefaultView.RowFilter = If(txtFilter.Text = "", "", "ShortListCode='" & Replace(txtFilter.Text, "'", "''") & "'")
        ' The grid is bound to the DefaultView rather than the table, so the row filter applies
        ' and each row's DataBoundItem is a DataRowView, which FillSelectedRecs and btnDelete rely
        ' on.
        dgvF16.DataSource = DT_F16.DefaultView
        For Each col As DataGridViewColumn In dgvF16.Columns
            ' In CF16 and DF16Email every column except Select is locked, so only the ticks can
            ' change; in Browse every column stays editable.
            col.ReadOnly = (gWhichForm <> "Browse" AndAlso col.Name <> "Select")
        Next
        ProgressBar1.Visible = False
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        ' This ticks only the rows the grid shows, which means only the records that pass the
        ' current filter.
        For Each r As DataGridViewRow In dgvF16.Rows
            r.Cells("Select").Value = True
        Next
    End Sub

    ' The ticked records, with the columns the Form16 and mailing controls read.
    Friend Function FillSelectedRecs() As Integer
        ' EndEdit commits a checkbox the user is still editing, so a tick made just before the
        ' click is counted.
        dgvF16.EndEdit()
        ' A new table replaces gSelectedRecs on every call. Its columns carry the names the wizard
        ' and mailer read, filled from the F16 columns in the same order, e.g.
        ' Employee_Serial_Number into EmpCode and mITrString into myITreturnString.
        gSelectedRecs = New DataTable("SelectedRecs")
        For Each sCol As String In {"EmpCode", "PAN", "EmpName", "Email", "Form16Date", "PreEmplrTDS", "PreEmplrIncome", "TotalTDSTotalTaxPaidOnPerquisite", "myITreturnString", "PDF_Filepath", "DOB", "SecurityFld"}
            gSelectedRecs.Columns.Add(sCol)
        Next
        For Each r As DataGridViewRow In dgvF16.Rows
            ' The new-row placeholder is skipped, and an empty Select cell counts as unticked.
            If r.IsNewRow OrElse Not CBool(If(r.Cells("Select").Value, False)) Then Continue For
            Dim f As DataRow = CType(r.DataBoundItem, DataRowView).Row
            gSelectedRecs.Rows.Add(f("Employee_Serial_Number"), f("Employee_PAN"), f("Full_Name"), f("Email_Address"), f("Form16Date"), f("PreEmplrTDS"), f("PreEmplrIncome"), f("TotalTDSTotalTaxPaidOnPerquisite"), f("mITrString"), f("PDF_Filepath"), f("Date_of_Birth"), f("SecurityField"))
        Next
        ' The count is returned so that each caller can stop when it is 0; the message is already
        ' shown by then.
        If gSelectedRecs.Rows.Count = 0 Then MsgBox("Please select the employee(s).", MsgBoxStyle.Information)
        Return gSelectedRecs.Rows.Count
    End Function

    ' The wizard for the selected employees, given the open deductor's database and data.
    Private Sub btnCreateForm16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateForm16.Click
        If FillSelectedRecs() = 0 Then Exit Sub
        ' The old wizard's results are written to F16 before it is disposed, because disposing it
        ' would lose its Status rows.
        If wizard IsNot Nothing Then
            SaveRunStatus()
            wizard.Dispose()
        End If
        Dim dsSelected As New DataSet
        ' Each table is cloned under its own name and receives only the rows of the ticked
        ' employees, matched on Employee_Serial_Number; DT_Deductor is copied whole. Rows marked
        ' deleted are skipped because reading their fields throws. For example, with only EmpCode
        ' 12 ticked, only the rows with serial 12 are taken from DT_F16, DT_12BA and DT_Annexure.
        For Each dt As DataTable In {DT_F16, DT_12BA, DT_Annexure, DT_Deductor}
            Dim copy As DataTable = dt.Clone()
            copy.TableName = dt.TableName
            For Each r As DataRow In dt.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                If dt Is DT_Deductor OrElse gSelectedRecs.Select("EmpCode='" & Replace(r("Employee_Serial_Number").ToString, "'", "''") & "'").Length > 0 Then copy.ImportRow(r)
            Next
            dsSelected.Tables.Add(copy)
        Next
        wizard = New Dallalin_Form16
        wizard.Dallalin_DatabasePath = FileDataPath
        wizard.Dallalin_DatabasePassword = sPWd
        wizard.Dallalin_Deductor = DT_Deductor
        wizard.Dallalin_EmpData = gSelectedRecs
        wizard.Dallalin_AYear = AYear
        wizard.Dallalin_AssessmentYear = gSelectedAY
        wizard.Dallalin_IsRegistered = gIsRegister
        wizard.Dallalin_F16_SelectedData = dsSelected
        pnlWizard.Controls.Add(wizard)
        ' The panel is sized to the hosted control plus a 10-pixel margin.
        pnlWizard.Width = wizard.Width + 10
        pnlWizard.Visible = True
    End Sub

    ' The mailing control for the selected employees; mailing is allowed only when registered.
    Private Sub btnMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMail.Click
        If FillSelectedRecs() = 0 Then Exit Sub
        ' The same rule as for the wizard applies: the previous mailer's sent statuses are saved
        ' before it is discarded.
        If mailer IsNot Nothing Then
            SaveRunStatus()
            mailer.Dispose()
        End If
        mailer = New DallalinEmailControl
        mailer.Dallalin_Details = gSelectedRecs
        mailer.Dallalin_ProductID = gDallalinProductID
        mailer.Dallalin_IsRegistered = gIsRegister
        ' Mailing is allowed only in a registered copy, the same flag that is passed as
        ' Dallalin_IsRegistered.
        mailer.Dallalin_AllowMailing = gIsRegister
        mailer.Dallalin_RegistrationForm = DialogRegister
        ' The output table starts with no columns; SaveRunStatus writes its rows only once it has
        ' an EmpNo column.
        mailer.Dallalin_OutputTable = New DataTable("Status")
        mailer.Dallalin_FYAY = gSelectedAY
        pnlWizard.Controls.Add(mailer)
        pnlWizard.Width = mailer.Width + 10
        pnlWizard.Visible = True
    End Sub

    ' Prints the selected employees' Form16s; a missing file is reported.
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If FillSelectedRecs() = 0 Then Exit Sub
        For Each r As DataRow In gSelectedRecs.Rows
            ' Each file is printed in turn; a non-empty message from PrintForm16 is shown and the
            ' loop goes on with the next record.
            Dim sMsg As String = PrintForm16(r("PDF_Filepath").ToString)
            If sMsg <> "" Then MsgBox(sMsg, MsgBoxStyle.Information)
        Next
    End Sub

    ' Each Form16 the wizard created: its status, file and date in the employee's F16 row; each
    ' mail sent: its status in Form16_Emailed.
    Friend Sub SaveRunStatus()
        ' Mail statuses are saved first and on their own, so they are written even when no wizard
        ' was opened; the values are passed in the order of the ? marks.
        If mailer IsNot Nothing AndAlso mailer.Dallalin_OutputTable IsNot Nothing AndAlso mailer.Dallalin_OutputTable.Columns.Contains("EmpNo") Then
            For Each r As DataRow In mailer.Dallalin_OutputTable.Rows
                ExecuteSQLWithParams("Update F16 Set Form16_Emailed=? Where Employee_Serial_Number=?", r("Status"), r("EmpNo"))
            Next
            ' The rows are cleared once written, so a later call (the next button click or closing
            ' the form) does not write them again.
            mailer.Dallalin_OutputTable.Rows.Clear()
        End If
        If wizard Is Nothing OrElse wizard.Dallalin_Output Is Nothing OrElse Not wizard.Dallalin_Output.Columns.Contains("EmpNo") Then Exit Sub
        For Each r As DataRow In wizard.Dallalin_Output.Rows
            ' Form16Date receives today's date as text, day then month then four-digit year,
            ' rather than a date from the wizard's output.
            ExecuteSQLWithParams("Update F16 Set Form16_Created=?, PDF_Filepath=?, Form16Date=? Where Employee_Serial_Number=?", r("Status"), r("PDFFilePath"), Format(Now, "dd/MM/yyyy"), r("EmpNo"))
        Next
        wizard.Dallalin_Output.Rows.Clear()
    End Sub

    Private Sub formForm16_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form writes whatever the open wizard and mailer produced since the last
        ' save.
        SaveRunStatus()
    End Sub

    ' The report of the selected employees that can be submitted to the IT Department.
    Private Sub btnITReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnITReport.Click
        If FillSelectedRecs() > 0 Then DialogITReport.ShowDialog()
    End Sub

    Private Sub btnBatchFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBatchFilter.Click
        Dim f As New formBatchFilter(gWhichForm, 0)
        f.ShowDialog()
    End Sub

    Private Sub btnClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearFilter.Click
        txtFilter.Text = ""
        ' RunWorkerAsync throws while a load is still running, so clearing the filter during a
        ' load does not start a second one.
        If Not BackgroundWorkerRecords.IsBusy Then
            ProgressBar1.Visible = True
            BackgroundWorkerRecords.RunWorkerAsync()
        End If
    End Sub

    ' Saves the added and changed records.
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Both the grid's and the binding's pending edits are committed first; without this, the
        ' cell being edited would not reach DT_F16 and would not be saved.
        dgvF16.EndEdit()
        BindingContext(DT_F16.DefaultView).EndCurrentEdit()
        Try
            ' Update sends the added, changed and deleted rows of DT_F16 through the adapter's
            ' commands.
            DA_F16.Update(DT_F16)
            MsgBox("Record(s) saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox("Unable to save the record(s). Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ' Deletes the selected records.
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The rows are selected with the row headers; a row that has no bound DataRowView is
        ' dropped.
        Dim rows As List(Of DataRowView) = dgvF16.SelectedRows.Cast(Of DataGridViewRow).Select(Function(r) TryCast(r.DataBoundItem, DataRowView)).Where(Function(r) r IsNot Nothing).ToList()
        If rows.Count = 0 OrElse MsgBox("Delete " & rows.Count & " record(s)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        For Each r As DataRowView In rows
            ' Delete only marks the row; the row leaves the filtered view, and the deletion
            ' reaches the database through the Save handler that follows.
            r.Row.Delete()
        Next
        btnSave.PerformClick()
    End Sub

End Class
