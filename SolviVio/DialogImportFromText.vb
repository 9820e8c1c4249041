' Loads a delimited text file into a grid and appends its rows to one of four application tables
' chosen on FormImportFromText. On load, the source file gSourceTextFile(0) is copied to
' sTempFilePath. When the dialog is shown, that copy is read through the ODBC text driver into the
' "Payments" table of the shared dataSet, bound to dgv, deleted, and its columns are renamed by
' AlterColNames using the mapping grid dgv1. The Import button then passes the chosen DataTable
' and OleDbDataAdapter to ImportTextData, which converts each grid row cell by cell according to
' column type, saves through the adapter and closes the dialog.
Imports Dallalin_Controls
Imports System.IO
Imports System.Data.OleDb
Imports SolviVio.ModuleMain
Imports SolviVio.ModuleReporting
Imports CytaTra.ModuleF16
Imports CytaTra.ModuleF16.Form16
Imports System.Data.Odbc
Public Class DialogImportFromText
	Dim dtExcelData As DataTable
	Dim thrCreateForm16 As Threading.Thread
	''' <summary>
	''' Holds the "Payments" table that Shown fills, AlterColNames renames and dgv displays.
	''' </summary>
	Dim dataSet As New DataSet()

	Private Sub DialogImportFromText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		gProgressCounter = 0
		'System.Resources.ResourceManager is used to reference the icon resource of FormImport
		Dim res As New System.Resources.ResourceManager(GetType(FormImport))
		'retrieve the resource 
		Me.Icon = CType(res.GetObject("$this.Icon"), System.Drawing.Icon)
		' TDS Details imports cannot overwrite, so the box is forced off; for the other tables it
		' starts unchecked but can be ticked.
		If FormImportFromText.cmbTable.Text = "TDS Details" Then
			chkOverwrite.Checked = False
			chkOverwrite.Enabled = False
		Else
			chkOverwrite.Enabled = True
			chkOverwrite.Checked = False
		End If
		ProgressBar1.Style = ProgressBarStyle.Marquee
		ProgressBar1.Visible = True
		lblResult.Visible = True
		lblResult.Text = "Please wait loading data..."
		' The file is always read from a copy, which Shown deletes after reading; a missing source
		' closes the dialog.
		If System.IO.File.Exists(sTempFilePath) Then
			System.IO.File.Delete(sTempFilePath)
		End If
		If System.IO.File.Exists(gSourceTextFile(0)) Then
			My.Computer.FileSystem.CopyFile( _
			  gSourceTextFile(0), sTempFilePath, True)
		Else
			MsgBox("Source file not found it may be deleted/removed.", MsgBoxStyle.Critical)
			Me.Close()
		End If
	End Sub
	'Function to alter colomn name of columns having '.' in text file.
	Sub AlterColNames()
		'Update new-field name with original filed names
		Try
			For Each row As DataGridViewRow In FormImportFromText.dgv1.Rows
				' Cell 1 holds the column name as read from the file and cell 4 the target name;
				' rows with an empty cell 1 are skipped.
				If row.Cells(1).Value.ToString() IsNot Nothing And row.Cells(1).Value.ToString() <> "" Then
					' The lookup replaces '.' with '#', so a file column "Gross.Pay" is looked up
					' as "Gross#Pay". If no such column exists, Columns(...) returns Nothing and
					' the rename throws, which stops the loop and leaves later rows unrenamed.
					dataSet.Tables("Payments").Columns(Replace(row.Cells(1).Value.ToString(), ".", "#")).ColumnName = row.Cells(4).Value.ToString()
				End If
			Next
		Catch ex As Exception
			' The null-reference message means a column name with special characters; any other
			' error ends the renaming with its own message.
			If ex.Message = "Object reference not set to an instance of an object." Then
				MsgBox("One of the text file column names contains special characters like '.',* and etc. Please remove and try again.", MsgBoxStyle.Critical)
			Else
				MsgBox("Unable to map the text file columns. Error: " & ex.Message, MsgBoxStyle.Critical)
			End If
		End Try
		Application.DoEvents()
	End Sub
	Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
		' Each case passes the in-memory table and the adapter for the chosen target; any other
		' selection does nothing.
		Select Case FormImportFromText.cmbTable.Text
			Case "Form 16"
				ImportTextData(DT_F16, DA_F16, "F16")
			Case "TDS Details"
				ImportTextData(DT_TDS_Details, DA_TDS_Details, "TDS_Details")
			Case "Form 12BA"
				ImportTextData(DT_12BA, DA_12BA, "12BA")
			Case "Annexure"
				ImportTextData(DT_Annexure, DA_Annexure, "Annexure")
		End Select
    End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		' The caption decides the action: "Cancel" stops a running import or closes the dialog,
		' while any other caption resets it and starts bgwImport if it is idle.
		If btnCancel.Text = "Cancel" Then
			If bgwImport.IsBusy Then
				lblResult.Text = "Canceling import ..."
				Application.DoEvents()
				' The thread is suspended while the question is open and resumed on either answer;
				' only Yes then asks the worker to stop through CancelAsync.
				thrCreateForm16.Suspend()
				If MsgBox("Are you sure you wish to stop importing data?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
					thrCreateForm16.Resume()
					bgwImport.CancelAsync()
					lblResult.Text = "Importing Cancelled."
					Application.DoEvents()

				Else
					lblResult.Text = "Resume Importing ..."
					Application.DoEvents()
					thrCreateForm16.Resume()
					lblResult.Text = "Importing ..."
					Application.DoEvents()

				End If
			Else
				ModuleMain.IsCancelled = True
				Me.Close()
			End If
		Else
			btnCancel.Text = "Cancel"
			If bgwImport.IsBusy = False Then
				bgwImport.RunWorkerAsync()
			End If
		End If
	End Sub

	Private Sub DialogImportFromText_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		Try
			Dim j As DataRow()
			' Fill adds rows to an existing table of the same name, so earlier tables are cleared
			' to start "Payments" afresh.
			If dataSet.Tables.Count > 0 Then
				dataSet.Tables.Clear()
			End If
			ProgressBar1.Style = ProgressBarStyle.Marquee
			ProgressBar1.Visible = True
			lblResult.Visible = True
			lblResult.Text = "Please wait loading data..."
			Application.DoEvents()

			Dim txtFileName As String = Path.GetFileName(sTempFilePath)
			Dim txtFileFolderName As String = Path.GetDirectoryName(sTempFilePath) & "\"
			' The text driver treats the folder as the database and each file in it as a table,
			' which is why the query names the file in brackets.
			Dim sConn As New OdbcConnection(("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & txtFileFolderName & ";Extensions=asc,csv,tab,txt,fvu;Persist Security Info=False").Trim)
			sConn.Open()
			Dim sSql As String = ("select * from [" & txtFileName & "]")
			Dim da As New OdbcDataAdapter(sSql, sConn)
			da.Fill(dataSet, "Payments")
			' Rows whose first column is null are marked deleted; the bound grid does not show
			' deleted rows.
			j = dataSet.Tables("Payments").Select("[" & (dataSet.Tables("Payments").Columns(0).ColumnName & "] Is Null"))
			Dim s As DataRow
			For Each s In j
				s.Delete()
			Next
			dgv.DataSource = dataSet.Tables("Payments")
			sConn.Close()
			' The copy is deleted only after the connection closes. Any error in this block shows
			' its message and closes the dialog without renaming columns.
			System.IO.File.Delete(sTempFilePath)
			lblResult.Text = "Total Records: " & dataSet.Tables("Payments").Rows.Count
		Catch ex As Exception
			MessageBox.Show(ex.Message)
			Me.Close()
			Exit Sub
		End Try

		' Renaming must follow Fill because it looks columns up in Payments; ImportTextData later
		' reads grid cells by the target table's column names.
		AlterColNames()
		ProgressBar1.Visible = False
		Application.DoEvents()
	End Sub
	Friend Sub ImportTextData(ByVal DT_Import As DataTable, ByVal DA_Import As OleDbDataAdapter, ByVal TableName As String)
		Try
			Dim rowsProcessed As Integer = 0
			ProgressBar1.Visible = True
			ProgressBar1.Style = ProgressBarStyle.Continuous
			ProgressBar1.Maximum = dgv.Rows.Count
			ProgressBar1.Minimum = 0
			lblResult.Text = "Starting Import Data ..."
			lblResult.Visible = True

			Dim DuplicateFound As Boolean = False

			' With overwrite on, each grid serial already present in DT_Import is deleted from all
			' seven tables, not only the target; single quotes are doubled so the serial fits
			' inside the SQL literals.
			If chkOverwrite.Checked Then
				For Each r2 As DataGridViewRow In dgv.Rows
					Dim sSerial As String = Replace(r2.Cells("Employee_Serial_Number").Value.ToString, "'", "''")
					Dim flRows() As DataRow = DT_Import.Select("Employee_Serial_Number='" & sSerial & "'")
					If flRows.Length > 0 Then
						DuplicateFound = True
					End If

					' Only a serial already stored is deleted from all seven tables.
					If flRows.Length > 0 Then
                        Dim dSQL As String
						dSQL = "delete * from  12BA where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
						dSQL = "delete * from Annexure  where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
						dSQL = "delete * from F16 where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
						dSQL = "delete * from  Sec_17_1 where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
						dSQL = "delete * from Sec_17_2_10 where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
						dSQL = "delete * from Sec_80C where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
						dSQL = "delete * from TDS_Details where Employee_Serial_Number='" & sSerial & "'"
						ExecuteSQL(dSQL)
					End If
				Next
			End If
			' The deletes went straight to the database while DT_Import still holds those rows, so
			' the user is asked to restart; End terminates the whole application and nothing is
			' imported.
			If DuplicateFound Then
				MsgBox("Duplicate records have been deleted for all tables. Please restart the application and import again.", MsgBoxStyle.Information)
				End
			End If
			'Datatable output
			For Each r As DataGridViewRow In dgv.Rows
				Dim dRow As DataRow = DT_Import.NewRow()
				For Each col As DataColumn In DT_Import.Columns
					' These five columns are never filled from the file and keep their default
					' value.
					If col.ColumnName = "Form16_Created" Then
					ElseIf col.ColumnName = "Form16_Emailed" Then
					ElseIf col.ColumnName = "mITrString" Then
					ElseIf col.ColumnName = "TDSID" Then
					ElseIf col.ColumnName = "PDF_Filepath" Then
					Else
						' Values are trimmed, and numeric ones have all spaces removed, so "1 200"
						' becomes 1200; an empty cell leaves the column unset, and columns of
						' other types are never set. A value that fails to convert throws and
						' aborts the whole import through the outer Catch.
						Select Case DT_Import.Columns.Item(col.ColumnName).DataType.FullName
							Case "System.Int32"
								If r.Cells(col.ColumnName).Value.ToString() <> "" Then
									dRow(col.ColumnName) = CInt(Replace(Trim(r.Cells(col.ColumnName).Value.ToString()), " ", ""))
								End If
							Case "System.DateTime"
								Try
									If r.Cells(col.ColumnName).Value.ToString() <> "" Then
										' The text is parsed with CDate and stored as short-date
										' text, which the DateTime column converts back; text that
										' cannot be parsed stores DBNull instead of aborting.
										dRow(col.ColumnName) = IIf(r.Cells(col.ColumnName).Value.ToString() = "", DBNull.Value, FormatDateTime(CDate(r.Cells(col.ColumnName).Value.ToString), DateFormat.ShortDate))
									End If
								Catch ex As Exception
									dRow(col.ColumnName) = DBNull.Value
								End Try
							Case "System.String"
								If r.Cells(col.ColumnName).Value.ToString() <> "" Then
									dRow(col.ColumnName) = Trim(r.Cells(col.ColumnName).Value.ToString())
								End If
							Case "System.Decimal"
								If r.Cells(col.ColumnName).Value.ToString() <> "" Then
									dRow(col.ColumnName) = CDec(Replace(Trim(r.Cells(col.ColumnName).Value.ToString()), " ", ""))
								End If
							Case "System.Double"
								If r.Cells(Trim(col.ColumnName)).Value.ToString() <> "" Then
									dRow(col.ColumnName) = CDbl(Replace(Trim(r.Cells(col.ColumnName).Value.ToString()), " ", ""))
								End If
							Case "System.Int16"
								If r.Cells(col.ColumnName).Value.ToString <> "" Then
									dRow(col.ColumnName) = CShort(Replace(Trim(r.Cells(col.ColumnName).Value.ToString), " ", ""))

								End If


						End Select
					End If
				Next
				DT_Import.Rows.Add(dRow)
				' The bar is set before the counter moves on, so three rows show 0/3, 1/3, 2/3.
				ProgressBar1.Value = rowsProcessed
				lblResult.Text = "Importing " & ProgressBar1.Value & "/" & dgv.Rows.Count
				rowsProcessed += 1
				Application.DoEvents()
			Next
			ProgressBar1.Style = ProgressBarStyle.Marquee
			lblResult.Text = "Updating Database ..."
			Application.DoEvents()
			gProgressCounter = 0
			' Update writes the added rows through the adapter; AcceptChanges then marks them
			' unchanged so they are not inserted again by a later Update.
			DA_Import.Update(DT_Import)
			gProgressCounter = 0
			DT_Import.AcceptChanges()
			' Only F16 and Annexure imports open DialogFillProgress, modally, before the success
			' message.
			If DT_Import.TableName = "F16" Or DT_Import.TableName = "Annexure" Then
				Dim f As New DialogFillProgress(DT_Import.TableName)
				f.StartPosition = FormStartPosition.CenterParent
				f.ShowDialog()
			End If
			MsgBox("Data Import Completed Successfully.", MsgBoxStyle.Information)
			gJustImported = True
			Me.Close()
		Catch ex As Exception
			' Rows added before the failure are dropped, so Import can be run again.
			DT_Import.RejectChanges()
			MsgBox("Please check Form Type:" & ex.Message, MsgBoxStyle.Critical)
		End Try
	End Sub

End Class
