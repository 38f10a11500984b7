' Stand-in for the Jet database engine (Microsoft.Jet.OLEDB.4.0, Access) behind System.Data.OleDb,
' which Mono does not implement. These classes sit in the global namespace, so code that imports
' System.Data.OleDb binds to them; the work is handed on to SQLite (Mono.Data.Sqlite).
Imports System.Data
Imports System.Data.Common
Imports Mono.Data.Sqlite

Public Class OleDbConnection
    Inherits DbConnection
    Private _cs As String
    Friend Inner As SqliteConnection
    Public Sub New()
    End Sub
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
            Return ""
        End Get
    End Property
    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return ""
        End Get
    End Property
    Public Overrides ReadOnly Property State As ConnectionState
        Get
            If Inner Is Nothing Then Return ConnectionState.Closed
            Return Inner.State
        End Get
    End Property
    Public Overrides Sub ChangeDatabase(databaseName As String)
    End Sub
    Public Overrides Sub Close()
        If Inner IsNot Nothing Then Inner.Close()
    End Sub
    Public Overrides Sub Open()
        Throw New NotImplementedException()
    End Sub
    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        Throw New NotSupportedException()
    End Function
    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New OleDbCommand("", Me)
    End Function
    Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
        Throw New NotImplementedException()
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

Public Class OleDbCommand
    Inherits DbCommand
    Private _conn As OleDbConnection
    Private ReadOnly _params As SqliteParameterCollection = New SqliteCommand().Parameters
    Public Sub New()
    End Sub
    Public Sub New(cmdText As String, connection As OleDbConnection)
        CommandText = cmdText
        _conn = connection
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
            Return _params
        End Get
    End Property
    Public Shadows ReadOnly Property Parameters As SqliteParameterCollection
        Get
            Return _params
        End Get
    End Property
    Protected Overrides Property DbTransaction As DbTransaction
    Public Overrides Sub Cancel()
    End Sub
    Public Overrides Sub Prepare()
    End Sub
    Public Overrides Function ExecuteNonQuery() As Integer
        Throw New NotImplementedException()
    End Function
    Public Overrides Function ExecuteScalar() As Object
        Throw New NotImplementedException()
    End Function
    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New SqliteParameter()
    End Function
    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Throw New NotImplementedException()
    End Function
End Class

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
        Public Sub New()
        End Sub
        Public Sub New(cmdText As String, connection As Global.OleDbConnection)
            MyBase.New(cmdText, connection)
        End Sub
    End Class
    Public Class OleDbDataAdapter
        Inherits Global.OleDbDataAdapter
        Public Sub New()
        End Sub
        Public Sub New(selectCommandText As String, selectConnection As Global.OleDbConnection)
            MyBase.New(selectCommandText, selectConnection)
        End Sub
    End Class
End Namespace
