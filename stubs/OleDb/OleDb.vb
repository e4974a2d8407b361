' Stand-in for System.Data.OleDb and the Access database engine (Windows-only; Mono's OleDb is not
' implemented). Only the classes and members that SpoResFIS calls. An .accdb file is an SQLite file
' under its own name; the work is handed on to Mono.Data.Sqlite. The two other sources the program
' opens through OLE DB, an Excel workbook (read with ExcelDataReader; sheets become tables named like
' Sheet1$) and a folder of text files (each file becomes a table named like COM.csv), are loaded into
' an in-memory SQLite database. The Access SQL that the program sends is turned into SQLite's in one
' place, OleDbCommand.ToSqlite.
Imports System.Data.Common
Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports ExcelDataReader
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public NotInheritable Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder

        Public Property DataSource As String
            Get
                Return If(ContainsKey("Data Source"), CStr(Me("Data Source")), "")
            End Get
            Set(ByVal value As String)
                Me("Data Source") = value
            End Set
        End Property
    End Class

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private strConnection As String = ""
        Friend Inner As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            strConnection = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return strConnection
            End Get
            Set(ByVal value As String)
                strConnection = value
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim builder As New OleDbConnectionStringBuilder With {.ConnectionString = strConnection}
                Return builder.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Overrides Sub Open()
            Dim builder As New OleDbConnectionStringBuilder With {.ConnectionString = strConnection}
            ' |DataDirectory| stands for the application's folder, as in ADO.NET.
            Dim file As String = builder.DataSource.Replace("|DataDirectory|", If(TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String), AppDomain.CurrentDomain.BaseDirectory))
            Dim props As String = If(builder.ContainsKey("Extended Properties"), CStr(builder("Extended Properties")), "")
            Dim isText As Boolean = props.StartsWith("text", StringComparison.OrdinalIgnoreCase)
            If Not If(isText, Directory.Exists(file), IO.File.Exists(file)) Then Throw New OleDbException("Could not find file '" & file & "'.")
            If props = "" Then
                Inner = New SqliteConnection("Data Source=" & file & ";Version=3;")
                Inner.Open()
                Return
            End If
            Inner = New SqliteConnection("Data Source=:memory:;Version=3;")
            Inner.Open()
            If isText Then
                Dim delimiter As Char = If(props.IndexOf("TabDelimited", StringComparison.OrdinalIgnoreCase) >= 0, ControlChars.Tab, ","c)
                For Each f In Directory.GetFiles(file).Where(Function(n) n.EndsWith(".csv", StringComparison.OrdinalIgnoreCase) OrElse n.EndsWith(".txt", StringComparison.OrdinalIgnoreCase))
                    Dim lines = IO.File.ReadAllLines(f).Where(Function(l) l <> "").Select(Function(l) CType(l.Split(delimiter).Select(Function(v) v.Trim(""""c)).ToArray(), Object())).ToList()
                    If lines.Count > 0 Then LoadTable(Path.GetFileName(f), lines)
                Next
            Else
                Using stream As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Using reader = ExcelReaderFactory.CreateReader(stream)
                        Do
                            Dim rows As New List(Of Object())
                            While reader.Read()
                                Dim values(reader.FieldCount - 1) As Object
                                reader.GetValues(values)
                                rows.Add(values)
                            End While
                            If rows.Count > 0 Then LoadTable(reader.Name & "$", rows)
                        Loop While reader.NextResult()
                    End Using
                End Using
            End If
        End Sub

        ''' <summary>
        ''' One table from a header row and data rows. A column whose values are all numbers is a
        ''' number column, every other one text; empty cells are NULL, unnamed columns F1, F2, ...
        ''' </summary>
        Private Sub LoadTable(ByVal name As String, ByVal rows As List(Of Object()))
            Dim width As Integer = rows.Max(Function(r) r.Length)
            Dim cells = rows.Select(Function(r) Enumerable.Range(0, width).Select(Function(i) If(i < r.Length AndAlso Convert.ToString(r(i), CultureInfo.InvariantCulture) <> "", r(i), Nothing)).ToArray()).ToList()
            Dim columns As New List(Of String)
            Dim numeric As New List(Of Boolean)
            For i As Integer = 0 To width - 1
                Dim title As String = Convert.ToString(cells(0)(i), CultureInfo.InvariantCulture)
                columns.Add(If(title = "" OrElse columns.Contains(title), "F" & (i + 1), title))
                Dim col As Integer = i
                numeric.Add(cells.Skip(1).All(Function(r) r(col) Is Nothing OrElse Double.TryParse(Convert.ToString(r(col), CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, Nothing)))
            Next
            Dim ddl = columns.Select(Function(c, i) "[" & c & "] " & If(numeric(i), "DOUBLE", "TEXT COLLATE NOCASE"))
            Using cmd As New SqliteCommand("CREATE TABLE [" & name & "] (" & String.Join(", ", ddl) & ")", Inner)
                cmd.ExecuteNonQuery()
            End Using
            Using tx = Inner.BeginTransaction()
                For Each r In cells.Skip(1)
                    Using cmd As New SqliteCommand("INSERT INTO [" & name & "] VALUES (" & String.Join(", ", Enumerable.Repeat("?", width)) & ")", Inner)
                        For i As Integer = 0 To width - 1
                            Dim v As Object = If(r(i), DBNull.Value)
                            If numeric(i) AndAlso r(i) IsNot Nothing Then v = Double.Parse(Convert.ToString(r(i), CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
                            cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tx.Commit()
            End Using
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        End Sub

        ''' <summary>
        ''' The isolation level passed in is ignored, and a closed connection leaves Inner null, so
        ''' this throws a NullReferenceException where the real OleDbConnection throws an
        ''' InvalidOperationException.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction()
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        ''' <summary>The tables of the source, one row each, in the column TABLE_NAME.</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim dt As New DataTable("Tables")
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("TABLE_TYPE", GetType(String))
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name", Inner)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        dt.Rows.Add(rd.GetString(0), "TABLE")
                    End While
                End Using
            End Using
            Return dt
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OleDbException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private strText As String = ""
        Private conn As OleDbConnection
        ''' <summary>
        ''' Parameters is a SqliteParameterCollection holding SqliteParameter objects, where the
        ''' real command exposes an OleDbParameterCollection of OleDbParameter.
        ''' </summary>
        Private ReadOnly params As SqliteParameterCollection = New SqliteCommand().Parameters

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String)
            strText = sql
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            strText = sql
            conn = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return strText
            End Get
            Set(ByVal value As String)
                strText = value
            End Set
        End Property

        Public Shadows Property Connection As OleDbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As OleDbConnection)
                conn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As DbConnection)
                conn = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        ''' <summary>
        ''' Prepare and Cancel do nothing, and CommandTimeout is stored but never handed on to
        ''' SQLite.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        ''' <summary>
        ''' Access SQL to SQLite SQL, outside string literals: '&amp;' joins text ('||'), table
        ''' names with a file extension (COM.csv) are bracketed, and @@IDENTITY is the last key inserted.
        ''' </summary>
        Friend Shared Function ToSqlite(ByVal sql As String) As String
            Dim parts = Regex.Split(sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To parts.Length - 1 Step 2
                parts(i) = parts(i).Replace("&", "||").Replace("@@IDENTITY", "last_insert_rowid()")
                parts(i) = Regex.Replace(parts(i), "(?<![\[\w.])(\w+\.(csv|txt))\b", "[$1]", RegexOptions.IgnoreCase)
            Next
            Return String.Concat(parts)
        End Function

        ''' <summary>The SQLite command for this one, with the parameters in order; '?' binds them by position.</summary>
        Private Function Build() As SqliteCommand
            ' The same "ExecuteReader requires" message is thrown by ExecuteNonQuery and
            ' ExecuteScalar too, while the real provider names the method that was called.
            If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection.")
            Dim sql As String = ToSqlite(strText)
            Dim cmd As New SqliteCommand(sql, conn.Inner)
            ' The real OLE DB provider binds every parameter by position and ignores its name.
            ' Here names are kept and matched whenever the SQL holds no '?' outside quotes.
            Dim positional As Boolean = Regex.Replace(sql, "'(?:[^']|'')*'", "").Contains("?")
            For Each p As SqliteParameter In params
                Dim q As New SqliteParameter(If(positional, Nothing, p.ParameterName), If(p.Value, DBNull.Value))
                cmd.Parameters.Add(q)
            Next
            Return cmd
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd = Build()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd = Build()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        ''' <summary>
        ''' The behavior argument is ignored, so CommandBehavior.CloseConnection does not close the
        ''' connection when the reader closes, unlike the real OleDbCommand.
        ''' </summary>
        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Using cmd = Build()
                Using rd = cmd.ExecuteReader()
                    Return New OleDbDataReader(rd)
                End Using
            End Using
        End Function

        ''' <summary>A schema or key request (the command builder's) reads SQLite's own schema.</summary>
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            ' Schema and key requests return the SqliteDataReader itself rather than an
            ' OleDbDataReader.
            If (behavior And (CommandBehavior.SchemaOnly Or CommandBehavior.KeyInfo)) <> 0 Then
                Return Build().ExecuteReader(behavior)
            End If
            Return ExecuteReader(behavior)
        End Function
    End Class

    ''' <summary>The rows are read at once, so no reader holds the database file open.</summary>
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly rows As DataTableReader

        Friend Sub New(ByVal source As DbDataReader)
            Dim dt As New DataTable()
            For i As Integer = 0 To source.FieldCount - 1
                Dim name As String = source.GetName(i)
                ' A repeated column name gets its ordinal appended, for example a second "Name" at
                ' ordinal 3 becomes "Name3". The real reader keeps the duplicate names as they
                ' are.
                If dt.Columns.Contains(name) Then name &= i
                Dim type As Type = GetType(Object)
                Try
                    type = source.GetFieldType(i)
                Catch ex As Exception
                End Try
                dt.Columns.Add(name, type)
            Next
            Dim values(source.FieldCount - 1) As Object
            While source.Read()
                source.GetValues(values)
                dt.Rows.Add(values)
            End While
            rows = dt.CreateDataReader()
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return rows.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return rows.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return rows.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return -1
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return rows(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rows(name)
            End Get
        End Property
        Public Overrides Sub Close()
            rows.Close()
        End Sub
        Public Overrides Function Read() As Boolean
            Return rows.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            ' Only the first result set is copied in the constructor, so NextResult is always
            ' False even for a batch that returns several results.
            Return False
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            Return rows.GetSchemaTable()
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return rows.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return rows.GetOrdinal(name)
        End Function
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return rows.GetFieldType(ordinal)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return rows.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return rows.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(ByVal values As Object()) As Integer
            Return rows.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return rows.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Byte(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return rows.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer As Char(), ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return rows.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        ''' <summary>
        ''' These events carry the base RowUpdatingEventArgs and RowUpdatedEventArgs, not the
        ''' OleDbRowUpdatingEventArgs and OleDbRowUpdatedEventArgs of the real adapter.
        ''' </summary>
        Public Event RowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)
        Public Event RowUpdated(ByVal sender As Object, ByVal e As RowUpdatedEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(sql, connection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(ByVal value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub

        Protected Overrides Sub OnRowUpdated(ByVal value As RowUpdatedEventArgs)
            RaiseEvent RowUpdated(Me, value)
        End Sub
    End Class

    ''' <summary>UPDATE, INSERT and DELETE made from the adapter's SELECT, by the framework's DbCommandBuilder.</summary>
    Public NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New()
            QuotePrefix = "["
            QuoteSuffix = "]"
        End Sub

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Me.New()
            DataAdapter = adapter
        End Sub

        Public Shadows Function GetUpdateCommand() As OleDbCommand
            Return CType(MyBase.GetUpdateCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetInsertCommand() As OleDbCommand
            Return CType(MyBase.GetInsertCommand(), OleDbCommand)
        End Function

        Public Shadows Function GetDeleteCommand() As OleDbCommand
            Return CType(MyBase.GetDeleteCommand(), OleDbCommand)
        End Function

        ''' <summary>
        ''' Nothing is copied onto the parameter here, where the real builder sets OleDbType, size,
        ''' precision and scale from the schema row.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal row As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "@param" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return "@param" & parameterOrdinal
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
            If adapter Is DataAdapter Then
                RemoveHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            Else
                AddHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub

        Private Sub OnRowUpdating(ByVal sender As Object, ByVal e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace
