' Stand-in for the ODBC "Microsoft Text Driver (*.txt; *.csv)" (System.Data.Odbc), Windows-only:
' the folder named by Dbq is the database and each text file in it a table, read as the folder's
' schema.ini says (Format=Delimited(x) / CSVDelimited / TabDelimited, ColNameHeader=True/False),
' else with the driver's defaults (comma, header row). Every value is read as text; "." in a
' header becomes "#"; a file without a header gets the columns F1, F2, ...
Imports System.Text.RegularExpressions

Namespace Global.System.Data.Odbc

    ''' <summary>
    ''' Only the connection's folder carries state; each Fill resolves one file from the command
    ''' text, applies any schema.ini settings for it, then appends its rows as text columns to the
    ''' named table.
    ''' </summary>
    Friend Class OdbcConnection
        Implements IDisposable

        Friend ReadOnly Folder As String

        Public Sub New(connectionString As String)
            Dim m As Match = Regex.Match(connectionString, "Dbq=([^;]*)", RegexOptions.IgnoreCase)
            Folder = m.Groups(1).Value.Replace("\", "/")
        End Sub

        Public Sub Open()
            If Not IO.Directory.Exists(Folder) Then Throw New OdbcException("[Microsoft][ODBC Text Driver] '" & Folder & "' is not a valid path.")
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Class OdbcException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Friend Class OdbcDataAdapter
        Private ReadOnly sql As String
        Private ReadOnly connection As OdbcConnection

        Public Sub New(selectCommandText As String, selectConnection As OdbcConnection)
            sql = selectCommandText
            connection = selectConnection
        End Sub

        ' The schema.ini section of one file: its delimiter and whether its first row names the columns.
        Private Sub ReadSchema(path As String, ByRef delimiter As String, ByRef header As Boolean)
            Dim fileName As String = IO.Path.GetFileName(path)
            Dim ini As String = IO.Path.Combine(IO.Path.GetDirectoryName(path), "schema.ini")
            If Not IO.File.Exists(ini) Then Return
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(ini)
                Dim t As String = line.Trim()
                If t.StartsWith("[") Then
                    inSection = String.Equals(t.Trim("["c, "]"c), fileName, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection Then
                    Dim m As Match = Regex.Match(t, "^Format\s*=\s*(\w+)(\((.)\))?", RegexOptions.IgnoreCase)
                    If m.Success Then delimiter = If(m.Groups(1).Value.ToLower() = "tabdelimited", vbTab, If(m.Groups(3).Success, m.Groups(3).Value, ","))
                    m = Regex.Match(t, "^ColNameHeader\s*=\s*(\w+)", RegexOptions.IgnoreCase)
                    If m.Success Then header = m.Groups(1).Value.ToLower() = "true"
                End If
            Next
        End Sub

        ''' <summary>
        ''' Only the bracketed name after FROM is used: any column list, WHERE or ORDER BY is
        ''' ignored, unlike the real adapter, which runs the whole query through the driver.
        ''' </summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim fileName As String = Regex.Match(sql, "from\s*\[([^\]]*)\]", RegexOptions.IgnoreCase).Groups(1).Value
            Dim path As String = (connection.Folder & "/" & fileName).Replace("\", "/")
            If Not IO.File.Exists(path) Then Throw New OdbcException("[Microsoft][ODBC Text Driver] The Microsoft Jet database engine could not find the object '" & fileName & "'.")
            Dim delimiter As String = ","
            Dim header As Boolean = True
            ReadSchema(path, delimiter, header)
            Dim dt As DataTable = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
            Dim count As Integer = 0
            Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(path)
                parser.SetDelimiters(delimiter)
                parser.HasFieldsEnclosedInQuotes = True
                If header AndAlso Not parser.EndOfData Then
                    ' Filling a table that already has these columns throws a
                    ' DuplicateNameException here, whereas the real adapter appends rows to the
                    ' existing columns.
                    For Each name As String In parser.ReadFields()
                        dt.Columns.Add(name.Trim().Replace(".", "#"), GetType(String))
                    Next
                End If
                While Not parser.EndOfData
                    Dim fields() As String = parser.ReadFields()
                    While dt.Columns.Count < fields.Length
                        dt.Columns.Add("F" & (dt.Columns.Count + 1), GetType(String))
                    End While
                    Dim row As DataRow = dt.NewRow()
                    For i As Integer = 0 To fields.Length - 1
                        row(i) = If(fields(i) = "", CObj(DBNull.Value), fields(i))
                    Next
                    dt.Rows.Add(row)
                    count += 1
                End While
            End Using
            Return count
        End Function
    End Class

End Namespace
