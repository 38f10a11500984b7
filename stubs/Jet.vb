' Stand-in for the Jet database engine (Microsoft.Jet.OLEDB.4.0, Access) behind System.Data.OleDb,
' which Mono does not implement. These classes sit in the global namespace, so code that imports
' System.Data.OleDb binds to them; the work is handed on to SQLite (Mono.Data.Sqlite).
Imports System.Data
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' "Data Source=Store.mdb" names a SQLite file (relative to the working folder). A file that does
''' not exist yet is made from the schema file Store.sql (working folder first, then beside the program).
''' </summary>
Public Class OleDbConnection
    Inherits DbConnection
    Private _cs As String
    Friend Inner As SqliteConnection
    Public Sub New(connectionString As String)
        _cs = connectionString
    End Sub
    Public Overrides Property ConnectionString As String
        Get
            Return _cs
        End Get
        Set(value As String)
            _cs = value
        End Set
    End Property
    Public Overrides ReadOnly Property Database As String
        Get
            Return ""
        End Get
    End Property
    Public Overrides ReadOnly Property DataSource As String
        Get
            Return CStr(New DbConnectionStringBuilder With {.ConnectionString = _cs}("Data Source"))
        End Get
    End Property
    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return "04.00.0000"
        End Get
    End Property
    Public Overrides ReadOnly Property State As ConnectionState
        Get
            If Inner Is Nothing Then Return ConnectionState.Closed
            Return ConnectionState.Open
        End Get
    End Property
    Public Overrides Sub ChangeDatabase(databaseName As String)
    End Sub
    Public Overrides Sub Close()
        If Inner IsNot Nothing Then Inner.Dispose()
        Inner = Nothing
    End Sub
    Public Overrides Sub Open()
        If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
        Dim dbFile As String = Path.GetFullPath(DataSource)
        Dim schema As String = Nothing
        If Not File.Exists(dbFile) Then
            schema = Path.Combine(Environment.CurrentDirectory, "Store.sql")
            If Not File.Exists(schema) Then schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Store.sql")
            If Not File.Exists(schema) Then Throw New FileNotFoundException("Could not find file '" & dbFile & "' nor the schema Store.sql to make it.", dbFile)
        End If
        Jet.Register()
        Dim c As New SqliteConnection("Data Source=" & dbFile)
        c.Open()
        If schema IsNot Nothing Then
            Try
                Using cm = c.CreateCommand()
                    cm.CommandText = File.ReadAllText(schema)
                    cm.ExecuteNonQuery()
                End Using
            Catch
                c.Dispose()
                File.Delete(dbFile)
                Throw
            End Try
        End If
        Inner = c
    End Sub
    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Return New OleDbTransaction(Me)
    End Function
    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New OleDbCommand("", Me)
    End Function
    ''' <summary>Only the "Tables" collection: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE.</summary>
    Public Overrides Function GetSchema(collectionName As String) As DataTable
        If Not String.Equals(collectionName, "Tables", StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("The requested collection (" & collectionName & ") is not defined.")
        Return Tables(Nothing)
    End Function
    ''' <summary>OleDbSchemaGuid.Tables with restrictions {catalog, schema, table name, table type}.</summary>
    Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
        Return Tables(If(restrictions IsNot Nothing AndAlso restrictions.Length > 2, restrictions(2), Nothing))
    End Function
    Private Function Tables(name As Object) As DataTable
        If Inner Is Nothing Then Throw New InvalidOperationException("Invalid operation. The connection is closed.")
        Dim dt As New DataTable("Tables")
        For Each col In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
            dt.Columns.Add(col)
        Next
        Using cm = Inner.CreateCommand()
            cm.CommandText = "select name from sqlite_master where type='table' and name not like 'sqlite\_%' escape '\' and (@n is null or name=@n collate nocase) order by name"
            cm.Parameters.Add(New SqliteParameter("@n", If(name, DBNull.Value)))
            Using r = cm.ExecuteReader()
                While r.Read()
                    dt.Rows.Add(Nothing, Nothing, r.GetString(0), "TABLE")
                End While
            End Using
        End Using
        Return dt
    End Function
End Class

Public NotInheritable Class OleDbSchemaGuid
    Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
End Class

Public Class OleDbCommandBuilder
    Public Function QuoteIdentifier(unquotedIdentifier As String, connection As OleDbConnection) As String
        Return "[" & unquotedIdentifier & "]"
    End Function
End Class

