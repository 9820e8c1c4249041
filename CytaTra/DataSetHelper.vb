''' <summary>
''' Groups the rows of a table: one row per distinct group-by value, holding exactly the listed
''' fields in their order.
''' </summary>
Public Class DataSetHelper

    Public Function SelectGroupByInto(ByVal TableName As String, ByVal SourceTable As DataTable, ByVal FieldList As String, ByVal RowFilter As String, ByVal GroupBy As String) As DataTable
        Dim dt As New DataTable(TableName)
        Dim Fields() As String = Split(FieldList, ",")
        Dim Field As String
        For Each Field In Fields
            dt.Columns.Add(Trim(Field), SourceTable.Columns(Trim(Field)).DataType)
        Next
        Dim Seen As New Hashtable
        Dim dr As DataRow
        For Each dr In SourceTable.Select(RowFilter, GroupBy)
            Dim Key As String = dr(GroupBy).ToString
            If Seen.ContainsKey(Key) Then Continue For
            Seen.Add(Key, True)
            Dim drNew As DataRow = dt.NewRow()
            For Each Field In Fields
                drNew(Trim(Field)) = dr(Trim(Field))
            Next
            dt.Rows.Add(drNew)
        Next
        Return dt
    End Function

End Class
