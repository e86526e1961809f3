' Stand-in for SQL Server Compact (System.Data.SqlServerCe): the engine, connection, command and reader members the Core part calls, handing on to SQLite.
Option Explicit On

Imports System.Data.SQLite
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Data.SqlServerCe

    ''' <summary>
    ''' Creates the database file named by the connection string's Data Source.
    ''' </summary>
    Public Class SqlCeEngine
        ''' <summary>
        ''' Unlike SQL Server Compact, which writes an initialised database file and throws
        ''' SqlCeException when the file exists, this stub throws IOException. It also leaves the
        ''' new file empty, which SQLite opens as an empty database.
        ''' </summary>
        Private ReadOnly mConnectionString As String

        Public Sub New(ByVal connectionString As String)
            mConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Like SQL Server Compact, fails when the file is already there. An empty file is an
        ''' empty SQLite database.
        ''' </summary>
        Public Sub CreateDatabase()
            Dim vFile As String = New SQLiteConnectionStringBuilder(mConnectionString).DataSource
            If File.Exists(vFile) Then Throw New IOException("The database file already exists: " & vFile)
            File.Create(vFile).Close()
        End Sub
    End Class

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly mConnection As SQLiteConnection

        Public Sub New(ByVal connectionString As String)
            mConnection = New SQLiteConnection(connectionString)
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return mConnection.State
            End Get
        End Property

        Public Sub Open()
            mConnection.Open()
        End Sub

        Public Sub Close()
            mConnection.Close()
        End Sub

        Public Function CreateCommand() As SqlCeCommand
            Return New SqlCeCommand(Nothing, Me)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            mConnection.Dispose()
        End Sub
    End Class

    ''' <summary>
    ''' Runs SQL Server Compact statements on SQLite. The few forms of that dialect SQLite lacks
    ''' are rewritten before the statement runs: IDENTITY keys and the INFORMATION_SCHEMA views.
    ''' </summary>
    Public Class SqlCeCommand
        Implements IDisposable

        Private Shared ReadOnly sIdentity As New Regex("\bint\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)\s+PRIMARY\s+KEY", RegexOptions.IgnoreCase)
        Private Shared ReadOnly sTables As New Regex("\[?INFORMATION_SCHEMA\]?\.\[?TABLES\]?", RegexOptions.IgnoreCase)
        Private Shared ReadOnly sColumns As New Regex("\[?INFORMATION_SCHEMA\]?\.\[?COLUMNS\]?", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' These views give only table_name and table_type for TABLES, and only table_name and
        ''' column_name for COLUMNS. SQL Server Compact's INFORMATION_SCHEMA views have more
        ''' columns, such as DATA_TYPE, so a query naming any other column fails here.
        ''' </summary>
        Private Const CTablesView As String = "(SELECT name AS table_name, 'BASE TABLE' AS table_type FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%')"
        Private Const CColumnsView As String = "(SELECT m.name AS table_name, c.name AS column_name FROM sqlite_master m, pragma_table_info(m.name) c WHERE m.type = 'table')"

        Private mConnection As SqlCeConnection

        Public Property CommandText As String

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            mConnection = connection
        End Sub

        Private Function CreateSQLiteCommand() As SQLiteCommand
            ' The seed and increment of IDENTITY(seed, increment) are dropped. SQLite
            ' AUTOINCREMENT numbers from 1 in steps of 1, so an IDENTITY(100, 5) key gives 1, 2, 3
            ' here instead of 100, 105, 110 as in SQL Server Compact.
            Dim vSQL As String = sIdentity.Replace(CommandText, "INTEGER PRIMARY KEY AUTOINCREMENT")
            vSQL = sColumns.Replace(sTables.Replace(vSQL, CTablesView), CColumnsView)
            Return New SQLiteCommand(vSQL, mConnection.mConnection)
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using vCmd = CreateSQLiteCommand()
                Return vCmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using vCmd = CreateSQLiteCommand()
                Return vCmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(CreateSQLiteCommand())
        End Function

        ''' <summary>
        ''' Empty in this stub. It holds nothing to free, because ExecuteNonQuery and ExecuteScalar
        ''' dispose their SQLite command at once, and a reader disposes its own command in Close.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Forward-only reader. Values come back as SQLite stores them; the command is freed when the
    ''' reader is closed.
    ''' </summary>
    Public Class SqlCeDataReader
        Implements IDataReader

        Private ReadOnly mCommand As SQLiteCommand
        Private ReadOnly mReader As SQLiteDataReader

        Friend Sub New(ByVal command As SQLiteCommand)
            mCommand = command
            mReader = command.ExecuteReader()
        End Sub

        Public Function Read() As Boolean Implements IDataReader.Read
            Return mReader.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object Implements IDataRecord.Item
            Get
                Return mReader(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal i As Integer) As Object Implements IDataRecord.Item
            Get
                Return mReader(i)
            End Get
        End Property

        Public Sub Close() Implements IDataReader.Close
            mReader.Close()
            mCommand.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

#Region " IDataReader members handed straight on "
        Public ReadOnly Property Depth As Integer Implements IDataReader.Depth
            Get
                Return mReader.Depth
            End Get
        End Property
        Public ReadOnly Property IsClosed As Boolean Implements IDataReader.IsClosed
            Get
                Return mReader.IsClosed
            End Get
        End Property
        Public ReadOnly Property RecordsAffected As Integer Implements IDataReader.RecordsAffected
            Get
                Return mReader.RecordsAffected
            End Get
        End Property
        Public ReadOnly Property FieldCount As Integer Implements IDataRecord.FieldCount
            Get
                Return mReader.FieldCount
            End Get
        End Property
        Public Function NextResult() As Boolean Implements IDataReader.NextResult
            Return mReader.NextResult()
        End Function
        Public Function GetSchemaTable() As DataTable Implements IDataReader.GetSchemaTable
            Return mReader.GetSchemaTable()
        End Function
        Public Function GetBoolean(i As Integer) As Boolean Implements IDataRecord.GetBoolean
            Return mReader.GetBoolean(i)
        End Function
        Public Function GetByte(i As Integer) As Byte Implements IDataRecord.GetByte
            Return mReader.GetByte(i)
        End Function
        Public Function GetBytes(i As Integer, fieldOffset As Long, buffer() As Byte, bufferoffset As Integer, length As Integer) As Long Implements IDataRecord.GetBytes
            Return mReader.GetBytes(i, fieldOffset, buffer, bufferoffset, length)
        End Function
        Public Function GetChar(i As Integer) As Char Implements IDataRecord.GetChar
            Return mReader.GetChar(i)
        End Function
        Public Function GetChars(i As Integer, fieldoffset As Long, buffer() As Char, bufferoffset As Integer, length As Integer) As Long Implements IDataRecord.GetChars
            Return mReader.GetChars(i, fieldoffset, buffer, bufferoffset, length)
        End Function
        Public Function GetData(i As Integer) As IDataReader Implements IDataRecord.GetData
            Return mReader.GetData(i)
        End Function
        Public Function GetDataTypeName(i As Integer) As String Implements IDataRecord.GetDataTypeName
            Return mReader.GetDataTypeName(i)
        End Function
        Public Function GetDateTime(i As Integer) As Date Implements IDataRecord.GetDateTime
            Return mReader.GetDateTime(i)
        End Function
        Public Function GetDecimal(i As Integer) As Decimal Implements IDataRecord.GetDecimal
            Return mReader.GetDecimal(i)
        End Function
        Public Function GetDouble(i As Integer) As Double Implements IDataRecord.GetDouble
            Return mReader.GetDouble(i)
        End Function
        Public Function GetFieldType(i As Integer) As Type Implements IDataRecord.GetFieldType
            Return mReader.GetFieldType(i)
        End Function
        Public Function GetFloat(i As Integer) As Single Implements IDataRecord.GetFloat
            Return mReader.GetFloat(i)
        End Function
        Public Function GetGuid(i As Integer) As Guid Implements IDataRecord.GetGuid
            Return mReader.GetGuid(i)
        End Function
        Public Function GetInt16(i As Integer) As Short Implements IDataRecord.GetInt16
            Return mReader.GetInt16(i)
        End Function
        Public Function GetInt32(i As Integer) As Integer Implements IDataRecord.GetInt32
            Return mReader.GetInt32(i)
        End Function
        Public Function GetInt64(i As Integer) As Long Implements IDataRecord.GetInt64
            Return mReader.GetInt64(i)
        End Function
        Public Function GetName(i As Integer) As String Implements IDataRecord.GetName
            Return mReader.GetName(i)
        End Function
        Public Function GetOrdinal(name As String) As Integer Implements IDataRecord.GetOrdinal
            Return mReader.GetOrdinal(name)
        End Function
        Public Function GetString(i As Integer) As String Implements IDataRecord.GetString
            Return mReader.GetString(i)
        End Function
        Public Function GetValue(i As Integer) As Object Implements IDataRecord.GetValue
            Return mReader.GetValue(i)
        End Function
        Public Function GetValues(values() As Object) As Integer Implements IDataRecord.GetValues
            Return mReader.GetValues(values)
        End Function
        Public Function IsDBNull(i As Integer) As Boolean Implements IDataRecord.IsDBNull
            Return mReader.IsDBNull(i)
        End Function
#End Region
    End Class

End Namespace