''' <summary>The values for the ? marks, in order; the names given are ignored, as by OleDb.</summary>
Public Class OleDbParameterCollection
    Friend ReadOnly Values As New List(Of Object)
    Public Sub AddWithValue(parameterName As String, value As Object)
        Values.Add(value)
    End Sub
End Class

''' <summary>A transaction on the SQLite connection; after Commit or Rollback its Connection is Nothing.</summary>
Public Class OleDbTransaction
    Inherits DbTransaction
    Private _conn As OleDbConnection
    Private ReadOnly _inner As SqliteTransaction
    Friend Sub New(connection As OleDbConnection)
        _conn = connection
        _inner = connection.Inner.BeginTransaction()
    End Sub
    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return _inner.IsolationLevel
        End Get
    End Property
    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return _conn
        End Get
    End Property
    Public Overrides Sub Commit()
        _inner.Commit()
        _conn = Nothing
    End Sub
    Public Overrides Sub Rollback()
        _inner.Rollback()
        _conn = Nothing
    End Sub
End Class

Public Class OleDbCommand
    Inherits DbCommand
    Private _conn As OleDbConnection
    Private ReadOnly _params As New OleDbParameterCollection
    Public Sub New(cmdText As String, connection As OleDbConnection, Optional transaction As OleDbTransaction = Nothing)
        CommandText = cmdText
        _conn = connection
        Me.Transaction = transaction
    End Sub
    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer
    Public Overrides Property CommandType As CommandType
    Public Overrides Property UpdatedRowSource As UpdateRowSource
    Public Overrides Property DesignTimeVisible As Boolean
    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _conn
        End Get
        Set(value As DbConnection)
            _conn = CType(value, OleDbConnection)
        End Set
    End Property
    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Throw New NotSupportedException("Use Parameters.AddWithValue.")
        End Get
    End Property
    Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
        Get
            Return _params
        End Get
    End Property
    Protected Overrides Property DbTransaction As DbTransaction
    Public Overrides Sub Cancel()
    End Sub
    Public Overrides Sub Prepare()
    End Sub
    ' The statement in SQLite's words, on the open connection, with the values bound in order.
    Private Function ToSqlite() As SqliteCommand
        If _conn Is Nothing OrElse _conn.Inner Is Nothing Then Throw New InvalidOperationException("The command requires an open and available Connection. The connection's current state is closed.")
        Return Jet.Command(CommandText, _params.Values, _conn.Inner)
    End Function
    ' A write runs in a savepoint (inside the program's own transaction, if one is open), so a value a
    ' Jet function refuses leaves the tables as they were.
    Public Overrides Function ExecuteNonQuery() As Integer
        Using c = ToSqlite()
            Savepoint("SAVEPOINT w")
            Try
                Dim n As Integer = c.ExecuteNonQuery()
                Jet.Check()
                Savepoint("RELEASE w")
                Return n
            Catch
                Savepoint("ROLLBACK TO w")
                Savepoint("RELEASE w")
                Throw
            End Try
        End Using
    End Function
    Private Sub Savepoint(sql As String)
        Using c = _conn.Inner.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub
    Public Overrides Function ExecuteScalar() As Object
        Using c = ToSqlite()
            Dim v As Object = c.ExecuteScalar()
            Jet.Check()
            Return v
        End Using
    End Function
    Protected Overrides Function CreateDbParameter() As DbParameter
        Throw New NotSupportedException("Use Parameters.AddWithValue.")
    End Function
    ' The rows are read whole, so a refused value shows before any row is handed on.
    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Dim dt As New DataTable
        Using c = ToSqlite(), a As New SqliteDataAdapter(c)
            a.Fill(dt)
        End Using
        Jet.Check()
        Return dt.CreateDataReader()
    End Function
End Class

