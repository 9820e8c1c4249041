' Stand-in for Jet's "Excel 8.0" ISAM (part of the Jet OLE DB stand-in): an .xls workbook is read
' through ExcelDataReader, one table per sheet, the first row giving the column names (HDR=Yes).
' Read-only: "select * from [Sheet$]" and "[Sheet$A:K]".
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Namespace Global.System.Data.OleDb

    Friend Module ExcelFile

        Public Function Read(path As String) As DataSet
            Dim ds As New DataSet
            Using stream As IO.FileStream = IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                    Do
                        Dim dt As DataTable = ds.Tables.Add(reader.Name)
                        Dim first As Boolean = True
                        While reader.Read()
                            If first Then
                                For i As Integer = 0 To reader.FieldCount - 1
                                    Dim name As String = If(reader.GetValue(i), "").ToString()
                                    If name = "" OrElse dt.Columns.Contains(name) Then name = "F" & (i + 1)
                                    dt.Columns.Add(name, GetType(Object))
                                Next
                                first = False
                            Else
                                Dim row As DataRow = dt.NewRow()
                                For i As Integer = 0 To Math.Min(reader.FieldCount, dt.Columns.Count) - 1
                                    row(i) = If(reader.GetValue(i), DBNull.Value)
                                Next
                                dt.Rows.Add(row)
                            End If
                        End While
                    Loop While reader.NextResult()
                End Using
            End Using
            Return ds
        End Function

        Private Function ColumnIndex(letters As String) As Integer
            Dim n As Integer = 0
            For Each c As Char In letters.ToUpperInvariant()
                n = n * 26 + (AscW(c) - 64)
            Next
            Return n - 1
        End Function

        Public Function Query(sheets As DataSet, sql As String) As DataTable
            Dim m As Match = Regex.Match(sql, "from\s*\[([^\]]*)\$([A-Z]+)?:?([A-Z]+)?\]", RegexOptions.IgnoreCase)
            If Not m.Success OrElse Not sheets.Tables.Contains(m.Groups(1).Value) Then Throw New OleDbException("The Microsoft Jet database engine could not find the object '" & sql & "'.")
            Dim result As DataTable = sheets.Tables(m.Groups(1).Value).Copy()
            ' Only the end column of a range is applied: [Sheet$B:K] keeps columns A to K here,
            ' while Jet returns B to K. Any column list or WHERE clause in the SQL is ignored as
            ' well.
            If m.Groups(3).Success Then
                For i As Integer = result.Columns.Count - 1 To ColumnIndex(m.Groups(3).Value) + 1 Step -1
                    result.Columns.RemoveAt(i)
                Next
            End If
            Return result
        End Function

    End Module

End Namespace
