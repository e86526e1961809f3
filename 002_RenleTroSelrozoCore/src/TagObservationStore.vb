' Persists RFID tag observations in a local SQL Server Compact file and exposes them as a
' first-in, first-out buffer. The outer class owns the file paths, a cached record count and a
' wait handle, while the nested DBManager runs all SQL against the single TagObservationLog table.
' Callers construct the store with a directory and call OpenDatabase. They then Store new
' observations and drain them by pairing GetLastRecord with RemoveRecord on the returned key,
' ending with CloseDatabase. Every change to the count goes through SetBufferSize, which keeps
' RecordsAvailableEvent signalled exactly while the count is above zero.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Imports RenleTro.Logger
Imports RenleTro.Data

Imports RenleTro.RFID.EPCglobal.TDS
Imports RenroNex.Selrozo.TagStructure

Friend Class TagObservationStore

    '=====================================================================
    '   It is important to increase the Version string if you add any new
    '   Table definitions
    '=====================================================================


    Private Const CCurrentDBVersion As String = "1.0"
    Private Const CDBVersionColumn As String = "DBVersion"
    ''' <summary>
    ''' File name of the database, combined with the directory given to the constructor; whether
    ''' this file exists decides if OpenDatabase creates a new database.
    ''' </summary>
    Private Const CDBFileName As String = "TagObservationStore.sdf"


    ''' <summary>
    ''' Schema for the only table. IdentKey is an IDENTITY starting at 1 and rising by 1, so
    ''' insertion order is kept and the smallest key is the oldest row. The nvarchar widths here are
    ''' the same limits passed to AsValueString in StoreBufferRecord, so a width change must be made
    ''' in both places.
    ''' </summary>
    Private Const CCreateTagObservationLogSQL As String = "CREATE TABLE TagObservationLog " _
                                        & "( Timestamp datetime NOT NULL, " _
                                        & "TagEPC nvarchar(60) NOT NULL, " _
                                        & "TagTID nvarchar(60) NULL, " _
                                        & " Antenna int NOT NULL, " _
                                        & "RSSI int NULL, " _
                                        & " StationName nvarchar(20) NOT NULL, " _
                                        & "ObsType nvarchar(20) NOT NULL, " _
                                        & "UserId nvarchar(10) NULL, " _
                                        & " TagFilterValue int NULL, " _
                                        & " TagType int NULL, " _
                                        & " Facility int NULL, " _
                                        & " ChemArea int NULL, " _
                                        & " SpheraId int NULL, " _
                                        & " CASNumber nvarchar(100) NULL, " _
                                        & " ErrorCode int NULL, " _
                                        & "FromFacility int NULL, " _
                                        & " FromChemArea int NULL, " _
                                        & " Code1 nvarchar(30) NULL, " _
                                        & "Notes nvarchar(1000) NULL, " _
                                        & " Name nvarchar(100) NULL, " _
                                        & " SelrozoImport int NULL, " _
                                        & "MfrId int NULL, " _
                                        & "MfrName nvarchar(50) NULL, " _
                                        & " Status nvarchar(20) NULL, " _
                                        & " Quantity int NULL, " _
                                        & " UOM nvarchar(100) NULL, " _
                                        & " ConsumeDate datetime NULL, " _
                                        & " ApproveUse nvarchar(50) NULL, " _
                                        & " IdentKey int IDENTITY(1,1) PRIMARY KEY )"

    ''' <summary>
    ''' Maps each table name to its CREATE statement. It is Shared so the nested DBManager can read
    ''' it, and every constructor call rebuilds it. A new table needs an entry keyed by its exact
    ''' name, because CheckTableDefinitions matches these keys against the table names found in the
    ''' database.
    ''' </summary>
    Private Shared Lookups As SortedList(Of String, String)


    Private mDBFileName As String
    Private mVersionFileName As String
    Private mConnectionString As String

    ''' <summary>
    ''' Becomes True once the table definitions have been checked successfully after an open;
    ''' CloseDatabase clears it so the next open checks again.
    ''' </summary>
    Private mIsOpen As Boolean = False

    Private mDBManager As New DBManager

    ''' <summary>
    ''' Manual-reset event that stays signalled while records are buffered, so a waiting consumer is
    ''' released as soon as the count goes above zero and later waits block once it is reset at
    ''' zero.
    ''' </summary>
    Private mObsBufferNotifier As New System.Threading.ManualResetEvent(False)
    ''' <summary>
    ''' Cached row count, kept in step with the table by SetBufferSize and re-read from the database
    ''' whenever an insert or delete fails.
    ''' </summary>
    Private mObsBufferSize As Integer = 0

    Public ReadOnly Property BufferSize As Integer
        Get
            Return mObsBufferSize
        End Get
    End Property

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return (BufferSize = 0)
        End Get
    End Property

    ''' <summary>
    ''' Exposed as a WaitHandle so callers can wait on it but cannot Set or Reset it themselves.
    ''' </summary>
    Public ReadOnly Property RecordsAvailableEvent As System.Threading.WaitHandle
        Get
            Return mObsBufferNotifier
        End Get
    End Property

    ''' <summary>
    ''' Only builds paths and the connection string; nothing touches the disk until OpenDatabase.
    ''' For a directory D the database is D\TagObservationStore.sdf and the version file is D\1.0.
    ''' </summary>
    Public Sub New(ByVal pFullDirectoryPath As String)
        Lookups = New SortedList(Of String, String)
        Lookups.Add("TagObservationLog", CCreateTagObservationLogSQL)
        mDBFileName = Path.Combine(pFullDirectoryPath, CDBFileName)
        mVersionFileName = Path.Combine(pFullDirectoryPath, CCurrentDBVersion)
        mConnectionString = "Data Source=" & mDBFileName & ""
    End Sub

    ''' <summary>
    ''' Creates the database file and its tables on first use, then opens it and creates any table
    ''' listed in Lookups that the file lacks. It also loads the row count, so the event reflects
    ''' rows left from an earlier run. If the open fails, the count is set to zero, which resets the
    ''' event.
    ''' </summary>
    Public Sub OpenDatabase()
        If Not mDBManager.DatabaseExists(mDBFileName) Then
            mDBManager.CreateDatabase(mDBFileName, mConnectionString)
            WriteVersion(CCurrentDBVersion)
        End If
        mDBManager.OpenDatabase(mConnectionString)
        If mDBManager.IsOpen Then
            CheckCurrentVersion()
            ' The table check runs only until it first succeeds; a failed check is tried again on
            ' the next OpenDatabase call.
            If Not Me.mIsOpen Then mIsOpen = mDBManager.CheckTableDefinitions()
            SetBufferSize(mDBManager.GetTotalRecords())
        Else
            SetBufferSize(0)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites the version file with UTF-8 text holding the current version string and a line
    ''' ending.
    ''' </summary>
    Private Sub WriteVersion(ByVal pVersion As String)
        Using vWriter As New StreamWriter(mVersionFileName, False, System.Text.Encoding.UTF8)
            vWriter.WriteLine(CCurrentDBVersion)
        End Using
    End Sub

    ''' <summary>
    ''' Opens the version file only if it exists, so a missing file raises no error here.
    ''' </summary>
    Private Sub CheckCurrentVersion()
        If File.Exists(mVersionFileName) Then
            Using vReader As New StreamReader(mVersionFileName)
                vReader.ReadLine()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Closes the connection and clears mIsOpen; the cached count and the event keep their last
    ''' state.
    ''' </summary>
    Public Sub CloseDatabase()
        mDBManager.CloseDatabase()
        mIsOpen = False
    End Sub

    ''' <summary>
    ''' On success the cached count rises by one instead of being queried again; for example, 3
    ''' buffered rows become 4 and the event stays set. On failure the count is re-read with
    ''' COUNT(*), so the cache cannot drift from the table.
    ''' </summary>
    Public Sub Store(ByVal pBufferedData As Observation)
        If mDBManager.StoreBufferRecord(pBufferedData) Then
            AppLogger.LogMsg(LogLevel.Info, "Observation Stored: ")
            SetBufferSize(BufferSize + 1)
        Else
            AppLogger.LogMsg(LogLevel.Error, "Observation not stored: {0}", pBufferedData)
            SetBufferSize(mDBManager.GetTotalRecords())
        End If
    End Sub

    ''' <summary>
    ''' True when any stored row has this EPC; an exception while querying is logged and also gives
    ''' True.
    ''' </summary>
    Public Function RecordExists(ByVal pEPCData As String) As Boolean
        Return mDBManager.DoesRecordExist(pEPCData)
    End Function

    ''' <summary>
    ''' Returns the row with the smallest IdentKey, which is the oldest stored, not the newest. When
    ''' the table is empty it returns False and leaves both ByRef arguments unchanged. Otherwise,
    ''' pass pRecordKey to RemoveRecord once the observation has been handled.
    ''' </summary>
    Public Function GetLastRecord(ByRef pRecordKey As Integer, ByRef pBufferedData As Observation) As Boolean
        Return mDBManager.GetLastBuffer(pRecordKey, pBufferedData)
    End Function

    ''' <summary>
    ''' Decrements the cache only when exactly one row was deleted; for example, removing the last
    ''' of 1 row sets the count to 0 and resets the event. A key that matches no row counts as a
    ''' failure and triggers a recount.
    ''' </summary>
    Public Sub RemoveRecord(ByVal pRecordKey As Integer)
        If mDBManager.RemoveBuffer(pRecordKey) Then
            SetBufferSize(BufferSize - 1)
        Else
            AppLogger.LogMsg(LogLevel.Error, "Buffer Record not removed: {0}", pRecordKey)
            SetBufferSize(mDBManager.GetTotalRecords())
        End If
    End Sub

    ''' <summary>
    ''' The single place where the count changes, so the event state always matches it: any positive
    ''' value sets the event, and zero or a negative value resets it.
    ''' </summary>
    Private Sub SetBufferSize(ByVal pBufferSize As Integer)
        mObsBufferSize = pBufferSize
        If mObsBufferSize > 0 Then
            mObsBufferNotifier.Set()
        Else
            mObsBufferNotifier.Reset()
        End If
    End Sub

    ''' <summary>
    ''' Adds file creation, schema checks and the table-specific queries to the connection handling
    ''' it inherits; it works on the connection opened by the outer OpenDatabase.
    ''' </summary>
    Private Class DBManager : Inherits SqlCeConnectionManager

        Public Function DatabaseExists(ByVal pFileName As String) As Boolean
            ' Check for DB File
            Return File.Exists(pFileName)

        End Function

        ''' <summary>
        ''' Lists user tables from INFORMATION_SCHEMA into pList. On an exception the result is
        ''' False, and pList may hold the names read so far.
        ''' </summary>
        Public Function GetTables(ByRef pList As List(Of String)) As Boolean
            pList = Nothing
            Try
                pList = New List(Of String)
                Using vReader As IDataReader = ExecuteQuery("SELECT table_name FROM [INFORMATION_SCHEMA].[TABLES] WHERE TABLE_TYPE = 'BASE TABLE'")
                    While vReader.Read()
                        pList.Add(SqlConnectionManager.GetStringValue(vReader("table_name"), "", True))
                    End While
                End Using
                Return True
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Failed to enumerate database tables: {0}", ex)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Follows the same pattern as GetTables for the columns of one table; the name passes
        ''' through AsValueString before it is placed into the query text.
        ''' </summary>
        Public Function GetColumns(ByVal pTableName As String, ByRef pList As List(Of String)) As Boolean
            pList = Nothing
            Try
                pList = New List(Of String)
                Dim vReader As IDataReader = ExecuteQuery(String.Format("SELECT column_name FROM [INFORMATION_SCHEMA].[COLUMNS] WHERE table_name = '{0}'", AsValueString(pTableName, 128, False)))
                While vReader.Read()
                    pList.Add(SqlConnectionManager.GetStringValue(vReader("column_name"), "", True))
                End While
                Return True
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Failed to enumerate columns: {0}", ex)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Creates each table in Lookups that the open database lacks, and leaves tables already
        ''' present untouched. Returns False when the database is not open, when the table list
        ''' cannot be read, or when a CREATE fails.
        ''' </summary>
        Public Function CheckTableDefinitions() As Boolean
            ' Starts as True so that it returns False if any operation fails
            Dim vResult As Boolean = True
            Dim vTableList As List(Of String) = Nothing
            If IsOpen Then
                If GetTables(vTableList) Then
                    For Each vTable In Lookups
                        ' The match uses List.Contains, so it is exact and case-sensitive.
                        If Not vTableList.Contains(vTable.Key) Then
                            AppLogger.LogMsg(LogLevel.Info, "Creating table: {0}", vTable.Key)
                            Try
                                ExecuteNonQuery(vTable.Value)
                                AppLogger.LogMsg(LogLevel.Info, "Table created: {0}", vTable.Key)
                            Catch ex As Exception
                                AppLogger.LogMsg(LogLevel.Warning, "Failed to create missing table: {0}", ex)
                                vResult = False
                            End Try
                        End If
                    Next
                Else
                    vResult = False
                End If

                Return vResult
            End If
            Return False
        End Function

        ''' <summary>
        ''' Makes the target directory if needed and creates the empty database file with
        ''' SqlCeEngine. It then builds the tables on a separate, short-lived connection before the
        ''' outer class opens its own. Any exception is logged and gives False.
        ''' </summary>
        Public Function CreateDatabase(ByVal pFullFileName As String, ByVal pConnectionString As String) As Boolean
            Try
                Dim vDir As String = Path.GetDirectoryName(pFullFileName)
                If Not Directory.Exists(vDir) Then
                    Directory.CreateDirectory(vDir)
                End If

                Dim vEng As New SqlCeEngine(pConnectionString)
                vEng.CreateDatabase()
                Dim vConnection = New SqlCeConnection(pConnectionString)
                vConnection.Open()
                CreateTables(vConnection)
                vConnection.Close()
                Return True


            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Exception creating database: {0}", ex)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Each CREATE runs in its own Try, so one failing table does not stop the rest. Failures
        ''' are only logged and the result is still True, which leaves CheckTableDefinitions, run by
        ''' OpenDatabase right afterwards, to create any table still missing.
        ''' </summary>
        Private Function CreateTables(ByVal pConnection As SqlCeConnection) As Boolean
            Try
                For Each vTable In Lookups.Values
                    Try
                        Dim vCmd = pConnection.CreateCommand()
                        vCmd.CommandText = vTable
                        vCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        AppLogger.LogMsg(LogLevel.Error, "Failed to create table: {0}", ex)
                    End Try
                Next
                Return True
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Failed to create table: {0}", ex)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Row count used to bring the cached buffer size back in line with the table.
        ''' </summary>
        Public Function GetTotalRecords() As Integer
            Return ExecuteSingleIntegerQuery("SELECT COUNT(*) FROM TagObservationLog")
        End Function


        ''' <summary>
        ''' Inserts one observation and returns True only when exactly one row was affected; an
        ''' exception is logged with its message only and gives False.
        ''' </summary>
        Public Function StoreBufferRecord(ByVal pBufferedData As Observation) As Boolean
            Try
                ' The column list and the format arguments are positional. The 28 names pair with
                ' placeholders 0 to 27 and with the 28 AsValueString calls in the same order, so a
                ' new column needs an entry in all three. IdentKey is left out because the
                ' database generates it, and the length arguments repeat the nvarchar widths of
                ' the table definition.
                Dim vSQL As String = String.Format("INSERT INTO TagObservationLog " _
                            & "( Timestamp,TagEPC,TagTID, " _
                            & " Antenna , " _
                            & "RSSI, " _
                            & " StationName , " _
                            & "ObsType, " _
                            & " UserId, " _
                            & " TagFilterValue, " _
                            & " TagType , " _
                            & " Facility , " _
                            & " ChemArea , " _
                            & " SpheraId , " _
                            & " CASNumber, " _
                            & " ErrorCode , " _
                            & " FromFacility , " _
                            & " FromChemArea , " _
                            & " Code1, " _
                            & " Notes, " _
                            & " Name, " _
                            & " SelrozoImport, " _
                            & " MfrId, " _
                            & " MfrName, " _
                            & " Status, " _
                            & " Quantity, " _
                            & " UOM, " _
                            & " ConsumeDate, " _
                            & " ApproveUse) " _
                            & "VALUES({0},{1},{2},{3},{4},{5},{6},{7},{8}," _
                            & "{9},{10},{11},{12},{13},{14},{15},{16},{17},{18},{19},{20}," _
                            & "{21},{22},{23},{24},{25},{26},{27})",
                            AsValueString(pBufferedData.ObservationTime, CSqlDateTimeFormat, False),
                            AsValueString(pBufferedData.EPCData, 60, False),
                            AsValueString(pBufferedData.SerializedTID, 60, True),
                            AsValueString(pBufferedData.Antenna),
                            AsValueString(pBufferedData.RSSI),
                            AsValueString(pBufferedData.StationName, 20, False),
                            AsValueString(pBufferedData.ObsTypeAsString, 20, False),
                            AsValueString(pBufferedData.UserId, 10, True),
                            AsValueString(pBufferedData.TagFilterValue),
                            AsValueString(pBufferedData.TagType),
                            AsValueString(pBufferedData.Facility),
                            AsValueString(pBufferedData.ChemArea),
                            AsValueString(pBufferedData.SpheraID),
                            AsValueString(pBufferedData.CASNumber, 100, True),
                            AsValueString(pBufferedData.ErrorCode),
                            AsValueString(pBufferedData.FromFacility),
                            AsValueString(pBufferedData.FromChemArea),
                            AsValueString(pBufferedData.Code1, 30, True),
                            AsValueString(pBufferedData.Notes, 1000, True),
                            AsValueString(pBufferedData.Name, 100, True),
                            AsValueString(pBufferedData.SelrozoImport),
                            AsValueString(pBufferedData.MfrId),
                            AsValueString(pBufferedData.MfrName, 50, True),
                            AsValueString(pBufferedData.Status, 20, True),
                            AsValueString(pBufferedData.Quantity),
                            AsValueString(pBufferedData.UOM, 100, True),
                            AsValueString(pBufferedData.ConsumeDate, CSqlDateTimeFormat, False),
                            AsValueString(pBufferedData.ApprovedUse, 50, True))

                Return (ExecuteNonQuery(vSQL) = 1)
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Exception storing buffer record: {0}", ex.Message)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Reads the oldest row and copies every column into a new Observation. NULL columns become
        ''' defaults: -1 for most integers, 0 for ErrorCode, an empty string for text and
        ''' DateTime.MinValue for dates.
        ''' </summary>
        Public Function GetLastBuffer(ByRef pRecordKey As Integer, ByRef pBufferedData As Observation) As Boolean
            Dim vResult As Boolean = False
            Try
                ' On an empty table MIN returns NULL, the comparison matches no row, Read returns
                ' False and the function returns False.
                Dim vSQL As String = "SELECT * FROM TagObservationLog WHERE IdentKey = (SELECT MIN(IdentKey) FROM TagObservationLog)"
                Dim vResultReader As SqlCeDataReader = ExecuteQuery(vSQL)

                If Not vResultReader Is Nothing Then
                    Try
                        If vResultReader.Read() Then
                            ' IdentKey is the primary key, so this value identifies exactly one
                            ' row for RemoveRecord.
                            pRecordKey = vResultReader("IdentKey")
                            pBufferedData = New Observation()
                            pBufferedData.ObservationTime = GetDateValue(vResultReader("Timestamp"), DateTime.MinValue)
                            Dim vEPCData As String = GetStringValue(vResultReader("TagEPC"), Nothing)
                            pBufferedData.EPCData = vEPCData
                            pBufferedData.SerializedTID = GetStringValue(vResultReader("TagTID"), "")
                            pBufferedData.Antenna = GetIntegerValue(vResultReader("Antenna"), -1)
                            pBufferedData.RSSI = GetIntegerValue(vResultReader("RSSI"), -1)
                            pBufferedData.StationName = GetStringValue(vResultReader("StationName"), "")
                            ' ObsType is NOT NULL and is read back whole, as ObsTypeAsString
                            ' wrote it.
                            pBufferedData.SetObsType(GetStringValue(vResultReader("ObsType"), ""))
                            pBufferedData.UserId = GetStringValue(vResultReader("UserId"), "")
                            ' TagFilterValue is narrowed to Short; a stored value outside the
                            ' Short range throws here and makes the whole read return False.
                            pBufferedData.TagFilterValue = CShort(GetIntegerValue(vResultReader("TagFilterValue"), -1))
                            pBufferedData.TagType = GetIntegerValue(vResultReader("TagType"), -1)
                            pBufferedData.Facility = GetIntegerValue(vResultReader("Facility"), -1)
                            pBufferedData.ChemArea = GetIntegerValue(vResultReader("ChemArea"), -1)
                            pBufferedData.SpheraID = GetIntegerValue(vResultReader("SpheraId"), -1)
                            pBufferedData.CASNumber = GetStringValue(vResultReader("CASNumber"), "")
                            pBufferedData.ErrorCode = GetIntegerValue(vResultReader("ErrorCode"), 0)
                            pBufferedData.FromFacility = GetIntegerValue(vResultReader("FromFacility"), -1)
                            pBufferedData.FromChemArea = GetIntegerValue(vResultReader("FromChemArea"), -1)
                            pBufferedData.Code1 = GetStringValue(vResultReader("Code1"), "")

                            pBufferedData.Notes = GetStringValue(vResultReader("Notes"), "")
                            pBufferedData.Name = GetStringValue(vResultReader("Name"), "")
                            pBufferedData.SelrozoImport = CBool(GetStringValue(vResultReader("SelrozoImport"), ""))
                            pBufferedData.MfrId = GetIntegerValue(vResultReader("MfrId"), -1)
                            pBufferedData.MfrName = GetStringValue(vResultReader("MfrName"), "")
                            pBufferedData.Status = GetStringValue(vResultReader("Status"), "")
                            pBufferedData.Quantity = GetIntegerValue(vResultReader("Quantity"), -1)
                            pBufferedData.UOM = GetStringValue(vResultReader("UOM"), "")
                            pBufferedData.ConsumeDate = GetDateValue(vResultReader("ConsumeDate"), DateTime.MinValue)
                            pBufferedData.ApprovedUse = GetStringValue(vResultReader("ApproveUse"), "")

                            vResult = True
                        End If

                    Catch ex As Exception
                        AppLogger.LogMsg(LogLevel.Error, "Exception retrieving last buffer: {0}", ex)
                        vResult = False
                    Finally
                        ' Closing in Finally releases the reader whether or not the column mapping
                        ' throws.
                        vResultReader.Close()
                    End Try
                End If
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Exception retrieving last buffer: {0}", ex)
            End Try

            Return vResult
        End Function

        Public Function DoesRecordExist(ByVal pEPCData As String) As Boolean
            ' Starts as True, so an exception during the count query reports the EPC as present.
            Dim vResult As Boolean = True
            Try
                Dim vSQL As String = String.Format("SELECT COUNT(*) FROM TagObservationLog WHERE TagEPC = {0}",
                        AsValueString(pEPCData, 60, False))
                ' Only a count of exactly zero gives False.
                If ExecuteCountQuery(vSQL) = 0 Then vResult = False
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Exception records exist: {0}", ex.Message)
            End Try
            Return vResult
        End Function

        ''' <summary>
        ''' Deletes by primary key and returns True only if exactly one row was removed, so an
        ''' unknown key gives False.
        ''' </summary>
        Public Function RemoveBuffer(ByVal pRecordKey As Integer) As Boolean
            Try
                Dim vSQL As String = String.Format("DELETE FROM TagObservationLog WHERE IdentKey = {0}", AsValueString(pRecordKey))
                Return (ExecuteNonQuery(vSQL) = 1)
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "Exception removing buffer record: {0}", ex)
            End Try
            Return False
        End Function

    End Class

End Class