''' <summary>Fill opens a closed connection and closes it again, as ADO.NET's DbDataAdapter does.</summary>
Public Class OleDbDataAdapter
    Inherits DbDataAdapter
    Public Sub New()
    End Sub
    Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
        SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
    End Sub
    Public Sub New(selectCommand As OleDbCommand)
        Me.SelectCommand = selectCommand
    End Sub
    Public Shadows Property SelectCommand As OleDbCommand
        Get
            Return CType(MyBase.SelectCommand, OleDbCommand)
        End Get
        Set(value As OleDbCommand)
            MyBase.SelectCommand = value
        End Set
    End Property
End Class

Namespace OleDb
    Public Class OleDbCommand
        Inherits Global.OleDbCommand
        Public Sub New(cmdText As String, connection As Global.OleDbConnection, Optional transaction As Global.OleDbTransaction = Nothing)
            MyBase.New(cmdText, connection, transaction)
        End Sub
    End Class
    Public Class OleDbDataAdapter
        Inherits Global.OleDbDataAdapter
        Public Sub New(selectCommandText As String, selectConnection As Global.OleDbConnection)
            MyBase.New(selectCommandText, selectConnection)
        End Sub
    End Class
End Namespace

''' <summary>
''' Jet SQL into SQLite SQL: ? marks become numbered parameters, &amp; joins text (||), / divides
''' as decimals, Jet's functions are checked and named for SQLite, CREATE TABLE takes Jet's types
''' (text columns compare without case, as Jet does), and INSERT INTO t SELECT ... without a column
''' list is matched by column name. String literals and [bracketed names] are left as they are.
''' </summary>
Friend Module Jet
    Private ReadOnly Lexer As New Regex("'(?:[^']|'')*'|\[[^\]]*\]|[\w]+|\s+|<>|<=|>=|.", RegexOptions.Singleline)
    ' Jet's functions that the program's SQL uses, with their SQLite names.
    Private ReadOnly Functions As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"sum", "sum"}, {"count", "count"}, {"max", "max"}, {"avg", "avg"},
        {"cdate", "cdate"}, {"format", "format"}, {"val", "val"}, {"ucase", "upper"}, {"iif", "iif"}}
    Private ReadOnly NotFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "in", "values", "exists", "not", "and", "or", "select", "from", "where", "on", "as", "like",
        "between", "is", "union", "all", "by", "having", "set", "distinct", "join"}
    ' The Jet column types the program's CREATE TABLEs use, with the SQLite type that reads back the same way.
    Private ReadOnly Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"text", "TEXT"}, {"number", "DOUBLE"}}

    ' What a Jet function refused while SQLite ran the statement; Check raises it afterwards.
    <ThreadStatic> Friend Pending As String
    Private _registered As Boolean

    Sub Register()
        If _registered Then Return
        SqliteFunction.RegisterFunction(GetType(JetCDate))
        SqliteFunction.RegisterFunction(GetType(JetFormat))
        SqliteFunction.RegisterFunction(GetType(JetVal))
        _registered = True
    End Sub

    Sub Check()
        Dim p As String = Pending
        Pending = Nothing
        If p IsNot Nothing Then Throw New InvalidOperationException(p)
    End Sub

    Function Command(sql As String, values As List(Of Object), conn As SqliteConnection) As SqliteCommand
        Pending = Nothing
        Dim t As List(Of String) = Lexer.Matches(sql).Cast(Of Match)().Select(Function(m) m.Value).ToList()
        Dim first As String = Word(t, 0)
        If first = "create" AndAlso Word(t, 1) = "table" Then
            CreateTable(t)
        Else
            Dim n As Integer = 0
            For i = 0 To t.Count - 1
                Dim s As String = t(i)
                If s = "?" Then
                    If n >= values.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
                    t(i) = "@p" & n : n += 1
                ElseIf s = "&" Then
                    t(i) = "||"
                ElseIf s = "/" Then
                    t(i) = "*1.0/"
                ElseIf s = ";" AndAlso Significant(t, i + 1) < t.Count Then
                    Throw New InvalidOperationException("Characters found after end of SQL statement.")
                ElseIf Char.IsLetter(s(0)) AndAlso Significant(t, i + 1) < t.Count AndAlso t(Significant(t, i + 1)) = "(" _
                        AndAlso Not NotFunctions.Contains(s) AndAlso Not {"into", "table"}.Contains(Previous(t, i).ToLower()) Then
                    If Not Functions.ContainsKey(s) Then Throw New InvalidOperationException("Undefined function '" & s & "' in expression.")
                    t(i) = Functions(s)
                End If
            Next
        End If
        Dim c As SqliteCommand = conn.CreateCommand()
        For i = 0 To values.Count - 1
            c.Parameters.Add(New SqliteParameter("@p" & i, values(i)))
        Next
        ' INSERT INTO t SELECT ...: Jet puts each selected column into t's column of the same name.
        If first = "insert" AndAlso Word(t, 1) = "into" AndAlso Word(t, 3) = "select" Then
            Dim sel As Integer = Nth(t, 3)
            c.CommandText = String.Concat(t.Skip(sel))
            Dim names As New List(Of String)
            Using r = c.ExecuteReader(CommandBehavior.SchemaOnly)
                For k = 0 To r.FieldCount - 1
                    If names.Contains("[" & r.GetName(k) & "]", StringComparer.OrdinalIgnoreCase) Then Throw New InvalidOperationException("Duplicate output destination '" & r.GetName(k) & "'.")
                    names.Add("[" & r.GetName(k) & "]")
                Next
            End Using
            t.Insert(sel, "(" & String.Join(",", names) & ") ")
        End If
        c.CommandText = String.Concat(t)
        Return c
    End Function

    ' CREATE TABLE name (column type [(size)] [constraints], ...) with Jet's types.
    Private Sub CreateTable(t As List(Of String))
        Dim i As Integer = Nth(t, 3)
        If i >= t.Count OrElse t(i) <> "(" Then Throw New InvalidOperationException("Syntax error in CREATE TABLE statement.")
        Dim depth As Integer = 0, start As Boolean = True, isText As Boolean = False
        Do While i < t.Count
            Dim s As String = t(i)
            If s = "(" Then depth += 1
            If (s = "," AndAlso depth = 1) OrElse (s = ")" AndAlso depth = 1) Then
                If isText Then t(i) = " COLLATE NOCASE" & s
                start = True : isText = False
            ElseIf start AndAlso depth = 1 AndAlso s <> "(" AndAlso Not String.IsNullOrWhiteSpace(s) Then
                start = False
                If Not {"constraint", "primary", "unique", "foreign", "check"}.Contains(s.ToLower()) Then
                    Dim ty As Integer = Significant(t, i + 1)
                    If ty >= t.Count OrElse Not Types.ContainsKey(t(ty)) Then Throw New InvalidOperationException("Syntax error in field definition.")
                    t(ty) = Types(t(ty))
                    isText = t(ty) = "TEXT"
                    i = ty
                End If
            End If
            If s = ")" Then depth -= 1
            i += 1
        Loop
    End Sub

    ' Index of the next token at or after i that is not white space (t.Count when none).
    Private Function Significant(t As List(Of String), i As Integer) As Integer
        Do While i < t.Count AndAlso String.IsNullOrWhiteSpace(t(i))
            i += 1
        Loop
        Return i
    End Function

    ' Index of the n-th significant token (counted from 0).
    Private Function Nth(t As List(Of String), n As Integer) As Integer
        Dim i As Integer = Significant(t, 0)
        For k = 1 To n
            i = Significant(t, i + 1)
        Next
        Return i
    End Function

    ' The n-th significant token, lower case ("" past the end).
    Private Function Word(t As List(Of String), n As Integer) As String
        Dim i As Integer = Nth(t, n)
        Return If(i < t.Count, t(i).ToLower(), "")
    End Function

    ' The significant token before i ("" at the start).
    Private Function Previous(t As List(Of String), i As Integer) As String
        For k = i - 1 To 0 Step -1
            If Not String.IsNullOrWhiteSpace(t(k)) Then Return t(k)
        Next
        Return ""
    End Function

    Friend Function Refuse(message As String) As Object
        If Pending Is Nothing Then Pending = message
        Return Nothing
    End Function
End Module

''' <summary>Jet's CDate over the program's dd-MM-yyyy text dates: an ISO yyyy-MM-dd text that compares and sorts as dates.</summary>
<SqliteFunction(Name:="cdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class JetCDate
    Inherits SqliteFunction
    Private Shared ReadOnly Formats As String() = {"dd-MM-yyyy", "d-M-yyyy", "dd/MM/yyyy", "d/M/yyyy", "yyyy-MM-dd",
        "dd-MM-yyyy HH:mm:ss", "d-M-yyyy H:mm:ss", "yyyy-MM-dd HH:mm:ss", "dd-MM-yyyy hh:mm:ss tt"}
    Public Overrides Function Invoke(args() As Object) As Object
        If TypeOf args(0) Is DBNull Then Return Jet.Refuse("Invalid use of Null")
        Dim s As String = args(0).ToString().Trim()
        Dim d As Date
        If Not Date.TryParseExact(s, Formats, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) AndAlso
           Not Date.TryParse(s, d) Then Return Jet.Refuse("Data type mismatch in criteria expression.")
        Return d.ToString(If(d.TimeOfDay = TimeSpan.Zero, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), Globalization.CultureInfo.InvariantCulture)
    End Function
End Class

''' <summary>Jet's Format(value, "0.00") as VB's Format; numeric text is taken as a number.</summary>
<SqliteFunction(Name:="format", Arguments:=2, FuncType:=FunctionType.Scalar)>
Friend Class JetFormat
    Inherits SqliteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        If TypeOf args(0) Is DBNull Then Return DBNull.Value
        Dim v As Object = args(0)
        If TypeOf v Is String AndAlso IsNumeric(v) Then v = CDbl(v)
        Return Strings.Format(v, args(1).ToString())
    End Function
End Class

''' <summary>Jet's Val: the number at the start of the text (0 when there is none).</summary>
<SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class JetVal
    Inherits SqliteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        If TypeOf args(0) Is DBNull Then Return Jet.Refuse("Invalid use of Null")
        Return Conversion.Val(args(0).ToString())
    End Function
End Class
