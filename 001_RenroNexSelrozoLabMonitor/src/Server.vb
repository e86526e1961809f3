' Keeps a physical-inventory snapshot in a local SQLite file under the configured desktop folder,
' with one master table and one detail table keyed by RFID EPC. createDatabase builds the file and
' both tables only when no file exists. InsertSQLiteMstr and InsertSQLiteDetl then fill the
' tables, taking the detail rows from the main form's dataset, and ReadMstr and ReadDetl load them
' back. DeleteSQLiteDB removes the whole file. The data methods each open their own connection
' from connectionString, report success as a Boolean and log most exceptions through LogMsg rather
' than throwing them.
Imports RenleTro.Selrozo.Core
Imports RenleTro.Logger.AppLogger
Imports System.Data.SQLite
Imports System.IO

Public Class Server

    ''' <summary>
    ''' Field initializers run in declaration order when a Server is constructed, so the folder and
    ''' file name are read from App.Configuration at that moment. Later configuration changes do not
    ''' move an existing instance's file.
    ''' </summary>
    Private _DbLitePath As String = App.Configuration.DesktopFolder
    Private _DbLiteName As String = App.Configuration.DBLiteName

    ''' <summary>
    ''' Built from the two fields above, so they must stay declared before it. Every method here
    ''' opens, checks or deletes this one path.
    ''' </summary>
    Public FullPath As String = Path.Combine(_DbLitePath, _DbLiteName)
    Private _ErrDate As Date = #1/1/1901#

    ''' <summary>
    ''' This depends on FullPath, so it must be declared after it.
    ''' Enlist=False: on Mono a thread that has opened a Core client (NetTcpBinding) keeps an ambient
    ''' transaction that never completes; enlisted, the file's writes would wait on it and lock the file.
    ''' </summary>
    Public connectionString As String = String.Format("Data Source={0};Enlist=False", FullPath)

