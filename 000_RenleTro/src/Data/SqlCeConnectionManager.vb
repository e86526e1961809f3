Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Globalization

Namespace Data

    ''' <summary>
    ''' Turns values into SQL literals and database values back into .NET values, the same way
    ''' for every connection manager.
    ''' </summary>
    Public MustInherit Class SqlConnectionManager

        ''' <summary>
        ''' Format of date literals written by AsValueString.
        ''' </summary>
        Public Const CSqlDateTimeFormat As String = "yyyy-MM-dd HH:mm:ss.fff"

#Region " Database values to .NET "
        ''' <summary>
        ''' Nothing and DBNull give pDefault; pTrim removes surrounding blanks.
        ''' </summary>
        Public Shared Function GetStringValue(ByVal pValue As Object, ByVal pDefault As String, Optional ByVal pTrim As Boolean = False) As String
            If pValue Is Nothing OrElse IsDBNull(pValue) Then Return pDefault
            Dim vText As String = Convert.ToString(pValue, CultureInfo.InvariantCulture)
            Return If(pTrim, vText.Trim(), vText)
        End Function

        Public Shared Function GetIntegerValue(ByVal pValue As Object, ByVal pDefault As Integer) As Integer
            If pValue Is Nothing OrElse IsDBNull(pValue) Then Return pDefault
            Return Convert.ToInt32(pValue, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Accepts a date or date text in CSqlDateTimeFormat.
        ''' </summary>
        Public Shared Function GetDateValue(ByVal pValue As Object, ByVal pDefault As Date) As Date
            If pValue Is Nothing OrElse IsDBNull(pValue) Then Return pDefault
            If TypeOf pValue Is Date Then Return DirectCast(pValue, Date)
            Return Date.Parse(pValue.ToString(), CultureInfo.InvariantCulture)
        End Function
#End Region

#Region " .NET values to SQL literals "
        ''' <summary>
        ''' A quoted string literal cut to pMaxLength characters. Nothing becomes NULL when
        ''' pAllowNull is set, else an empty string.
        ''' </summary>
        Public Shared Function AsValueString(ByVal pValue As String, ByVal pMaxLength As Integer, ByVal pAllowNull As Boolean) As String
            If pValue Is Nothing Then Return If(pAllowNull, "NULL", "''")
            If pValue.Length > pMaxLength Then pValue = pValue.Substring(0, pMaxLength)
            Return "'" & pValue.Replace("'", "''") & "'"
        End Function

        ''' <summary>
        ''' A quoted date literal in pFormat. Date.MinValue becomes NULL when pAllowNull is set.
        ''' </summary>
        Public Shared Function AsValueString(ByVal pValue As Date, ByVal pFormat As String, ByVal pAllowNull As Boolean) As String
            If pAllowNull AndAlso pValue = Date.MinValue Then Return "NULL"
            Return "'" & pValue.ToString(pFormat, CultureInfo.InvariantCulture) & "'"
        End Function

        Public Shared Function AsValueString(ByVal pValue As Long) As String
            Return pValue.ToString(CultureInfo.InvariantCulture)
        End Function

        Public Shared Function AsValueString(ByVal pValue As Boolean) As String
            Return If(pValue, "1", "0")
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Holds one open SQL Server Compact connection and runs statements on it.
    ''' </summary>
    Public Class SqlCeConnectionManager
        Inherits SqlConnectionManager

        Private mConnection As SqlCeConnection

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return mConnection IsNot Nothing AndAlso mConnection.State = ConnectionState.Open
            End Get
        End Property

        ''' <summary>
        ''' Closes any earlier connection first. A failure is logged and leaves IsOpen False.
        ''' </summary>
        Public Sub OpenDatabase(ByVal pConnectionString As String)
            CloseDatabase()
            Try
                mConnection = New SqlCeConnection(pConnectionString)
                mConnection.Open()
            Catch ex As Exception
                Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "Failed to open database: {0}", ex.Message)
            End Try
        End Sub

        Public Sub CloseDatabase()
            If mConnection IsNot Nothing Then mConnection.Close()
        End Sub

        ''' <summary>
        ''' The caller reads and closes the reader.
        ''' </summary>
        Public Function ExecuteQuery(ByVal pSQL As String) As SqlCeDataReader
            Return New SqlCeCommand(pSQL, mConnection).ExecuteReader()
        End Function

        ''' <summary>
        ''' Returns the number of rows affected.
        ''' </summary>
        Public Function ExecuteNonQuery(ByVal pSQL As String) As Integer
            Return New SqlCeCommand(pSQL, mConnection).ExecuteNonQuery()
        End Function

        ''' <summary>
        ''' The first column of the first row as an Integer; 0 when there is none.
        ''' </summary>
        Public Function ExecuteSingleIntegerQuery(ByVal pSQL As String) As Integer
            Return GetIntegerValue(New SqlCeCommand(pSQL, mConnection).ExecuteScalar(), 0)
        End Function

        ''' <summary>
        ''' Runs a SELECT COUNT(*) statement.
        ''' </summary>
        Public Function ExecuteCountQuery(ByVal pSQL As String) As Integer
            Return ExecuteSingleIntegerQuery(pSQL)
        End Function

    End Class

End Namespace
