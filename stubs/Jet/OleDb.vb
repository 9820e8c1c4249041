' Stand-in for the Jet OLE DB 4.0 provider (System.Data.OleDb): Mono's OleDb throws
' NotImplementedException and Jet is Windows-only. Compiled as source into the projects that use
' it (Friend types win over System.Data's). A .mdb is an SQLite file opened through
' Mono.Data.Sqlite; "Jet OLEDB:Database Password" is checked on Open against the password kept in
' the file's MSysDbPassword table.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Connection, command, parameter and adapter types route Jet-style ADO.NET calls to an SQLite
    ''' connection, or, when Extended Properties names Excel, to sheets loaded by ExcelFile, which
    ''' are read-only through a data reader; commands rewrite their SQL on each call and pass
    ''' parameter values by position.
    ''' </summary>
    Friend Class OleDbException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Friend Class OleDbConnection
        Inherits DbConnection

        Private sConnectionString As String = ""
        Private ReadOnly props As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Friend Inner As SqliteConnection
        Friend Sheets As DataSet

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Parts without "=" are dropped and a quoted value holding ";" is split apart, whereas the
        ''' real parser rejects a malformed string with an exception.
        ''' </summary>
        Public Overrides Property ConnectionString As String
            Get
                Return sConnectionString
            End Get
            Set(value As String)
                sConnectionString = value
                props.Clear()
                For Each part As String In value.Split(";"c)
                    Dim at As Integer = part.IndexOf("="c)
                    If at > 0 Then props(part.Substring(0, at).Trim()) = part.Substring(at + 1).Trim().Trim("'"c, """"c)
                Next
            End Set
        End Property

        Friend Function Prop(name As String) As String
            Return If(props.ContainsKey(name), props(name), "")
        End Function

        Friend ReadOnly Property FilePath As String
            Get
                Return Prop("Data Source").Replace("\", "/")
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return FilePath
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return FilePath
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing AndAlso Sheets Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>
        ''' Opening an already open connection reopens it, replacing Inner, whereas the real
        ''' OleDbConnection throws an InvalidOperationException.
        ''' </summary>
        Public Overrides Sub Open()
            If Not IO.File.Exists(FilePath) Then Throw New OleDbException("Could not find file '" & Prop("Data Source") & "'.")
            If Prop("Extended Properties").StartsWith("Excel", StringComparison.OrdinalIgnoreCase) Then
                Sheets = ExcelFile.Read(FilePath)
                Return
            End If
            Inner = New SqliteConnection("Data Source=" & FilePath)
            Inner.Open()
            If StoredPassword() <> Prop("Jet OLEDB:Database Password") Then
                Close()
                Throw New OleDbException("Not a valid password.")
            End If
        End Sub

        Friend Function StoredPassword() As String
            Using cmd As New SqliteCommand("Select Pwd From MSysDbPassword", Inner)
                Return If(cmd.ExecuteScalar(), "").ToString()
            End Using
        End Function

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
            Inner = Nothing
            Sheets = Nothing
        End Sub

        ''' <summary>
        ''' The schema Guid and restrictions are ignored and only a TABLE_NAME column comes back,
        ''' unlike the real method, which filters by both and returns columns such as TABLE_TYPE as
        ''' well.
        ''' </summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            Dim dt As New DataTable("Tables")
            dt.Columns.Add("TABLE_NAME", GetType(String))
            If Sheets IsNot Nothing Then
                For Each sheet As DataTable In Sheets.Tables
                    dt.Rows.Add(sheet.TableName & "$")
                Next
            Else
                Using cmd As New SqliteCommand("Select name From sqlite_master Where type In ('table','view') And name Not Like 'MSys%' And name Not Like 'sqlite%'", Inner)
                    Using rd = cmd.ExecuteReader()
                        While rd.Read()
                            dt.Rows.Add(rd.GetString(0))
                        End While
                    End Using
                End Using
            End If
            Return dt
        End Function

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' The isolation level is ignored, and the result is an SQLite transaction, not an
        ''' OleDbTransaction.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Friend Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        ''' <summary>
        ''' OleDbType and DbType are independent here, whereas in the real class setting one also
        ''' changes the other.
        ''' </summary>
        Public Property OleDbType As OleDbType
        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    Friend Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly items As New List(Of OleDbParameter)

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter(name, value)
            items.Add(p)
            Return p
        End Function

        Public Overloads Function Add(p As OleDbParameter) As OleDbParameter
            items.Add(p)
            Return p
        End Function

        Public Overrides Function Add(value As Object) As Integer
            items.Add(CType(value, OleDbParameter))
            Return items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each p As Object In values
                Add(p)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return items
            End Get
        End Property

        Public Overrides Sub Clear()
            items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            items.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            items.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            items.RemoveAt(index)
        End Sub

        ''' <summary>
        ''' A name that is not in the collection gives an ArgumentOutOfRangeException from the list,
        ''' not the IndexOutOfRangeException of the real collection.
        ''' </summary>
        Public Overrides Sub RemoveAt(parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            items(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    Friend Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly params As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        Public Shadows Property Connection As OleDbConnection

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ' Jet SQL that SQLite lacks: DELETE * FROM, SELECT @@IDENTITY, ALTER DATABASE PASSWORD.
        Private Function Inner() As SqliteCommand
            If Connection Is Nothing OrElse Connection.Inner Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized or is not open.")
            Dim sql As String = Regex.Replace(CommandText, "^\s*DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            Dim cmd As New SqliteCommand(sql, Connection.Inner)
            For Each p As OleDbParameter In params
                cmd.Parameters.Add(New SqliteParameter With {.Value = If(p.Value Is Nothing, DBNull.Value, p.Value)})
            Next
            Return cmd
        End Function

        Private Function AlterPassword() As Boolean
            Dim m As Match = Regex.Match(CommandText, "^\s*ALTER\s+DATABASE\s+PASSWORD\s*(\[([^\]]*)\]|NULL)\s*(\[([^\]]*)\]|NULL)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            If Connection.StoredPassword() <> m.Groups(4).Value Then Throw New OleDbException("Not a valid password.")
            Using cmd As New SqliteCommand("Update MSysDbPassword Set Pwd=?", Connection.Inner)
                cmd.Parameters.Add(New SqliteParameter With {.Value = m.Groups(2).Value})
                cmd.ExecuteNonQuery()
            End Using
            Return True
        End Function

        ''' <summary>
        ''' On an Excel connection Inner is Nothing, so this and ExecuteScalar throw, whereas the
        ''' real provider can run statements against a workbook.
        ''' </summary>
        Public Overrides Function ExecuteNonQuery() As Integer
            If AlterPassword() Then Return 0
            Using cmd = Inner()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd = Inner()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            If Connection IsNot Nothing AndAlso Connection.Sheets IsNot Nothing Then Return ExcelFile.Query(Connection.Sheets, CommandText).CreateDataReader()
            Return Inner().ExecuteReader(behavior)
        End Function
    End Class

    Friend Class OleDbRowUpdatingEventArgs
        Inherits RowUpdatingEventArgs

        Public Sub New(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As DataTableMapping)
            MyBase.New(dataRow, command, statementType, tableMapping)
        End Sub
    End Class

    Friend Delegate Sub OleDbRowUpdatingEventHandler(sender As Object, e As OleDbRowUpdatingEventArgs)

    Friend Class OleDbRowUpdatedEventArgs
        Inherits RowUpdatedEventArgs

        Public Sub New(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As DataTableMapping)
            MyBase.New(dataRow, command, statementType, tableMapping)
        End Sub
    End Class

    Friend Delegate Sub OleDbRowUpdatedEventHandler(sender As Object, e As OleDbRowUpdatedEventArgs)

    Friend Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Event RowUpdating As OleDbRowUpdatingEventHandler
        Public Event RowUpdated As OleDbRowUpdatedEventHandler

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Function CreateRowUpdatingEvent(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As DataTableMapping) As RowUpdatingEventArgs
            Return New OleDbRowUpdatingEventArgs(dataRow, command, statementType, tableMapping)
        End Function

        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, CType(value, OleDbRowUpdatingEventArgs))
        End Sub

        Protected Overrides Function CreateRowUpdatedEvent(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As DataTableMapping) As RowUpdatedEventArgs
            Return New OleDbRowUpdatedEventArgs(dataRow, command, statementType, tableMapping)
        End Function

        Protected Overrides Sub OnRowUpdated(value As RowUpdatedEventArgs)
            RaiseEvent RowUpdated(Me, CType(value, OleDbRowUpdatedEventArgs))
        End Sub
    End Class

End Namespace
