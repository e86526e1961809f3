' Wraps a duplex service client for one station: a background worker authenticates with the Base64
' form of the serial number, keeps the link alive by posting station status, and forwards
' observations, while the public methods relay asset, inventory, table, Sphera and ship requests
' over the same connection. Observations enter through LogObservation into a bounded in-memory
' queue. The worker sends them straight to the service only when connected and the on-disk tag
' store is empty; otherwise it moves them into the store and drains the store first. Connection
' state lives in m_CoreClient, m_AuthToken and m_AuthRsp. Service calls lock on the client object,
' and authentication also takes m_AuthLock. A failed call resets the client, and the worker
' rebuilds it and re-authenticates after a delay chosen from the last error code, while Restart
' and SetStationStatus only set fields and signal events for the worker to act on.
Imports System.Text
Imports System.ServiceModel
Imports System.Threading
Imports System.Timers

Imports Microsoft.Samples
Imports Microsoft.Samples.ServiceModel
Imports RenleTro.Logger
Imports RenleTro
Imports RenleTro.Threading

''' <summary>
''' Runs its connection loop in ThreadMain, the worker hook of ThreadManager, and exposes
''' synchronous wrappers that callers may use from other threads at the same time.
''' </summary>
Public Class CoreClientControl
    Inherits RenleTro.Threading.ThreadManager

#Region "Public Items"
    ''' <summary>
    ''' Raised with False when the worker resets the link or finds it lost, and with True after a
    ''' successful authentication in the worker loop.
    ''' </summary>
    Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
    ''' <summary>
    ''' Raised by DoAuthenticate when the error code differs from the previous response, and by the
    ''' worker after every attempt it makes, so one worker attempt can raise it twice.
    ''' </summary>
    Public Event AuthenticationChanged As AuthenticationChangedDelegate
    Public Event ItemShipped As ItemShippedDelegate
#End Region

