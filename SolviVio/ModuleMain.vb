Imports System.Data.OleDb
Imports System.Drawing.Image
Imports System.IO
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SecureBlackbox
Imports SecureBlackbox.PKI
Imports SecureBlackbox.PDF
Imports System.Security
Imports System.Management
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Microsoft.Win32
Imports ObraLia.Dallalin_Class_Register


Partial Module ModuleMain
#Region "Variables for File Pathes & Database Connection Variable"
    Public isEditMode As Boolean = True
    Public gUserName As String = ""
    Public IsConnectionAvbl As Boolean = False
    Public DataDirectory As String = "C:\Dallalin"
    Public RegFilePath As String = My.Application.Info.DirectoryPath & "\Dallalin.reg"
    Public FileNameStr As String = ""
    ''' <summary>
    ''' AYear goes into every link CreatemyITreturnLink builds, and its first four characters name
    ''' the per-year data folder in DBPath.
    ''' </summary>
    Public AYear As String = "2018-19"
    Public FYear As String = "2017-18"
    ''' <summary>
    ''' Upper bound 2 gives three elements, indices 0 to 2.
    ''' </summary>
    Public RegisteredYear(2) As String
    ''' <summary>
    ''' Password of the current database. Check_DB, DeductorChanged and SetDeductorPassword
    ''' overwrite it, and sConStr must be rebuilt after any change because it holds a copy.
    ''' </summary>
    Public sPWd As String = "admin"
    Public gAYFY() As String = {"AY:2018-19 (FY:2017-18)"}

    ''' <summary>
    ''' Check_DB lists only databases whose first Deductor row has an AssessmentYear equal to this
    ''' text exactly.
    ''' </summary>
    Public gSelectedAY As String = "AY:2018-19 (FY:2017-18)"
    Public DeductorName As String = ""
    ''' <summary>
    ''' Per-year folder holding one .mdb file per organisation; loadorg creates it when missing.
    ''' </summary>
    Public DBPath As String = My.Application.Info.DirectoryPath & "\data\" & Left(AYear, 4) & "\"
    ''' <summary>
    ''' Module fields start in text order, so at start-up FileNameStr is "" and this equals DBPath.
    ''' DeductorChanged later sets it to DBPath plus the organisation name and ".mdb".
    ''' </summary>
    Public FileDataPath = DBPath & FileNameStr
    ''' <summary>
    ''' Built once at start-up from the values above. DeductorChanged and SetDeductorPassword
    ''' rebuild it, since changing FileDataPath or sPWd alone does not reach this string.
    ''' </summary>
    Public sConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileDataPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"
    Public sTemplatePath As String = My.Application.Info.DirectoryPath & "\data\format\"
    Public sImageLocation As String = My.Application.Info.DirectoryPath & "\data\Logo\"
    Public gImageExt As String = "None"
    ''' <summary>
    ''' LogEntry writes one file per day into this folder and creates the folder when missing.
    ''' </summary>
    Public gLogFilePath As String = My.Application.Info.DirectoryPath & "\data\Log Files\"
    Public gIsRegister As Boolean = False
    ''' <summary>
    ''' Suffix of the three registry value names that Remove Registration deletes.
    ''' </summary>
    Public gDallalinProductID As String = "SkoryProd1"
    Public gAboutForm16Url As String = "http://www.vendor-site.example"
#End Region

#Region "Global Variables"
    Public WhichTableToImport As String
    Public gSoftwarePIN As String
    Public sSignedPath As String
    Public sUnsigned As String
    Public gPwd As String
    Public gCertValidFrom As Date
    Public gCertValidTo As Date
    Public gOSName As String
    Public gCCEmailID As String
    Public gSelectCount As Integer
    Public gProgressrowCount As Long
    Public gAuthEmpCode As String
    Public gAuthSignatory As String
    Public gForm16HeaderText As String
    Public gForm16DecText As String
    Public gForm12BAText As String
    Public gAnnexureText As String
    Public gDSCHolder As String
    Public gDSCIssuer As String
    Public gDSCSerialNo As String
    Public gDSCThumbPrint As String
    Public gTotalPages As String
    Public gSchemaTableDeductor As DataTable
    Public connection As IConnectionInfo
    Public gAuthPersonFather As String
    Public gAuthPersonDesignation As String
    Public gTotalTDSTotalTaxPaidOnPerquisite As String
    Public gCoveringPageText As String
    Public gForm16Note As String
    Public gForm12BANote As String
    Public gPageFooterName As String
    Public gPDFName As String
    Public gPreTDSDec As String
    Public gPreEmplrTDS As String
    Public gTDSFrmPreEmplrTitle As String
    Public gHPTitle As String
    Public gOtherSrcIncome1 As String
    Public gOtherSrcIncome2 As String
    Public gOtherSrcIncome3 As String
    Public gErrMail As String
    Public gTAN As String
    Public g12BAHeads As DataTable
    Public gLogoHeight As String
    Public gLogoWidth As String
    Public ThisComputerID As String
    Public gDeductorString As String
    Public gDSTemp As DataSet
    Public gUpdateTable As DataTable
    Public gIsLoggedIn As Boolean = False
    ''' <summary>
    ''' Checked by DeductorChanged after its login dialog. When True, it stops before switching
    ''' organisation, so FormLoading clears it first.
    ''' </summary>
    Public gLoginAbort As Boolean = False
    Public Slice1Color As Color = Color.GreenYellow
    Public Slice2Color As Color = Color.ForestGreen
    Public IsImportedFromFVU As Boolean = False
    ''' <summary>
    ''' Built at start-up while FileNameStr is still "", so its organisation part is empty.
    ''' GetOptions replaces both folder paths with the ones stored in the Options table.
    ''' </summary>
    Public gUnsignedPath As String = "C:\Dallalin\Form16\" & FileNameStr & "\2013\Unsigned"
    Public gSignedPath As String = "C:\Dallalin\Form16\" & FileNameStr & "\2013\Signed"
    ''' <summary>
    ''' OpenForm clears this on every call and sets it only for the screens that show formForm16,
    ''' the Verify hub and the Correction screen.
    ''' </summary>
    Public gWhichForm As String = "Browse"
    Public gSign As Boolean = False
    Public gAddPwd As Boolean = False
    Public gStartMailing As Boolean = False
    Public gSelectedRecs As New DataTable
    Public report As New ReportDocument
    Public IsCancelled As Boolean = False
    Public gIsGenerateSalaryAnnx As Boolean = False
    Public gISgenerateForm12BA As Boolean = False
    Public gShowPreTDS As Boolean = True
    Public gLogfile As String = My.Application.Info.DirectoryPath & "\data\Form16Log.log"
    Public gIsMakeSysLive As Boolean = False
    Public gIs12BAHeadsChanged As Boolean = False
    Public gSaveReportLocation As String = My.Application.Info.DirectoryPath & "\data\ITReport.xls"
    Public gWhichCheck As String = ""
    Public gWchDedDetails As String = ""
    Public gPreEmplrIncome As String = ""
    Public gIsLogoAvbl As Boolean = False
    Public giSelectedAY As Integer = 0
    Public gEvtWriteAccess As Boolean = False
#End Region

