Imports System.Data.OleDb

Partial Module ModuleMain

#Region "Function: Fill DT_<Table> and its DA_<Table> from the open deductor's database"
    ''' <summary>
    ''' Refills DT_&lt;sTable&gt; and gives DA_&lt;sTable&gt; a connection and the commands its callers
    ''' need: rows are matched on the table's AutoNumber (ID, TDSID), else on Employee_Serial_Number.
    ''' Errors are not caught: Get_Entire_Data reads them.
    ''' </summary>
    Public Function Get_Data_DT(ByVal sTable As String) As Boolean
        ' The connection is left closed here, and Fill opens and closes it itself. During a later
        ' Update the adapter keeps it open, so the identity query in the RowUpdated handler runs
        ' on the same session as the insert.
        Dim con As New OleDbConnection(sConStr)
        Dim da As New OleDbDataAdapter("Select * From [" & sTable & "]", con)
        Dim dt As New DataTable(sTable)
        dt.Locale = System.Globalization.CultureInfo.InvariantCulture
        da.Fill(dt)

        ' The key is chosen in this order: ID, then TDSID, then Employee_Serial_Number. A table
        ' holding both ID and TDSID is keyed on ID.
        Dim sKey As String = If(dt.Columns.Contains("ID"), "ID", If(dt.Columns.Contains("TDSID"), "TDSID", "Employee_Serial_Number"))
        Dim sCols As New List(Of String)
        For Each col As DataColumn In dt.Columns
            ' An AutoNumber key is left out of the insert and set lists because the database
            ' assigns it. For columns ID, A and B, sCols is A, B. Employee_Serial_Number stays in,
            ' so inserts supply it.
            If col.ColumnName <> sKey OrElse sKey = "Employee_Serial_Number" Then sCols.Add(col.ColumnName)
        Next
        da.InsertCommand = New OleDbCommand("Insert Into [" & sTable & "] ([" & String.Join("],[", sCols) & "]) Values (" & String.Join(",", sCols.ConvertAll(Function(c) "?")) & ")", con)
        ' With that example this gives Update [T] Set [A]=?,[B]=? Where [ID]=?.
        da.UpdateCommand = New OleDbCommand("Update [" & sTable & "] Set [" & String.Join("]=?,[", sCols) & "]=? Where [" & sKey & "]=?", con)
        da.DeleteCommand = New OleDbCommand("Delete From [" & sTable & "] Where [" & sKey & "]=?", con)
        ' OleDb parameters are bound by position, not by name. They must be added in sCols order,
        ' and the key last, to match the placeholders.
        For Each sCol As String In sCols
            da.InsertCommand.Parameters.Add(New OleDbParameter With {.ParameterName = "?", .SourceColumn = sCol})
            da.UpdateCommand.Parameters.Add(New OleDbParameter With {.ParameterName = "?", .SourceColumn = sCol})
        Next
        ' The key is read from the Original version, so a row whose key was edited is still found
        ' by its stored value.
        da.UpdateCommand.Parameters.Add(New OleDbParameter With {.ParameterName = "?", .SourceColumn = sKey, .SourceVersion = DataRowVersion.Original})
        da.DeleteCommand.Parameters.Add(New OleDbParameter With {.ParameterName = "?", .SourceColumn = sKey, .SourceVersion = DataRowVersion.Original})
        AddHandler da.RowUpdating, AddressOf DataAdapter_DA_Updating
        ' An inserted row takes its new AutoNumber back, so a later Update or Delete finds it.
        If sKey <> "Employee_Serial_Number" Then AddHandler da.RowUpdated, Sub(sender As Object, e As OleDbRowUpdatedEventArgs) If e.StatementType = StatementType.Insert Then e.Row(sKey) = New OleDbCommand("SELECT @@IDENTITY", con).ExecuteScalar()

        ' Any other name fills a table that no module field keeps.
        Select Case sTable
            Case "TDS_Details" : DT_TDS_Details = dt : DA_TDS_Details = da
            Case "Sec_80C" : DT_Sec_80C = dt : DA_Sec_80C = da
            Case "Sec_17_2_10" : DT_Sec_17_2_10 = dt : DA_Sec_17_2_10 = da
            Case "Sec_17_1" : DT_Sec_17_1 = dt : DA_Sec_17_1 = da
            Case "F16" : DT_F16 = dt : DA_F16 = da
            Case "Deductor" : DT_Deductor = dt : DA_Deductor = da
            Case "Annexure" : DT_Annexure = dt : DA_Annexure = da
            Case "12BA" : DT_12BA = dt : DA_12BA = da
        End Select
        Return True
    End Function
#End Region

End Module
