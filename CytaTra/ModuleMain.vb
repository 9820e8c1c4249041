Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' The settings and routines of the Form16 control. The host hands its values in through the
''' control's Dallalin_* properties (Dallalin_DatabasePath -> gFileDataPath, Dallalin_EmpData ->
''' gSelectedRecs, ...); GetOptions reads the rest from the Options row of that database.
''' </summary>
Public Module ModuleMain
    Public AYear As String = "2018-19"
    Public gAYFY As String = ""
    Public gFileDataPath As String = ""
    Public gDBPwd As String = "admin"
    ''' <summary>
    ''' FormProcess mails these rows and reads their EmpCode, EmpName, Email, PAN and PDF_Filepath
    ''' columns.
    ''' </summary>
    Public gSelectedRecs As New DataTable
    Public gUpdateTable As New DataTable
    Public gSchemaTableDeductor As DataTable
    Public gDS_Data As DataSet
    Public gOptionsDt As DataTable
    Public gIsRegister As Boolean = False
    Public gDallalinProductID As String = "SkoryProd1"
    Public gSEFPassword As String = ""
    Public gSEFFile As String = ""
    ''' <summary>
    ''' A single ReportDocument is shared by GenerateForm16 and GenerateForm16_Turbo. Its
    ''' RecordSelectionFormula stays set between calls, so each export depends on the previous one,
    ''' and calls must not overlap.
    ''' </summary>
    Public report As New ReportDocument
    Public connection As IConnectionInfo
    ''' <summary>
    ''' sTemplatePath ends in a backslash, so the paths below append their names directly.
    ''' </summary>
    Public sTemplatePath As String = My.Application.Info.DirectoryPath & "\data\format\"
    Public sTemplateSEF_NSDLPath As String = sTemplatePath & "SEF\NSDL\"
    Public sTemplateSEF_OtherPath As String = sTemplatePath & "SEF\Other\"
    Public gAlterHeadingsXMLPath As String = sTemplatePath & "Alter_Headings.xml"
    Public gLogfile As String = My.Application.Info.DirectoryPath & "\data\Form16Log.log"
    ''' <summary>
    ''' GetTempPath returns a path that ends in a separator, so the file name is appended without
    ''' one.
    ''' </summary>
    Public gTempFile As String = IO.Path.GetTempPath & "Form16Recovery.log"
    Public NSDLMissing As String = IO.Path.GetTempPath & "NSDLMissing.txt"
    Public NSDLMissingCount As Boolean = False
    Public PDFAttach As String = ""
    Public gSignedPath As String = ""
    Public gUnsignedPath As String = ""
    Public gPwd As String = ""
    Public gPDFName As String = "System"
    Public gSign As Boolean = False
    Public gAddPwd As Boolean = False
    Public gIsGenerateSalaryAnnx As Boolean = False
    Public gISgenerateForm12BA As Boolean = False
    Public gShowPreTDS As Boolean = False
    Public gIs12BAHeadsChanged As Boolean = False
    Public g12BAHeads As DataTable
    Public gTotalTDSTotalTaxPaidOnPerquisite As String = ""
    Public gPreEmplrTDS As String = ""
    Public gPreEmplrIncome As String = ""
    Public gIsShareData As Boolean = False
    Public gIsShowBranding As Boolean = False

    ' The mailing control's settings (DallalinEmailControl, FormProcess).
    Public gOptionsPath As String = sTemplatePath & "Options.xml"
    Public gEmailOptionsFilePath As String = sTemplatePath & "EmailOptions.xml"
    Public gdtEmail As New DataTable
    Public gAllowMailing As Boolean = False
    Public gDallalinRegistrationForm As Form
    Public gBody As String = ""
    Public gIsbodyHtml As Boolean = False
    Public gFromEmailAddress As String = ""
    Public gFormName As String = ""
    Public gCCEmailID As String = ""
    Public gStartMailing As Boolean = False
    Public gIsMakeSysLive As Boolean = False
    Public gIsFromOutLook As Boolean = False
    Public gIsFromSmtp As Boolean = False
    Public gHTMLPath As String = ""
    ''' <summary>
    ''' FormProcess clears gErrMail before each send and copies it into Status when the send fails.
    ''' </summary>
    Public gErrMail As String = ""
    Public gUserName As String = ""
    Public gAttachmentFilePath As String = ""
    Public gFileName As String = ""
    Public sFolderPath As String = ""
    Public bScanSubFolder, bEmp1, bEmp2, bEmp3 As Boolean
    Public sEmp1, sEmp2, sEmp3, sAFileF1, sAFileF2, sAFileF3, sAFileS1, sAFileS2, sAFileS3, sExtn1, sExtn2, sExtn3 As String

    ''' <summary>
    ''' This is a Jet OLE DB connection to the database file at gFileDataPath, with the database
    ''' password placed inside single quotes.
    ''' </summary>
    Public Function ConnectionString() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & gFileDataPath & ";Persist Security Info=False;Jet OLEDB:Database Password='" & gDBPwd & "'"
    End Function