#Region "Form Show Or Close"
    ''' <summary>
    ''' Switches the MDI workspace to the screen named by a tag, then highlights the matching menu
    ''' item and sets the title text.
    ''' </summary>
    Public Sub OpenForm(ByVal WhichFormTag As String)
        Try
            Dim frm As Form
            ' The test below does not depend on frm. For a listed tag, every MDI child closes; for
            ' any other tag (Verify, the imports, the heading editors), all stay open.
            For Each frm In MDIMain.MdiChildren
                If WhichFormTag = "Home" Or WhichFormTag = "CreateForm16" Or WhichFormTag = "Browse" Or WhichFormTag = "DF16Email" Or WhichFormTag = "DF16Print" Or WhichFormTag = "DF16FTP" _
                Or WhichFormTag = "AH" Or WhichFormTag = "Correction" Or WhichFormTag = "PIC" Or WhichFormTag = "FVUCorrection" Then
                    frm.Close()
                End If
            Next
            ' Cleared first so tags that do not set it leave "", not the previous screen's value.
            gWhichForm = ""
            Select Case WhichFormTag
                Case "Home"
                    FormHome.MdiParent = MDIMain
                    FormHome.WindowState = FormWindowState.Maximized
                    FormHome.Show()
                    FormHome.TopMost = True
                    Set_Selected(MDIMain.HomeToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to add/update organisation details, view summary, locate remote organisation database and win exciting prizes."
                Case "Verify"
                    gWhichForm = "Verify"
                    FormVerifyData.MdiParent = MDIMain
                    FormVerifyData.WindowState = FormWindowState.Maximized
                    FormVerifyData.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to Browse records, Alter headings, Post import correction and Checks totals."
                Case "CreateForm16"
                    ' CreateForm16, Browse and DF16Email all show the same formForm16 default
                    ' instance. gWhichForm ("CF16", "Browse", "DF16Email") is the only value these
                    ' cases set differently before Show.
                    gWhichForm = "CF16"
                    formForm16.MdiParent = MDIMain
                    formForm16.WindowState = FormWindowState.Maximized
                    formForm16.Show()
                    Set_Selected(MDIMain.CreateForm16ToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to generate digitally signed form16 and creates report which can be submitted to IT Department."
                Case "Browse"
                    gWhichForm = "Browse"
                    formForm16.MdiParent = MDIMain
                    formForm16.WindowState = FormWindowState.Maximized
                    formForm16.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to add,update and delete the records"
                Case "DF16Email"
                    gWhichForm = "DF16Email"
                    formForm16.MdiParent = MDIMain
                    formForm16.WindowState = FormWindowState.Maximized
                    formForm16.Show()
                    Set_Selected(MDIMain.DistributeForm16ToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to distribute  digitally signed form16 and to print form16"
                Case "Correction"
                    gWhichForm = "Correction"
                    formCorrection.MdiParent = MDIMain
                    formCorrection.WindowState = FormWindowState.Maximized
                    formCorrection.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to Verify data which was imported"
                Case "IFT"
                    FormImportFromText.MdiParent = MDIMain
                    FormImportFromText.WindowState = FormWindowState.Maximized
                    FormImportFromText.Show()
                    Set_Selected(MDIMain.ImportToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to import data from text file which is faster than the other import options"
                Case "IFF"
                    FormImportFromFVU.MdiParent = MDIMain
                    FormImportFromFVU.WindowState = FormWindowState.Maximized
                    FormImportFromFVU.Show()
                    Set_Selected(MDIMain.ImportToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to import data from NSDL FVU"
                Case "IFE"
                    FormImpFromExcel.MdiParent = MDIMain
                    FormImpFromExcel.WindowState = FormWindowState.Maximized
                    FormImpFromExcel.Show()
                    Set_Selected(MDIMain.ImportToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to import data from MS Excel Template provided by the software"
                Case "PIC"
                    formPostImportCorrection.MdiParent = MDIMain
                    formPostImportCorrection.WindowState = FormWindowState.Maximized
                    formPostImportCorrection.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to correct a batch of records."
                Case "AH"
                    formAlterheadings.MdiParent = MDIMain
                    formAlterheadings.WindowState = FormWindowState.Maximized
                    formAlterheadings.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to alter the text of main items like deductions etc."
                Case "CVIA"
                    ' Heading editors are new formChangeHeadings instances built with arguments 0
                    ' to 6, one per tag, not a shared default instance. Since these tags close
                    ' nothing, a second click opens a second window.
                    Dim changeTable As New formChangeHeadings(0)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to alter the text of main items like deductions etc."
                Case "IFOS"
                    Dim changeTable As New formChangeHeadings(1)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to alter the heading of income from other sources as you like."
                Case "EU10"
                    Dim changeTable As New formChangeHeadings(2)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allow you to alter the heading of exemption u/s 10 as you like."
                Case "ANH"
                    Dim changeTable As New formChangeHeadings(3)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to alter the heading of section 17(1) in annexure as you like."
                Case "PH"
                    Dim changeTable As New formChangeHeadings(4)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                    MDIMain.LabelTitle.Text = "This screen allows you to alter the heading of perquisites as you like."
                Case "ChangeF16"
                    Dim changeTable As New formChangeHeadings(5)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                Case "Challan"
                    Dim changeTable As New formChangeHeadings(6)
                    changeTable.MdiParent = MDIMain
                    changeTable.WindowState = FormWindowState.Maximized
                    changeTable.Show()
                    Set_Selected(MDIMain.VerifyToolStripMenuItem)
                Case "AboutForm16"

                    ' An empty URL makes FormWebForm16 use gAboutForm16Url.
                    Dim ShowWebForm As New FormWebForm16("")
                    ShowWebForm.MdiParent = MDIMain
                    ShowWebForm.WindowState = FormWindowState.Maximized
                    ShowWebForm.Show()
            End Select
            ' Reached only when nothing threw. A failure is logged and leaves the status text as
            ' it was.
            MDIMain.ToolStripStatusLabel1.Text = "Ready"
        Catch ex As Exception
            LogEntry("Error While Opening Form at OpenForm() Sub. Error : " & ex.Message & vbNewLine)
        End Try
    End Sub
#End Region

#Region "Function: Check Connection"
    'Check Internet Connectoin Availabilty
    Public Function fIsConnectionAvailable() As Boolean
        Const sWebSite As String = "www.vendor-site.example"
        Try
            ' Ping with a 1000 ms timeout, and a reply counts as available. A name that will not
            ' resolve or a refused ping throws, is logged and counts as no connection.
            If My.Computer.Network.Ping(sWebSite.Trim, 1000) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            LogEntry("Error at while checking internet connection. Error:" & ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Function: Get,ExecuteSQL Command"
    'Generic Function to get Data from Db(Return Datatable)
    Public Function GetData(ByVal sSQL As String) As DataTable
        'Check for Database file Exist or not...
        If Not My.Computer.FileSystem.FileExists(FileDataPath) Then MsgBox("Unable to get data from database '" & FileNameStr & "'.It may be renamed/moved/deleted.", MsgBoxStyle.Critical)
        ' The missing-file message is only a warning; the query is still attempted, and its
        ' failure is handled below.
        Try
            Dim objOleDbConnection As New OleDb.OleDbConnection(sConStr)
            Dim objOleDbCommand As New OleDb.OleDbCommand(sSQL, objOleDbConnection)
            Dim objOleDbDataAdapter As New OleDb.OleDbDataAdapter
            objOleDbDataAdapter.SelectCommand = objOleDbCommand
            Dim ReturnTable As New DataTable
            ' The invariant culture keeps the table's sorting, comparisons and filter parsing the
            ' same on every machine locale.
            ReturnTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            ' Fill opens and closes the connection itself, so it is never opened here.
            objOleDbDataAdapter.Fill(ReturnTable)
            Return ReturnTable
        Catch ex As Exception
            ' The failure is logged and an empty table returned, so callers see the same result
            ' for a failed query as for one that matches no rows.
            LogEntry(sSQL & " - Query Execution Failed. Error : " & ex.Message & vbNewLine)
            Dim ReturnTable As New DataTable
            Return ReturnTable
        End Try
    End Function

    'Generic Function to Insert/Update/Delete data from Access (Return Integer)
    Public Function ExecuteSQL(ByVal sSQL As String) As Integer
        'Check for Database file Exist or not...
        If Not My.Computer.FileSystem.FileExists(FileDataPath) Then MsgBox("Unable to insert/update/delete into from database '" & FileNameStr & "'.It may be renamed/moved/deleted.", MsgBoxStyle.Critical)
        Try
            Dim objOleDbCommand As New OleDb.OleDbCommand
            ' Using closes the connection even when ExecuteNonQuery throws.
            Using objOleDbConnection As New OleDb.OleDbConnection(sConStr)
                objOleDbCommand.CommandText = sSQL
                objOleDbCommand.Connection = objOleDbConnection
                objOleDbConnection.Open()
                ExecuteSQL = objOleDbCommand.ExecuteNonQuery()
                objOleDbConnection.Close()
            End Using
            ' Callers get 1 once the statement has run and 0 after a logged failure.
            ExecuteSQL = 1 'set the return value
        Catch ex As Exception
            ExecuteSQL = 0 'set the return value
            LogEntry(sSQL & " - Query Execution Failed. Error : " & ex.Message & vbNewLine)
        End Try
        Return ExecuteSQL
    End Function

    'Get Data from Db with the values given as parameters (Return Datatable)
    Private Function GetDataWithParams(ByVal sSQL As String, ByVal ParamArray sValues() As Object) As DataTable
        'Check for Database file Exist or not...
        If Not My.Computer.FileSystem.FileExists(FileDataPath) Then MsgBox("Unable to get data from database '" & FileNameStr & "'.It may be renamed/moved/deleted.", MsgBoxStyle.Critical)
        Try
            Dim objOleDbConnection As New OleDb.OleDbConnection(sConStr)
            Dim objOleDbCommand As New OleDb.OleDbCommand(sSQL, objOleDbConnection)
            ' OleDb binds values to the "?" placeholders by position, so the first value fills the
            ' first "?", and so on.
            AddTextParameters(objOleDbCommand, sValues)
            Dim objOleDbDataAdapter As New OleDb.OleDbDataAdapter
            objOleDbDataAdapter.SelectCommand = objOleDbCommand
            Dim ReturnTable As New DataTable
            ReturnTable.Locale = System.Globalization.CultureInfo.InvariantCulture
            objOleDbDataAdapter.Fill(ReturnTable)
            Return ReturnTable
        Catch ex As Exception
            LogEntry(sSQL & " - Query Execution Failed. Error : " & ex.Message & vbNewLine)
            Dim ReturnTable As New DataTable
            Return ReturnTable
        End Try
    End Function

    'Insert/Update/Delete data with the values given as parameters (Return Integer)
    Public Function ExecuteSQLWithParams(ByVal sSQL As String, ByVal ParamArray sValues() As Object) As Integer
        'Check for Database file Exist or not...
        If Not My.Computer.FileSystem.FileExists(FileDataPath) Then MsgBox("Unable to insert/update/delete into from database '" & FileNameStr & "'.It may be renamed/moved/deleted.", MsgBoxStyle.Critical)
        Try
            Dim objOleDbConnection As New OleDb.OleDbConnection(sConStr)
            Dim objOleDbCommand As New OleDb.OleDbCommand(sSQL, objOleDbConnection)
            AddTextParameters(objOleDbCommand, sValues)
            objOleDbConnection.Open()
            ' Returns 1 once the statement runs, whatever it touched, and 0 after a logged
            ' failure. The connection is opened only for this one statement.
            objOleDbCommand.ExecuteNonQuery()
            objOleDbConnection.Close()
            Return 1
        Catch ex As Exception
            LogEntry(sSQL & " - Query Execution Failed. Error : " & ex.Message & vbNewLine)
            Return 0
        End Try
    End Function

    'Values are passed as text, the way they are written into a statement.
    Private Sub AddTextParameters(ByVal objOleDbCommand As OleDbCommand, ByVal sValues() As Object)
        For Each sValue As Object In sValues
            ' Each value is joined with "" so it is sent as text. Nothing becomes an empty string,
            ' and a number such as 5000 goes as "5000".
            objOleDbCommand.Parameters.AddWithValue("?", sValue & "")
        Next
    End Sub
#End Region

#Region "Sub: LoadOrganisations()-Populate Organisation details into listbox in home form"
    ''' <summary>
    ''' Fills the Home list with every organisation database of the selected year and shows the
    ''' summary area only when there is at least one.
    ''' </summary>
    Public Sub loadorg()
        Dim i As Int32
        Dim Files As ObjectModel.ReadOnlyCollection(Of String)

        ' Creating the folder first lets GetFiles run on a new install that has no data folder
        ' yet.
        If Not My.Computer.FileSystem.DirectoryExists(DBPath) Then
            My.Computer.FileSystem.CreateDirectory(DBPath)
        End If

        FormHome.lbOrg.Items.Clear()
        ' Only top-level .mdb files are considered, and each must also pass Check_DB.
        Files = My.Computer.FileSystem.GetFiles(DBPath, FileIO.SearchOption.SearchTopLevelOnly, "*.mdb")
        For i = 0 To Files.Count - 1
            ' Check_DB sets the global sPWd while testing each file. After this loop, sPWd holds
            ' the password of the last file checked, not that of the open organisation.
            If Check_DB(Files(i)) Then
                FormHome.lbOrg.Items.Add(System.IO.Path.GetFileNameWithoutExtension(Files(i)))
            End If
        Next
        ' The summary labels and panel are shown only when at least one organisation was listed.
        If FormHome.lbOrg.Items.Count > 0 Then
            FormHome.Label28.Visible = True
            FormHome.Label29.Visible = True
            FormHome.Label5.Visible = True
            FormHome.Panel2.Visible = True
            FormHome.Label30.Visible = True
            FormHome.Label31.Visible = True
            FormHome.Label32.Visible = True
        Else
            FormHome.Label28.Visible = False
            FormHome.Label29.Visible = False
            FormHome.Label5.Visible = False
            FormHome.Panel2.Visible = False
            FormHome.Label30.Visible = False
            FormHome.Label31.Visible = False
            FormHome.Label32.Visible = False
        End If
        LogEntry("Total Deductors found : " & FormHome.lbOrg.Items.Count & vbNewLine)
    End Sub
#End Region

#Region "Function: Check_DB()-Checks whether db contains the assessment year required."
    ''' <summary>
    ''' Decides whether a database file belongs in the Home list by opening it with its own password
    ''' and comparing its assessment year with gSelectedAY.
    ''' </summary>
    Public Function Check_DB(ByVal sDBPath As String) As Boolean
        ' When this function loading each of organisation details from each db, this will validate is organistion contains all tables
        'required to Create Form16.
        If Not My.Computer.FileSystem.FileExists(sDBPath) Then Return False

        ' This local name hides the global DeductorName, which this check leaves unchanged.
        Dim DeductorName As String = System.IO.Path.GetFileNameWithoutExtension(sDBPath)
        ' A .Sef file holds base64 text that DecPassword turns back into the database password.
        ' Without that file, the default "admin" is tried.
        If System.IO.File.Exists(gAdminPwdfile & DeductorName & ".Sef") Then
            Dim sVar As String = My.Computer.FileSystem.ReadAllText(gAdminPwdfile & DeductorName & ".Sef")
            sPWd = DecPassword(sVar)
        Else
            sPWd = "admin"
        End If

        ' A separate connection string is built here, so the open organisation's sConStr stays as
        ' it is.
        Dim sTestDBConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDBPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"

        Try
            Dim conGetSchema As New OleDbConnection(sTestDBConStr)

            'Get Assessment Year from Deductor table.
            Dim cmdGetDeductorSerial As New OleDbCommand("Select AssessmentYear From Deductor", conGetSchema)
            Dim daGetDeductorSerial As New OleDbDataAdapter
            daGetDeductorSerial.SelectCommand = cmdGetDeductorSerial
            Dim dtGetData As New DataTable
            dtGetData.Locale = System.Globalization.CultureInfo.InvariantCulture
            daGetDeductorSerial.Fill(dtGetData)
            ' Only the first Deductor row counts. A matching year lists the file, while a
            ' different year, an empty table, a wrong password or a missing table all give False.
            If dtGetData.Rows.Count > 0 Then
                If gSelectedAY = dtGetData.Rows(0)("AssessmentYear").ToString Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

#Region "Function: To Add 0's after Decimal Point of Money Column-Return string"
    Public Function Fnum(ByVal valnum As String) As String
        ' Val reads leading digits and stops at the first character it cannot use. Examples:
        ' "12.5" gives "12.50", "1,200" gives "1.00" and "abc" gives "0.00".
        Return Format(Val(valnum), "0.00")
    End Function
#End Region

#Region "Sub: Open Template as per requirement"
    Public Sub OpenTemplate(ByVal sSourcePath As String, ByVal sDestinationPath As String)
        ' An empty destination does nothing.
        If sDestinationPath = "" Then Exit Sub
        Try
            If System.IO.File.Exists(sDestinationPath) Then
                ' An existing copy goes to the recycle bin so the fresh template can take its
                ' name. Only failures bring up a dialog.
                My.Computer.FileSystem.DeleteFile(sDestinationPath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
            End If
            My.Computer.FileSystem.CopyFile(sSourcePath, sDestinationPath)
            ' Opens the copy with the application the shell associates with its extension.
            System.Diagnostics.Process.Start(sDestinationPath)
        Catch ex As Exception
            LogEntry("Error While Opening Template at Open Template (Template Copying From '" & sSourcePath & "' and Pasting ar '" & sDestinationPath & "'). Error : " & ex.Message & vbNewLine)
        End Try
    End Sub
#End Region

#Region "Function:Print Form16,FVU Correction Note,View Corrected Data Sheet to printer"
    Public Function PrintForm16(ByVal sFilename As String) As String
        ' Description : This function is to Print "Form16","FVU Correction Note" & "View Corrected Data Sheet" to printer
        ' This Function takes Input Parameter as Filename of the file to be printed.
        ' This Function return value "" if Print command is successfully executed else returns the error message.

        Try
            If My.Computer.FileSystem.FileExists(sFilename) Then ' Check for file is exist or not.
                Dim printjob As Process = New Process ' Process Class to Print file using "print" command.
                printjob.StartInfo.CreateNoWindow = True
                ' The "print" verb asks the file's associated application to print it, and no
                ' window is requested.
                printjob.StartInfo.Verb = "print"
                printjob.StartInfo.FileName = sFilename
                printjob.Start()
                ' Waits at most 10000 ms for that application to finish, then asks its main window
                ' to close and releases the process handle.
                printjob.WaitForExit(10000)
                printjob.CloseMainWindow()
                printjob.Close()
            Else
                PrintForm16 = "The File " & sFilename & " is not found.It May be deleted/not created."
                Exit Function
            End If
        Catch Ex As Exception
            LogEntry("Error While Printing Form16(While Printing '" & sFilename & "').Error : " & Ex.Message & vbNewLine)
            PrintForm16 = Ex.Message
            Exit Function
        End Try
        PrintForm16 = ""
    End Function
#End Region

#Region "Sub: Read Alter Headings XML"
    Public Sub Get_AH_DT()
        ' gAH_XML is the same path as gAlterHeadingsXMLPath, which Get_Options reads into
        ' DT_AH_Options. This reads the file into gAH_DT instead.
        gAH_DT.ReadXml(gAH_XML)
    End Sub
#End Region

#Region "Common: Variabls"
    Public gAH_DT As New DataTable
    ''' <summary>
    ''' Initialised after sTemplatePath in text order, so it holds the full path.
    ''' </summary>
    Public gAH_XML As String = sTemplatePath & "Alter_Headings.xml"
    Public gDemoFolderPath As String = My.Application.Info.DirectoryPath & "\data\Demo\"
    Public gDemoWebPath As String = ""

    Public gDemoURLFilePath As String = My.Application.Info.DirectoryPath & "\data\format\Demo.xml"
    ''' <summary>
    ''' The .Sef password files sit directly in the program folder, one per organisation, named
    ''' after it.
    ''' </summary>
    Public gAdminPwdfile As String = My.Application.Info.DirectoryPath & "\"
    ''' <summary>
    ''' Its SelectGroupByInto supplies the per-employee tables that FillDeductionDetails and
    ''' Fill_Annx_Dtls read.
    ''' </summary>
    Public objDSH As New CytaTra.DataSetHelper
    Public gGiftDtlspath As String = My.Application.Info.DirectoryPath & "\data\format\GiftOptions.xml"
    Public gJustImported As Boolean = False


#End Region

#Region "Datatable colection"
    ''' <summary>
    ''' Computed once when the module starts. CreatemyITreturnLink puts it into every link it
    ''' builds.
    ''' </summary>
    Public ComputerID = Lorrovex_GetComputerID()
    Public gProgressCounter As Int32 = 0
    ''' <summary>
    ''' The DT_ tables hold the open organisation's data, and the DA_ adapters below send changes
    ''' back, as DA_F16 does for DT_F16 and DA_Deductor for DT_Deductor.
    ''' </summary>
    Public DT_F16 As New DataTable
    Public DT_Annexure As New DataTable
    Public DT_12BA As New DataTable
    Public DT_Deductor As New DataTable
    Public DT_Sec_17_1 As New DataTable
    Public DT_Sec_17_2_10 As New DataTable
    Public DT_Sec_80C As New DataTable
    Public DT_TDS_Details As New DataTable
    Public DA_F16 As OleDbDataAdapter
    Public DA_Annexure As OleDbDataAdapter
    Public DA_12BA As OleDbDataAdapter
    Public DA_Deductor As OleDbDataAdapter
    Public DA_Sec_17_1 As OleDbDataAdapter
    Public DA_Sec_17_2_10 As OleDbDataAdapter
    Public DA_Sec_80C As OleDbDataAdapter
    Public DA_TDS_Details As OleDbDataAdapter

    ''' <summary>
    ''' These paths follow sTemplatePath in text order, so they are full paths. Get_Options reads
    ''' all three, and Save_Options writes one back and reloads.
    ''' </summary>
    Public gOptionsXMLPath As String = sTemplatePath & "Options.xml"
    Public gAlterHeadingsXMLPath As String = sTemplatePath & "Alter_Headings.xml"
    Public gEmailOptionsXMLPath As String = sTemplatePath & "EmailOptions.xml"
    Public DT_Options As New DataTable
    Public DT_Email_Options As New DataTable
    Public DT_AH_Options As New DataTable
    Public DT_Gift_Dtls As New DataTable
#End Region

#Region "Sub: Fill Deduction Details Fields"
    ''' <summary>
    ''' Rebuilds one employee's deduction rows in DT_Sec_80C from the CVIA columns of DT_F16, then
    ''' marks the employee's F16 row as filled and saves that flag.
    ''' </summary>
    Public Sub FillDeductionDetails(ByVal EmpCode As String)
        Dim k As Int32
        Dim sCondition As String = "Employee_Serial_Number='" & EmpCode & "'"
        Dim dtCVIA As DataTable
        Dim i As Int32
        Dim Sec_Cols() As String
        Dim dtAlterHeadings As DataTable = DT_AH_Options
        Dim CVIAHead As String = ""
        Try
            ' Only the first row of the returned table is read below. An empty result leaves the
            ' employee's deduction rows and flag untouched.
            dtCVIA = objDSH.SelectGroupByInto("F16", DT_F16, "CVIA1_GrossAmount,CVIA1_DeductibleAmount,CVIA2_GrossAmount,CVIA2_DeductibleAmount,CVIA3_GrossAmount,CVIA3_DeductibleAmount,CVIA4_GrossAmount,CVIA4_DeductibleAmount,CVIA5_GrossAmount,CVIA5_DeductibleAmount,CVIA6_GrossAmount,CVIA6_DeductibleAmount,CVIA7_GrossAmount,CVIA7_DeductibleAmount,CVIA8_GrossAmount,CVIA8_DeductibleAmount,CVIA9_GrossAmount,CVIA9_DeductibleAmount,CVIA10_GrossAmount,CVIA10_DeductibleAmount,CVIA11_GrossAmount,CVIA11_DeductibleAmount,CVIA12_GrossAmount,CVIA12_DeductibleAmount,CVIA13_GrossAmount,CVIA13_DeductibleAmount,CVIA14_GrossAmount,CVIA14_DeductibleAmount,CVIA15_GrossAmount,CVIA15_DeductibleAmount,CVIA16_GrossAmount,CVIA16_DeductibleAmount,CVIA17_GrossAmount,CVIA17_DeductibleAmount,CVIA18_GrossAmount,CVIA18_DeductibleAmount,CVIA19_GrossAmount,CVIA19_DeductibleAmount,CVIA20_GrossAmount,CVIA20_DeductibleAmount,CVIA21_GrossAmount,CVIA21_DeductibleAmount,CVIA22_GrossAmount,CVIA22_DeductibleAmount,CVIA23_GrossAmount,CVIA23_DeductibleAmount,CVIA24_GrossAmount,CVIA24_DeductibleAmount,CVIA25_GrossAmount,CVIA25_DeductibleAmount,CVIA26_GrossAmount,CVIA26_DeductibleAmount,CVIA27_GrossAmount,CVIA27_DeductibleAmount,CVIA28_GrossAmount,CVIA28_DeductibleAmount,CVIA29_GrossAmount,CVIA29_DeductibleAmount,CVIA30_GrossAmount,CVIA30_DeductibleAmount", sCondition, "Employee_Serial_Number")
            CVIAHead = ""
            If dtCVIA.Rows.Count > 0 Then
                Dim drSec805() As DataRow
                ' Delete marks existing rows as deleted, so DT_Sec_80C keeps them as pending
                ' deletions until its changes are saved; the employee's old deductions are
                ' replaced, not duplicated.
                drSec805 = DT_Sec_80C.Select("Employee_Serial_Number='" & EmpCode & "'")
                ' Delete all existing records of the employee before insertion.
                Dim drDelete As DataRow
                For Each drDelete In drSec805
                    drDelete.Delete()
                Next

                For i = 0 To dtCVIA.Columns.Count - 1
                    ' Names are split on "_", so "CVIA3_GrossAmount" gives
                    ' {"CVIA3","GrossAmount"}. Sec_Cols(0) is the fallback heading, and
                    ' Sec_Cols(1) tells gross from deductible.
                    Sec_Cols = Split(dtCVIA.Columns(i).ColumnName, "_")
                    ' Null and zero amounts add no row, and text that Val cannot read as a number
                    ' also counts as zero.
                    If IsDBNull(dtCVIA.Rows(0)(dtCVIA.Columns(i).ColumnName)) OrElse Val(dtCVIA.Rows(0)(dtCVIA.Columns(i).ColumnName)) = 0 Then
                        Continue For
                    End If
                    ' Deductible columns are read together with their gross column, so they are
                    ' skipped as loop targets.
                    If Trim(Sec_Cols(1)) = "DeductibleAmount" Then Continue For
                    For k = 0 To dtAlterHeadings.Rows.Count - 1
                        ' Every heading row is checked without stopping, so with duplicate entries
                        ' the last match wins. "CVIA3_GrossAmount" is compared as "CVIA3".
                        If dtAlterHeadings.Rows(k)("Table_Column").ToString = Replace(dtCVIA.Columns(i).ColumnName, "_GrossAmount", "") Then CVIAHead = dtAlterHeadings.Rows(k)("Custom_Heading").ToString
                    Next
                    If CVIAHead = "" Then CVIAHead = Sec_Cols(0)
                    Dim drVia As DataRow
                    drVia = DT_Sec_80C.NewRow()
                    drVia("Employee_Serial_Number") = EmpCode
                    drVia("Fields_Section_80C") = CVIAHead
                    drVia("Gross_Amount") = Val(dtCVIA.Rows(0)(dtCVIA.Columns(i).ColumnName).ToString)
                    ' Relies on each gross column being directly followed by its deductible
                    ' column, as in the column list above. Example: CVIA2 gross 150000 and
                    ' deductible 100000 give one row with those two amounts under CVIA2's heading.
                    drVia("Deductable_amount") = Val(dtCVIA.Rows(0)(dtCVIA.Columns(i + 1).ColumnName).ToString)
                    DT_Sec_80C.Rows.Add(drVia)
                    ' Reset so the next pair does not inherit this heading.
                    CVIAHead = ""
                Next
                Dim drF16 As DataRow() = DT_F16.Select("Employee_Serial_Number='" & EmpCode & "'")
                ' The flag is set in memory and then saved by a custom update command that sets
                ' Is_CVIA_Filled=1 for this employee.
                drF16(0)("Is_CVIA_Filled") = True
                DA_F16.UpdateCommand = New OleDbCommand("Update F16 Set Is_CVIA_Filled=1 Where Employee_Serial_Number=?", DA_F16.SelectCommand.Connection)
                DA_F16.UpdateCommand.Parameters.AddWithValue("?", EmpCode)
                ' Update sends DT_F16's pending changes, and modified rows go through the command
                ' just assigned.
                DA_F16.Update(DT_F16)
            End If
        Catch ex As Exception
            LogEntry("Error While Filling Required Information in 80C at Emp Code : " & EmpCode & "." & vbNewLine & "Error:" & ex.Message)
        End Try
    End Sub
#End Region

#Region "Sub: Fill Annexure Details (Variables: Sec17_1_90-Sec17_1_97) from Annexure"
    ''' <summary>
    ''' Rebuilds one employee's salary rows in DT_Sec_17_1 and exemption rows in DT_Sec_17_2_10 from
    ''' the Annexure columns, then marks the F16 row as filled.
    ''' </summary>
    Public Sub Fill_Annx_Dtls(ByVal EmpCode As String)
        Dim dtSec_17_1 As DataTable
        Dim sCondition As String = "Employee_Serial_Number='" & EmpCode & "'"
        Dim dtAnnexure As DataTable
        Dim k As Int32
        Dim i As Int32
        Dim dtAlterHeadings As DataTable = DT_AH_Options
        Dim CVIAHead As String = ""
        Try
            CVIAHead = ""
            Dim ColumnName_Sec17_1 As String
            ' There are 150 salary columns, Sec17_1_1 to Sec17_1_150, followed by 12 exemption
            ' columns. Indexes 0 to 149 are the first group and 150 to 161 the second, which the i
            ' < 150 and i > 149 tests below rely on.
            ColumnName_Sec17_1 = "Sec17_1_1,Sec17_1_2,Sec17_1_3,Sec17_1_4,Sec17_1_5,Sec17_1_6,Sec17_1_7,Sec17_1_8,Sec17_1_9,Sec17_1_10,Sec17_1_11,Sec17_1_12,Sec17_1_13,Sec17_1_14,Sec17_1_15,Sec17_1_16,Sec17_1_17,Sec17_1_18,Sec17_1_19,Sec17_1_20,Sec17_1_21,Sec17_1_22,Sec17_1_23,Sec17_1_24,Sec17_1_25,Sec17_1_26,Sec17_1_27,Sec17_1_28,Sec17_1_29,Sec17_1_30,Sec17_1_31,Sec17_1_32,Sec17_1_33,Sec17_1_34,Sec17_1_35,Sec17_1_36,Sec17_1_37,Sec17_1_38,Sec17_1_39,Sec17_1_40,Sec17_1_41,Sec17_1_42,Sec17_1_43,Sec17_1_44,Sec17_1_45,Sec17_1_46,Sec17_1_47,Sec17_1_48,Sec17_1_49,Sec17_1_50,Sec17_1_51,Sec17_1_52,Sec17_1_53,Sec17_1_54,Sec17_1_55,Sec17_1_56,Sec17_1_57,Sec17_1_58,Sec17_1_59,Sec17_1_60,Sec17_1_61,Sec17_1_62,Sec17_1_63,Sec17_1_64,Sec17_1_65,Sec17_1_66,Sec17_1_67,Sec17_1_68,Sec17_1_69,Sec17_1_70,Sec17_1_71,Sec17_1_72,Sec17_1_73,Sec17_1_74,Sec17_1_75,Sec17_1_76,Sec17_1_77,Sec17_1_78,Sec17_1_79,Sec17_1_80,Sec17_1_81,Sec17_1_82,Sec17_1_83,Sec17_1_84,Sec17_1_85,Sec17_1_86,Sec17_1_87,Sec17_1_88,Sec17_1_89,Sec17_1_90,Sec17_1_91,Sec17_1_92,Sec17_1_93,Sec17_1_94,Sec17_1_95,Sec17_1_96,Sec17_1_97,Sec17_1_98,Sec17_1_99,Sec17_1_100,Sec17_1_101,Sec17_1_102,Sec17_1_103,Sec17_1_104,Sec17_1_105,Sec17_1_106,Sec17_1_107,Sec17_1_108,Sec17_1_109,Sec17_1_110,Sec17_1_111,Sec17_1_112,Sec17_1_113,Sec17_1_114,Sec17_1_115,Sec17_1_116,Sec17_1_117,Sec17_1_118,Sec17_1_119,Sec17_1_120,Sec17_1_121,Sec17_1_122,Sec17_1_123,Sec17_1_124,Sec17_1_125,Sec17_1_126,Sec17_1_127,Sec17_1_128,Sec17_1_129,Sec17_1_130,Sec17_1_131,Sec17_1_132,Sec17_1_133,Sec17_1_134,Sec17_1_135,Sec17_1_136,Sec17_1_137,Sec17_1_138,Sec17_1_139,Sec17_1_140,Sec17_1_141,Sec17_1_142,Sec17_1_143,Sec17_1_144,Sec17_1_145,Sec17_1_146,Sec17_1_147,Sec17_1_148,Sec17_1_149,Sec17_1_150,Expt10Sec17_2_1,Expt10Sec17_2_2,Expt10Sec17_2_3,Expt10Sec17_2_4,Expt10Sec17_2_5,Expt10Sec17_2_6,Expt10Sec17_2_7,Expt10Sec17_2_8,Expt10Sec17_2_9,Expt10Sec17_2_10,Expt10Sec17_2_11,Expt10Sec17_2_12"
            sCondition = "Employee_Serial_Number='" & EmpCode & "'"
            dtAnnexure = objDSH.SelectGroupByInto("F16", DT_Annexure, ColumnName_Sec17_1, sCondition, "Employee_Serial_Number")
            ' With no annexure data, the method ends here before any existing rows are deleted.
            If dtAnnexure.Rows.Count > 0 Then
            Else
                Exit Sub
            End If

            ' Both target tables lose this employee's old rows before new ones are added, so a
            ' rerun replaces rather than duplicates them.
            Dim drSec1701() As DataRow = DT_Sec_17_1.Select("Employee_Serial_Number='" & EmpCode & "'")
            Dim drDelete As DataRow
            For Each drDelete In drSec1701
                drDelete.Delete()
            Next
            Dim drSec171_2_10() As DataRow = DT_Sec_17_2_10.Select("Employee_Serial_Number='" & EmpCode & "'")
            Dim drDelSec171_2_10 As DataRow
            For Each drDelSec171_2_10 In drSec171_2_10
                drDelSec171_2_10.Delete()
            Next
            If dtAnnexure.Rows.Count > 0 Then
                For i = 0 To dtAnnexure.Columns.Count - 1
                    If i < 150 Then
                        CVIAHead = ""
                        For k = 0 To dtAlterHeadings.Rows.Count - 1
                            ' Stops at the first matching custom heading. With none, the column
                            ' name itself becomes the heading.
                            If dtAlterHeadings.Rows(k)("Table_Column").ToString = dtAnnexure.Columns(i).ColumnName Then
                                CVIAHead = dtAlterHeadings.Rows(k)("Custom_Heading").ToString
                                Exit For
                            End If
                        Next
                        If CVIAHead = "" Then CVIAHead = dtAnnexure.Columns(i).ColumnName
                        ' Zero or non-numeric values add no row. Example: Sec17_1_5 holding
                        ' "25000" with no custom heading adds a row headed "Sec17_1_5" with
                        ' Gross_Salary 25000.
                        If IsDBNull(dtAnnexure.Rows(0)(dtAnnexure.Columns(i).ColumnName).ToString) OrElse Val(dtAnnexure.Rows(0)(dtAnnexure.Columns(i).ColumnName).ToString) = 0 Then
                            Continue For
                        End If
                        Dim drVia As DataRow
                        drVia = DT_Sec_17_1.NewRow()
                        drVia("Employee_Serial_Number") = EmpCode
                        drVia("Fields_Section_17_1") = CVIAHead
                        drVia("Gross_Salary") = Val(dtAnnexure.Rows(0)(dtAnnexure.Columns(i).ColumnName).ToString)
                        DT_Sec_17_1.Rows.Add(drVia)
                        CVIAHead = ""
                    End If
                    ' Exemption columns go to DT_Sec_17_2_10, with the value in Amount.
                    If i > 149 Then
                        For k = 0 To dtAlterHeadings.Rows.Count - 1
                            ' Reset on each pass; the Exit For keeps a heading once found.
                            CVIAHead = ""
                            If dtAlterHeadings.Rows(k)("Table_Column").ToString = dtAnnexure.Columns(i).ColumnName Then
                                CVIAHead = dtAlterHeadings.Rows(k)("Custom_Heading").ToString
                                Exit For
                            End If
                        Next
                        If CVIAHead = "" Then CVIAHead = dtAnnexure.Columns(i).ColumnName
                        If IsDBNull(dtAnnexure.Rows(0)(dtAnnexure.Columns(i).ColumnName).ToString) OrElse Val(dtAnnexure.Rows(0)(dtAnnexure.Columns(i).ColumnName).ToString) = 0 Then
                            Continue For
                        End If

                        Dim drVia As DataRow
                        drVia = DT_Sec_17_2_10.NewRow()
                        drVia("Employee_Serial_Number") = EmpCode
                        drVia("Fields_Section_10_and_17_2") = CVIAHead
                        drVia("Amount") = Val(dtAnnexure.Rows(0)(dtAnnexure.Columns(i).ColumnName).ToString)
                        DT_Sec_17_2_10.Rows.Add(drVia)
                        CVIAHead = ""
                    End If
                Next
                Dim drF16 As DataRow() = DT_F16.Select("Employee_Serial_Number='" & EmpCode & "'")
                ' Same flag-and-save step as FillDeductionDetails, this time for Is_Annx_Filled.
                drF16(0)("Is_Annx_Filled") = True
                DA_F16.UpdateCommand = New OleDbCommand("Update F16 Set Is_Annx_Filled=1 Where Employee_Serial_Number=?", DA_F16.SelectCommand.Connection)
                DA_F16.UpdateCommand.Parameters.AddWithValue("?", EmpCode)
                DA_F16.Update(DT_F16)
            End If
        Catch ex As Exception
            LogEntry("Error While Filling Required Information in Annexure at Emp Code : " & EmpCode & "." & vbNewLine & "Error:" & ex.Message)
        End Try
    End Sub
#End Region

#Region "Function: Check PAN"
    ''' <summary>
    ''' Returns "" when the PAN passes; otherwise it returns the message for the first rule it
    ''' breaks.
    ''' </summary>
    Public Function CheckPAN(ByVal PAN As String) As String
        CheckPAN = ""
        Try
            ' The fourth character is checked before the length, so a short PAN with a wrong
            ' fourth character gets the fourth-character message.
            If Not ((Mid(PAN, 4, 1) = "P") Or (Mid(PAN, 4, 1) = "H") Or (Mid(PAN, 4, 1) = "C") Or (Mid(PAN, 4, 1) = "F") Or (Mid(PAN, 4, 1) = "A") Or (Mid(PAN, 4, 1) = "T") Or (Mid(PAN, 4, 1) = "L") Or (Mid(PAN, 4, 1) = "B") Or (Mid(PAN, 4, 1) = "J")) Then
                CheckPAN = "The fourth Character can be Only 'P','H','C','F','A','T','L','B','J'"
                Exit Function
            End If
            If Not (Len(PAN) = 10) Then
                CheckPAN = "PAN length has to be exactly 10 characters long."
                Exit Function
            End If
            ' Positions 1 to 5 and 10 must be A to Z (codes 65 to 90, so lower case fails), and
            ' positions 6 to 9 must be 0 to 9 (codes 48 to 57). Example: "ABCPE1234F" returns "".
            For i As Integer = 1 To 10
                If (i < 6) Or (i = 10) Then
                    If ((Asc(Mid(PAN, i, 1))) > 90 Or (Asc(Mid(PAN, i, 1))) < 65) Then
                        CheckPAN = "The first 5 characters and the last characters has to be an Alpha Character. "
                        Exit Function
                    End If
                Else
                    If ((Asc(Mid(PAN, i, 1))) > 57 Or (Asc(Mid(PAN, i, 1))) < 48) Then
                        CheckPAN = "The characters 6 to 9 has to be a numeric Character. "
                        Exit Function
                    End If
                End If
            Next i
            CheckPAN = ""
        Catch ex As Exception
            LogEntry("Error While Checking PAN at PANCheck() PAN='" & PAN & "' Error:" & ex.Message & vbNewLine)
        End Try
    End Function
#End Region

#Region "Function: Check TAN"
    Public Function CheckTAN(ByVal TAN As String) As String
        CheckTAN = ""
        Try
            If Not (Len(TAN) = 10) Then
                CheckTAN = "TAN length has to be exactly 10 characters long"
                Exit Function
            End If
            For i As Integer = 1 To 10
                ' Positions 1 to 4 and 10 must be capital letters, and positions 5 to 9 must be
                ' digits. Example: "ABCD12345E" returns "", while "ABC123456E" fails at position 4
                ' with the letter message.
                If (i < 5) Or (i = 10) Then
                    If ((Asc(Mid(TAN, i, 1))) > 90 Or (Asc(Mid(TAN, i, 1))) < 65) Then
                        CheckTAN = "The first 4 characters and the last characters has to be an Alpha Character."
                        Exit Function
                    End If
                Else
                    If ((Asc(Mid(TAN, i, 1))) > 57 Or (Asc(Mid(TAN, i, 1))) < 48) Then
                        CheckTAN = "The characters 5 to 9 has to be a numeric Character."
                        Exit Function
                    End If
                End If
            Next i
            CheckTAN = ""
        Catch ex As Exception
            LogEntry("Error While Checking TAN at PANCheck() PAN='" & TAN & "' Error:" & ex.Message & vbNewLine)
        End Try
    End Function
#End Region

#Region "Sub:When Deductor is changed for Alteration"
    ''' <summary>
    ''' Makes the named organisation the open one: logs in if it is protected, repoints the file
    ''' path and connection string, then updates the Home summary, menus, signatory globals and
    ''' logo.
    ''' </summary>
    Public Sub DeductorChanged(ByVal sSelectedDed As String)
        Try
            Dim dtTable As DataTable
            ' A .Sef file marks a protected organisation, so the login dialog runs first.
            If System.IO.File.Exists(gAdminPwdfile & sSelectedDed & ".Sef") Then
                gIsLoggedIn = False
                If Not gIsLoggedIn Then
                    Dim Dlg_Login As New DialogLogin
                    Dlg_Login.StartPosition = FormStartPosition.CenterParent
                    Dlg_Login.ShowDialog()
                    ' Leaving here keeps FileNameStr, sConStr and the menus on the previous
                    ' organisation.
                    If gLoginAbort Then Exit Sub
                    gLoginAbort = False
                End If
            Else
                gIsLoggedIn = True
                ' Unprotected databases use the default password. For protected ones, sPWd is not
                ' set here, so the value in place after the dialog is used.
                sPWd = "admin"
            End If

            Application.DoEvents()
            ' Order matters: FileDataPath must be set before sConStr is rebuilt from it. The
            ' organisation name is also the file name, so "Acme" opens DBPath & "Acme.mdb".
            FileNameStr = sSelectedDed
            DeductorName = FileNameStr
            FileDataPath = DBPath & DeductorName & ".mdb"
            sConStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileDataPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & sPWd & "'"

            ' DT_Deductor is read only after fillDeductorSummary returns, so the signatory fields
            ' below come from whatever that call leaves in it.
            FormHome.fillDeductorSummary()
            ' Menus that need an open organisation are enabled only for a non-empty name.
            If Not DeductorName = "" Then
                MDIMain.LabelOrgName.Text = DeductorName
                MDIMain.ImportToolStripMenuItem.Enabled = True
                MDIMain.CreateForm16ToolStripMenuItem.Enabled = True
                MDIMain.DistributeForm16ToolStripMenuItem.Enabled = True
                MDIMain.VerifyToolStripMenuItem.Enabled = True
            End If
            dtTable = DT_Deductor
            If dtTable.Rows.Count > 0 Then
                gAuthEmpCode = dtTable.Rows(0)("ResponsibleSerialNo").ToString
                gAuthSignatory = dtTable.Rows(0)("ResponsibleNameofthePerson").ToString
                gAuthPersonFather = dtTable.Rows(0)("ResponsibleFather").ToString
                gAuthPersonDesignation = dtTable.Rows(0)("ResponsibleDesignationofthePerson").ToString
                gTAN = dtTable.Rows(0)("TANofDeductorSeller").ToString
                gImageExt = dtTable.Rows(0)("LogoExtn").ToString
                ' Shows the Logo column of the first deductor row on the Home screen, or hides the
                ' picture box when that column is null.
                DisplayImageAtPanel(FormHome.pb_Home_Logo, "Logo")
            End If
            Application.DoEvents()

        Catch ex As Exception
            ' A failure is only logged, and globals already set keep their new values.
            LogEntry("Error While Changing Deductor at DeductorChanged(). Error:" & ex.Message & vbNewLine)
        End Try
    End Sub
#End Region

#Region "Function: myITreturn Link"
    Public Function CreatemyITreturnLink(ByVal EmpCode As String, ByVal MITRPart As String, ByVal RowCount As Int64) As String
        Dim sData As String = ""
        Try
            ' Fields are joined with "^" in this order: employee part, deductor part
            ' (gDeductorString, rebuilt by the worker before each run), AYear, the program
            ' version, ComputerID and RowCount.
            sData = MITRPart & gDeductorString & AYear & "^" & My.Application.Info.Version.ToString & "^" & ComputerID & "^" & RowCount & "^"
            ' ASCII encoding turns any non-ASCII character into "?" before the base64 step.
            Dim bytesToEncode As Byte() = System.Text.Encoding.ASCII.GetBytes(sData)
            ' RID carries the trimmed TAN, and Input carries the base64 of the joined fields.
            Dim sQueryString As String = "?RID=" & Trim(gTAN) & "&Input=" & System.Convert.ToBase64String(bytesToEncode)
            Dim sDataString As String = "http://www.myitreturn.com/Form16.html" & sQueryString

            ' Uses the first row for EmpCode. When there is none, indexing throws, and the error
            ' is logged and "" returned.
            Dim drF16() As DataRow = DT_F16.Select("Employee_Serial_Number='" & EmpCode & "'")
            ' Stored in both the in-memory row and the database, so the worker's next run sees the
            ' link and skips the row.
            drF16(0)("mITrString") = sDataString
            ExecuteSQLWithParams("Update F16 Set mITrString=? Where Employee_Serial_Number=?", sDataString, EmpCode)
            Return sDataString
        Catch ex As Exception
            LogEntry("Error While Creating Link CreatemyITreturnLink() For Employee ='" & EmpCode & "' Error:" & ex.Message & vbNewLine)
            Return ""
        End Try
    End Function
#End Region

#Region "Sub: Fill TDS Details from Challan"
    ''' <summary>
    ''' For one challan serial number, copies each employee's non-zero TDS set with that suffix,
    ''' plus the challan's details, into TDS Details.
    ''' </summary>
    Public Sub FillTDSDtls(ByVal SrNo As String)
        Dim sSQL, sSQL2 As String
        Dim dtTable1 As DataTable
        Dim dtTable2 As DataTable
        Dim i As Int32
        Dim k As Int32
        Dim TDSEmpCode As String = ""
        Try
            ' Reads the 18 numbered TDS column sets for every employee. SrNo picks one set by its
            ' suffix.
            sSQL = "SELECT F16.[Employee Serial Number],F16.[TDS Amount_12], F16.[TDS Amount_1], F16.[Surcharge Amount_1], F16.[Education Cess Amount_1], F16.Higher_Education_Cess_1, F16.Total_Tax_Deposited_1, F16.[TDS Amount_2], F16.[Surcharge Amount_2], F16.[Education Cess Amount_2], F16.Higher_Education_Cess_2, F16.Total_Tax_Deposited_2, F16.[TDS Amount_3], F16.[Surcharge Amount_3], F16.[Education Cess Amount_3], F16.Higher_Education_Cess_3, F16.Total_Tax_Deposited_3, F16.[TDS Amount_4], F16.[Surcharge Amount_4], F16.[Education Cess Amount_4], F16.Higher_Education_Cess_4, F16.Total_Tax_Deposited_4, F16.[TDS Amount_5], F16.[Surcharge Amount_5], F16.[Education Cess Amount_5],F16.Higher_Education_Cess_5, F16.Total_Tax_Deposited_5, F16.[TDS Amount_6], F16.[Surcharge Amount_6], F16.[Education Cess Amount_6], F16.Higher_Education_Cess_6, F16.Total_Tax_Deposited_6, F16.[TDS Amount_7], F16.[Surcharge Amount_7], F16.[Education Cess Amount_7], F16.Higher_Education_Cess_7, F16.Total_Tax_Deposited_7, F16.[TDS Amount_8], F16.[Surcharge Amount_8], F16.[Education Cess Amount_8], F16.Higher_Education_Cess_8, F16.Total_Tax_Deposited_8, F16.[TDS Amount_9], F16.[Surcharge Amount_9], F16.[Education Cess Amount_9], F16.Higher_Education_Cess_9, F16.Total_Tax_Deposited_9, F16.[TDS Amount_10], F16.[Surcharge Amount_10],F16.[Education Cess Amount_10] ,F16.Higher_Education_Cess_10, F16.Total_Tax_Deposited_10, F16.[TDS Amount_11], F16.[Surcharge Amount_11], F16.[Education Cess Amount_11], F16.Higher_Education_Cess_11, F16.Total_Tax_Deposited_11, F16.[Surcharge Amount_12], F16.[Education Cess Amount_12], F16.Higher_Education_Cess_12, F16.Total_Tax_Deposited_12, F16.[TDS Amount_13],F16.[Surcharge Amount_13], F16.Higher_Education_Cess_13,[Education Cess Amount_13], F16.Total_Tax_Deposited_13, F16.[TDS Amount_14], F16.[Surcharge Amount_14], F16.[Education Cess Amount_14], F16.Higher_Education_Cess_14, F16.Total_Tax_Deposited_14, F16.[TDS Amount_15], F16.[Surcharge Amount_15], F16.[Education Cess Amount_15], F16.Higher_Education_Cess_15, F16.Total_Tax_Deposited_15, F16.[TDS Amount_16], F16.[Surcharge Amount_16], F16.[Education Cess Amount_16], F16.Higher_Education_Cess_16, F16.Total_Tax_Deposited_16, F16.[TDS Amount_17], F16.[Surcharge Amount_17], F16.[Education Cess Amount_17], F16.Higher_Education_Cess_17, F16.Total_Tax_Deposited_17, F16.[TDS Amount_18], F16.[Surcharge Amount_18], F16.[Education Cess Amount_18], F16.Higher_Education_Cess_18, F16.Total_Tax_Deposited_18 FROM F16;  "
            dtTable1 = GetData(sSQL)
            For k = 0 To dtTable1.Rows.Count - 1
                TDSEmpCode = dtTable1.Rows(k)("Employee Serial Number").ToString
                For i = 0 To dtTable1.Columns.Count - 1
                    ' Only the column named "TDS Amount_" & SrNo matches. SrNo "3" matches "TDS
                    ' Amount_3", and a SrNo outside 1 to 18 matches none, so nothing is written.
                    If dtTable1.Columns(i).ColumnName = "TDS Amount_" & SrNo Then
                        If Not Val(dtTable1.Rows(k)("TDS Amount_" & SrNo).ToString) = 0 Then
                            sSQL2 = "SELECT Challan.[Sr No], Challan.[Challan Number], Challan.[BSR Code], Challan.[Challan Date], Challan.[Cheque / DD No] FROM Challan Where ([Sr No]=?);"
                            ' The challan is looked up again for each employee with a non-zero
                            ' amount. An unknown SrNo finds no row and writes nothing.
                            dtTable2 = GetDataWithParams(sSQL2, SrNo)
                            If dtTable2.Rows.Count > 0 Then
                                ' The employee's existing row for this challan number is deleted
                                ' first, so a rerun replaces it rather than adding a second.
                                ExecuteSQLWithParams("DELETE * FROM [TDS Details] WHERE ([TDS Details].[Emp Serial No]=?) And ([Challan Number]=?);", TDSEmpCode, dtTable2.Rows(0)("Challan Number").ToString)
                                sSQL = "INSERT INTO [TDS Details] ( [Emp Serial No], TDS, Surcharge, [Education Cess], [Higher Edu Cess], [Total Tax Deducted], [Cheque / DD No], [BSR Code], [Challan Date], [Challan Number] ) values "
                                sSQL += " (?,?,?,?,?,?,?,?,?,?)"
                                ' Values follow the column list above: employee, the five amounts
                                ' of set SrNo, then cheque, BSR code, date and number from the
                                ' challan. Example: an employee with TDS Amount_3 = 5000 gets one
                                ' row carrying 5000 and challan 3's details.
                                ExecuteSQLWithParams(sSQL, TDSEmpCode, dtTable1.Rows(k)("TDS Amount_" & SrNo), dtTable1.Rows(k)("Surcharge Amount_" & SrNo), dtTable1.Rows(k)("Education Cess Amount_" & SrNo), dtTable1.Rows(k)("Higher_Education_Cess_" & SrNo), dtTable1.Rows(k)("Total_Tax_Deposited_" & SrNo), dtTable2.Rows(0)("Cheque / DD No"), dtTable2.Rows(0)("BSR Code"), dtTable2.Rows(0)("Challan Date"), dtTable2.Rows(0)("Challan Number").ToString)
                                ' Leaves the column scan once this employee's set has been
                                ' handled.
                                Exit For
                            End If
                        End If
                    End If
                Next i
            Next
        Catch ex As Exception
            LogEntry("Error While Filling Required Information of Challan at FillTDSDtls() For Challan N0 ='" & SrNo & "' Error:" & ex.Message & vbNewLine)
        End Try
    End Sub
#End Region

    'Check whether the Options table has been populated with values

#Region "Function:GetOptions from Database"
    ''' <summary>
    ''' Loads the Form16 settings, texts and signatory from the open database into globals, creates
    ''' the PDF folders, and reads the custom titles.
    ''' </summary>
    Public Function GetOptions() As Boolean
        Dim sSQL As String
        Dim dtTable As DataTable
        Dim i As Int32
        Try
            sSQL = "Select * From Options;"
            ' Options supplies the texts, flags and folders, and Deductor supplies the signatory.
            ' Only row 0 of each is read.
            dtTable = GetData(sSQL)
            gSchemaTableDeductor = GetData("Select * From Deductor;")

            ' With no Deductor row, the message shows and the later Rows(0) read throws, so the
            ' function logs and returns False.
            If gSchemaTableDeductor.Rows.Count > 0 Then
            Else : MsgBox("Unable to create Form16 'Deductor Details' not available", MsgBoxStyle.Critical)
            End If


            ' The current folder is created before it is replaced by the path stored in Options,
            ' and that path is created too.
            If Not My.Computer.FileSystem.DirectoryExists(gSignedPath) Then My.Computer.FileSystem.CreateDirectory(gSignedPath)
            gSignedPath = dtTable.Rows(0)("SignedPDFPath").ToString()
            If Not My.Computer.FileSystem.DirectoryExists(gSignedPath) Then My.Computer.FileSystem.CreateDirectory(gSignedPath)
            If Not My.Computer.FileSystem.DirectoryExists(gUnsignedPath) Then My.Computer.FileSystem.CreateDirectory(gUnsignedPath)
            gUnsignedPath = dtTable.Rows(0)("UnsignedPDFPath").ToString()
            If Not My.Computer.FileSystem.DirectoryExists(gUnsignedPath) Then My.Computer.FileSystem.CreateDirectory(gUnsignedPath)

            ' These flags are assigned straight from the cell, so a null value throws and the
            ' function returns False.
            gSign = dtTable.Rows(0)("IsSign")
            gAddPwd = dtTable.Rows(0)("IsAddPwd")
            gPwd = dtTable.Rows(0)("Pwd").ToString()
            gIsGenerateSalaryAnnx = dtTable.Rows(0)("IsSalaryAnnx")
            gISgenerateForm12BA = dtTable.Rows(0)("IsForm12BA")
            gAuthEmpCode = gSchemaTableDeductor.Rows(0)("ResponsibleSerialNo").ToString
            gAuthSignatory = gSchemaTableDeductor.Rows(0)("ResponsibleNameofthePerson").ToString
            gAuthPersonFather = gSchemaTableDeductor.Rows(0)("ResponsibleFather").ToString
            gAuthPersonDesignation = gSchemaTableDeductor.Rows(0)("ResponsibleDesignationofthePerson").ToString
            gForm16HeaderText = dtTable.Rows(0)("Form16 Text Header").ToString()
            gForm16DecText = dtTable.Rows(0)("Form16 Text").ToString()
            gForm12BAText = dtTable.Rows(0)("Form 12BA Text").ToString()
            gCoveringPageText = dtTable.Rows(0)("Covering Page Text").ToString()
            gForm16Note = dtTable.Rows(0)("Form16 Note").ToString()
            gForm12BANote = dtTable.Rows(0)("Form12BA Note").ToString()
            gPageFooterName = dtTable.Rows(0)("PageFooterName").ToString()
            gPDFName = dtTable.Rows(0)("PdfName").ToString()
            ' CBool of the text accepts "True", "False" or a number.
            gShowPreTDS = CBool(dtTable.Rows(0)("IsShowTDSDeclaration").ToString)
            gPreTDSDec = dtTable.Rows(0)("TDSDeclaration")
            gIs12BAHeadsChanged = CBool(dtTable.Rows(0)("Is12BAHeadsChanged"))

            gLogoHeight = dtTable.Rows(0)("LogoHeight").ToString
            gLogoWidth = dtTable.Rows(0)("Logowidth").ToString

            ' gIsLogoAvbl only records whether the Logo column holds a value.
            If IsDBNull(gSchemaTableDeductor.Rows(0)("Logo")) Then
                gIsLogoAvbl = False
            Else
                gIsLogoAvbl = True
            End If

            ' The database's Alter Headings table uses spaced column names, unlike the underscored
            ' names in the XML headings read into DT_AH_Options.
            sSQL = "Select [Table Column],[Custom Heading] From [Alter Headings] Where [Which Table]='F16'"
            dtTable = GetData(sSQL)
            ' Five table-column names set five titles. Other rows are ignored, and a title with no
            ' row keeps its earlier value.
            For i = 0 To dtTable.Rows.Count - 1
                'Fill Custom Headings for Selected Tables
                If dtTable.Rows(i)("Table Column").ToString = "TDS from Previous Employer" Then
                    gTDSFrmPreEmplrTitle = dtTable.Rows(i)("Custom Heading").ToString
                ElseIf dtTable.Rows(i)("Table Column").ToString = "House Income" Then
                    gHPTitle = dtTable.Rows(i)("Custom Heading").ToString
                ElseIf dtTable.Rows(i)("Table Column").ToString = "Other Source Income1" Then
                    gOtherSrcIncome1 = dtTable.Rows(i)("Custom Heading").ToString
                ElseIf dtTable.Rows(i)("Table Column").ToString = "Other Source Income2" Then
                    gOtherSrcIncome2 = dtTable.Rows(i)("Custom Heading").ToString
                ElseIf dtTable.Rows(i)("Table Column").ToString = "Other Source Income3" Then
                    gOtherSrcIncome3 = dtTable.Rows(i)("Custom Heading").ToString
                End If
            Next
            Return True
        Catch ex As Exception
            LogEntry("Error While Getting Options before creating Form16 at GetOptions(). Error:" & ex.Message & vbNewLine)
            Return False
        End Try
    End Function
#End Region


#Region "Sub: Stop,Start & Seconds To Text(Variable Used in New Features)"
    Public Sub StopBackgroundWorkermitrlink()
        ' Stop Background processing
        If MDIMain.BackgroundWorkermitrlink.IsBusy Then
            ' CancelAsync only asks. DoWork stops at its next per-row check.
            MDIMain.BackgroundWorkermitrlink.CancelAsync()
        End If
        LogEntry("Background Process(BackgroundWorkermitrlink)  Stopped At:" & Now & vbNewLine)
        ' Setting this blocks StartBackgroundWorkermitrlink, and so the timer, until other code
        ' sets it False.
        gOtherProcess = True
    End Sub
    Public Sub StartBackgroundWorkermitrlink()
        ' gOtherProcess starts True, so the worker stays idle until other code clears it.
        If gOtherProcess Then Exit Sub

        ' The IsBusy check avoids calling RunWorkerAsync on a running worker, which would throw.
        If Not MDIMain.BackgroundWorkermitrlink.IsBusy = True Then

            ' Start Background Process.
            LogEntry("Background Process(BackgroundWorkermitrlink)  Started At:" & Now & vbNewLine)
            MDIMain.BackgroundWorkermitrlink.RunWorkerAsync()
        End If
    End Sub

#End Region

#Region "Function: Reading and Saving Image Binary into Database."
    ''' <summary>
    ''' Stores an image file's bytes in the named Deductor column and, for the signature image, also
    ''' its path.
    ''' </summary>
    Public Function WriteBlobToAccess(ByVal ImageLocation As String, ByVal sColName As String) As Boolean
        Try
            ' FileNameStr stays empty until DeductorChanged sets it, so there is no database to
            ' write to yet.
            If FileNameStr = "" Then
                MsgBox("Please add organisaton first and then load images.", MsgBoxStyle.Information)
                Return False
            End If
            Dim connPass As New OleDbConnection(sConStr)
            ' sColName is placed into the statement as the column name. The statement has no
            ' WHERE, so every Deductor row receives the image.
            Dim cmdPassOleDb As New OleDbCommand("UPDATE Deductor SET " & sColName & "=? ", connPass)

            '0. Open input stream
            Dim fs As New FileStream(ImageLocation, FileMode.Open, FileAccess.Read)

            '1. Create array with size equal file
            Dim pic As Byte() = New Byte(fs.Length - 1) {}
            '2. Read bytes from stream
            fs.Read(pic, 0, pic.Length)
            '3. close stream
            fs.Close()

            '4. OleDbParameter
            Dim paramPicture As New OleDbParameter
            paramPicture.ParameterName = "@Picture"
            ' LongVarBinary carries the bytes to the binary column, and Size is the byte count
            ' read from the file.
            paramPicture.OleDbType = OleDbType.LongVarBinary
            paramPicture.Size = pic.Length
            paramPicture.Direction = ParameterDirection.Input
            paramPicture.SourceVersion = DataRowVersion.Current
            paramPicture.SourceColumnNullMapping = False
            paramPicture.IsNullable = False
            paramPicture.SourceColumn = "@Picture"
            paramPicture.Value = pic

            '5. Add new OleDbParameter to OleDbCommand
            cmdPassOleDb.Parameters.Add(paramPicture)

            '6. Open connection and execute insert
            connPass.Open()
            cmdPassOleDb.ExecuteNonQuery()
            connPass.Close()
            ' Only the signature image also stores its source path, saved through DA_Deductor with
            ' its own update command.
            If sColName = "SignImage" Then
                DT_Deductor.Rows(0)("SignImagePath") = ImageLocation
                DA_Deductor.UpdateCommand = New OleDbCommand("Update Deductor set SignImagePath=?", DA_Deductor.SelectCommand.Connection)
                DA_Deductor.UpdateCommand.Parameters.AddWithValue("?", ImageLocation)
                DA_Deductor.Update(DT_Deductor)
            End If
            ' Get_Data_DT("Deductor") is called after the write.
            Get_Data_DT("Deductor")
            Return True
        Catch ex As Exception
            ' Any exception, including a missing image file, returns False without logging.
            Return False
        End Try
    End Function
#End Region

#Region "Function: Check Directory Write Permisions"
    ''' <summary>
    ''' Returns True only when some access rule for the current user or one of their groups allows
    ''' Write on the folder and no such rule denies it.
    ''' </summary>
    Public Function CanWriteTo(ByVal DirectoryPath As String) As Boolean
        'When We say whether user has "WRITE" permissions to a directory, it can means,
        'Permissions given to User directly or to the group.
        'Right now, we need to check - whether (Allow or Deny) is given to the user (or group of users)
        'Accordingly, whether the newly created file will have access for (Read), (Write), or (Execute).
        'So, for the sake of clarifications, I'll name few terms/mapping.

        '- Permission given to User is named as "UserPermission".
        '- Permissions given to Groups of User is named as "RolePermissions"
        '- If "Write permission has allowed to user" - "AllowedWithUserPermission = True"
        '- If "Write permission has denied to user" - "DeniedWithUserPermission = True"

        Dim dirInfo As DirectoryInfo = FileIO.FileSystem.GetDirectoryInfo(DirectoryPath)
        ' The ACL is read before the Try, so a missing folder or unreadable ACL throws to the
        ' caller.
        Dim dirSecurity As DirectorySecurity = dirInfo.GetAccessControl()

        Dim userCurrent As WindowsIdentity = WindowsIdentity.GetCurrent() ' Current Username
        Dim rolePrincipal As WindowsPrincipal = Threading.Thread.CurrentPrincipal ' Current Username

        ' Get - dir Access Rules
        ' includeExpicit - should the rule include required explicity (directly to user or role)
        ' IncludeInherited - should the rule include inherited rules from parent folders.
        Dim permissionCollection As AuthorizationRuleCollection = dirSecurity.GetAccessRules(True, True, GetType(SecurityIdentifier))

        Dim accRuleSecurity As FileSystemAccessRule

        Dim DeniedWithUserPermission As Boolean = False
        Dim AllowedWithUserPermission As Boolean = False

        Try
            ' Loop through each single access rule
            For sar As Int32 = 0 To permissionCollection.Count - 1
                accRuleSecurity = permissionCollection.Item(sar)

                ' Get youy permission
                If Not (userCurrent.User.Equals(accRuleSecurity.IdentityReference) Or _
                        rolePrincipal.IsInRole(accRuleSecurity.IdentityReference)) Then
                    Continue For
                Else
                    ' Get - Denied permission (by User or Role)
                    If (accRuleSecurity.AccessControlType.Equals(AccessControlType.Deny)) Then

                        ' FileSystemRights.Write is several bits together, and this test needs all
                        ' of them. A Modify rule contains them and counts; a ReadAndExecute rule
                        ' does not.
                        If (accRuleSecurity.FileSystemRights And FileSystemRights.Write) = FileSystemRights.Write Then
                            DeniedWithUserPermission = True
                        End If


                    ElseIf (accRuleSecurity.AccessControlType.Equals(AccessControlType.Allow)) Then
                        ' Allowd write access
                        If (accRuleSecurity.FileSystemRights And FileSystemRights.Write) = FileSystemRights.Write Then
                            AllowedWithUserPermission = True
                        End If
                    End If

                End If
            Next

            'Get whether you have Write Permissions
            If AllowedWithUserPermission And Not DeniedWithUserPermission Then
                Return True
            Else
                Return False ' Don't have permission
            End If

        Catch ex As Exception
            ' After a logged error the function ends without a Return, so it gives False.
            LogEntry("Error while getting Write Permission to directory (" & DirectoryPath & "). Error:" & ex.Message & vbNewLine)
        End Try

    End Function
#End Region

#Region "Function: Create EventLog to Log Errors"
    Public Function LogEntry(ByVal sEntry As String) As Boolean
        ' Every failure is swallowed, so logging never throws to its caller, and nothing assigns
        ' the Boolean result.
        Try
            ' Logs to a file for one named OS name or when gEvtWriteAccess is False; otherwise
            ' uses the event log.
            If gOSName = "Microsoft® Windows Vista™ Business" Or Not gEvtWriteAccess Then
                Dim FileNum As Short
                If Not My.Computer.FileSystem.DirectoryExists(gLogFilePath) Then
                    My.Computer.FileSystem.CreateDirectory(gLogFilePath)
                End If
                ' One file per day, named from today's date as dd_MM_yyyy plus ".Log". Each entry
                ' is followed by a separator line.
                Dim Path As String = gLogFilePath & Format(Now(), "dd_MM_yyyy") & ".Log"
                FileNum = FreeFile()
                FileOpen(FileNum, Path, OpenMode.Append)
                PrintLine(FileNum, vbNewLine & sEntry & "--------------------@-------------------" & vbNewLine)
                FileClose(FileNum)
            Else
                Try
                    Dim evtLog As New EventLog
                    'set the event log and its source
                    evtLog.Log = "SDF16"
                    ' Writes to the "SDF16" log under this source. Any failure here falls back to
                    ' the same daily file below.
                    evtLog.Source = "Dallalin DF16 Log"
                    'write an entry to the log
                    evtLog.WriteEntry(sEntry)
                    'change settings as necessary
                    evtLog.ModifyOverflowPolicy(OverflowAction.OverwriteAsNeeded, 7)
                    ' When the log is full, old entries are overwritten as needed, and its size is
                    ' capped at 3072 KB.
                    evtLog.MaximumKilobytes = 3072
                Catch ex As Exception
                    'Write Errors to Log file's.
                    Dim FileNum As Short
                    If Not My.Computer.FileSystem.DirectoryExists(gLogFilePath) Then
                        My.Computer.FileSystem.CreateDirectory(gLogFilePath)
                    End If
                    Dim Path As String = gLogFilePath & Format(Now(), "dd_MM_yyyy") & ".Log"
                    FileNum = FreeFile()
                    FileOpen(FileNum, Path, OpenMode.Append)
                    PrintLine(FileNum, vbNewLine & sEntry & "--------------------@-------------------" & vbNewLine)
                    FileClose(FileNum)
                End Try
            End If
        Catch ex As Exception
        End Try

    End Function
#End Region

#Region "Get Installed OS name."
    Public Function GetOS() As String

        Dim mySearch As WqlObjectQuery = New WqlObjectQuery("select * from win32_OperatingSystem")
        Dim myOsInfo As ManagementObjectSearcher = New ManagementObjectSearcher(mySearch)
        Dim myInfo As ManagementObject
        Dim fullWindowsName As String
        Dim winItems() As String
        Dim winName As String = ""

        For Each myInfo In myOsInfo.Get()

            ' Win32_OperatingSystem's Name is the caption followed by "|" and the system folder
            ' and boot partition. Only the part before the first "|" is kept.
            fullWindowsName = myInfo("Name")
            winItems = Split(fullWindowsName, "|"c)
            winName = winItems(0)
            ' Returns from the first object found. With none, the result is "".
            Return winName

        Next
        Return winName

    End Function
#End Region

#Region "Sub: Export Grid to Excel"
    Public Sub ExportGridToExcel(ByVal dgTable As DataGridView)
        Dim xlApp As Object
        ' No spreadsheet application leaves xlApp Nothing, which the message below reports.
        Try
            xlApp = CreateObject("Excel.Application")
        Catch ex As Exception
            xlApp = Nothing
        End Try
        If xlApp Is Nothing Then
            MsgBox("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.", MsgBoxStyle.Critical)
            LogEntry("It appears that Excel is not installed on this machine. This operation requires MS Excel to be installed on this machine.")
        Else
            Try
                ' The workbook is visible while it fills.
                xlApp.Visible = True
                With xlApp
                    .SheetsInNewWorkbook = 1
                    .Workbooks.Add()
                    .Worksheets(1).Select()

                    Dim iCol, iRow As Integer
                    iCol = 1
                    For Each col As DataGridViewColumn In dgTable.Columns
                        ' Row 1 holds the header texts. Data starts at row 2, with one sheet row
                        ' per grid row and cells in grid column order.
                        .Cells(1, iCol).Value = col.HeaderText

                        iCol += 1
                    Next

                    iRow = 2

                    For Each row As DataGridViewRow In dgTable.Rows
                        Dim iColumn As Integer = 1
                        For Each cell As DataGridViewCell In row.Cells
                            ' Each cell is written through its own COM call, so time grows with
                            ' rows times columns.
                            .Cells(iRow, iColumn).Value = cell.Value
                            iColumn += 1
                        Next

                        iRow += 1
                    Next
                End With

                ' Excel is quit and the COM reference released as soon as filling ends.
                xlApp.Quit()
                If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
                xlApp = Nothing


                MsgBox("Export to Excel Complete", MsgBoxStyle.Information)
            Catch ex As Exception
                LogEntry("Error Source:" & ex.Source & ". Error : " & ex.Message)
            End Try
        End If
    End Sub
#End Region

#Region "Function: Display Image in PictureBox"
    Public Function DisplayImageAtPanel(ByVal PbImg As PictureBox, ByVal sCol As String) As Boolean
        ' With no table, the function returns False without touching the picture box.
        If DT_Deductor Is Nothing Then
        Else
            Dim inRows As Integer = DT_Deductor.Rows.Count

            If inRows > 0 Then
                If (IsDBNull(DT_Deductor.Rows(0)(sCol))) Then
                    PbImg.Visible = False
                    ' DoEvents lets the change paint at once.
                    Application.DoEvents()
                    Return False
                End If
                ' The column must hold a byte array. The stream is left open, as Image.FromStream
                ' needs while the image is in use.
                Dim result() As Byte = DT_Deductor.Rows(0)(sCol)
                Dim mstream As New System.IO.MemoryStream(result)
                PbImg.Image = System.Drawing.Image.FromStream(mstream)
                PbImg.Visible = True
                Application.DoEvents()
                Return True
            Else
                PbImg.Visible = False
                Application.DoEvents()
                Return False
            End If
        End If
    End Function
#End Region

#Region "Function: Get State"
    Public Function Get_State(ByVal sTag As String) As String
        ' Codes "1" to "35" and "99" are matched as text. Any other tag, such as "01" or "36",
        ' also returns "OTHERS".
        Select Case sTag
            Case "1"
                Return "ANDAMAN AND NICOBAR ISLANDS"
            Case "2"
                Return "ANDHRA PRADESH"
            Case "3"
                Return "ARUNACHAL PRADESH"
            Case "4"
                Return "ASSAM"
            Case "5"
                Return "BIHAR"
            Case "6"
                Return "CHANDIGARH"
            Case "7"
                Return "DADRA & NAGAR HAVELI"
            Case "8"
                Return "DAMAN & DIU"
            Case "9"
                Return "DELHI"
            Case "10"
                Return "GOA"
            Case "11"
                Return "GUJARAT"
            Case "12"
                Return "HARYANA"
            Case "13"
                Return "HIMACHAL PRADESH"
            Case "14"
                Return "JAMMU & KASHMIR"
            Case "15"
                Return "KARNATAKA"
            Case "16"
                Return "KERALA"
            Case "17"
                Return "LAKSHWADEEP"
            Case "18"
                Return "MADHYA PRADESH"
            Case "19"
                Return "MAHARASHTRA"
            Case "20"
                Return "MANIPUR"
            Case "21"
                Return "MEGHALAYA"
            Case "22"
                Return "MIZORAM"
            Case "23"
                Return "NAGALAND"
            Case "24"
                Return "ORISSA"
            Case "25"
                Return "PONDICHERRY"
            Case "26"
                Return "PUNJAB"
            Case "27"
                Return "RAJASTHAN"
            Case "28"
                Return "SIKKIM"
            Case "29"
                Return "TAMILNADU"
            Case "30"
                Return "TRIPURA"
            Case "31"
                Return "UTTAR PRADESH"
            Case "32"
                Return "WEST BENGAL"
            Case "33"
                Return "CHHATISHGARH"
            Case "34"
                Return "UTTARANCHAL"
            Case "35"
                Return "JHARKHAND"
            Case "99"
                Return "OTHERS"
        End Select

        Return "OTHERS"
    End Function
#End Region

#Region "Function: Get Help Videos"
    Public Function Get_Help_Video(ByVal sDemoName As String) As String
        Dim strLink As String

        ' A local demo program named after the demo is tried first; the online link is tried only
        ' when it is missing.
        strLink = gDemoFolderPath & sDemoName & ".exe"
        Try
            If System.IO.File.Exists(strLink) Then
                Dim StartDemo As New System.Diagnostics.ProcessStartInfo(strLink)
                StartDemo.WindowStyle = ProcessWindowStyle.Maximized
                System.Diagnostics.Process.Start(StartDemo)
                Return ""
            Else
                If fIsConnectionAvailable() Then
                    If System.IO.File.Exists(gDemoURLFilePath) Then
                        Dim DtSet As DataSet = ReadXMLToDT(gDemoURLFilePath)
                        If DtSet.Tables.Count > 0 Then
                            Dim dtTemp As DataTable = DtSet.Tables("DemoLinks")
                            If dtTemp.Rows.Count > 0 Then
                                ' Demo.xml's DemoLinks table maps DemoName to DemoLink, and only
                                ' the first match is opened.
                                Dim drDemo() As DataRow = dtTemp.Select("DemoName='" & sDemoName & "'")
                                If drDemo.Length > 0 Then
                                    System.Diagnostics.Process.Start(drDemo(0)("DemoLink").ToString())
                                Else
                                    ' Every missing piece jumps to the same message as having no
                                    ' connection.
                                    GoTo InstallErrMsg
                                End If
                            Else
                                GoTo InstallErrMsg
                            End If
                        Else
                            GoTo InstallErrMsg
                        End If
                    Else
                        GoTo InstallErrMsg
                    End If
                Else
InstallErrMsg:      Dim sMsg As String = "You have not installed the software from the CD andalso unable to open from the server internet connection unavailable." & vbNewLine
                    sMsg = sMsg & "Please visit our website(http://www.vendor-site.example) or please call us at our toll free number '1800-000-0000' ."
                    MsgBox(sMsg, MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox("Unable to open help video. Please call at our toll free number 1800-000-0000 for help.", MsgBoxStyle.Information)
        End Try
        ' The result is always "", whether or not a demo opened.
        Return ""
    End Function
#End Region

#Region "Common Variables"
    Public sTempFilePath As String = My.Application.Info.DirectoryPath & "\data\format\UserData.txt"
    Public sFVUTempFilePath As String = My.Application.Info.DirectoryPath & "\data\format\IFF\FVU.txt"
    Public gSourceTextFile() As String = {"", "", "", ""}

#End Region

#Region "Function:Change Database Password"
    Public Function ChangeDatabasePassword(ByVal NewPassword As String, ByVal OldPassword As String) As Boolean
        ' A missing file ends here with the default result False and nothing changed.
        If Dir(FileDataPath) = "" Then Exit Function

        Dim con As New System.Data.OleDb.OleDbConnection
        Try
            ' The database is opened with the old password in share-deny mode, since Jet changes a
            ' database password only under exclusive access. Any other open connection makes this
            ' fail.
            con.ConnectionString = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & FileDataPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & OldPassword & "'; Mode = Share Deny Read | Share Deny Write; "
            con.Open()

            ' Change Database password
            Dim Cmd As New System.Data.OleDb.OleDbCommand
            Cmd.Connection = con
            ' The new password comes first, then the old one, each in brackets. Changing "admin"
            ' to "x1" sends ALTER DATABASE PASSWORD [x1][admin].
            Cmd.CommandText = "ALTER DATABASE PASSWORD [" & NewPassword & "][" & OldPassword & "] "
            Cmd.ExecuteNonQuery()

            'Close Connection
            con.Close()
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Password Error!!!  : " & ex.Message & "", MsgBoxStyle.Information)
            Return False
        End Try

    End Function
#End Region

#Region "Login:Authenticate and Encrypt Passwprd"
    Public Function AuthenticateLogin(ByVal sUser As String, ByVal sPwd As String) As Boolean
        ' Only the user "admin", in any letter case, can log in. The password must equal the
        ' decoded .Sef text of the organisation selected in the Home list.
        If UCase(sUser) = "ADMIN" Then
            If Not System.IO.File.Exists(gAdminPwdfile & FormHome.lbOrg.SelectedItem.ToString() & ".Sef") Then
                Return False
            Else
                Dim sVar As String = My.Computer.FileSystem.ReadAllText(gAdminPwdfile & FormHome.lbOrg.SelectedItem.ToString() & ".Sef")
                If sPwd = DecPassword(sVar) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Else
            Return False
        End If
    End Function
    Public Function EncPassword(ByVal sPwd As String) As String
        EncPassword = ""
        ' ASCII bytes turned into base64, so "abc" becomes "YWJj". DecPassword reverses this and
        ' throws on text that is not base64.
        Dim bytesToEncode As Byte() = System.Text.Encoding.ASCII.GetBytes(sPwd)
        EncPassword = System.Convert.ToBase64String(bytesToEncode)
    End Function
    Public Function DecPassword(ByVal sPwd As String) As String
        DecPassword = ""
        Dim TextByte As Byte() = System.Convert.FromBase64String(sPwd)
        DecPassword = System.Text.Encoding.ASCII.GetString(TextByte)
    End Function
#End Region

#Region "Sub: Save Administrator Password in Property"
    Public Function WritePassInProperty(ByVal pwd As String) As Boolean
        Try

            If My.Computer.FileSystem.FileExists(gAdminPwdfile + DeductorName & ".Sef") Then
                ' The old file is deleted first, so the append below writes a new file holding
                ' only the new text.
                My.Computer.FileSystem.DeleteFile(gAdminPwdfile + DeductorName & ".Sef")
            End If
            My.Computer.FileSystem.WriteAllText(gAdminPwdfile + DeductorName & ".Sef", EncPassword(pwd), True)
            Return True
        Catch ex As Exception
            LogEntry(ex.Message)
            Return False
        End Try
    End Function
#End Region

#Region "Get:SheetNames"
    Public Function GetExcelSheetNames(ByVal excelFileName As String) As String()
        Try
            'local variables
            Dim oleDbConn As OleDb.OleDbConnection = Nothing
            Dim oleDbSchemaTable As DataTable = Nothing
            ' Jet reads the workbook as a database, so each sheet and named range appears as a
            ' table in the schema.
            Dim ConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
            excelFileName + ";Extended Properties=Excel 8.0;"

            oleDbConn = New OleDb.OleDbConnection(ConnectionString)
            oleDbConn.Open()
            oleDbSchemaTable = oleDbConn.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, Nothing)
            If oleDbSchemaTable Is Nothing Then
                Return Nothing
            End If
            Dim listSheetNames(oleDbSchemaTable.Rows.Count - 1) As String

            'loop through and add to the list
            Dim i As Int32
            i = 0
            For Each row As DataRow In oleDbSchemaTable.Rows
                ' TABLE_NAME is the name as Jet reports it, such as "Sheet1$" for a sheet.
                listSheetNames(i) = row("TABLE_NAME").ToString
                i = i + 1
            Next

            'return results
            oleDbConn.Close()
            Return listSheetNames

        Catch ex As Exception
            ' The exclusive-open error gets a specific hint, and other errors show their own
            ' message. Both return Nothing.
            If InStr(ex.Message, "It is already opened exclusively by another user", CompareMethod.Text) > 0 Then
                MsgBox("Please close the MS Excel template '" & excelFileName & "' before extract data. System exit import.", MsgBoxStyle.Critical)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End If

            Return Nothing
        End Try
    End Function
#End Region

    Public Sub Set_Selected(ByVal tsmItem As ToolStripMenuItem)
        ' All menu items are cleared first, so exactly one stays highlighted.
        MDIMain.Clear_ItemColor()
        tsmItem.BackColor = Color.LightYellow
    End Sub

#Region "Get complete Data Sub"
    ''' <summary>
    ''' Starts True, so the link worker stays idle until other code clears it.
    ''' </summary>
    Public gOtherProcess As Boolean = True
    Public Function Get_Entire_Data() As Boolean
        Dim sTables As String() = {"TDS_Details", "Sec_80C", "Sec_17_2_10", "Sec_17_1", "F16", "Deductor", "Annexure", "12BA", "Deductor"}
        Dim sTable As String = ""
        Try
            ' Tables load one after another, and the first failure stops the rest.
            For Each sTable In sTables
                Get_Data_DT(sTable)
            Next
            Return True
        Catch ex As Exception
            ' Jet gives this message when a query names a column the table lacks, which is taken
            ' here as an older database layout.
            If ex.Message = "No value given for one or more required parameters." Then
                MsgBox("You are using old database version. Please upgrade to new database by installing software and then create new deductor.", MsgBoxStyle.Information)
            End If
            Return False
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Matches RowUpdating's signature. Each row sent adds one to the counter, which is not reset
    ''' here.
    ''' </summary>
    Public Sub DataAdapter_DA_Updating(ByVal sender As Object, ByVal e As OleDbRowUpdatingEventArgs)
        MDIMain.ToolStripProgressBar1.Style = ProgressBarStyle.Blocks
        gProgressCounter = gProgressCounter + 1
        MDIMain.ToolStripStatusLabel1.Text = "Process: " & e.StatementType.ToString & ": " & gProgressCounter
        Application.DoEvents()
    End Sub

#Region "Function: Get Store Options from XML to Datatables"
    Public Function Get_Options() As Boolean
        Try
            ' One DataSet receives all three XML files, so each global table below is a table of
            ' that same set.
            Dim dtSet As New DataSet

            If Not (DT_Options Is Nothing) Then DT_Options.Rows.Clear()
            If Not (DT_AH_Options Is Nothing) Then DT_AH_Options.Rows.Clear() Else DT_AH_Options = New DataTable
            If Not (DT_Email_Options Is Nothing) Then DT_Email_Options.Rows.Clear()
            If Not (DT_Gift_Dtls Is Nothing) Then DT_Gift_Dtls.Rows.Clear()
            ' The email and gift tables are replaced by new empty tables, so a missing file leaves
            ' them empty. The options and headings tables keep their columns with their rows
            ' cleared.
            DT_Email_Options = New DataTable
            DT_Gift_Dtls = New DataTable

            If IO.File.Exists(gOptionsXMLPath) Then
                dtSet.ReadXml(gOptionsXMLPath)
                DT_Options.TableName = "Options"
                ' Tables("Options") gives Nothing when the file lacks that table, and the global
                ' then becomes Nothing.
                DT_Options = dtSet.Tables("Options")
            End If
            If IO.File.Exists(gAlterHeadingsXMLPath) Then
                dtSet.ReadXml(gAlterHeadingsXMLPath)
                DT_AH_Options.TableName = "Alter_Headings"
                If dtSet.Tables.Count > 0 Then DT_AH_Options = dtSet.Tables("Alter_Headings")
            End If
            If IO.File.Exists(gEmailOptionsXMLPath) Then
                dtSet.ReadXml(gEmailOptionsXMLPath)
                DT_Email_Options.TableName = "EmailOptions"
                DT_Email_Options = dtSet.Tables("EmailOptions")
            End If
            If IO.File.Exists(gGiftDtlspath) Then
                DT_Gift_Dtls.TableName = "GiftDetails"
                ' Gift options come from a DataSet of their own, returned by ReadXMLToDT.
                DT_Gift_Dtls = ReadXMLToDT(gGiftDtlspath).Tables("GiftOptions")
            End If
        Catch ex As Exception
            MsgBox("Error while getting custom options. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Function
#End Region

#Region "Function: Save Store options"
    Public Function Save_Options(ByVal dt As DataTable, ByVal sFilePath As String) As Boolean
        Try
            ' The schema is written with the data so that reading back keeps column types.
            ' Get_Options then reloads every options table from disk.
            dt.WriteXml(sFilePath, XmlWriteMode.WriteSchema)
            Get_Options()
        Catch ex As Exception
            MsgBox("Unable to save changes. Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Function
#End Region


End Module
