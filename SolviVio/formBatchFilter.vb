' Lets the user paste employee serial numbers or PANs, one per line, and marks the matching f16
' rows with the short-list code 'Batch Filter'. The filter button first clears that code on all
' rows and reloads DT_F16 through Get_Data_DT. It then pushes one UPDATE per line through DA_F16,
' puts 'Batch Filter' in formForm16's filter box and starts that form's BackgroundWorkerRecords.
' The caller tag given to the constructor picks the branch, and the four recognised branches do
' identical work. A link label hands the Excel filter template and a user-chosen destination to
' OpenTemplate.
Imports System.Data.OleDb

Public Class formBatchFilter
    ''' <summary>
    ''' Caller tag, read only by btnFilter_Click. For a value other than "CF16", "DF16Email",
    ''' "DF16Print" or "Browse", no rows are marked, but formForm16's filter text is still set and
    ''' its worker started.
    ''' </summary>
    Dim sFormType As String
    Dim iComboIndexPass As Integer
    Public Sub New(ByVal fromWhichForm As String, ByVal iComboIndex As Integer)
        ' Stored before InitializeComponent; nothing else assigns this field.
        sFormType = fromWhichForm
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Marks rows in the database only; the grid is refreshed afterwards by formForm16's worker,
    ''' not by this form.
    ''' </summary>
    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Dim sSql As String
        ' Resets the shared progress counter before a new run.
        gProgressCounter = 0
        ' An empty box shows a message, changes nothing and leaves this form open; the status
        ' label is still reset below.
        If txtFilter.Text <> "" Then
            If sFormType = "CF16" Then
                ' DoEvents lets the progress bar paint before the blocking database work starts.
                formForm16.ProgressBar1.Visible = True
                Application.DoEvents()
                Dim sArray() As String
                Dim sSqlFinder As String
                Dim sCurrentFilter As String
                ' Lines split on CR LF or LF and are not trimmed. A trailing space or tab stays
                ' part of the value, which matters for exact search.
                sArray = Split(Replace(txtFilter.Text, vbCrLf, vbLf), vbLf)
                Dim i As Double
                ' Clearing every row first means rows marked by an earlier batch filter do not
                ' stay in the new result.
                sSql = "update f16 set [ShortListCode]=''"
                ExecuteSQL(sSql)
                ' Reloading after the clear keeps DT_F16 in step with the database, so the only
                ' changed row Update sees is the one edited below.
                Get_Data_DT("F16")
                For i = 0 To UBound(sArray)
                    ' Doubling quotes keeps the value valid in both the SQL text and the
                    ' DataTable.Select expression, e.g. O'Brien becomes O''Brien.
                    sCurrentFilter = Replace(sArray(i), "'", "''")
                    ' Skips blank lines, such as the one left by a trailing newline; an empty
                    ' value would otherwise become LIKE '%%' and match every row.
                    If sCurrentFilter <> "" Then
                        If chkExact.Checked = False Then
                            sSqlFinder = " [Employee_Serial_Number]  like '%" & sCurrentFilter & "%'" & " OR " & " [Employee_PAN]  like '%" & sCurrentFilter & "%'"
                            sSql = "update f16 set [ShortListCode]='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            ' The same expression is run against the in-memory table to find a row
                            ' that can be flagged as modified.
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                ' Only the first match is edited in memory. That edit gives Update
                                ' one modified row to act on, and because UpdateCommand carries
                                ' the full WHERE clause, running it once marks every matching row
                                ' in the database. If nothing matches in memory, Update sends
                                ' nothing for this line.
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            ' Built on the adapter's own select connection, so no separate
                            ' connection is opened.
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)

                        Else
                            sSqlFinder = "Employee_Serial_Number  = '" & sCurrentFilter & "'" & " OR " & " Employee_PAN  = '" & sCurrentFilter & "'"
                            sSql = "update f16 set ShortListCode='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)
                        End If
                    End If
                Next
            ElseIf sFormType = "DF16Email" Then
                ' The same steps as the CF16 branch. A change to the matching rules must be
                ' repeated in all four branches.
                formForm16.ProgressBar1.Visible = True
                Application.DoEvents()
                Dim sArray() As String
                Dim sSqlFinder As String
                Dim sCurrentFilter As String
                sArray = Split(Replace(txtFilter.Text, vbCrLf, vbLf), vbLf)
                Dim i As Double
                sSql = "update f16 set [ShortListCode]=''"
                ExecuteSQL(sSql)
                Get_Data_DT("F16")
                For i = 0 To UBound(sArray)
                    sCurrentFilter = Replace(sArray(i), "'", "''")
                    If sCurrentFilter <> "" Then
                        If chkExact.Checked = False Then
                            sSqlFinder = " [Employee_Serial_Number]  like '%" & sCurrentFilter & "%'" & " OR " & " [Employee_PAN]  like '%" & sCurrentFilter & "%'"
                            sSql = "update f16 set [ShortListCode]='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)

                        Else
                            sSqlFinder = "Employee_Serial_Number  = '" & sCurrentFilter & "'" & " OR " & " Employee_PAN  = '" & sCurrentFilter & "'"
                            sSql = "update f16 set ShortListCode='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)
                        End If

                    End If
                Next
            ElseIf sFormType = "DF16Print" Then
                ' The same steps as the CF16 branch.
                formForm16.ProgressBar1.Visible = True
                Application.DoEvents()
                Dim sArray() As String
                Dim sSqlFinder As String
                Dim sCurrentFilter As String
                sArray = Split(Replace(txtFilter.Text, vbCrLf, vbLf), vbLf)
                Dim i As Double
                sSql = "update f16 set [ShortListCode]=''"
                ExecuteSQL(sSql)
                Get_Data_DT("F16")
                For i = 0 To UBound(sArray)
                    sCurrentFilter = Replace(sArray(i), "'", "''")
                    If sCurrentFilter <> "" Then
                        If chkExact.Checked = False Then
                            sSqlFinder = " [Employee_Serial_Number]  like '%" & sCurrentFilter & "%'" & " OR " & " [Employee_PAN]  like '%" & sCurrentFilter & "%'"
                            sSql = "update f16 set [ShortListCode]='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)

                        Else
                            sSqlFinder = "Employee_Serial_Number  = '" & sCurrentFilter & "'" & " OR " & " Employee_PAN  = '" & sCurrentFilter & "'"
                            sSql = "update f16 set ShortListCode='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)
                        End If

                    End If
                Next
            ElseIf sFormType = "Browse" Then
                ' The same steps as the CF16 branch.
                formForm16.ProgressBar1.Visible = True
                Application.DoEvents()
                Dim sArray() As String
                Dim sSqlFinder As String
                Dim sCurrentFilter As String
                sArray = Split(Replace(txtFilter.Text, vbCrLf, vbLf), vbLf)
                Dim i As Double

                sSql = "update f16 set [ShortListCode]=''"
                ExecuteSQL(sSql)
                Get_Data_DT("F16")
                For i = 0 To UBound(sArray)
                    sCurrentFilter = Replace(sArray(i), "'", "''")
                    If sCurrentFilter <> "" Then
                        If chkExact.Checked = False Then
                            sSqlFinder = " [Employee_Serial_Number]  like '%" & sCurrentFilter & "%'" & " OR " & " [Employee_PAN]  like '%" & sCurrentFilter & "%'"
                            sSql = "update f16 set [ShortListCode]='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)

                        Else
                            sSqlFinder = "Employee_Serial_Number  = '" & sCurrentFilter & "'" & " OR " & " Employee_PAN  = '" & sCurrentFilter & "'"
                            sSql = "update f16 set ShortListCode='Batch Filter'" & " WHERE (" & sSqlFinder & ")"

                            Dim rowSelect() As Data.DataRow
                            rowSelect = DT_F16.Select(sSqlFinder)
                            If rowSelect.Length > 0 Then
                                rowSelect(0).Item("ShortListCode") = "Batch Filter"
                            End If
                            DA_F16.UpdateCommand = New OleDbCommand(sSql, DA_F16.SelectCommand.Connection)
                            DA_F16.Update(DT_F16)
                        End If

                    End If
                Next
            End If
            ' Puts the code just written into ShortListCode into formForm16's filter box before
            ' its records worker runs.
            formForm16.txtFilter.Text = "Batch Filter"
            ' RunWorkerAsync throws if the worker is already running, so a busy worker is left
            ' alone and no second reload is queued.
            If formForm16.BackgroundWorkerRecords.IsBusy <> True Then
                formForm16.BackgroundWorkerRecords.RunWorkerAsync()
            End If
            ' This form is closed only after a non-empty filter; the empty case keeps it open for
            ' another try.
            Me.Close()
        Else
            MsgBox("Nothing to filter")
        End If
        ' Runs on both paths, so the main status bar ends at Ready whether or not anything was
        ' filtered.
        MDIMain.ToolStripStatusLabel1.Text = "Ready"
    End Sub

    ''' <summary>
    ''' Offers the blank Excel template that users fill with one serial or PAN per row to paste into
    ''' this form.
    ''' </summary>
    Private Sub llTemplate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llTemplate.LinkClicked
        SaveFileDialog.Title = "Select Path To Save Template"
        SaveFileDialog.Filter = "Microsoft Excel Files (*.xls) |*.xls;"
        ' The folder is created first so the dialog's default path points at an existing
        ' directory.
        If My.Computer.FileSystem.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Form16 Templates") = False Then
            My.Computer.FileSystem.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Form16 Templates")
        End If
        SaveFileDialog.FileName = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Form16 Templates\Filter Template.xls"
        If SaveFileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The source is the fixed template name under sTemplatePath; nothing happens if the
            ' dialog is cancelled.
            OpenTemplate(sTemplatePath & "ExcelFilterTemplate.xls", SaveFileDialog.FileName)
        End If
    End Sub

    Private Sub formBatchFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The icon is read from FormImport's resources, so both forms show the same icon.
        Dim rsxManager As New Resources.ResourceManager(GetType(FormImport))
        Me.Icon = DirectCast(rsxManager.GetObject("$this.Icon"), System.Drawing.Icon)
        LogEntry("Batch Filter Form Loaded Successfully" & vbCrLf)
    End Sub

End Class