#Region "Function: GetOptions from the Options row of the database"
    ''' <summary>
    ''' GetOptions fills gOptionsDt from the Options table and copies fields of its first row into
    ''' the globals. It then creates the signed and unsigned PDF folders if they are missing. Any
    ''' failure is traced and returns False, for example an empty table (Rows(0) throws), a null in
    ''' a flag column (CBool of DBNull throws), a missing column, or an empty folder path
    ''' (CreateDirectory throws). Globals set before the failure keep their new values.
    ''' </summary>
    Public Function GetOptions() As Boolean
        Try
            gOptionsDt = New DataTable("Options")
            ' Fill opens and closes the connection itself, so no Open call is needed, and Using
            ' disposes the connection afterwards.
            Using con As New OleDbConnection(ConnectionString())
                Dim da As New OleDbDataAdapter("Select * From Options", con)
                da.Fill(gOptionsDt)
            End Using
            With gOptionsDt.Rows(0)
                gSignedPath = .Item("SignedPDFPath").ToString
                gUnsignedPath = .Item("UnsignedPDFPath").ToString
                gSign = CBool(.Item("IsSign"))
                gAddPwd = CBool(.Item("IsAddPwd"))
                gPwd = .Item("Pwd").ToString
                gIsGenerateSalaryAnnx = CBool(.Item("IsSalaryAnnx"))
                gISgenerateForm12BA = CBool(.Item("IsForm12BA"))
                gPDFName = .Item("PdfName").ToString
                gShowPreTDS = CBool(.Item("IsShowTDSDeclaration"))
                gIs12BAHeadsChanged = CBool(.Item("Is12BAHeadsChanged"))
            End With
            If Not IO.Directory.Exists(gSignedPath) Then IO.Directory.CreateDirectory(gSignedPath)
            If Not IO.Directory.Exists(gUnsignedPath) Then IO.Directory.CreateDirectory(gUnsignedPath)
            Return True
        Catch ex As Exception
            Trace.WriteLine("Error While Getting Options at GetOptions(). Error:" & ex.Message)
            Return False
        End Try
    End Function

    ' Saves the run's choices into the Options row that GetOptions reads.
    Public Sub SaveOptions(ByVal values As Dictionary(Of String, Object))
        Using con As New OleDbConnection(ConnectionString())
            ' The statement is built from the keys, so keys IsSign and Pwd give "Update Options
            ' Set [IsSign]=?, [Pwd]=?". OleDb parameters are positional, and a Dictionary
            ' enumerates Keys and Values in the same order, so each value fills its own "?". With
            ' no WHERE clause every Options row is updated, while GetOptions reads only the first.
            Dim cmd As New OleDbCommand("Update Options Set [" & String.Join("]=?, [", values.Keys) & "]=?", con)
            For Each v As Object In values.Values
                cmd.Parameters.AddWithValue("?", v)
            Next
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "Function: Alter headings"
    Public Function Get_AH() As DataTable
        Dim ds As New DataSet
        ' ReadXml throws when the file is missing, and the name lookup returns Nothing when the
        ' XML holds no Alter_Headings table.
        ds.ReadXml(gAlterHeadingsXMLPath)
        Return ds.Tables("Alter_Headings")
    End Function
#End Region

#Region "Function: Generate Form16 PDFs from the report"
    ' One employee's Form16: "" on success, else the error.
    Public Function GenerateForm16(ByVal EmpCode As String, ByVal OutFile As String, ByVal IsNSDL As Boolean) As String
        Try
            ' This selects one employee's records by serial number. Single quotes are doubled so
            ' the value stays one literal: O'Neil becomes 'O''Neil'.
            report.RecordSelectionFormula = "{F16.Employee_Serial_Number} = '" & Replace(EmpCode, "'", "''") & "'"
            report.ExportToDisk(ExportFormatType.PortableDocFormat, OutFile)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ' The Form16s of every F16 row of ds in one PDF: "" on success, else the error.
    Public Function GenerateForm16_Turbo(ByVal ds As DataSet, ByVal OutFile As String, ByVal IsNSDL As Boolean) As String
        Try
            ' Clearing any single-employee formula left by GenerateForm16 makes the export include
            ' every row of ds.
            report.RecordSelectionFormula = ""
            report.SetDataSource(ds)
            report.ExportToDisk(ExportFormatType.PortableDocFormat, OutFile)
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
#End Region

#Region "Function:Replace Special Charactors in Filename"
    ''' <summary>
    ''' This removes the nine characters Windows forbids in file names, so "A/B:C?.pdf" becomes
    ''' "ABC.pdf". Path separators go too, so pass only a name, not a full path.
    ''' </summary>
    Public Function ReplaceCharsinFilename(ByVal lPdfFileName As String) As String
        Try
            lPdfFileName = Replace(lPdfFileName, "/", "")
            lPdfFileName = Replace(lPdfFileName, "\", "")
            lPdfFileName = Replace(lPdfFileName, ":", "")
            lPdfFileName = Replace(lPdfFileName, "*", "")
            lPdfFileName = Replace(lPdfFileName, "?", "")
            lPdfFileName = Replace(lPdfFileName, """", "")
            lPdfFileName = Replace(lPdfFileName, "<", "")
            lPdfFileName = Replace(lPdfFileName, ">", "")
            lPdfFileName = Replace(lPdfFileName, "|", "")

        Catch ex As Exception
            Trace.WriteLine("Error While replacing special characters of pdf file name (" & lPdfFileName & ") at ReplaceCharsinFilename(). Error:" & ex.Message & vbNewLine)
        End Try
        Return lPdfFileName
    End Function
#End Region

#Region "Function: Seconds To Text"
    ''' <summary>
    ''' Seconds is an untyped Object and is handled late-bound. A value of zero or below returns "0
    ''' seconds".
    ''' </summary>
    Public Function SecondsToText(ByVal Seconds) As String
        Dim strText As String = ""
        Try
            If Seconds <= 0 Or Not IsNumeric(Seconds) Then Return "0 seconds"

            'Avoid showing "0.1562 seconds"
            Seconds = Fix(Seconds)
            Dim blnAddComma As Boolean

            ' Each unit takes what the larger ones leave. For 90061: Days is 1 (86400), leaving
            ' 3661; Hours is 1, leaving 61; Minutes is 1; Seconds is 1. The result is "1 day, 1
            ' hour, 1 minute, 1 second".
            Dim Days As Integer = If(Seconds >= 86400, Fix(Seconds / 86400), 0)
            Dim Hours As Integer = If(Seconds - (Days * 86400) >= 3600, Fix((Seconds - (Days * 86400)) / 3600), 0)
            Dim Minutes As Integer = If(Seconds - (Hours * 3600) - (Days * 86400) >= 60, Fix((Seconds - (Hours * 3600) - (Days * 86400)) / 60), 0)
            Seconds = Seconds - (Minutes * 60) - (Hours * 3600) - (Days * 86400)

            If Seconds > 0 Then strText = Seconds & " second" & AutoS(Seconds)

            Dim TempString As String

            ' Units are prepended from smallest to largest, with ", " added only when text already
            ' follows, and zero units are skipped. For example, 3600 gives just "1 hour".
            If Minutes > 0 Then
                blnAddComma = strText <> ""
                TempString = Minutes & " minute" & AutoS(Minutes)
                If blnAddComma Then TempString = TempString & ", "
                strText = TempString & strText
            End If

            If Hours > 0 Then
                blnAddComma = strText <> ""
                TempString = Hours & " hour" & AutoS(Hours)
                If blnAddComma Then TempString = TempString & ", "
                strText = TempString & strText
            End If

            If Days > 0 Then
                blnAddComma = strText <> ""
                TempString = Days & " day" & AutoS(Days)
                If blnAddComma Then TempString = TempString & ", "
                strText = TempString & strText
            End If
        Catch ex As Exception
            Trace.WriteLine("Error while changing seconds to text at SecondsToText(" & Seconds & ").Error:" & ex.Message & vbNewLine)
            Return strText
        End Try
        Return strText
    End Function
    ''' <summary>
    ''' Only exactly 1 gets no suffix, so 0 and 2 both take "s".
    ''' </summary>
    Public Function AutoS(ByVal Number)
        If Number = 1 Then Return "" Else Return "s"
    End Function
#End Region

#Region "Function: Read XML to Datatable"
    ''---------------Read XML to Datatable 
    Public Function ReadXMLToDT(ByVal sPath As String) As DataSet
        ' A missing file and unreadable XML both give an empty DataSet rather than Nothing, so
        ' callers can check Tables.Count instead of handling an exception.
        Dim dtSet As New DataSet
        If IO.File.Exists(sPath) Then
            Try
                dtSet.ReadXml(sPath)
                Return dtSet
            Catch ex As Exception
                Dim ds As New DataSet
                Return ds
            End Try
        Else
            Return dtSet
        End If
    End Function
#End Region
End Module
