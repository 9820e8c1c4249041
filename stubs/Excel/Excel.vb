' Stand-in for Microsoft Excel's automation object ("Excel.Application"), a host program that
' can't be had here (no COM). Plain: it keeps the cells that are set and, on Quit, writes the
' sheet as a CSV file into the folder that the ExcelOutputFolder app setting names (relative to
' the program's folder; data\Excel when unset). Compiled as source into SolviVio, where
' CreateObject finds it by its ProgId.
Imports System.Configuration
Imports System.Runtime.InteropServices

Namespace Global.ExcelAutomation

    <ProgId("Excel.Application")>
    Public Class Application
        Private ReadOnly sheet As New Worksheet
        Public Property Visible As Boolean
        Public Property SheetsInNewWorkbook As Integer = 1
        Public ReadOnly Property Workbooks As New Workbooks

        Public Function Worksheets(index As Integer) As Worksheet
            Return sheet
        End Function

        Public Function Cells(row As Integer, column As Integer) As Range
            Return sheet.Cells(row, column)
        End Function

        ' Writes the sheet's cells as CSV, row by row, and returns its path.
        Public Function Quit() As String
            Dim folder As String = If(ConfigurationManager.AppSettings("ExcelOutputFolder"), "data/Excel").Replace("\", "/")
            If Not IO.Path.IsPathRooted(folder) Then folder = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, folder)
            IO.Directory.CreateDirectory(folder)
            Dim file As String = IO.Path.Combine(folder, "Book_" & Now.ToString("yyyyMMdd_HHmmss_fff") & ".csv")
            Dim lines As New List(Of String)
            For r As Integer = 1 To sheet.LastRow
                Dim fields As New List(Of String)
                For c As Integer = 1 To sheet.LastColumn
                    Dim value As String = sheet.Cells(r, c).Text
                    If value.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then value = """" & value.Replace("""", """""") & """"
                    fields.Add(value)
                Next
                lines.Add(String.Join(",", fields))
            Next
            IO.File.WriteAllLines(file, lines)
            Return file
        End Function
    End Class

    Public Class Workbooks
        Public Sub Add()
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Public LastRow, LastColumn As Integer

        Public Sub [Select]()
        End Sub

        Public Function Cells(row As Integer, column As Integer) As Range
            Return New Range(Me, row, column)
        End Function

        Friend Property Item(row As Integer, column As Integer) As Object
            Get
                Dim value As Object = Nothing
                values.TryGetValue(Tuple.Create(row, column), value)
                Return value
            End Get
            Set(value As Object)
                values(Tuple.Create(row, column)) = value
                LastRow = Math.Max(LastRow, row)
                LastColumn = Math.Max(LastColumn, column)
            End Set
        End Property
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, column As Integer

        Friend Sub New(sheet As Worksheet, row As Integer, column As Integer)
            Me.sheet = sheet
            Me.row = row
            Me.column = column
        End Sub

        Public Property Value As Object
            Get
                Return sheet.Item(row, column)
            End Get
            Set(value As Object)
                sheet.Item(row, column) = value
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return If(Value, "").ToString()
            End Get
        End Property
    End Class

End Namespace