#Region "Local Device Verification"

    ''' <summary>
    ''' Returns True only when the file did not exist and both CREATE TABLE statements ran. If the
    ''' file already exists it is left untouched and the result is False, so a second call never
    ''' recreates or empties the tables.
    ''' </summary>
    Public Function createDatabase()
        Dim success As Boolean = False
        Dim Status As Integer = -1

        Try

            If duplicateDatabase() = False Then
                Dim createAssetsSQL As String = "
                CREATE TABLE tblPhysInvMaster (
                InventoryID STRING PRIMARY KEY NOT NULL,
                FacilityName STRING NOT NULL, 
                ChemAreaName STRING NOT NULL 
                 );"

                Dim createAssetsDtlSQL As String = "
                CREATE TABLE tblPhysInvDetail (
                InventoryID STRING NOT NULL,
                RFIDEPC STRING PRIMARY KEY NOT NULL, 
                RFIDTID STRING NOT NULL,
                SpheraID INT NOT NULL, 
                Name STRING, 
                Status STRING,
                TimeStamp TEXT
                );"

                ' Opening a connection to a path with no file creates an empty database file
                ' there, which the CREATE statements then fill.
                Using conn As New SQLiteConnection(connectionString)
                    Try
                        conn.Open()

                        ' AssetMstrCommand carries the detail-table SQL and runs first.
                        ' AssetDtlCommand carries the master-table SQL and runs second, only if
                        ' the first did not fail.
                        Dim AssetMstrCommand As New SQLiteCommand(createAssetsDtlSQL, conn)
                        Dim AssetDtlCommand As New SQLiteCommand(createAssetsSQL, conn)
                        ' CREATE TABLE affects no rows, so success shows as 0 rather than a
                        ' positive count, which is why both tests use >= 0.
                        Status = AssetMstrCommand.ExecuteNonQuery
                        If (Status >= 0) Then
                            Status = -1
                            Status = AssetDtlCommand.ExecuteNonQuery
                        End If

                        If (Status >= 0) Then
                            success = True
                        End If

                        conn.Close()
                        conn.Dispose()
                        ' Forces a collection and waits for finalizers, so the undisposed command
                        ' objects that refer to this connection are finalized now rather than at
                        ' some later point.
                        GC.Collect()
                        GC.WaitForPendingFinalizers()
                    Catch ex As Exception
                        LogMsg(1, "createSQLiteLocal: {0}", ex.Message & vbNewLine & ex.ToString)
                    End Try
                End Using
            End If

        Catch ex As Exception
            ' Catches failures outside the connection block, such as the file check. Both handlers
            ' log and leave success False.
            LogMsg(1, "createSQLiteLocal: {0}", ex.Message & vbNewLine & ex.ToString)
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Inserts one master row from PIMstr through bound parameters, so quotes in the names need no
    ''' escaping. A repeated InventoryID breaks the primary key; the exception is logged and False
    ''' is returned.
    ''' </summary>
    Public Function InsertSQLiteMstr(PIMstr As PhysInvMaster) As Boolean
        Dim success As Boolean = False
        Using conn As New SQLiteConnection(connectionString)
            Try
                conn.Open()
                Dim Command As New SQLiteCommand("INSERT INTO tblPhysInvMaster" _
                                         & " (InventoryID, FacilityName, ChemAreaName)" _
                                         & " VALUES (@INV, @FAC, @CHM)", conn)
                Command.Parameters.AddWithValue("@INV", PIMstr.InventoryId)
                Command.Parameters.AddWithValue("@FAC", PIMstr.FacilityName)
                Command.Parameters.AddWithValue("@CHM", PIMstr.ChemAreaName)
                Dim Status As Integer = Command.ExecuteNonQuery

                ' One inserted row gives 1 and so True, while a result of 0 leaves False.
                If (Status > 0) Then
                    success = True
                End If

                conn.Close()
                conn.Dispose()
                GC.Collect()
                GC.WaitForPendingFinalizers()
            Catch ex As Exception
                LogMsg(1, "InsertSQLiteMstr: {0}", ex.Message & vbNewLine & ex.ToString)
            End Try
        End Using
        Return success
    End Function

    ''' <summary>
    ''' Copies every row of the main form's tblPhysInvDetail DataTable into the SQLite detail table,
    ''' reusing one command and rebinding its parameters for each row.
    ''' </summary>
    Public Function InsertSQLiteDetl() As Boolean
        Dim success As Boolean = False
        Dim insertCnt As Integer = 0
        ' The expected total, counted before the loop and compared with the summed inserts after
        ' it.
        Dim MsgBxTtl As Integer = My.Forms.frmMain.ds_Assets.tblPhysInvDetail.Rows.Count
        Using conn As New SQLiteConnection(connectionString)
            Try
                conn.Open()
                Dim Command As New SQLiteCommand("INSERT INTO tblPhysInvDetail" _
                                               & " (InventoryID, RFIDEPC, RFIDTID, SpheraID, Name, Status, TimeStamp)" _
                                               & " VALUES (@INV, @EPC, @TID, @SPH, @NAM, @STS, @TIM)", conn)

                For Each dr As dsAssets.tblPhysInvDetailRow In My.Forms.frmMain.ds_Assets.tblPhysInvDetail.Rows
                    ' Cleared on each pass so the previous row's seven parameters are not left in
                    ' the collection beside the new ones.
                    Command.Parameters.Clear()
                    With dr
                        Command.Parameters.AddWithValue("@INV", .InventoryId)
                        Command.Parameters.AddWithValue("@EPC", .RFIDEPC)
                        Command.Parameters.AddWithValue("@TID", .RFIDTID)
                        Command.Parameters.AddWithValue("@SPH", .SpheraId)
                        Command.Parameters.AddWithValue("@NAM", .Name)
                        Command.Parameters.AddWithValue("@STS", .Status)
                        Command.Parameters.AddWithValue("@TIM", .TimeStamp)
                    End With
                    ' The inserts are not wrapped in a transaction. If row 3 of 5 fails on a
                    ' repeated RFIDEPC, rows 1 and 2 stay in the file, the loop stops and False is
                    ' returned.
                    insertCnt += Command.ExecuteNonQuery
                Next
                ' With 5 rows and 5 single-row inserts, 5 = 5 gives True. An empty DataTable gives
                ' 0 = 0, which is also True.
                If (insertCnt = MsgBxTtl) Then
                    success = True
                End If

                conn.Close()
                conn.Dispose()
                GC.Collect()
                GC.WaitForPendingFinalizers()
            Catch ex As Exception
                LogMsg(1, "InsertSQLiteDetl: {0}", ex.Message & vbNewLine & ex.ToString)
            End Try
        End Using
        Return success
    End Function

    ''' <summary>
    ''' Reads the whole master table and passes a row back through PIMstr only when the table holds
    ''' exactly one row. With zero or several rows, PIMstr keeps its incoming value and False is
    ''' returned.
    ''' </summary>
    Public Function ReadMstr(ByRef PIMstr As PhysInvMaster) As Boolean
        Dim success As Boolean = False
        Dim tmpPIMstr As PhysInvMaster = Nothing

        Dim RowCount As Integer = 0

        Using conn As New SQLiteConnection(connectionString)
            Try
                conn.Open()

                Dim SelQry As String = "SELECT * FROM tblPhysInvMaster"
                Using Command As New SQLiteCommand(SelQry, conn)
                    Using rdr As SQLiteDataReader = Command.ExecuteReader
                        Try
                            While rdr.Read()
                                ' Each row overwrites tmpPIMstr, so with several rows only the
                                ' last survives, and the count test then discards it anyway.
                                tmpPIMstr = New PhysInvMaster
                                With tmpPIMstr
                                    .InventoryId = rdr("InventoryID")
                                    .FacilityName = rdr("FacilityName")
                                    .ChemAreaName = rdr("ChemAreaName")
                                End With
                                RowCount += 1
                            End While
                        Catch ex As Exception
                            ' A read error stops the loop but still falls through to the count
                            ' test. A failure while reading the second row therefore leaves
                            ' RowCount at 1 and still returns True.
                            LogMsg(1, "SelectQry: {0}", ex.Message & vbNewLine & ex.ToString)
                        End Try
                    End Using
                End Using

                conn.Close()
                conn.Dispose()
                GC.Collect()
                GC.WaitForPendingFinalizers()
                If RowCount = 1 Then
                    success = True
                    PIMstr = tmpPIMstr
                End If
                success = (RowCount = 1)
            Catch ex As Exception
                LogMsg(1, "SelectQry: {0}", ex.Message & vbNewLine & ex.ToString)
            End Try
        End Using
        Return success
    End Function

    ''' <summary>
    ''' Reads every detail row into a new list, and always replaces PhyDtlList with a new response,
    ''' even on failure. conn.Open sits outside any Try, so a failure to open reaches the caller
    ''' instead of returning False.
    ''' </summary>
    Public Function ReadDetl(ByRef PhyDtlList As PhysInvDetailListResponse) As Boolean
        Dim success As Boolean = False
        Dim PIList As New PhysInvDetailListResponse
        Dim PIDtlList As New List(Of PhysInvDetail)
        Dim tmpPIDtl As PhysInvDetail = Nothing

        Using conn As New SQLiteConnection(connectionString)
            conn.Open()

            Dim SelQry As String = "SELECT * FROM tblPhysInvDetail"
            Using Command As New SQLiteCommand(SelQry, conn)
                Try
                    Using rdr As SQLiteDataReader = Command.ExecuteReader
                        Try
                            While rdr.Read()
                                tmpPIDtl = New PhysInvDetail
                                With tmpPIDtl
                                    .InventoryId = rdr("InventoryID")
                                    .RFIDEPC = rdr("RFIDEPC")
                                    .RFIDTID = rdr("RFIDTID")
                                    ' SpheraID and TimeStamp go through ToString before CInt and
                                    ' CDate. TimeStamp is stored as TEXT, so CDate parses it with
                                    ' the current culture, and a NULL or unparseable value throws.
                                    .SpheraId = CInt((rdr("SpheraID")).ToString)
                                    .Name = rdr("Name")
                                    .Status = rdr("Status")
                                    .TimeStamp = CDate((rdr("TimeStamp")).ToString)
                                End With
                                PIDtlList.Add(tmpPIDtl)
                                tmpPIDtl = Nothing
                            End While
                            ' Reached only when every row was read; a throw inside the loop skips
                            ' this, and the list is never attached.
                            PIList.PhysInvDetailList = PIDtlList
                        Catch ex As Exception
                            LogMsg(1, "SelectQry: {0}", ex.Message & vbNewLine & ex.ToString)
                        End Try
                    End Using
                Catch ex As Exception
                    LogMsg(1, "SelectQry: {0}", ex.Message & vbNewLine & ex.ToString)
                End Try
            End Using
            PhyDtlList = PIList
            conn.Close()
            conn.Dispose()
            GC.Collect()
            GC.WaitForPendingFinalizers()
            ' True only if the list was attached above. An empty table still attaches an empty
            ' list and gives True.
            success = (PIList.PhysInvDetailList Is PIDtlList)
        End Using
        Return success
    End Function

    ''' <summary>
    ''' True when any file exists at FullPath, whatever its contents; createDatabase relies on this
    ''' to skip creation.
    ''' </summary>
    Public Function duplicateDatabase() As Boolean
        Return File.Exists(FullPath)
    End Function

    ''' <summary>
    ''' Returns False when there is no file to delete. File.Delete throws if another handle still
    ''' holds the file open; that error is logged and False is returned.
    ''' </summary>
    Public Function DeleteSQLiteDB() As Boolean
        Dim success = False
        Try
            If File.Exists(FullPath) Then
                File.Delete(FullPath)
                ' Existence is checked again so that True means the file is actually gone.
                If File.Exists(FullPath) = False Then
                    success = True
                End If
            End If
        Catch ex As Exception
            LogMsg(1, "SelectQry: {0}", ex.Message & vbNewLine & ex.ToString)
        End Try
        Return success
    End Function

#End Region

End Class
