' Imports quarterly FVU text files into a deductor database in two stages. When the dialog is
' shown, each chosen file is copied to a temporary path and read through the ODBC text driver into
' its own table in the shared DataSet. For the first file, its BH record is also parsed to create
' or select the deductor database and fill its Deductor row. Fill_In_Grids then turns each table's
' records into rows of dtTDS and dtSD, which build up across files and back the two grids.
' Pressing Import runs FillData, which copies the grid rows into DT_TDS_Details and DT_F16 and
' saves both through their adapters.
Imports System.IO
Imports System.Data.Odbc

Public Class DialogImportFromFVU
    ''' <summary>
    ''' Holds the table read from the current file, named "Table" plus the loop index. Shown clears
    ''' it before each file, so only one file's table is present when Fill_In_Grids looks it up by
    ''' name.
    ''' </summary>
    Dim dataSet As DataSet = New DataSet()
    ''' <summary>
    ''' Loop index of the Shown handler, kept as a field; it also names each file's table, so the
    ''' third entry of gSourceTextFile is filled into "Table2".
    ''' </summary>
    Dim k As Integer = 0
    ''' <summary>
    ''' dtTDS and dtSD are never cleared, so the rows from every file read in this dialog add up in
    ''' the two grids.
    ''' </summary>
    Dim dtTDS As DataTable = New DataTable()
    Dim dtSD As DataTable = New DataTable()
    ''' <summary>
    ''' Makes the grid columns get added only once, on the first call to Fill_In_Grids; adding a
    ''' column name a second time would throw.
    ''' </summary>
    Dim AreColCreated As Boolean = False
    ''' <summary>
    ''' Assessment-year label built from a BH record, e.g. fields "123456" and "112345" give
    ''' "AY:1234-56 (FY:1123-45)"; CreateDeductor inserts it together with sTAN.
    ''' </summary>
    Dim sAY As String
    Dim sTAN As String = ""
    ''' <summary>
    ''' Set once the first file's BH record has been handled, so later files skip
    ''' Create_Deductor_FromFVU; a file without a BH record leaves it False and the next file tries
    ''' again.
    ''' </summary>
    Dim IsDeductorCreated As Boolean = False
    ''' <summary>
    ''' Becomes True when the user picks Cancel (append) in CreateDeductor; the Deductor row is then
    ''' only rewritten if the table has no rows.
    ''' </summary>
    Dim IsDedCancelled As Boolean = False


    Private Sub DialogImportFromFVU_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormImport))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        ' This is a shared setting, so it switches off cross-thread checking for every control in
        ' the application, not only this form.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub


    ''' <summary>
    ''' Runs the whole reading stage. Entries still holding a "Select Quarter n FVU File"
    ''' placeholder are skipped, so any subset of the four quarters can be imported.
    ''' </summary>
    Private Sub DialogImportFromFVU_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        gProgressCounter = 0 'Prevent Stopping MITRLINK while reading files.
        gOtherProcess = True
        Application.DoEvents()
        IsDeductorCreated = False
        For k = 0 To gSourceTextFile.Length - 1
            If (gSourceTextFile(k) <> "Select Quarter 1 FVU File" And gSourceTextFile(k) <> "Select Quarter 2 FVU File" And _
            gSourceTextFile(k) <> "Select Quarter 3 FVU File" And gSourceTextFile(k) <> "Select Quarter 4 FVU File") Then

                If File.Exists(gSourceTextFile(k)) Then
                    ' The text driver opens a folder as the database and a file name as the table,
                    ' so the source is copied to the fixed temporary path and then read from
                    ' there.
                    My.Computer.FileSystem.CopyFile(gSourceTextFile(k), sFVUTempFilePath, True)
                Else
                    ' A missing source ends the loop and closes the dialog; files already read
                    ' stay in the grids.
                    MsgBox("Source file not found it may be deleted/removed.", MsgBoxStyle.Critical)
                    Me.Close()
                    Exit Sub
                End If

                Try
                    'Reset The DataSet
                    If dataSet.Tables.Count > 0 Then
                        dataSet.Tables.Clear()
                    End If

                    Dim FileName As String = Path.GetFileName(sFVUTempFilePath)
                    Dim sFVUFolder As String = Path.GetDirectoryName(sFVUTempFilePath) & "\"

                    ' The Extensions list must name fvu, or the driver will not accept the .fvu
                    ' file as a table; the record type then arrives in column "F2", which
                    ' Fill_In_Grids reads.
                    Using dbConnection As New OdbcConnection(("Driver={Microsoft Text Driver (*.txt; *.csv)};Dbq=" & sFVUFolder & ";Extensions=asc,csv,tab,txt,fvu;Persist Security Info=False").Trim)
                        dbConnection.Open()
                        Dim strQuery As String = "select * from [" & FileName & "]"
                        Dim dbDataAdapter = New OdbcDataAdapter(strQuery, dbConnection)
                        dbDataAdapter.Fill(dataSet, "Table" & k)
                        dbConnection.Close()
                    End Using

                    If Not IsDeductorCreated Then
                        ' Parsed from the original source path, not the temporary copy, which is
                        ' deleted on the next line.
                        Create_Deductor_FromFVU(gSourceTextFile(k))
                    End If
                    ' The copy is no longer needed here, because Fill_In_Grids works only on the
                    ' table already filled into the DataSet.
                    File.Delete(sFVUTempFilePath)
                    Fill_In_Grids("Table" & k)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Me.Close()
                End Try
            End If
        Next

        ProgressBar1.Visible = False
        ' Counts include the rows from all files read, since dtTDS and dtSD are never cleared.
        lblResult.Text = "Total TDS Records: " & dtTDS.Rows.Count & " And Salary Records: " & dtSD.Rows.Count
    End Sub


    ''' <summary>
    ''' Reads the file with TextFieldParser split on "^" and stops at the first record whose second
    ''' field is "BH"; earlier records are read and ignored. Fields are taken by position: 12 TAN,
    ''' 14 PAN, 15 and 16 years, 18 name, 20 to 27 address, 32 and 33 responsible person. Any error,
    ''' including the rejection of an unusable name in CreateDeductor, is shown in a message box
    ''' here and not passed on.
    ''' </summary>
    Public Sub Create_Deductor_FromFVU(ByVal sFilename As String)
        Try
            Dim strArray As String()
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(sFilename)
                parser.SetDelimiters(New String() {"^"})
                While Not parser.EndOfData
                    strArray = parser.ReadFields()
                    If strArray(1) = "BH" Then
                        ' sTAN and sAY have to be set before CreateDeductor runs, because it
                        ' inserts both into the Deductor table of the new database.
                        sTAN = UCase(strArray(12))
                        sAY = "AY:" & Strings.Left(strArray(15), 4) & "-" & Microsoft.VisualBasic.Right(strArray(15), 2) & " (FY:" & Strings.Left(strArray(16), 4) & "-" & Microsoft.VisualBasic.Right(strArray(16), 2) & ")"
                        If (IsDBNull(strArray(18)) = False) Then
                            ' CreateDeductor switches the active database first, so the Deductor
                            ' writes below go into the file the user chose.
                            CreateDeductor(UCase(strArray(18)))
                            DeductorName = UCase(strArray(18))

                            ' The row is rebuilt after a replace or a new database, and after an
                            ' append only when the Deductor table had no rows.
                            If Not IsDedCancelled Or DT_Deductor.Rows.Count = 0 Then
                                ' All Deductor rows are deleted and the table reloaded, then one
                                ' row is ensured, so row 0 is the only row written.
                                ExecuteSQL("Delete * From Deductor")
                                Get_Data_DT("Deductor")
                                If DT_Deductor.Rows.Count = 0 Then DT_Deductor.Rows.Add()
                                DT_Deductor.Rows(0)("TANofDeductorSeller") = strArray(12)
                                DT_Deductor.Rows(0)("PANNumberofTAN") = strArray(14)
                                DT_Deductor.Rows(0)("NameofDeductorSellerEmployer") = strArray(18)
                                DT_Deductor.Rows(0)("FlatDoorBlockNo") = strArray(20)
                                DT_Deductor.Rows(0)("NameofpremisesBuildingVillage") = strArray(21)
                                DT_Deductor.Rows(0)("RoadStreetLanePostOffice") = strArray(22)
                                DT_Deductor.Rows(0)("AreaLocalityTalukaSubdivision") = strArray(23)
                                DT_Deductor.Rows(0)("TownCityDistrict") = strArray(24)
                                DT_Deductor.Rows(0)("StateoftheDeductorEmployerSeller") = Get_State(strArray(25))
                                DT_Deductor.Rows(0)("PINoftheDeductorEmployerSeller") = strArray(26)
                                DT_Deductor.Rows(0)("EmailoftheDeductorEmployerSeller") = strArray(27)
                                DT_Deductor.Rows(0)("ResponsibleNameofthePerson") = strArray(32)
                                DT_Deductor.Rows(0)("ResponsibleDesignationofthePerson") = strArray(33)
                                DT_Deductor.Rows(0)("ResponsibleFather") = ""
                                ' sAY was built from this BH record above.
                                DT_Deductor.Rows(0)("AssessmentYear") = sAY
                                ' The adapter saves the row, then AcceptChanges marks it as
                                ' unchanged in memory.
                                DA_Deductor.Update(DT_Deductor)
                                DT_Deductor.AcceptChanges()
                            End If

                        End If
                        IsDeductorCreated = True
                        parser.Dispose()
                        Exit Sub
                    End If
                End While
            End Using
        Catch ex As Exception
            MsgBox("Error while create/append database. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the table's rows in file order, with the record type in column F2. Two values carry
    ''' over between rows. TDSDetailsRow, the last CD row seen, supplies challan fields to the DD
    ''' rows after it. sEmpPAN, the PAN of the last SD row, links the S16 and C6A rows that follow
    ''' to salary rows. The file's record order therefore decides which rows get linked.
    ''' </summary>
    Public Sub Fill_In_Grids(ByVal strK As String)
        Try
            Dim n As Integer = 0

            Dim WorkTable As DataTable = dataSet.Tables(strK)
            If AreColCreated = False Then


                dtTDS.Columns.Add("Employee_Serial_Number")
                dtTDS.Columns.Add("Employee_PAN")
                dtTDS.Columns.Add("Full_Name")
                dtTDS.Columns.Add("Challan_Number")
                dtTDS.Columns.Add("BSR_Code")
                dtTDS.Columns.Add("Challan_Date")
                dtTDS.Columns.Add("Cheque_DD_No")
                dtTDS.Columns.Add("TDS")
                dtTDS.Columns.Add("Surcharge")
                dtTDS.Columns.Add("Education_Cess")
                dtTDS.Columns.Add("Total_Tax_Deducted")


                dtSD.Columns.Add("Employee_Serial_Number")
                dtSD.Columns.Add("Employee_PAN")
                dtSD.Columns.Add("Full_Name")
                dtSD.Columns.Add("Gender")
                dtSD.Columns.Add("Period_of_Employment_From")
                dtSD.Columns.Add("Period_of_Employment_To")
                dtSD.Columns.Add("Total_Gross_Salary")
                dtSD.Columns.Add("Gross_Total_Income")
                dtSD.Columns.Add("Income_chargeable_Salaries")
                dtSD.Columns.Add("Income_Tax_Payable")
                dtSD.Columns.Add("Surcharge")
                dtSD.Columns.Add("Education_Cess")
                dtSD.Columns.Add("Tax_payable")
                dtSD.Columns.Add("Tax_Payable_refundable")
                dtSD.Columns.Add("Total_Ent_Allow_Tax_on_Employment")
                dtSD.Columns.Add("House_Income")
                dtSD.Columns.Add("Total_Deduction")
                dtSD.Columns.Add("Total_Income")
                dtSD.Columns.Add("Relief_us_89")
                dtSD.Columns.Add("Tax_Payable_after_relief")
                dtSD.Columns.Add("Total_TDS")
                dtSD.Columns.Add("Entertainment_Allowance")
                dtSD.Columns.Add("Tax_on_Employment")
                dtSD.Columns.Add("Total_80_others")
                dtSD.Columns.Add("Total_of_80C_80CCC_80CCD")

                AreColCreated = True
            End If
            Dim TDSDetailsRow As DataRow = Nothing
            Dim sEmpPAN As String = ""

            For n = 0 To WorkTable.Rows.Count - 1
                Select Case WorkTable.Rows(n)("F2").ToString
                    Case "BH"
                        Dim IsAYFound As Boolean = False
                        'Added on  23/12/2016 (AY Validation)======================Start
                        sAY = "AY:" & Strings.Left(WorkTable.Rows(n)(15), 4) & "-" & Microsoft.VisualBasic.Right(WorkTable.Rows(n)(15), 2) & " (FY:" & Strings.Left(WorkTable.Rows(n)(16), 4) & "-" & Microsoft.VisualBasic.Right(WorkTable.Rows(n)(16), 2) & ")"
                        ' Takes the seven characters after the first colon, e.g. "1234-56" from
                        ' "AY:1234-56 (FY:1123-45)".
                        AYear = Mid(Split(sAY, ":")(1), 1, 7)
                        ' The label must equal one entry of gAYFY exactly. If none matches, the
                        ' file's remaining records are not read, but rows added from earlier files
                        ' are kept.
                        For Each AY As String In gAYFY
                            If (sAY = AY) Then
                                IsAYFound = True
                                Exit For
                            End If
                        Next

                        If Not IsAYFound Then
                            MsgBox("Ivalid Assessment Year. Please choose FVU of any one of below Assessment Year." & vbCrLf & String.Join(vbCrLf, gAYFY), MsgBoxStyle.Information)
                            Exit Sub
                        End If

                    Case "CD"
                        TDSDetailsRow = WorkTable.Rows(n)
                    Case "DD"
                        ' DD rows whose PAN field holds one of these three codes are skipped, so
                        ' they reach neither the TDS grid nor DT_F16 during import.
                        If (WorkTable.Rows(n)(9).ToString = "PANNOTAVBL" Or WorkTable.Rows(n)(9).ToString = "PANAPPLIED" Or WorkTable.Rows(n)(9).ToString = "PANINVALID") Then Continue For

                        Dim drTDS As DataRow = dtTDS.NewRow()
                        drTDS("Employee_Serial_Number") = WorkTable.Rows(n)(6).ToString
                        drTDS("Employee_PAN") = WorkTable.Rows(n)(9).ToString
                        drTDS("Full_Name") = WorkTable.Rows(n)(12).ToString
                        ' A DD row that comes before any CD row gets empty challan columns.
                        If Not TDSDetailsRow Is Nothing Then
                            drTDS("Challan_Number") = TDSDetailsRow(11).ToString
                            drTDS("BSR_Code") = TDSDetailsRow(15).ToString
                            drTDS("Cheque_DD_No") = TDSDetailsRow(35).ToString
                        End If
                        drTDS("TDS") = WorkTable.Rows(n)(13).ToString
                        drTDS("Surcharge") = WorkTable.Rows(n)(14).ToString
                        drTDS("Education_Cess") = WorkTable.Rows(n)(15).ToString
                        drTDS("Total_Tax_Deducted") = WorkTable.Rows(n)(18).ToString
                        dtTDS.Rows.Add(drTDS)

                    Case "SD"
                        Dim sGender As String = ""
                        ' Splits an eight-character field by position, e.g. "12345678" becomes
                        ' "12/34/5678".
                        Dim newDESF As String = Strings.Left(WorkTable.Rows(n)(10), 2) & "/" & Mid(WorkTable.Rows(n)(10), 3, 2) & "/" & Mid(WorkTable.Rows(n)(10), 5, 4)
                        Dim newDEST As String = Strings.Left(WorkTable.Rows(n)(11), 2) & "/" & Mid(WorkTable.Rows(n)(11), 3, 2) & "/" & Mid(WorkTable.Rows(n)(11), 5, 4)
                        Dim drSD As DataRow = dtSD.NewRow()
                        drSD("Employee_Serial_Number") = WorkTable.Rows(n)(3)
                        drSD("Employee_PAN") = WorkTable.Rows(n)(6)
                        drSD("Full_Name") = WorkTable.Rows(n)(8)
                        sEmpPAN = WorkTable.Rows(n)(6)

                        ' Any code other than G or W leaves Gender empty.
                        If (WorkTable.Rows(n)(9) = "G") Then
                            sGender = "MALE"
                        ElseIf (WorkTable.Rows(n)(9) = "W") Then
                            sGender = "FEMALE"
                        End If
                        drSD("Gender") = sGender
                        drSD("Period_of_Employment_From") = newDESF
                        drSD("Period_of_Employment_To") = newDEST
                        drSD("Total_Gross_Salary") = WorkTable.Rows(n)(12)
                        drSD("Gross_Total_Income") = WorkTable.Rows(n)(18)
                        drSD("Income_chargeable_Salaries") = WorkTable.Rows(n)(16)
                        drSD("Income_Tax_Payable") = WorkTable.Rows(n)(23)
                        drSD("Surcharge") = WorkTable.Rows(n)(24)
                        drSD("Education_Cess") = WorkTable.Rows(n)(25)
                        drSD("Tax_payable") = WorkTable.Rows(n)(27)
                        drSD("Tax_Payable_refundable") = WorkTable.Rows(n)(29)
                        drSD("Total_Ent_Allow_Tax_on_Employment") = WorkTable.Rows(n)(15)
                        drSD("House_Income") = WorkTable.Rows(n)(17)
                        drSD("Total_Deduction") = WorkTable.Rows(n)(21)
                        drSD("Total_Income") = WorkTable.Rows(n)(22)
                        drSD("Relief_us_89") = WorkTable.Rows(n)(26)
                        drSD("Tax_Payable_after_relief") = WorkTable.Rows(n)(27)
                        drSD("Total_TDS") = WorkTable.Rows(n)(28)
                        dtSD.Rows.Add(drSD)

                    Case "S16"
                        ' Every salary row with the current PAN is updated, including rows from
                        ' earlier files; S16 rows before any SD row in a file match rows with an
                        ' empty PAN.
                        Dim drF As DataRow() = dtSD.Select("Employee_PAN='" & sEmpPAN & "'")
                        For Each r As DataRow In drF
                            ' Column 5 holds the section code and column 6 the amount; any other
                            ' codes are ignored.
                            If (WorkTable.Rows(n)(5) = "16(ii)") Then
                                r("Entertainment_Allowance") = WorkTable.Rows(n)(6)
                            ElseIf (WorkTable.Rows(n)(5) = "16(iii)") Then
                                r("Tax_on_Employment") = WorkTable.Rows(n)(6)
                            End If
                        Next
                    Case "C6A"
                        Dim drF As DataRow() = dtSD.Select("Employee_PAN='" & sEmpPAN & "'")
                        For Each r As DataRow In drF
                            If (WorkTable.Rows(n)(5) = "OTHERS") Then
                                r("Total_80_others") = WorkTable.Rows(n)(6)
                            ElseIf (WorkTable.Rows(n)(5) = "80CCE") Then
                                r("Total_of_80C_80CCC_80CCD") = WorkTable.Rows(n)(6)
                            End If
                        Next

                End Select
            Next

            ' The grids are rebound after each file, so they show the running totals.
            dgvDD.DataSource = dtTDS
            dgvS16.DataSource = dtSD

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Selects or creates the database file named after the deductor under DBPath. Names containing
    ''' characters invalid in a file name are rejected. For an existing file, Yes overwrites it with
    ''' the F16C template, No writes a template copy with an "[FVU]" suffix (replacing any earlier
    ''' one), and Cancel switches to the existing file as is. New and copied files then get a
    ''' Deductor row with sTAN and sAY.
    ''' </summary>
    Public Sub CreateDeductor(ByVal DedName As String)
        Dim st As String = ""
        If DedName Is Nothing OrElse DedName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            Throw New ArgumentException("Deductor name '" & DedName & "' cannot be used as a database file name.")
        End If
        Try
            If File.Exists(DBPath & UCase(DedName) & ".mdb") Then
                Dim msgRes As MsgBoxResult = MsgBox("Deductor '" & UCase(DedName) & "' already exists." & vbCrLf & _
                      "Click 'Yes' to Replace. 'No' to create another. 'Cancel' to Append", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNoCancel)
                If msgRes = MsgBoxResult.Yes Then
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\data\format\F16C.mdb", DBPath & UCase(DedName) & ".mdb", True)
                    st = UCase(DedName)
                ElseIf msgRes = MsgBoxResult.No Then
                    My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\data\format\F16C.mdb", DBPath & UCase(DedName) & "[FVU].mdb", True)
                    st = UCase(DedName) & "[FVU]"
                Else
                    ' Append copies nothing and inserts nothing: it only points the connection
                    ' globals at the existing file and returns before the background worker is
                    ' stopped or restarted.
                    FileDataPath = DBPath & Trim(DedName) & ".mdb"
                    sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileDataPath & _
                        ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"
                    DeductorName = UCase(DedName)
                    FileNameStr = UCase(DedName)
                    DeductorChanged(FileNameStr)
                    IsDedCancelled = True
                    Application.DoEvents()
                    Exit Sub
                End If
            Else
                ' No overwrite flag is needed, because File.Exists has just shown that no file has
                ' this name.
                My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\data\format\F16C.mdb", DBPath & UCase(DedName) & ".mdb")
                st = UCase(DedName)
            End If
            FileDataPath = DBPath & st & ".mdb"
            sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileDataPath & _
            ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"
            DeductorName = st
            FileNameStr = st
            ' Single quotes are doubled so the TAN and year stay inside their SQL string literals.
            ExecuteSQL("INSERT INTO Deductor (TANofDeductorSeller,AssessmentYear)  Values ('" & Replace(sTAN, "'", "''") & "','" & Replace(sAY, "'", "''") & "')")

            ' The worker stays stopped and gOtherProcess stays True while the organisation list
            ' and the deductor data are reloaded.
            StopBackgroundWorkermitrlink()
            gOtherProcess = True
            loadorg()
            ' Failures in this block are only reported; unlike the outer handler, they keep the
            ' newly copied database.
            Try
                DeductorChanged(FileNameStr)
                Get_Entire_Data()
            Catch ex As Exception
                MsgBox("Unable to process deductor details. Error: " & ex.ToString, MsgBoxStyle.Critical)
            End Try
            If FormHome.lbOrg.Items.Count > 0 Then _
                MDIMain.LabelOrgName.Text = DeductorName & "  [" & gSelectedAY & "] | "
            gOtherProcess = False
            ' The worker restarts only when gLoginAbort is False.
            If gLoginAbort = False Then StartBackgroundWorkermitrlink()
            Application.DoEvents()
        Catch ex As Exception
            ' The caller reports the error and writes nothing into the removed database.
            If st <> "" AndAlso File.Exists(DBPath & st & ".mdb") Then File.Delete(DBPath & st & ".mdb")
            ' Rethrows to Create_Deductor_FromFVU, which shows the message.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Stops the worker and disables the timer before the import; FillData restarts the worker but
    ''' does not re-enable the timer.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As System.EventArgs) Handles btnImport.Click
        Control.CheckForIllegalCrossThreadCalls = False
        gOtherProcess = True
        StopBackgroundWorkermitrlink()
        MDIMain.TimerMITRLink.Enabled = False
        Application.DoEvents()
        FillData()
    End Sub

    ''' <summary>
    ''' Runs in two passes. The first pass adds a DT_TDS_Details row for each TDS grid row, plus a
    ''' DT_F16 row for each serial number not already in DT_F16, then saves both. The second pass
    ''' copies the salary grid values onto every DT_F16 row with the same PAN and saves again.
    ''' </summary>
    Public Sub FillData()
        Dim drDD As DataRow
        Dim i As Integer = 0

        ProgressBar1.Visible = True
        ProgressBar1.Style = ProgressBarStyle.Marquee
        lblResult.Text = "Importing TDS Details..."
        Application.DoEvents()

        For Each row As DataGridViewRow In dgvDD.Rows
            i += 1
            ' Grid rows with an empty serial number are skipped.
            If Not row.Cells("Employee_Serial_Number").Value.ToString = "" Then
                drDD = DT_TDS_Details.NewRow
                drDD("Employee_Serial_Number") = row.Cells("Employee_Serial_Number").Value
                ' A TDS cell holding Nothing becomes 0; otherwise Val keeps the leading number,
                ' e.g. "1500.00" becomes 1500. The other amounts are stored as text.
                drDD("TDS") = IIf(row.Cells("TDS").Value Is Nothing, 0, Val(row.Cells("TDS").Value.ToString))
                drDD("Surcharge") = row.Cells("Surcharge").Value.ToString
                drDD("Education_Cess") = row.Cells("Education_Cess").Value.ToString
                drDD("Total_Tax_Deducted") = row.Cells("Total_Tax_Deducted").Value.ToString
                drDD("Cheque_DD_No") = row.Cells("Cheque_DD_No").Value.ToString
                drDD("BSR_Code") = row.Cells("BSR_Code").Value.ToString
                drDD("Challan_Number") = row.Cells("Challan_Number").Value.ToString
                DT_TDS_Details.Rows.Add(drDD)

                ' Matching on serial number gives one DT_F16 row per serial, even when that
                ' employee has several DD rows across challans or quarters.
                Dim drF As DataRow() = DT_F16.Select("Employee_Serial_Number='" & row.Cells("Employee_Serial_Number").Value & "'")
                If (drF.Length = 0) Then
                    Dim DRows As DataRow
                    DRows = DT_F16.NewRow
                    DRows("Employee_Serial_Number") = row.Cells("Employee_Serial_Number").Value
                    DRows("Employee_PAN") = row.Cells("Employee_PAN").Value
                    DRows("Full_Name") = row.Cells("Full_Name").Value
                    DT_F16.Rows.Add(DRows)
                End If
            End If
            lblResult.Text = "Importing TDS Details " & i & "/" & dgvDD.Rows.Count
            Application.DoEvents()
        Next
        i = 0
        ' The new DT_F16 rows are saved here, before the second pass changes them.
        DA_TDS_Details.Update(DT_TDS_Details)
        DA_F16.Update(DT_F16)

        lblResult.Text = "Importing Salary Details..."
        Application.DoEvents()
        For Each row As DataGridViewRow In dgvS16.Rows
            i += 1
            If Not row.Cells("Employee_PAN").Value.ToString = "" Then
                ' Only PANs that already have a DT_F16 row from the first pass get salary data,
                ' and each matched row's serial number is replaced with the one from the salary
                ' grid.
                Dim drF As DataRow() = DT_F16.Select("Employee_PAN='" & row.Cells("Employee_PAN").Value & "'")
                For Each F As DataRow In drF
                    F("Employee_Serial_Number") = row.Cells("Employee_Serial_Number").Value
                    F("Employee_PAN") = row.Cells("Employee_PAN").Value
                    F("Gender") = row.Cells("Gender").Value
                    F("Period_of_Employment_From") = row.Cells("Period_of_Employment_From").Value
                    F("Period_of_Employment_To") = row.Cells("Period_of_Employment_To").Value
                    F("Total_Gross_Salary") = row.Cells("Total_Gross_Salary").Value
                    F("Gross_Total_Income") = row.Cells("Gross_Total_Income").Value
                    F("Income_chargeable_Salaries") = row.Cells("Income_chargeable_Salaries").Value
                    F("Income_Tax_Payable") = row.Cells("Income_Tax_Payable").Value
                    F("Surcharge") = row.Cells("Surcharge").Value
                    F("Education_Cess") = row.Cells("Education_Cess").Value
                    F("Tax_payable") = row.Cells("Tax_payable").Value
                    F("Tax_Payable_refundable") = row.Cells("Tax_Payable_refundable").Value
                    F("Total_Ent_Allow_Tax_on_Employment") = row.Cells("Total_Ent_Allow_Tax_on_Employment").Value
                    F("House_Income") = row.Cells("House_Income").Value
                    F("Total_Deduction") = row.Cells("Total_Deduction").Value
                    F("Total_Income") = row.Cells("Total_Income").Value
                    F("Relief_us_89") = row.Cells("Relief_us_89").Value
                    F("Tax_Payable_after_relief") = row.Cells("Tax_Payable_after_relief").Value
                    F("Total_TDS") = row.Cells("Total_TDS").Value
                    F("Entertainment_Allowance") = row.Cells("Entertainment_Allowance").Value
                    F("Tax_on_Employment") = row.Cells("Tax_on_Employment").Value
                    F("Total_80_others") = row.Cells("Total_80_others").Value
                    F("Total_of_80C_80CCC_80CCD") = row.Cells("Total_of_80C_80CCC_80CCD").Value
                Next
                lblResult.Text = "Importing Salary Details " & i & "/" & dgvS16.Rows.Count
            End If
            Application.DoEvents()
        Next

        lblResult.Text = "Please wait updating database..."
        ProgressBar1.Style = ProgressBarStyle.Marquee
        Application.DoEvents()
        DA_TDS_Details.Update(DT_TDS_Details)
        ' This second save writes the salary values set during the second pass.
        DA_F16.Update(DT_F16)

        MsgBox("Import Completed Successfully.", MsgBoxStyle.Information)
        gOtherProcess = False
        ' The worker restarts without the gLoginAbort check that CreateDeductor uses.
        StartBackgroundWorkermitrlink()
    End Sub

End Class