#Region "Private Items"
    ''' <summary>
    ''' Capacity of m_LocalQue; LogObservation refuses new observations once the queue holds this
    ''' many.
    ''' </summary>
    Private Const CNT_HIMARK As Integer = 1000
    ''' <summary>
    ''' Capacity given to m_DeactQue when it is created.
    ''' </summary>
    Private Const CNT_LOMARK As Integer = 2500
    ''' <summary>
    ''' WaitAny timeout in ms (15 s) used by the worker from its first connected pass on; a timeout
    ''' while connected posts station status as a keep-alive.
    ''' </summary>
    Private Const USE_DELAY As Integer = 15000
    ''' <summary>
    ''' 5000 ms: the first wait timeout of the worker, and the retry delay after a DatabaseError or
    ''' ServerFault authentication reply.
    ''' </summary>
    Private Const ERR_DELAY As Integer = 5000
    ''' <summary>
    ''' 60000 ms, which is one minute, used as the retry delay after a NotAuthorized authentication
    ''' reply.
    ''' </summary>
    Private Const HOURLY_CHECK As Integer = 60000
    ''' <summary>
    ''' 24 × 60000 = 1,440,000 ms, which is 24 minutes, used as the retry delay after an
    ''' InvalidActivationKey reply.
    ''' </summary>
    Private Const DAILY_CHECK As Integer = 24 * HOURLY_CHECK
    ''' <summary>
    ''' Minimum ms that must pass on TimeBetween before the worker tries to authenticate again; set
    ''' to 1 at thread start and changed only by the error-code switch, so a success keeps the last
    ''' delay.
    ''' </summary>
    Dim m_ConnectDelayms As Integer

    Private m_EndpointName As String
    Private m_RemoteURI As String
    ''' <summary>
    ''' Shared service client. ResetClient sets it to Nothing, and only the constructor and the
    ''' worker's reconnect step build a new one, so callers check it before use.
    ''' </summary>
    Private m_CoreClient As CoreClient
    ''' <summary>
    ''' Callback context for the duplex client; every CoreClient, including the per-call ones in the
    ''' TableMaster methods, is built on this one context.
    ''' </summary>
    Private m_InstanceContext As InstanceContext
    Private m_SerialNumber As String
    ''' <summary>
    ''' Base64 of the UTF-8 serial number, sent as the only argument of AuthenticateStation.
    ''' </summary>
    Private m_AppID As String

    ''' <summary>
    ''' Last authentication reply, read and written under m_AuthLock; IsAuthorized treats a reply
    ''' that exists and has no error as authorized.
    ''' </summary>
    Private m_AuthRsp As CoreAuthResponse
    Private ReadOnly m_AuthLock As New Object
    ''' <summary>
    ''' Token passed to every service call; DoAuthenticate replaces it from each reply, error or
    ''' not, and ResetClient clears it.
    ''' </summary>
    Private m_AuthToken As String
    Private m_StationName As String
    ''' <summary>
    ''' With m_LastErrorMessage, updated by SetError from write-type replies and from
    ''' authentication, and set directly when authentication throws.
    ''' </summary>
    Private m_LastErrorCode As ErrorCode
    Private m_LastErrorMessage As String
    ''' <summary>
    ''' Set when ThreadMain starts; UpTime is measured from it, so before the worker runs it still
    ''' holds the DateTime default.
    ''' </summary>
    Private m_ControlUpTime As DateTime
    Private m_LastForcedErrorDte As DateTime
    ''' <summary>
    ''' Enabled/running flags posted to the service by PostStationStatus; SetStationStatus changes
    ''' them.
    ''' </summary>
    Private m_StationStatus As StationStatus
    ''' <summary>
    ''' Manual-reset events that stay signalled until reset. m_ReConnect asks the worker to rebuild
    ''' the client, and m_DoPost asks it to post status; all three wake the worker's WaitAny.
    ''' </summary>
    Private m_ReloadNeeded As System.Threading.ManualResetEvent
    Private m_ReConnect As System.Threading.ManualResetEvent
    Private m_DoPost As System.Threading.ManualResetEvent
    ''' <summary>
    ''' On-disk store of observations waiting to be sent; the worker drains it before sending
    ''' anything from m_LocalQue.
    ''' </summary>
    Private m_ObsStore As TagObservationStore
    ''' <summary>
    ''' In-memory queue filled by LogObservation and emptied by the worker, either to the service or
    ''' into m_ObsStore.
    ''' </summary>
    Private m_LocalQue As Utility.BlockingQueue(Of Observation)
    Private m_DeactQue As Utility.BlockingQueue(Of Observation)
    Private m_TagStoreDir As String

    ''' <summary>
    ''' Builds the AppID as Base64 of the UTF-8 bytes; for example "AB" gives bytes 41 42 and the
    ''' string "QUI=". A null input makes GetBytes throw, which is logged and yields Nothing.
    ''' </summary>
    Private Function OneLiner(ByVal o As String) As String
        Dim j As String = Nothing

        Try
            j = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(o))
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "Could not Create Serial Number '{0}' ({1})", o, ex.Message)
        End Try

        Return j
    End Function

    ''' <summary>
    ''' Builds CommonApplicationData\company\product, with illegal file-name characters removed from
    ''' both names, and caches it in a Static local so the folder lookup runs only on the first
    ''' call.
    ''' </summary>
    Public Shared Function GetCommonAppDataPath() As String
        Static s_CommonAppData As String = Nothing

        If (s_CommonAppData Is Nothing) Then
            s_CommonAppData = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            s_CommonAppData = IO.Path.Combine(s_CommonAppData, RenleTro.Utility.Misc.RemoveIllegalCharsInFileName(My.Application.Info.CompanyName, "CNT"))
            s_CommonAppData = IO.Path.Combine(s_CommonAppData, RenleTro.Utility.Misc.RemoveIllegalCharsInFileName(My.Application.Info.ProductName, "CNT"))
        End If

        Return s_CommonAppData
    End Function

    ''' <summary>
    ''' Skipped entirely when DebugFlags.DisableTCP is set, which leaves the context, queues and
    ''' store as Nothing; the constructor then builds no client and ThreadMain returns at once.
    ''' </summary>
    Private Sub SetProperties(ByVal EndPointName As String, ByVal SerialNo As String)
        Dim oneStr As String

        If _DebugOverride(DebugFlags.DisableTCP) Then Return

        Try
            AppLogger.LogMsg(LogLevel.DBG, "Setting initial properties")

            m_SerialNumber = SerialNo
            ' A failed encoding leaves m_AppID Nothing, which is then what DoAuthenticate sends.
            oneStr = OneLiner(m_SerialNumber)
            m_AppID = oneStr

            m_EndpointName = EndPointName
            ' The callback handler is created once here and outlives every client, since
            ' reconnects reuse this context.
            m_InstanceContext = New InstanceContext(New CoreCallbackHandler())
            m_LocalQue = New Utility.BlockingQueue(Of Observation)(CNT_HIMARK)
            m_DeactQue = New Utility.BlockingQueue(Of Observation)(CNT_LOMARK)

            ' Creates the TagStore folder under the common data path when missing, before the
            ' store object is given it.
            m_TagStoreDir = IO.Path.GetFullPath(IO.Path.Combine(GetCommonAppDataPath(), "TagStore"))
            If (Not IO.Directory.Exists(m_TagStoreDir)) Then IO.Directory.CreateDirectory(m_TagStoreDir)
            m_ObsStore = New TagObservationStore(m_TagStoreDir)

            AppLogger.LogMsg(LogLevel.DBG, "Created callback handlers.")
        Catch ex As Exception
            ' Any failure here is only logged, so fields set before the failing step keep their
            ' values and later ones stay Nothing.
            AppLogger.LogMsg(LogLevel.ERR, "Failed to create control object: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' EndPointName names the client endpoint in the application configuration; SerialNo is the
    ''' station's serial number, sent as its AppID. The first client is built here, so the worker
    ''' authenticates on its first pass.
    ''' </summary>
    Public Sub New(ByVal EndPointName As String, ByVal SerialNo As String)
        ' Events start unsignalled and the auth reply starts as an Unknown placeholder, so
        ' IsAuthorized decides from that placeholder until the first real authentication.
        m_ReloadNeeded = New System.Threading.ManualResetEvent(False)
        m_ReConnect = New System.Threading.ManualResetEvent(False)
        m_DoPost = New System.Threading.ManualResetEvent(False)
        m_StationStatus = New StationStatus()
        m_AuthRsp = New CoreAuthResponse(ErrorCode.Unknown, "")
        SetProperties(EndPointName, SerialNo)
        ' The client is built only when SetProperties produced a context.
        If m_InstanceContext IsNot Nothing Then m_CoreClient = New CoreClient(m_InstanceContext, m_EndpointName)
    End Sub

    ''' <summary>
    ''' Stores the new endpoint, URI and AppID and signals m_ReConnect; on its next pass the worker
    ''' resets the old client and builds a new one from m_EndpointName, then authenticates after
    ''' m_ConnectDelayms.
    ''' </summary>
    Public Sub Restart(ByVal EndPointName As String, ByVal RemoteUri As String, ByVal SerialNumber As String)
        m_EndpointName = EndPointName
        m_RemoteURI = RemoteUri
        m_AppID = OneLiner(SerialNumber)
        m_ReConnect.Set()
    End Sub

    ''' <summary>
    ''' True only when a client exists, its channel is Opened and the last authentication reply had
    ''' no error; the two debug lines record which condition is missing.
    ''' </summary>
    Public ReadOnly Property IsConnected() As Boolean
        Get
            If (m_CoreClient Is Nothing) Then AppLogger.LogMsg(LogLevel.DBG, "m_CoreClient is nothing")

            If (Not IsAuthorized()) Then AppLogger.LogMsg(LogLevel.DBG, "IsAuthorized is False - {0}", IsAuthorized.ToString)

            Return (m_CoreClient IsNot Nothing) AndAlso (m_CoreClient.State = CommunicationState.Opened) AndAlso IsAuthorized()
        End Get
    End Property

    ''' <summary>
    ''' Elapsed time since the worker started; a value read before ThreadMain runs is measured from
    ''' DateTime.MinValue.
    ''' </summary>
    Public ReadOnly Property UpTime() As TimeSpan
        Get
            Return DateTime.Now - m_ControlUpTime
        End Get
    End Property

    Public ReadOnly Property LastErrorCode() As ErrorCode
        Get
            Return m_LastErrorCode
        End Get
    End Property

    Public ReadOnly Property LastErrorMessage() As String
        Get
            Return m_LastErrorMessage
        End Get
    End Property

    Public Overrides ReadOnly Property Name As String
        Get
            Return "CoreClientControl"
        End Get
    End Property

    ''' <summary>
    ''' Returns the service version, "Not Authorized" when offline, or "Version Unknown" after an
    ''' exception, in which case the client is also reset so the worker reconnects.
    ''' </summary>
    Public Function GetVersion() As String
        Dim RetVal As String = String.Empty

        Try
            If IsConnected Then
                SyncLock m_CoreClient
                    RetVal = m_CoreClient.GetVersion()
                End SyncLock
            Else
                RetVal = "Not Authorized"
            End If

        Catch ex As Exception
            RetVal = "Version Unknown"
            ResetClient()
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Queues a clone, so later changes by the caller to Obs do not reach the queued copy. Returns
    ''' False without queuing when the queue is at capacity (1000), and that failure is logged
    ''' unconditionally.
    ''' </summary>
    Public Function LogObservation(ByVal Obs As Observation) As Boolean

        If Not m_LocalQue.IsFull() Then
            AppLogger.LogMsg(LogLevel.DBG, "Observation enqueued.")
            m_LocalQue.Enqueue(Obs.Clone)
            Return True
        Else
            AppLogger.LogMsgUncond(LogLevel.DBG, "FAILED TO ENQUEUE OBSERVATION! EMPTIES IN QUEUE:" & m_LocalQue.Count.ToString)
            Return False
        End If

    End Function

#Region " AssetMaster Services "
    ''' <summary>
    ''' Pattern shared by the service wrappers below: when connected, call under the client lock; if
    ''' the reply is NotAuthorized and re-authentication succeeds, call once more with the new
    ''' token. Offline gives a synthetic NotAuthorized reply, an exception resets the client and
    ''' leaves reply Nothing, and Nothing becomes a ServerFault reply, so reply is never Nothing on
    ''' return. The result is True when the reply has no error.
    ''' </summary>
    Public Function GetObservationByTagEPC(ByVal TagEPC As String, ByRef reply As ObservationLogListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                ' Locking the client object keeps this call and any re-authentication from
                ' interleaving with the worker's own calls on the same channel.
                SyncLock m_CoreClient
                    reply = m_CoreClient.GetObservationByTagEPC(m_AuthToken, TagEPC)
                    ' Only one retry is made; a second NotAuthorized reply is returned to the
                    ' caller as it stands.
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.GetObservationByTagEPC(m_AuthToken, TagEPC)
                    End If
                End SyncLock
            Else
                reply = New ObservationLogListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ' The reset closes or aborts the shared channel and clears the token, so every later
            ' call reports Not Authorized until the worker has reconnected.
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "GetObservationByTagEPC() Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        ' Covers both the exception path and a service call that returned Nothing.
        If reply Is Nothing Then reply = New ObservationLogListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same call, retry and fallback pattern as GetObservationByTagEPC, passing the date range,
    ''' facility and area through unchanged.
    ''' </summary>
    Public Function ObservationLog_GetByDateRange(ByVal StartDte As DateTime, ByVal EndDte As DateTime, ByVal Facility As Integer, ByVal ChemArea As Integer, ByRef reply As ObservationLogListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.ObservationLog_GetByDateRange(m_AuthToken, StartDte, EndDte, Facility, ChemArea)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.ObservationLog_GetByDateRange(m_AuthToken, StartDte, EndDte, Facility, ChemArea)
                    End If
                End SyncLock
            Else
                reply = New ObservationLogListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "ObservationLog_GetByDateRange Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New ObservationLogListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same pattern. The reply is also recorded through SetError for LastErrorCode and
    ''' LastErrorMessage, and an exception here resets the client without being logged.
    ''' </summary>
    Public Function AntennaMaster_Upsert(ByVal StationName As String, ByVal AntennaMstr As AntennaMaster, ByRef reply As CoreResponse) As Boolean
        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.AntennaMaster_Upsert(m_AuthToken, StationName, AntennaMstr)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AntennaMaster_Upsert(m_AuthToken, StationName, AntennaMstr)
                    End If
                End SyncLock
            Else
                reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
        End Try
        If reply Is Nothing Then reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(reply)
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, keyed by the EPC string as given.
    ''' </summary>
    Public Function AssetMaster_GetByRFIDEPC(ByVal RFIDEPC As String, ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.AssetMstr_GetByRFIDEPC(m_AuthToken, RFIDEPC)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AssetMstr_GetByRFIDEPC(m_AuthToken, RFIDEPC)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_GetByRFIDEPC Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, keyed by the integer id.
    ''' </summary>
    Public Function AssetMaster_GetBySpheraID(ByVal SpheraID As Integer, ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.AssetMstr_GetBySpheraID(m_AuthToken, SpheraID)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AssetMstr_GetBySpheraID(m_AuthToken, SpheraID)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_GetBySpheraID Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, keyed by the CAS number string.
    ''' </summary>
    Public Function AssetMaster_GetByCASNumber(ByVal CASNumber As String, ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.AssetMstr_GetByCASNumber(m_AuthToken, CASNumber)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AssetMstr_GetByCASNumber(m_AuthToken, CASNumber)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_GetByCASNumber Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, keyed by the product code.
    ''' </summary>
    Public Function AssetMaster_GetByProductCode(ByVal ProductCode As String, ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.AssetMstr_GetByProductCode(m_AuthToken, ProductCode)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AssetMstr_GetByProductCode(m_AuthToken, ProductCode)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_GetByProductCode Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, keyed by facility and area numbers.
    ''' </summary>
    Public Function AssetMaster_GetByFacilityChemArea(ByVal Facility As Integer, ByVal ChemArea As Integer, ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.AssetMaster_GetByFacilityChemArea(m_AuthToken, Facility, ChemArea)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AssetMaster_GetByFacilityChemArea(m_AuthToken, Facility, ChemArea)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_GetByFacilityChemArea Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, preceded by a bounded wait on the local observation queue.
    ''' </summary>
    Public Function AssetMaster_GetAll(ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                Dim ic As Integer = 0
                ' Sleeps while the queue is not empty, at most ten 100 ms sleeps: ic reaches 10 on
                ' the tenth sleep and the next check exits. After about one second the read goes
                ' ahead even if observations are still queued.
                While Not m_LocalQue.IsEmpty
                    If ic > 9 Then Exit While
                    ic += 1
                    Thread.Sleep(100)
                End While
                SyncLock m_CoreClient
                    reply = m_CoreClient.AssetMstr_GetAll(m_AuthToken)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.AssetMstr_GetAll(m_AuthToken)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_GetAll Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Write pattern: the reply is recorded through SetError, and exceptions are logged before the
    ''' reset.
    ''' </summary>
    Public Function AssetMaster_UpSert(ByVal AssetMstr As AssetMaster, ByRef Reply As CoreResponse) As Boolean

        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.AssetMstr_UpSert(m_AuthToken, AssetMstr)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.AssetMstr_UpSert(m_AuthToken, AssetMstr)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_UpSert Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)
    End Function

    ''' <summary>
    ''' Same write pattern as AssetMaster_UpSert, calling the delete operation.
    ''' </summary>
    Public Function AssetMaster_Delete(ByVal AssetMstr As AssetMaster, ByRef Reply As CoreResponse) As Boolean

        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.AssetMstr_Delete(m_AuthToken, AssetMstr)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.AssetMstr_Delete(m_AuthToken, AssetMstr)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "AssetMaster_Delete Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)
    End Function
#End Region

#Region "Physcial Inventory Services"
    ''' <summary>
    ''' Same write pattern, recording the reply through SetError.
    ''' </summary>
    Public Function PhysInvMaster_Insert(ByVal PhyInvMstr As PhysInvMaster, ByRef Reply As CoreResponse) As Boolean
        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.PhyInvMaster_Insert(m_AuthToken, PhyInvMstr)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.PhyInvMaster_Insert(m_AuthToken, PhyInvMstr)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvMaster_Insert Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)

    End Function

    ''' <summary>
    ''' Same write pattern as PhysInvMaster_Insert, calling the update operation.
    ''' </summary>
    Public Function PhysInvMaster_Update(ByVal PhyInvMstr As PhysInvMaster, ByRef Reply As CoreResponse) As Boolean
        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.PhyInvMaster_Update(m_AuthToken, PhyInvMstr)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.PhyInvMaster_Update(m_AuthToken, PhyInvMstr)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvMaster_Update Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)

    End Function

    ''' <summary>
    ''' Same write pattern, calling the delete operation.
    ''' </summary>
    Public Function PhysInvMaster_Delete(ByVal PhyInvMstr As PhysInvMaster, ByRef Reply As CoreResponse) As Boolean
        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.PhyInvMaster_Delete(m_AuthToken, PhyInvMstr)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.PhyInvMaster_Delete(m_AuthToken, PhyInvMstr)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvMaster_Delete Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)

    End Function

    ''' <summary>
    ''' Read pattern where the returned object itself carries ErrCode and IsError, so the fallbacks
    ''' are PhysInvMaster instances built from an error code and message.
    ''' </summary>
    Public Function PhysInvMaster_GetByInventoryId(ByVal InventoryId As String, ByRef reply As PhysInvMaster) As Boolean
        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.PhyInvMaster_GetByInventoryId(m_AuthToken, InventoryId)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.PhyInvMaster_GetByInventoryId(m_AuthToken, InventoryId)
                    End If
                End SyncLock
            Else
                reply = New PhysInvMaster(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvMaster_GetByInventoryId Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New PhysInvMaster(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern returning the list response.
    ''' </summary>
    Public Function PhysInvMaster_GetAll(ByRef reply As PhysInvMasterListResponse) As Boolean
        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.PhyInvMaster_GetAll(m_AuthToken)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.PhyInvMaster_GetAll(m_AuthToken)
                    End If
                End SyncLock
            Else
                reply = New PhysInvMasterListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvMaster_GetAll Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New PhysInvMasterListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same write pattern as the PhysInvMaster methods, applied to a detail row.
    ''' </summary>
    Public Function PhysInvDetail_Insert(ByVal PhyInvDtl As PhysInvDetail, ByRef Reply As CoreResponse) As Boolean
        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.PhyInvDetail_Insert(m_AuthToken, PhyInvDtl)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.PhyInvDetail_Insert(m_AuthToken, PhyInvDtl)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvDetail_Insert Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)
    End Function

    ''' <summary>
    ''' Same write pattern, calling the detail update operation.
    ''' </summary>
    Public Function PhysInvDetail_Update(ByVal PhyInvDtl As PhysInvDetail, ByRef Reply As CoreResponse) As Boolean
        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.PhyInvDetail_Update(m_AuthToken, PhyInvDtl)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.PhyInvDetail_Update(m_AuthToken, PhyInvDtl)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvDetail_Update Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)
    End Function

    ''' <summary>
    ''' Same write pattern, calling the detail delete operation.
    ''' </summary>
    Public Function PhysInvDetail_Delete(ByVal PhyInvDtl As PhysInvDetail, ByRef Reply As CoreResponse) As Boolean
        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.PhyInvDetail_Delete(m_AuthToken, PhyInvDtl)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.PhyInvDetail_Delete(m_AuthToken, PhyInvDtl)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvDetail_Delete Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern, returning the detail rows for one inventory id.
    ''' </summary>
    Public Function PhysInvDetail_GetInventoryId(ByVal InventoryId As String, ByRef reply As PhysInvDetailListResponse) As Boolean
        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.PhysInvDetail_GetByInventoryId(m_AuthToken, InventoryId)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.PhysInvDetail_GetByInventoryId(m_AuthToken, InventoryId)
                    End If
                End SyncLock
            Else
                reply = New PhysInvDetailListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvDetail_GetInventoryId Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New PhysInvDetailListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same read pattern as PhysInvMaster_GetByInventoryId; the returned detail object carries its
    ''' own error fields.
    ''' </summary>
    Public Function PhysInvDetail_GetByIdx(ByVal _Idx As Integer, ByRef reply As PhysInvDetail) As Boolean
        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.PhysInvDetail_GetByIdx(m_AuthToken, _Idx)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.PhysInvDetail_GetByIdx(m_AuthToken, _Idx)
                    End If
                End SyncLock
            Else
                reply = New PhysInvDetail(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysInvDetail_GetByIdx Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New PhysInvDetail(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function


    ''' <summary>
    ''' Same read pattern; the log text names the service operation rather than this method.
    ''' </summary>
    Public Function Phys_Inventory(ByVal InventoryId As String, ByRef reply As Physical_Inv) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.PhysicalInv_GetByInventoryId(m_AuthToken, InventoryId)
                    If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                        reply = m_CoreClient.PhysicalInv_GetByInventoryId(m_AuthToken, InventoryId)
                    End If
                End SyncLock
            Else
                reply = New Physical_Inv(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "PhysicalInv_GeyByInventoryId Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New Physical_Inv(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function
#End Region


#Region "System Tables Services"
    ''' <summary>
    ''' Creates a new db table to the system.
    ''' </summary>
    ''' <param name="TblMstr">The content of the new table. Note: The ID column cannot be populated.</param>
    Public Function TableMaster_Insert(ByVal TblMstr As TableMaster, ByRef reply As CoreResponse) As Boolean
        ' Each TableMaster method builds its own client on the shared context instead of locking
        ' m_CoreClient. It checks only IsAuthorized, not the channel state, and a NotAuthorized
        ' retry still re-authenticates through the shared client, whose new token the retry then
        ' uses.
        Dim cc As New CoreClient(m_InstanceContext, m_EndpointName)

        reply = Nothing
        Try
            If IsAuthorized() Then
                reply = cc.TableMaster_Insert(m_AuthToken, TblMstr)
                ' DoAuthenticate uses m_CoreClient; when that is Nothing its exception is caught
                ' inside it, m_ReConnect is set, and it returns False, so no retry is made.
                If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                    reply = cc.TableMaster_Insert(m_AuthToken, TblMstr)
                End If
                ' Abort releases this per-call channel. Closing it stalls the shared client's
                ' next call on Mono, as both use the same instance context.
                cc.Abort()
            Else
                reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ' On failure both this per-call channel and the shared client are torn down.
            cc.Abort()
            ResetClient()

        End Try

        If reply Is Nothing Then reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same per-call client pattern as TableMaster_Insert, calling the update operation.
    ''' </summary>
    Public Function TableMaster_Update(ByVal TblMstr As TableMaster, ByRef reply As CoreResponse) As Boolean
        Dim cc As New CoreClient(m_InstanceContext, m_EndpointName)

        reply = Nothing
        Try
            If IsAuthorized() Then
                reply = cc.TableMaster_Update(m_AuthToken, TblMstr)
                If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                    reply = cc.TableMaster_Update(m_AuthToken, TblMstr)
                End If
                cc.Abort()
            Else
                reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            cc.Abort()
            ResetClient()

        End Try

        If reply Is Nothing Then reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same per-call client pattern, reading one record by id.
    ''' </summary>
    Public Function TableMaster_GetByRecordId(ByVal RecordId As Integer, ByRef reply As CoreTableMasterResponse) As Boolean
        Dim cc As New CoreClient(m_InstanceContext, m_EndpointName)

        reply = Nothing
        Try
            If IsAuthorized() Then
                reply = cc.TableMaster_GetByRecordId(m_AuthToken, RecordId)
                If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                    reply = cc.TableMaster_GetByRecordId(m_AuthToken, RecordId)
                End If
                cc.Abort()
            Else
                reply = New CoreTableMasterResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            cc.Abort()
            ResetClient()

        End Try

        If reply Is Nothing Then reply = New CoreTableMasterResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same per-call client pattern; the first reply's message is logged before the NotAuthorized
    ''' check.
    ''' </summary>
    Public Function TableMaster_GetByTableName(ByVal TableName As String, ByRef reply As CoreTableMasterResponse) As Boolean
        Dim cc As New CoreClient(m_InstanceContext, m_EndpointName)

        reply = Nothing
        Try
            If IsAuthorized() Then
                AppLogger.LogMsg(LogLevel.DBG, "Trying to get TableMaster by TableName")
                reply = cc.TableMaster_GetByTableName(m_AuthToken, TableName)
                ' Reading ErrMsg here throws if the service returned Nothing, which sends control
                ' to the Catch and resets both clients.
                AppLogger.LogMsg(LogLevel.DBG, "Tried to get TableMaster: {0}", reply.ErrMsg)
                If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                    reply = cc.TableMaster_GetByTableName(m_AuthToken, TableName)
                End If
                cc.Abort()
            Else
                reply = New CoreTableMasterResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            cc.Abort()
            ResetClient()

        End Try

        If reply Is Nothing Then reply = New CoreTableMasterResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

    ''' <summary>
    ''' Same per-call client pattern, reading every table record.
    ''' </summary>
    Public Function TableMaster_GetAll(ByRef reply As CoreTableMasterResponse) As Boolean
        Dim cc As New CoreClient(m_InstanceContext, m_EndpointName)

        reply = Nothing
        Try
            If IsAuthorized() Then
                reply = cc.TableMaster_GetAll(m_AuthToken)
                If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                    reply = cc.TableMaster_GetAll(m_AuthToken)
                End If
                cc.Abort()
            Else
                reply = New CoreTableMasterResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            cc.Abort()
            ResetClient()

        End Try

        If reply Is Nothing Then reply = New CoreTableMasterResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)

    End Function

#End Region

#Region " Sphera Services "

    ''' <summary>
    ''' Returns the reply object rather than a Boolean. The client operation returns a task, and
    ''' .Result blocks while the client lock is held; a failed task throws an AggregateException,
    ''' which the general Catch handles by resetting the client.
    ''' </summary>
    Public Function Sphera_GetMaterial(ByVal Facility As Integer, ByVal SpheraId As Integer) As SpheraChemical
        Dim reply As SpheraChemical = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    ' Every other wrapper on the shared client waits on this lock until the task
                    ' finishes.
                    reply = m_CoreClient.GetSpheraMaterial(m_AuthToken, Facility, SpheraId).Result
                    If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                        reply = m_CoreClient.GetSpheraMaterial(m_AuthToken, Facility, SpheraId).Result
                    End If
                End SyncLock
            Else
                reply = New SpheraChemical(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "GetSpheraMaterial Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New SpheraChemical(ErrorCode.ServerFault, "Error communicating with server")
        Return reply
    End Function

    ''' <summary>
    ''' Same blocking task pattern as Sphera_GetMaterial; the service call is made with the stored
    ''' m_AuthToken.
    ''' </summary>
    Public Function GetSpheraFacilities(ByVal AuthToken As String) As SpheraFacilityListResponse
        Dim reply As SpheraFacilityListResponse = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.GetSpheraFacilities(m_AuthToken).Result
                    If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                        reply = m_CoreClient.GetSpheraFacilities(m_AuthToken).Result
                    End If
                End SyncLock
            Else
                reply = New SpheraFacilityListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "GetSpheraFacilities Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New SpheraFacilityListResponse(ErrorCode.ServerFault, "Error communicating with server")

        Return reply
    End Function

    ''' <summary>
    ''' Same blocking task pattern, passing the facility number through.
    ''' </summary>
    Public Function GetSpheraChemAreas(ByVal AuthToken As String, ByVal Facility As Integer) As SpheraChemAreaListResponse
        Dim reply As SpheraChemAreaListResponse = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.GetSpheraChemAreas(m_AuthToken, Facility).Result
                    If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                        reply = m_CoreClient.GetSpheraChemAreas(m_AuthToken, Facility).Result
                    End If
                End SyncLock
            Else
                reply = New SpheraChemAreaListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "GetSpheraChemAreas Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New SpheraChemAreaListResponse(ErrorCode.ServerFault, "Error communicating with server")

        Return reply
    End Function

    ''' <summary>
    ''' Same blocking task pattern, returning the user list reply.
    ''' </summary>
    Public Function GetSpheraUsers(ByVal AuthToken As String) As SpheraUserListResponse
        Dim reply As SpheraUserListResponse = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.GetSpheraUsers(m_AuthToken).Result
                    If reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate() Then
                        reply = m_CoreClient.GetSpheraUsers(m_AuthToken).Result
                    End If
                End SyncLock
            Else
                reply = New SpheraUserListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "GetSpheraUsers Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New SpheraUserListResponse(ErrorCode.ServerFault, "Error communicating with server")

        Return reply
    End Function
#End Region

#Region " Ship Services "

    ''' <summary>
    ''' Standard read pattern, keyed by job number and assembly suffix.
    ''' </summary>
    Public Function Ship_LoadItem(ByVal JobNbr As String, ByVal AssblySfx As String, ByRef reply As AssetMstrListResponse) As Boolean

        reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    reply = m_CoreClient.Ship_LoadItem(m_AuthToken, JobNbr, AssblySfx)
                    If (reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        reply = m_CoreClient.Ship_LoadItem(m_AuthToken, JobNbr, AssblySfx)
                    End If
                End SyncLock
            Else
                reply = New AssetMstrListResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
            AppLogger.LogMsg(LogLevel.ERR, "Ship_LoadItem Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
        End Try

        If reply Is Nothing Then reply = New AssetMstrListResponse(ErrorCode.ServerFault, "Error communicating with server")
        Return Not (reply.IsError)
    End Function

#End Region
    ''' <summary>
    ''' Sends one observation immediately and synchronously, bypassing both the local queue and the
    ''' tag store; the reply carries the service's answer or the offline or fault fallback.
    ''' </summary>
    Public Function LogDeactivate(ByVal obs As Observation, ByRef reply As CoreResponse) As Boolean
        Dim answer As Boolean

        answer = DoDeactivate(obs, reply)

        Return answer
    End Function

    ''' <summary>
    ''' Only updates the shared flags and signals m_DoPost; the worker posts them on its next
    ''' connected pass, and the signal also ends its current wait early.
    ''' </summary>
    Public Sub SetStationStatus(IsEnabled As Boolean, IsRunning As Boolean)
        m_StationStatus.IsEnabled = IsEnabled
        m_StationStatus.IsRunning = IsRunning
        m_DoPost.Set()
    End Sub

#End Region
    Protected Overrides Sub ThreadMain()
        ' With DisableTCP set the queues and store were never created, so the worker must not
        ' reach the code below.
        If _DebugOverride(DebugFlags.DisableTCP) Then Exit Sub

        m_ControlUpTime = DateTime.Now
        m_LastForcedErrorDte = DateTime.Now.Subtract(New TimeSpan(0, 0, 10))
        ' The store is opened before the loop, because every connected pass checks and drains it.
        m_ObsStore.OpenDatabase()

        Dim ic As Integer = 0
        ' WaitAny ends as soon as any of these is signalled or the timeout passes; since the
        ' manual-reset events stay set until reset, a set m_DoPost or m_ReConnect keeps waking it
        ' until the loop resets that event.
        Dim h As System.Threading.WaitHandle() = {m_DoPost, m_LocalQue.WaitDequeue, m_ReloadNeeded, m_ReConnect, Me.ShutdownEvent}
        Dim DoExit As Boolean = False
        Dim IsAuth As Boolean = False
        ' le is the WaitAny timeout: 5000 ms until the first pass that finds the station
        ' connected, 15000 ms from then on.
        Dim le As Integer = ERR_DELAY
        Dim TimeBetween As New Stopwatch

        ' A 1 ms delay lets the first authentication happen on the first offline pass, once more
        ' than 1 ms has passed on TimeBetween.
        m_ConnectDelayms = 1
        TimeBetween.Start()

        AppLogger.LogMsg(LogLevel.DBG, "CoreClientControl.ThreadMain() Entering main loop")

        Do

            Try

                ic = 0

                ' A 10 ms check for shutdown on every pass. On shutdown, queued observations are
                ' moved into the store so they are not lost, and the loop ends after this pass.
                If Me.ShutdownEvent.WaitOne(10, False) Then
                    DoExit = True
                    If Not m_LocalQue.IsEmpty Then flush_LocalQue(m_LocalQue.Count)
                Else

                    ' A reconnect request tears down the old client, logging off first if still
                    ' connected, and builds a fresh one on the same context. Restarting
                    ' TimeBetween means authentication waits m_ConnectDelayms from now.
                    If m_ReConnect.WaitOne(0, False) Then
                        ' Reset connection and re-attempt authentication
                        ResetClient()
                        m_ReConnect.Reset()
                        RaiseEvent ConnectionStatusChanged(Me, False)
                        AppLogger.LogMsg(LogLevel.DBG, "m_ReConnect.WaitOne() signaled.  Attempting to re-connect")
                        m_CoreClient = Nothing
                        m_CoreClient = New CoreClient(m_InstanceContext, m_EndpointName)
                        TimeBetween = Stopwatch.StartNew
                    End If

                    ' Offline branch: the client is missing, not Opened, or the last
                    ' authentication failed.
                    If Not (IsConnected()) Then
                        AppLogger.LogMsg(LogLevel.DBG, "Station is off-line")

                        ' IsAuth remembers the previous pass's state, so the lost-connection event
                        ' fires once per transition and the retry delay starts counting from that
                        ' moment.
                        If IsAuth Then
                            TimeBetween = Stopwatch.StartNew
                            RaiseEvent ConnectionStatusChanged(Me, False)
                            IsAuth = False
                        End If

                        AppLogger.LogMsg(LogLevel.DBG, "IsAuth = {0}  TimeBetween={1}", IsAuth.ToString, TimeBetween.ElapsedMilliseconds.ToString)

                        ' Back-off between authentication attempts. For example, after a
                        ' NotAuthorized reply m_ConnectDelayms becomes 60000, so the next attempt
                        ' waits until TimeBetween passes 60000 ms.
                        If TimeBetween.ElapsedMilliseconds > m_ConnectDelayms Then 'DO NOT TRY TO AUTHENTICATE UNTIL TIME IS UP!!!
                            ' Reset stops and zeroes the timer. Each failure path below restarts
                            ' it, while success leaves it stopped until the connection is lost
                            ' again.
                            TimeBetween.Reset()

                            AppLogger.LogMsg(LogLevel.DBG, "Attempting to connect.")
                            If Not (m_CoreClient Is Nothing) Then
                                ' Taking the client lock keeps authentication from overlapping a
                                ' wrapper call on the same channel.
                                SyncLock m_CoreClient
                                    DoAuthenticate()
                                End SyncLock
                            Else
                                ' With no client, the next pass's reconnect step builds one.
                                m_ReConnect.Set()
                            End If

                            ' Stays Nothing only when AuthenticateStation returned Nothing, which
                            ' makes DoAuthenticate throw before it stores a new reply.
                            If m_AuthRsp Is Nothing Then
                                AppLogger.LogMsg(LogLevel.DBG, "Authentication Failed! Response object was nothing!")
                                TimeBetween = Stopwatch.StartNew
                            Else
                                AppLogger.LogMsg(LogLevel.DBG, "Station is '{0}'", m_AuthRsp.ErrMsg)
                                RaiseEvent AuthenticationChanged(Me, m_AuthRsp)
                                If m_AuthRsp.IsError Then
                                    ' Sets the next retry delay from the failure code;
                                    ' InvalidStationNumber and any code not listed keep the
                                    ' current delay.
                                    Select Case m_AuthRsp.ErrCode
                                        Case ErrorCode.NotAuthorized
                                            m_ConnectDelayms = HOURLY_CHECK
                                        Case ErrorCode.InvalidActivationKey
                                            m_ConnectDelayms = DAILY_CHECK
                                        Case ErrorCode.DatabaseError
                                            m_ConnectDelayms = ERR_DELAY
                                        Case ErrorCode.ServerFault
                                            m_ConnectDelayms = ERR_DELAY
                                        Case ErrorCode.InvalidStationNumber
                                    End Select
                                    TimeBetween = Stopwatch.StartNew
                                Else
                                    ' Success marks the link up and signals m_DoPost, so the first
                                    ' connected pass posts station status straight away.
                                    IsAuth = True
                                    AppLogger.LogMsg(LogLevel.DBG, "Setting m_DoPost = True.")
                                    m_DoPost.Set()
                                    AppLogger.LogMsg(LogLevel.DBG, "Calling RaiseEvent.")
                                    RaiseEvent ConnectionStatusChanged(Me, True)
                                End If 'm_AuthRsp.IsError
                            End If 'm_AuthRsp Is Nothing 
                        End If
                        ' While offline, up to 26 queued observations per pass move into the
                        ' on-disk store, keeping room in the bounded queue.
                        If Not m_LocalQue.IsEmpty Then
                            AppLogger.LogMsg(LogLevel.DBG, "Station is up.  Flusing Queue")
                            flush_LocalQue(25)
                        End If
                    Else

                        ' Posts status only when requested; the event is reset first so a request
                        ' made during the post is kept for the next pass.
                        If m_DoPost.WaitOne(0, False) Then
                            m_DoPost.Reset()
                            PostStationStatus()
                        End If

                        ' While the store holds records, local observations are moved into it as
                        ' well, so new observations wait behind stored ones.
                        If Not m_ObsStore.IsEmpty Then
                            flush_LocalQue(25)

                            ' cleared receives the store position from GetLastRecord and is handed
                            ' to RemoveRecord to delete that same record.
                            Dim cleared As Integer = 0
                            Dim oneObs As Observation = Nothing
                            Dim rsp As CoreResponse = Nothing
                            ' At most 26 attempts per pass, counted even when Peek fails, so
                            ' the loop returns to the wait handles. The store position moves
                            ' once the service has answered, also when it refuses the item; one
                            ' that did not reach it (not connected or authorized, or no reply)
                            ' is retried on a later pass.
                            While Not m_ObsStore.IsEmpty AndAlso (ic <= 25)
                                ic = ic + 1
                                If m_ObsStore.GetLastRecord(cleared, oneObs) Then
                                    DoDeactivate(oneObs, rsp)
                                    If (rsp IsNot Nothing) AndAlso (rsp.ErrCode <> ErrorCode.NotAuthorized) AndAlso (rsp.ErrCode <> ErrorCode.ServerFault) Then
                                        m_ObsStore.RemoveRecord(cleared)
                                    End If
                                End If
                            End While

                        End If

                        ' Observations are sent straight from the queue only once the store is
                        ' empty.
                        If m_ObsStore.IsEmpty Then

                            ' The queue gets its own budget of at most 26 attempts per pass.
                            ic = 0
                            While Not m_LocalQue.IsEmpty AndAlso (ic <= 25)
                                ic = ic + 1
                                Dim rsp As CoreResponse = Nothing
                                ' Peek first and Dequeue once the service has answered, also
                                ' with a refusal, so only an observation that did not reach it
                                ' stays at the head and is retried.
                                DoDeactivate(m_LocalQue.Peek, rsp)
                                If (rsp IsNot Nothing) AndAlso (rsp.ErrCode <> ErrorCode.NotAuthorized) AndAlso (rsp.ErrCode <> ErrorCode.ServerFault) Then
                                    m_LocalQue.Dequeue()
                                End If
                            End While

                        End If

                        ' From the first connected pass on, each wait lasts 15 s unless a handle
                        ' is signalled sooner.
                        le = USE_DELAY

                    End If 'Is Authorized

                    ' WaitTimeout: nothing was signalled for le ms, so status is posted as a
                    ' keep-alive.
                    If System.Threading.WaitHandle.WaitAny(h, le, False) = System.Threading.WaitHandle.WaitTimeout AndAlso IsConnected() Then
                        PostStationStatus()
                    End If
                End If 'm_ShutdownEvent.WaitOne()
            Catch ex As Exception
                ' Any exception in a pass is logged and the loop goes on, since DoExit changes
                ' only on shutdown.
                AppLogger.LogMsg(LogLevel.FTL, "CoreClientControl Exception [{0}]", ex)
            End Try

        Loop Until DoExit

        ' On exit the client logs off if still connected and is closed.
        ResetClient()
    End Sub

    ''' <summary>
    ''' Moves observations from the queue into the store and returns how many were moved. The test i
    ''' &lt;= IterMax allows IterMax + 1 items, so 25 moves up to 26, and fewer when the queue
    ''' empties first.
    ''' </summary>
    Private Function flush_LocalQue(ByVal IterMax As Integer) As Integer
        Dim i As Integer = 0

        While (Not m_LocalQue.IsEmpty) AndAlso (i <= IterMax)
            i = i + 1
            m_ObsStore.Store(m_LocalQue.Dequeue)
        End While
        Return i
    End Function

    ''' <summary>
    ''' Sends one observation with the shared-client wrapper pattern. The offline reply is
    ''' NotAuthorized and a fault gives ServerFault, the two codes the worker treats as not
    ''' delivered. The reply is recorded through SetError, and exceptions reset the client without
    ''' being logged.
    ''' </summary>
    Private Function DoDeactivate(ByVal Obs As Observation, ByRef Reply As CoreResponse) As Boolean

        Reply = Nothing
        Try
            If IsConnected() Then
                SyncLock m_CoreClient
                    Reply = m_CoreClient.LogObservation(m_AuthToken, Obs)
                    If (Reply.ErrCode = ErrorCode.NotAuthorized AndAlso DoAuthenticate()) Then
                        Reply = m_CoreClient.LogObservation(m_AuthToken, Obs)
                    End If
                End SyncLock
            Else
                Reply = New CoreResponse(ErrorCode.NotAuthorized, "Not Authorized")
            End If
        Catch ex As Exception
            ResetClient()
        End Try

        If Reply Is Nothing Then Reply = New CoreResponse(ErrorCode.ServerFault, "Error communicating with server")
        SetError(Reply)
        Return Not (Reply.IsError)
    End Function

    ''' <summary>
    ''' Reads m_AuthRsp under m_AuthLock so it never sees the reply while DoAuthenticate is swapping
    ''' it. It says nothing about the channel, which IsConnected checks separately.
    ''' </summary>
    Private Function IsAuthorized() As Boolean
        SyncLock m_AuthLock
            Return (Not m_AuthRsp Is Nothing AndAlso Not m_AuthRsp.IsError())
        End SyncLock
    End Function

    ''' <summary>
    ''' Copies the code and message shown by LastErrorCode and LastErrorMessage; the last write wins
    ''' across all threads.
    ''' </summary>
    Private Sub SetError(ByVal Msg As CoreMessage)
        m_LastErrorCode = Msg.ErrCode
        m_LastErrorMessage = Msg.ErrMsg
    End Sub

    ''' <summary>
    ''' Reports True whenever a client object exists, whatever its channel state.
    ''' </summary>
    Private Function IsComLinkUp() As Boolean
        Try
            If Not m_CoreClient Is Nothing Then
                AppLogger.LogMsg(LogLevel.DBG, "ComLink is up")
                Return True
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "IsComLinkUp Exception thrown: {0}", ex.Message & vbCrLf & ex.ToString)
            ResetClient()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' A channel that is not faulted is closed gracefully, with a log-off first when it is still
    ''' opened and authorized. A faulted channel is aborted, and any failure along the way also
    ''' aborts. The reference and token are cleared in every case, but m_AuthRsp is kept.
    ''' </summary>
    Private Sub ResetClient()
        Try
            If m_CoreClient IsNot Nothing Then
                If m_CoreClient.State <> CommunicationState.Faulted Then
                    If IsConnected() Then m_CoreClient.StationLogOff(m_AuthToken)
                    m_CoreClient.Close()
                Else
                    m_CoreClient.Abort()
                End If
            End If
        Catch
            m_CoreClient.Abort()
        Finally
            ' Clearing the reference makes IsConnected false, so the worker sees the station
            ' offline, sets m_ReConnect and rebuilds the client on the following pass.
            m_CoreClient = Nothing
        End Try
        m_AuthToken = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when the service accepted the AppID. The wrapper retries and the worker call it
    ''' under the client lock; it then takes m_AuthLock, which IsAuthorized also uses.
    ''' </summary>
    Private Function DoAuthenticate() As Boolean
        Dim RetVal As Boolean = False

        Try
            SyncLock m_AuthLock
                ' The previous code is kept only to decide whether AuthenticationChanged needs
                ' raising.
                Dim auth As ErrorCode = m_AuthRsp.ErrCode
                ' The Unknown placeholder is in place while the call runs, so if
                ' AuthenticateStation throws, the earlier reply no longer counts as the current
                ' one.
                m_AuthRsp = New CoreAuthResponse(ErrorCode.Unknown, "")
                AppLogger.LogMsg(LogLevel.DBG, "Attempting to authenticate with {0}:{1}", m_CoreClient.Endpoint.Address.ToString(), m_AppID)
                m_AuthRsp = m_CoreClient.AuthenticateStation(m_AppID)
                RetVal = Not (m_AuthRsp.IsError)
                ' The token is taken from every reply, failed ones included, so a failed attempt
                ' replaces a previously valid token.
                m_AuthToken = m_AuthRsp.AuthToken
                If auth <> m_AuthRsp.ErrCode Then
                    RaiseEvent AuthenticationChanged(Me, m_AuthRsp)
                End If
                SetError(m_AuthRsp)
                AppLogger.LogMsg(LogLevel.DBG, "Authentication complete.  IsError='{0}' msg='{1}'", m_AuthRsp.IsError.ToString, m_AuthRsp.ErrMsg)
            End SyncLock
        Catch ex As Exception
            ' Any failure, including a missing client, is recorded as NoResponse and asks the
            ' worker to rebuild the connection; the method then returns False.
            m_LastErrorCode = ErrorCode.NoResponse
            m_LastErrorMessage = ex.Message
            m_ReConnect.Set()
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Posts m_StationStatus only when authorized. A NotAuthorized reply triggers one
    ''' re-authentication and a second post whose reply is not checked. With no client, SyncLock on
    ''' Nothing throws, which lands in the Catch and requests a reconnect.
    ''' </summary>
    Private Sub PostStationStatus()
        Try
            SyncLock m_CoreClient
                If Me.IsAuthorized AndAlso (m_CoreClient.SetStationStatus(m_AuthToken, m_StationStatus).ErrCode = ErrorCode.NotAuthorized) AndAlso DoAuthenticate() Then
                    m_CoreClient.SetStationStatus(m_AuthToken, m_StationStatus)
                End If
            End SyncLock
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "Could not post Station Status info.")
            m_ReConnect.Set()
        End Try
    End Sub

    ''' <summary>
    ''' Signature of AuthenticationChanged; AuthRsp is the reply just received, error or success.
    ''' </summary>
    Public Delegate Sub AuthenticationChangedDelegate(sender As Object, AuthRsp As CoreAuthResponse)
    ''' <summary>
    ''' Signature of ConnectionStatusChanged; IsConnected is True only after a successful
    ''' authentication in the worker loop.
    ''' </summary>
    Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, IsConnected As Boolean)
    ''' <summary>
    ''' Signature of ItemShipped, carrying the shipped-item reply.
    ''' </summary>
    Public Delegate Sub ItemShippedDelegate(sender As Object, ShippedItem As ItemShippedResponse)

End Class
