' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine, CrystalDecisions.Shared), a
' report renderer that can't be had here. Plain: a report template is a text file, one line a
' line of text on the page, where {Table.Column} is replaced by the record's value. A line "#page"
' starts a page; "#page Table.Column|Table.Column" starts a page that is drawn only when one of
' those values is true.
' Each record of the F16 table (those RecordSelectionFormula "{F16.Column} = 'value'" selects) gets
' all the pages; the other tables give the row with the record's Employee_Serial_Number, else
' their first row. A table's rows come from SetDataSource, else from the connection's database
' (an SQLite file, the Jet stand-in's .mdb). ExportToDisk writes the pages as PDF through PDFsharp.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace Global.CrystalDecisions.Shared
    Public Interface IConnectionInfo
        Property ServerName As String
        Property DatabaseName As String
        Sub SetConnection(server As String, database As String, user As String, password As String)
    End Interface

    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Class ConnectionInfo
        Implements IConnectionInfo
        Public Property ServerName As String = "" Implements IConnectionInfo.ServerName
        Public Property DatabaseName As String = "" Implements IConnectionInfo.DatabaseName

        ''' <summary>
        ''' The user and password are dropped in this stub, whereas Crystal Reports uses them to log
        ''' on to the database.
        ''' </summary>
        Public Sub SetConnection(server As String, database As String, user As String, password As String) Implements IConnectionInfo.SetConnection
            ServerName = server
            DatabaseName = database
        End Sub
    End Class

    Public Class ConnectionInfos
        Implements IEnumerable
        Private ReadOnly items As New List(Of IConnectionInfo) From {New ConnectionInfo}

        Default Public ReadOnly Property Item(server As String, database As String) As IConnectionInfo
            Get
                Return items.First(Function(c) c.ServerName = server AndAlso c.DatabaseName = database)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.ToList().GetEnumerator()
        End Function
    End Class
End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine
    Public Class Table
        Friend Data As DataTable

        Public Sub SetDataSource(value As DataTable)
            Data = value
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly items As New Dictionary(Of String, Table)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(name As String) As Table
            Get
                If Not items.ContainsKey(name) Then items(name) = New Table
                Return items(name)
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class ReportDocument
        Implements IDisposable

        Private lines As New List(Of String)
        Public Property Name As String = ""
        Public Property FilePath As String = ""
        Public Property RecordSelectionFormula As String = ""
        Public ReadOnly Property DataSourceConnections As New CrystalDecisions.Shared.ConnectionInfos
        Public ReadOnly Property Subreports As New List(Of ReportDocument)
        Public ReadOnly Property Database As New Database

        Public Sub Load(fileName As String)
            FilePath = fileName
            Name = System.IO.Path.GetFileName(fileName)
            lines = System.IO.File.ReadAllLines(fileName.Replace("\", "/")).ToList()
        End Sub

        Public Sub SetDataSource(data As DataSet)
            For Each t As DataTable In data.Tables
                Database.Tables(t.TableName).SetDataSource(t)
            Next
        End Sub

        ' The rows of a table: its data source, else the connection's database.
        Private Function Rows(table As String) As DataTable
            Dim t As Table = Database.Tables(table)
            If t.Data Is Nothing Then
                t.Data = New DataTable(table)
                Dim db As String = ""
                For Each c As CrystalDecisions.Shared.IConnectionInfo In DataSourceConnections
                    db = c.DatabaseName
                Next
                Using con As New SqliteConnection("Data Source=" & db.Replace("\", "/"))
                    Using da As New SqliteDataAdapter("Select * From [" & table & "]", con)
                        da.Fill(t.Data)
                    End Using
                End Using
            End If
            Return t.Data
        End Function

        Private Function Value(table As String, column As String, record As DataRow) As Object
            Dim row As DataRow = record
            If table <> "F16" Then
                Dim dt As DataTable = Rows(table)
                If dt.Columns.Contains("Employee_Serial_Number") Then
                    row = dt.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r("Employee_Serial_Number").ToString = record("Employee_Serial_Number").ToString)
                Else
                    row = If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
                End If
            End If
            If row Is Nothing OrElse Not row.Table.Columns.Contains(column) Then Return DBNull.Value
            Return row(column)
        End Function

        Private Function Fill(line As String, record As DataRow) As String
            Return Regex.Replace(line, "\{(\w+)\.([^}]+)\}", Function(m) Value(m.Groups(1).Value, m.Groups(2).Value, record).ToString())
        End Function

        ''' <summary>
        ''' The format argument is ignored here and a PDF is always written, whereas Crystal Reports
        ''' exports in the requested format.
        ''' </summary>
        Public Sub ExportToDisk(format As CrystalDecisions.Shared.ExportFormatType, fileName As String)
            FontResolver.Register()
            Dim records As IEnumerable(Of DataRow) = Rows("F16").Select("", "Employee_Serial_Number")
            ' Only a single equality on one F16 column is honoured; any other formula selects
            ' every F16 record, whereas Crystal Reports evaluates the whole formula.
            Dim m As Match = Regex.Match(RecordSelectionFormula, "\{F16\.(\w+)\}\s*=\s*'((?:[^']|'')*)'")
            If m.Success Then records = records.Where(Function(r) r(m.Groups(1).Value).ToString = m.Groups(2).Value.Replace("''", "'"))
            If Not records.Any() Then Throw New Exception("No record selected: " & RecordSelectionFormula)
            Dim font As New XFont("DejaVu Sans", 9)
            Using doc As New PdfDocument
                For Each record As DataRow In records
                    Dim gfx As XGraphics = Nothing
                    Dim y As Double = 0
                    Dim drawn As Boolean = True
                    For Each line As String In lines
                        If line.StartsWith("#page") Then
                            Dim condition As String = line.Substring(5).Trim()
                            drawn = (condition = "")
                            For Each field As String In condition.Split("|"c).Where(Function(c) c <> "")
                                Dim parts() As String = field.Split("."c)
                                Dim v As Object = Value(parts(0), parts(1), record)
                                drawn = drawn OrElse (Not IsDBNull(v) AndAlso CBool(v))
                            Next
                            If gfx IsNot Nothing Then gfx.Dispose()
                            gfx = If(drawn, XGraphics.FromPdfPage(doc.AddPage()), Nothing)
                            y = 40
                        ElseIf drawn AndAlso gfx IsNot Nothing Then
                            gfx.DrawString(Fill(line, record), font, XBrushes.Black, New XPoint(40, y))
                            y += 14
                        End If
                    Next
                    If gfx IsNot Nothing Then gfx.Dispose()
                Next
                doc.Save(fileName.Replace("\", "/"))
            End Using
        End Sub

        ''' <summary>
        ''' Close has an empty body in this stub, whereas in Crystal Reports it releases the loaded
        ''' report.
        ''' </summary>
        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    ' DejaVu Sans (Debian fonts-dejavu-core, with the rupee sign) for every face.
    Friend Class FontResolver
        Implements IFontResolver
        Private Shared registered As Boolean

        Friend Shared Sub Register()
            If registered Then Return
            registered = True
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New FontResolver
        End Sub

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(bold, "DejaVuSans-Bold", "DejaVuSans"))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return System.IO.File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
        End Function
    End Class
End Namespace
