' Runs an RFID reader reached through MercuryComm on a worker thread that does all of the reader
' traffic. Public Start, Stop and ReadTag calls only enqueue CtrlEvents. ThreadMain drains the
' queue through ProcessQueuedEvent, which sets or resets the write, kill and poll
' ManualResetEvents. The WaitAny loop then repeats the matching write, kill or read until a stop,
' result or timeout event resets them. While the reader is disconnected, each pass tries to
' connect by walking a list of baud rates, and results go out through events raised on the worker
' thread.
Imports System.Threading
Imports RenleTro.Communications
Imports RenleTro.FTDI
Imports RenleTro.Logger
Imports RenleTro.RFID.EPCglobal.TDS
Imports RenleTro.RFID.ThingMagic
Imports RenleTro.RFID.ThingMagic.C1G2
Imports RenleTro.Threading
Imports RenleTro.Utility


Public Class MXeControl
    Inherits ThreadManager

    Protected Const MIN_WAKEUP_INTERVAL_MS As Integer = 10000
    Protected Const MAX_WAKEUP_INTERVAL_MS As Integer = 60000
    Protected Const DEFAULT_WAKEUP_INTERVAL_MS As Integer = 60000
    ''' <summary>
    ''' Timeout for the WaitAny in ThreadMain. When it passes with nothing signaled, the loop reads
    ''' the reader temperature as a liveness check.
    ''' </summary>
    Protected mWakeupInterval As Integer

    ''' <summary>
    ''' Default reader timeout in ms for ReadTag(), for the TID read before a write, and for the
    ''' write and kill commands.
    ''' </summary>
    Private Const DEFAULT_TIMEOUT_MS As Integer = 500

    ''' <summary>
    ''' Created on the first connect and reused after that. It is Nothing until then, which is why
    ''' IsConnected, Id and the power limits test it first.
    ''' </summary>
    Protected mMercuryComm As MercuryComm
    Protected mComPort As String
    Protected mSerialNumber As String
    Protected mAntenna As Antennas
    ''' <summary>
    ''' Filled by GetCurrentTemperature each time the wakeup interval passes with no activity.
    ''' </summary>
    Protected mTempDegreesC As Byte
    ''' <summary>
    ''' Sent to the reader in hundredths by SetReaderConfig, so 27.5 dBm becomes 2750 for both the
    ''' read and the write power.
    ''' </summary>
    Protected mTxPower_dBm As Double
    ''' <summary>
    ''' KillTag writes the array form into the reserved bank and then passes this UInt32 form to
    ''' C1G2KillTag, so the two constants must hold the same password.
    ''' </summary>
    Protected Const KILL_PASSWORD As UInt32 = &HDEADC0DEUI
    Protected Shared ReadOnly KILL_PASSWORD_ARRAY As UInt16() = {57005I, 49374I}   'KILL_PASSWORD as UInt16 (0xDEAD, 0xC0DE)

    Protected mGen2StartingQ As Byte
    Protected mGen2Session As C1G2.Session
    Protected mGen2Target As C1G2.Target
    ''' <summary>
    ''' EPC hex string taken from KillTagStart. KillTag compares it with the FullEPCHexString of the
    ''' single tag it reads.
    ''' </summary>
    Protected mTagToKill As String

    ''' <summary>
    ''' Callers, the timer callback and the worker itself all enqueue here, but only ThreadMain
    ''' dequeues. This keeps every state change on the worker thread.
    ''' </summary>
    Protected mEventQueue As BlockingQueue(Of CtrlEvent)
    Protected mCurrentState As CtrlState
    ''' <summary>
    ''' Set to False when a job starts, and back to True on connect, stop or timeout.
    ''' </summary>
    Protected mIsIdle As Boolean

    ''' <summary>
    ''' One-shot timer, armed with mProcessTimeOut_ms when a job starts and disarmed when it stops.
    ''' When it fires, ProcessTimeOutEvent queues a ProcessTimeout.
    ''' </summary>
    Protected mProcessTimeOutTimer As System.Threading.Timer
    ''' <summary>
    ''' Written on the caller's thread by the Start methods and read by the worker when it handles
    ''' the start. If two Start calls are queued before the worker runs, both jobs use the second
    ''' call's timeout.
    ''' </summary>
    Protected mProcessTimeOut_ms As Integer

    Protected mKillTagEvent As ManualResetEvent         'mKillTagEvent will be Set when a Gen2 KillTag is in process.  Individual inventory operations can therefore be terminated appropriately
    Protected mPollReaderEvent As ManualResetEvent      'mPollReaderEvent will be Set when the reader is polling (for a Gen2 inventory, Reset for Freescale read).  Otherwise it's Reset
    Protected mReadTagStopped As AutoResetEvent         'Set when mPollReaderEvent is reset after ReadTagStop event is processed.  Used by GetNewData
    ''' <summary>
    ''' Set by the worker after it handles KillTagStop. StopKillTagWithWait waits on it.
    ''' </summary>
    Protected mKillTagStopped As AutoResetEvent         'Set when mPollReaderEvent is reset after ReadTagStop event is processed.  Used by StopGen2Inventory
    ''' <summary>
    ''' Set by the worker after it handles WriteTagStop or ReWriteTagStop. StopWriteTagWithWait
    ''' waits on it.
    ''' </summary>
    Protected mWriteTagStopped As AutoResetEvent        'Set when mPollReaderEvent is reset after ReadTagStop event is processed.  Used by StopGen2Inventory

    ''' <summary>
    ''' Set by a write or rewrite start, and while it is set each WaitAny pass runs
    ''' WriteTagToMemoryBank. RaiseWriteDataResponse resets it on every outcome, so each start makes
    ''' a single write attempt.
    ''' </summary>
    Protected mWriteTagEvent As ManualResetEvent
    Protected Const ThreadSleep As Int32 = 250
    Protected mTagDataToWrite() As UInt16
    ''' <summary>
    ''' When it is not blank, the one tag found before a write must have exactly this TID hex
    ''' string, or the write is refused. A blank value lets any single verified tag be written.
    ''' </summary>
    Protected mTagTIDToWrite As String
    Protected mTagRewrite As Boolean
    Protected mTagWriteAttempts As Integer

    Public Delegate Sub ConnectionStatusChangedDelegate(IsConnected As Boolean)
    ''' <summary>
    ''' Raised after each read pass with only the tags whose TID data passed VerifySerializedTID.
    ''' The list may be empty, and it is still raised after a failed or thrown read.
    ''' </summary>
    Public Delegate Sub RFIDTagsReadDelegate(sender As MXeControl, TagList As List(Of C1G2.RFIDTag))
    Public Delegate Sub StatusChangeDelegate(sender As MXeControl, Status As CtrlState)
    ''' <summary>
    ''' DataWritten comes from the tag object read before the write, not from a re-read. It is
    ''' Nothing when no single tag was identified.
    ''' </summary>
    Public Delegate Sub WriteDataResponseDelegate(sender As MXeControl, Status As Boolean, DataWritten As EPCEncoding, FailedMsg As String)
    ''' <summary>
    ''' TagKilled is the tag's full EPC on success and Nothing on failure. FailedMsg is the text
    ''' KillTag produced.
    ''' </summary>
    Public Delegate Sub KillTagResponseDelegate(sender As MXeControl, TagKilled As UInt16(), Status As Boolean, FailedMsg As String)
    ''' <summary>
    ''' Raised on the worker thread when a started job's timer runs out before the job is stopped.
    ''' </summary>
    Public Delegate Sub RFIDProcessTimeoutDelegate(sender As MXeControl)
    Public Delegate Sub ReaderInformationChangeDelegate(sender As MXeControl, ReaderInfo As ReaderInformation)

    Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
    Public Event RFIDTagsRead As RFIDTagsReadDelegate
    Public Event StatusChange As StatusChangeDelegate
    Public Event WriteDataResponse As WriteDataResponseDelegate
    Public Event KillTagResponse As KillTagResponseDelegate
    Public Event RFIDProcessTimeout As RFIDProcessTimeoutDelegate
    Public Event ReaderInformationChange As ReaderInformationChangeDelegate

    ''' <summary>
    ''' Tried in this order by both open functions. The first rate at which MercuryComm reports a
    ''' connection is kept.
    ''' </summary>
    Protected BaudRateList As List(Of Integer)

#Region "Properties"

    ''' <summary>
    ''' Setting ComPort clears SerialNumber, and setting SerialNumber clears ComPort. Connect tries
    ''' SerialNumber first, so clearing it here is what lets a new port take effect on the next
    ''' connect.
    ''' </summary>
    Public Property ComPort As String
        Get
            Return Me.mComPort
        End Get
        Set(value As String)
            mComPort = value
            mSerialNumber = Nothing
        End Set
    End Property
    Public Property SerialNumber As String
        Get
            Return Me.mSerialNumber
        End Get
        Set(value As String)
            mSerialNumber = value
            mComPort = Nothing
        End Set
    End Property

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return Me.mMercuryComm IsNot Nothing AndAlso Me.mMercuryComm.IsConnected
        End Get
    End Property

    Public ReadOnly Property IsIdle As Boolean
        Get
            Return Me.mIsIdle
        End Get
    End Property

    ''' <summary>
    ''' The stored value reaches the reader only at the next SetReaderConfig, which runs at connect
    ''' and at the start of each read, write or kill job.
    ''' </summary>
    Public Property TxPower As Double
        Get
            Return Me.mTxPower_dBm
        End Get
        Set(value As Double)
            ' Before the reader is connected its limits are unknown: the value is kept as given.
            If Me.mMercuryComm Is Nothing Then
            ElseIf value < Me.MinTxPower_dBm Then
                value = Me.MinTxPower_dBm
            ElseIf value > Me.MaxTxPower_dBm Then
                value = Me.MaxTxPower_dBm
            End If
            Me.mTxPower_dBm = value
        End Set
    End Property

    ''' <summary>
    ''' Used for both arguments of SetSingleTagAntennaPort, and applied at the next SetReaderConfig.
    ''' </summary>
    Public Property Antenna As Antennas
        Get
            Return Me.mAntenna
        End Get
        Set(value As Antennas)
            Me.mAntenna = value
        End Set
    End Property

    ''' <summary>
    ''' Sent to the reader as a byte by SetReaderConfig at connect and at each job start.
    ''' </summary>
    Public Property Gen2Session As C1G2.Session
        Get
            Return Me.mGen2Session
        End Get
        Set(value As C1G2.Session)
            Me.mGen2Session = value
        End Set
    End Property

    ''' <summary>
    ''' Sent as the Gen2 Target setting by SetReaderConfig at connect and at each job start.
    ''' </summary>
    Public Property Gen2Target As C1G2.Target
        Get
            Return Me.mGen2Target
        End Get
        Set(value As C1G2.Target)
            Me.mGen2Target = value
        End Set
    End Property

    ''' <summary>
    ''' Values above 15 are ignored without error and the previous value is kept. For example,
    ''' assigning 20 leaves the constructor's 1 in place.
    ''' </summary>
    Public Property Gen2StartingQ As Byte
        Get
            Return Me.mGen2StartingQ
        End Get
        Set(value As Byte)
            If value >= 0 AndAlso value <= 15 Then
                Me.mGen2StartingQ = value
            End If
        End Set
    End Property

    Public Property TagTIDToWrite As String
        Get
            Return Me.mTagTIDToWrite
        End Get
        Set(value As String)
            Me.mTagTIDToWrite = value
        End Set
    End Property

    Public Overrides ReadOnly Property Name As String
        Get
            Return "ThingMagic Reader"
        End Get
    End Property

    ''' <summary>
    ''' The serial number the reader reports. It is Nothing before the first connect attempt creates
    ''' MercuryComm.
    ''' </summary>
    Public ReadOnly Property Id As String
        Get
            Return If(Me.mMercuryComm Is Nothing, Nothing, Me.mMercuryComm.ReaderSerialNumber)
        End Get
    End Property

    ''' <summary>
    ''' Joins SerialNumber and Id with "^". Either part may be Nothing, which VB string
    ''' concatenation treats as empty, so the key can begin or end with "^".
    ''' </summary>
    Public ReadOnly Property ActivationKey As String
        Get
            Return Me.SerialNumber + "^" + Me.Id
        End Get
    End Property

    ''' <summary>
    ''' Returns 0.0 until MercuryComm exists, which is why the TxPower setter skips clamping in that
    ''' case.
    ''' </summary>
    Public ReadOnly Property MaxTxPower_dBm As Double
        Get
            Return If(Me.mMercuryComm Is Nothing, 0.0, Me.mMercuryComm.MaxTxPower_dBm)
        End Get
    End Property

    Public ReadOnly Property MinTxPower_dBm As Double
        Get
            Return If(Me.mMercuryComm Is Nothing, 0.0, Me.mMercuryComm.MinTxPower_dBm)
        End Get
    End Property

#End Region

#Region "Creators"

    ''' <summary>
    ''' A reader on the serial port ComPort (for example "COM9" or "/dev/pts/3"). The worker
    ''' thread connects it after Start and reconnects it while it is disconnected.
    ''' </summary>
    Public Sub New(ByVal ComPort As String)
        Me.mComPort = ComPort
        Me.mWakeupInterval = DEFAULT_WAKEUP_INTERVAL_MS
        Me.mAntenna = Antennas.Antenna1
        Me.mGen2Session = C1G2.Session.S0
        Me.mGen2Target = C1G2.Target.A
        Me.mGen2StartingQ = 1
        Me.mCurrentState = CtrlState.Stopped
        ' Bounded queue holding up to 100 pending control events.
        Me.mEventQueue = New BlockingQueue(Of CtrlEvent)(100)
        ' All of these handles start unsignaled, so the worker does nothing but connect and run
        ' liveness checks until a job is started.
        Me.mKillTagEvent = New ManualResetEvent(False)
        Me.mPollReaderEvent = New ManualResetEvent(False)
        Me.mWriteTagEvent = New ManualResetEvent(False)
        Me.mReadTagStopped = New AutoResetEvent(False)
        Me.mKillTagStopped = New AutoResetEvent(False)
        Me.mWriteTagStopped = New AutoResetEvent(False)
        ' Created disarmed, with an infinite due time and period. ProcessQueuedEvent arms it for
        ' each job.
        Me.mProcessTimeOutTimer = New System.Threading.Timer(AddressOf ProcessTimeOutEvent, Nothing, Timeout.Infinite, Timeout.Infinite)
        ' The reader's usual rate first, then the others it can be left at.
        Me.BaudRateList = New List(Of Integer) From {BaudRates.Baud_115200, BaudRates.Baud_9600, BaudRates.Baud_57600, BaudRates.Baud_38400, BaudRates.Baud_19200, BaudRates.Baud_230400, BaudRates.Baud_460800}
    End Sub

#End Region

#Region "Commands"

    ''' <summary>
    ''' Holds one tag sighting. Its constructors fill only EPCTag, Antenna, RSSI and SerializedTID;
    ''' the other public fields keep their defaults until a caller sets them.
    ''' </summary>
    Public Class TagActivity

#Region "Properties"

        Public EPCTag As EPCEncoding

        Public Antenna As Integer
        Public RSSI As SByte

        Public SerializedTID As List(Of UInt16)
        Public ReadOnly Property SerializedTIDString As String
            Get
                ' Nothing for a missing or empty list. Otherwise the TID words are joined by
                ' AsString with a comma.
                Return If(Me.SerializedTID Is Nothing OrElse Me.SerializedTID.Count = 0, Nothing, Me.SerializedTID.ToArray.AsString(","))
            End Get
        End Property

        Public ReadCount As Integer
        Public Frequency As UInt32
        Public TimeStamp As UInt32
        Public Phase As UInt16
        Public ProtocolID As Byte
        Public TagDataLength As UInt16
        Public TagData() As UInt16
        Public GPIO As Byte
        Public Gen2TagAccessStatus As AccessStatus
        Public Gen2AccessDataError As C1G2.ErrorCodes
        Public Gen2WriteResult As C1G2.WriteResult
        Public Gen2Handle As UInt16

#End Region

#Region "Creators"

        Public Sub New(ByVal Tag As EPCMemory, ByVal Ant As Integer, ByVal RSSI As SByte)
            Me.EPCTag = EPCEncodingFactory.Create(Tag)
            Me.Antenna = Ant
            Me.RSSI = RSSI
        End Sub

        ''' <summary>
        ''' Copies the caller's TID list, so later changes to that list do not change this object. A
        ''' Nothing list leaves SerializedTID as Nothing.
        ''' </summary>
        Public Sub New(ByVal Tag As EPCMemory, ByVal Ant As Integer, ByVal RSSI As SByte, ByVal SerializedTID As List(Of UInt16))
            Me.New(Tag, Ant, RSSI)
            If SerializedTID IsNot Nothing Then
                Me.SerializedTID = New List(Of UInt16)
                Me.SerializedTID.AddRange(SerializedTID)
            End If
        End Sub

#End Region

#Region "Public functions"

        ''' <summary>
        ''' A CrLf is added only when a TID is present. An exception while formatting falls back to
        ''' the same text used for a missing EPC.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim TIDStr As String

            Try
                Dim Str As String = ""
                If Me.EPCTag IsNot Nothing Then
                    Str = String.Format("Tag: {0}, Ant: {1}, RSSI: {2}", Me.EPCTag.ToString, Me.Antenna, Me.RSSI)
                    If Me.SerializedTID IsNot Nothing Then
                        TIDStr = Me.SerializedTID.ToArray.AsString(",")
                        Str = Str + ", TID: " + TIDStr + vbCrLf
                    End If
                Else
                    Str = "Unrecognized Tag type"
                End If
                Return Str

            Catch ex As Exception
                Return "Unrecognized Tag type"
            End Try

        End Function

#End Region

    End Class

#End Region

#Region "Enums"

    ''' <summary>
    ''' Start, stop and ReadTag ids come from public calls. TagWritten, TagWriteFailed, TagKilled
    ''' and TagKillFailed are queued by the worker after an attempt, and ProcessTimeout is queued by
    ''' the timer callback.
    ''' </summary>
    Public Enum CtrlEventId
        ReadTagStart
        ReadTagStop
        ReadTag
        TagRead
        WriteTagStart
        WriteTagStop
        ReWriteTagStart
        ReWriteTagStop
        TagWritten
        TagWriteFailed
        KillTagStart
        KillTagStop
        TagKilled
        TagKillFailed
        ProcessTimeout
        GetReaderStatus
    End Enum

    ''' <summary>
    ''' Reported to listeners through StatusChange, mostly by way of SetState, which raises it only
    ''' when the state actually changes.
    ''' </summary>
    Public Enum CtrlState
        Idle
        Initializing
        ReadingTag
        WritingTag
        Gen2Inventory
        Gen2AutoInventory
        GetReaderStatus
        KillingTag
        Stopped
        Faulted
    End Enum

#End Region

#Region "Control"
    ''' <summary>
    ''' Data depends on EventId. It is a UInt16 timeout for ReadTag, a UInt16 array for write
    ''' starts, an EPC string for KillTagStart, and an EPC array or a failure message for results.
    ''' </summary>
    Public Class CtrlEvent
#Region "Properties"

        Public EventId As CtrlEventId
        Public Data As Object

#End Region

#Region "Creators"

        Public Sub New(ByVal EventId As CtrlEventId)
            Me.New(EventId, Nothing)
        End Sub

        Public Sub New(ByVal EventId As CtrlEventId, ByVal Data As Object)
            Me.EventId = EventId
            Me.Data = Data
        End Sub

#End Region

#Region "Public"

        Public Overrides Function ToString() As String
            Dim Str As String = Me.EventId.ToString
            If Me.Data IsNot Nothing Then
                Str = Str + ", " + Me.Data.ToString
            End If
            Return Str
        End Function

#End Region
    End Class

#End Region

#Region "Public functions"

    ''' <summary>
    ''' One read of the field using DEFAULT_TIMEOUT_MS, which converts to the UInt16 overload as
    ''' 500.
    ''' </summary>
    Public Sub ReadTag()
        Call Me.ReadTag(DEFAULT_TIMEOUT_MS)
    End Sub

    ''' <summary>
    ''' The timeout is boxed as a UInt16 because ProcessQueuedEvent unboxes it with DirectCast to
    ''' UInt16, and any other boxed type would throw there.
    ''' </summary>
    Public Sub ReadTag(Timeout_ms As UInt16)
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReadTag, Timeout_ms))
    End Sub

    ''' <summary>
    ''' Starts continuous polling. It stops on StopReadTag or when TimeOut_ms passes;
    ''' Timeout.Infinite (-1) means no timeout, and 0 times out at once.
    ''' </summary>
    Public Sub StartReadTag(ByVal TimeOut_ms As Integer)
        mProcessTimeOut_ms = TimeOut_ms
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReadTagStart))
    End Sub

    ''' <summary>
    ''' Returns True only if the worker handled the stop within Timeout_ms. Because the handle is
    ''' auto-reset, a signal left by an earlier StopReadTag that nobody waited for satisfies this
    ''' wait at once.
    ''' </summary>
    Public Function StopReadTagWithWait(Optional ByVal Timeout_ms As Integer = 1500) As Boolean
        Dim Result As Boolean = False
        Me.StopReadTag()
        If Me.mReadTagStopped.WaitOne(Timeout_ms, False) Then
            Result = True
        Else
            AppLogger.LogMsgUncond(LogLevel.Warning, "Timed out waiting for read tag to be stopped")
        End If
        Return Result
    End Function

    Public Sub StopReadTag()
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReadTagStop))
    End Sub

    ''' <summary>
    ''' The array reference itself is queued, not a copy, so changing it before the worker starts
    ''' the write changes what gets written.
    ''' </summary>
    Public Sub StartWriteTag(ByVal TimeOut_ms As Integer, ByVal TagData As UInt16())
        mProcessTimeOut_ms = TimeOut_ms
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.WriteTagStart, TagData))
    End Sub

    ''' <summary>
    ''' Takes the same path as StartWriteTag, with a different event id.
    ''' </summary>
    Public Sub StartReWriteTag(ByVal TimeOut_ms As Integer, ByVal TagData As UInt16())
        mProcessTimeOut_ms = TimeOut_ms
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReWriteTagStart, TagData))
    End Sub

    ''' <summary>
    ''' Same as StopReadTagWithWait, but it waits on the signal the worker gives after WriteTagStop.
    ''' </summary>
    Public Function StopWriteTagWithWait(Optional ByVal Timeout_ms As Integer = 1500) As Boolean
        Dim Result As Boolean = False
        Me.StopWriteTag()
        If Me.mWriteTagStopped.WaitOne(Timeout_ms, False) Then
            Result = True
        Else
            AppLogger.LogMsgUncond(LogLevel.Warning, "Timed out waiting for write tag to be stopped")
        End If
        Return Result
    End Function

    ''' <summary>
    ''' The worker also calls this itself after TagWritten or TagWriteFailed, so a caller's stop may
    ''' arrive after the job has already ended.
    ''' </summary>
    Public Sub StopWriteTag()
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.WriteTagStop))
    End Sub

    ''' <summary>
    ''' TagToKill must match the reader's FullEPCHexString for the tag character for character, or
    ''' the kill is refused.
    ''' </summary>
    Public Sub StartKillTag(ByVal TimeOut_ms As Integer, ByVal TagToKill As String)
        mProcessTimeOut_ms = TimeOut_ms
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.KillTagStart, TagToKill))
    End Sub

    ''' <summary>
    ''' Same as StopReadTagWithWait, but it waits on the signal the worker gives after KillTagStop.
    ''' </summary>
    Public Function StopKillTagWithWait(Optional ByVal Timeout_ms As Integer = 1500) As Boolean
        Dim Result As Boolean = False
        Me.StopKillTag()
        If Me.mKillTagStopped.WaitOne(Timeout_ms, False) Then
            Result = True
        Else
            AppLogger.LogMsgUncond(LogLevel.Warning, "Timed out waiting for kill tag to be stopped")
        End If
        Return Result
    End Function

    Public Sub StopKillTag()
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.KillTagStop))
    End Sub

#End Region

#Region "Overrides"

    ''' <summary>
    ''' Worker loop. Each pass checks for shutdown, connects if needed, drains the queue, then waits
    ''' for one unit of work. Everything that touches the reader runs here.
    ''' </summary>
    Protected Overrides Sub ThreadMain()

        If True Then
            ' The Select Case below depends on these positions. When several handles are signaled,
            ' WaitAny returns the lowest index, so shutdown comes before queued events, queued
            ' events before writing, writing before killing, and killing before polling.
            Dim WaitHandles() As WaitHandle = New WaitHandle() {ShutdownEvent, mEventQueue.WaitDequeue, mWriteTagEvent, mKillTagEvent, mPollReaderEvent}
            Dim Status As Int32 = -1
            Dim ShutdownThread As Boolean = False

            Do
                Try
                    ' Besides checking for shutdown, this wait adds up to 100 ms to every pass. A
                    ' polling pass therefore takes about 100 ms plus the 300 ms read timeout.
                    If Me.ShutdownEvent.WaitOne(100, False) Then
                        ShutdownThread = True
                        RaiseEvent StatusChange(Me, CtrlState.Stopped)
                        RaiseEvent ConnectionStatusChanged(False)
                        mWriteTagEvent.Reset()
                        mPollReaderEvent.Reset()
                        ' Continue Do jumps to the Loop Until test, which now ends the loop. The
                        ' kill event is not reset here.
                        Continue Do
                    End If

                    ' While disconnected, each pass makes one Connect attempt and skips both the
                    ' queue and the wait. Queued events stay pending until a connection succeeds.
                    If Not Me.IsConnected Then
                        Call Me.Connect()
                        GoTo ProcessWaitHandles
                    End If

                    ' The queue is drained completely before any work runs, so a start or stop
                    ' takes effect first. Events queued during processing, such as the KillTagStop
                    ' that TagKilled queues, are handled in the same drain.
                    Do Until Me.mEventQueue.IsEmpty
                        Call Me.ProcessQueuedEvent(Me.mEventQueue.Dequeue)
                    Loop

                    ' The write, kill and poll events are ManualResetEvents. Once set, they wake
                    ' this wait on every pass and their work repeats until something resets them.
                    ' WaitHandle.WaitTimeout is returned when nothing is signaled within
                    ' mWakeupInterval.
                    Status = WaitHandle.WaitAny(WaitHandles, Me.mWakeupInterval, False)
                    Select Case Status

                        Case 0 'ShutdownEvent
                            ' Goes back to the top, where the shutdown check sees the event and
                            ' ends the loop.
                            Continue Do
                        Case 1 'mEventQueue.WaitDequeue - Events are processed in the loop above
                            ' Only wakes the loop. The next pass drains the queue at the top.
                            Continue Do

                        Case 2 'mWriteTagEvent
                            Dim NewTagData As UInt16() = Nothing
                            Dim FailedMsg As String = Nothing
                            mTagWriteAttempts = 0
                            ' The outcome is reported inside WriteTagToMemoryBank through
                            ' RaiseWriteDataResponse, so the ByRef results are not used here.
                            Call Me.WriteTagToMemoryBank(Me.mTagDataToWrite, NewTagData, FailedMsg)
                            Continue Do
                        Case 3 'mKillTagEvent
                            Dim FailedMsg As String = Nothing
                            Dim TagKilled As UInt16() = Nothing
                            'mKillTagEvent is set when a Gen2 Kill Tag is in process.  Individual inventory operations can therefore be terminated appropriately
                            If Me.KillTag(Me.mTagToKill, TagKilled, FailedMsg) Then
                                Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagKilled, TagKilled))
                            Else
                                Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagKillFailed, FailedMsg))
                            End If
                            Continue Do

                        Case 4 'mPollReaderEvent
                            ' Each pass reads TID data with a 300 ms timeout and raises
                            ' RFIDTagsRead, and passes repeat until the poll event is reset.
                            Call Me.ReadTagMultipleWithData(6, 300)
                            AppLogger.LogMsg(LogLevel.Debug, "mPollReaderEvent - Occurs when read option all tags is pressed")
                            Continue Do
                        Case WaitHandle.WaitTimeout
                            ' With the default 60000 ms interval, a reader left idle is checked
                            ' once a minute. If the check fails, it is marked Faulted and
                            ' disconnected, so the next pass reconnects.
                            If Not Me.mMercuryComm.GetCurrentTemperature(Me.mTempDegreesC) Then
                                Me.SetState(CtrlState.Faulted)
                                Call Me.Disconnect()
                            End If
                    End Select

' Target of the GoTo after a connect attempt. Control falls out of the Try, and the loop runs
' again.
ProcessWaitHandles:

                Catch ex As Exception
                    ' The loop survives any exception. Job events that are already set stay set,
                    ' so their work runs again on the next pass.
                    Me.SetState(CtrlState.Faulted)
                    AppLogger.LogMsg(LogLevel.Exception, "Reading tag: {0}", ex.Message)
                End Try
            Loop Until ShutdownThread

            ' Reached only after shutdown. SetState raises Stopped again only if mCurrentState was
            ' not already Stopped.
            Call Me.Disconnect()
            Me.SetState(CtrlState.Stopped)

        End If
    End Sub

#End Region

#Region "Private methods"

    Private Sub ProcessQueuedEvent(ByVal CtrlEvt As CtrlEvent)

        If True Then

            Select Case CtrlEvt.EventId

                Case CtrlEventId.ReadTagStart
                    ' Settings are pushed before polling is enabled, so the first poll uses the
                    ' current power, antenna and Gen2 values. The result of the push is not
                    ' checked.
                    Call Me.SetReaderConfig()
                    Me.mPollReaderEvent.Set()
                    mIsIdle = False
                    Me.SetState(CtrlState.ReadingTag)
                    mProcessTimeOutTimer.Change(mProcessTimeOut_ms, Timeout.Infinite)

                Case (CtrlEventId.ReadTag)
                    Dim FirstOp As UInt16 = DirectCast(CtrlEvt.Data, UInt16)
                    ' A blocking one-time read. The worker is busy for up to the timeout, and
                    ' SetReaderConfig is not called, so the last settings pushed are used.
                    Call Me.ReadTagMultipleWithData(6, DirectCast(CtrlEvt.Data, UInt16))
                    ' The timer is armed with the same value after the read has finished.
                    ' ReadTag(500) reads for up to 500 ms, then returns to Idle about 500 ms later
                    ' through ProcessTimeout.
                    mProcessTimeOutTimer.Change(FirstOp, Timeout.Infinite)
                    mIsIdle = False
                    Me.SetState(CtrlState.ReadingTag)
                Case CtrlEventId.ReadTagStop
                    ' Timeout.Infinite for both due time and period stops the timer.
                    mProcessTimeOutTimer.Change(Timeout.Infinite, Timeout.Infinite)
                    Me.mPollReaderEvent.Reset()
                    Me.SetState(CtrlState.Idle)
                    mIsIdle = True
                    ' The waiter is signaled last, so StopReadTagWithWait returns only after
                    ' polling has been turned off.
                    Me.mReadTagStopped.Set()

                Case CtrlEventId.WriteTagStart, CtrlEventId.ReWriteTagStart
                    Me.mTagDataToWrite = CType(CtrlEvt.Data, UInt16())
                    ' True only for ReWriteTagStart. Apart from this flag, both start ids take the
                    ' same path.
                    Me.mTagRewrite = (CtrlEvt.EventId = CtrlEventId.ReWriteTagStart)
                    mIsIdle = False
                    RaiseEvent StatusChange(Me, CtrlState.WritingTag)
                    Call Me.SetReaderConfig()
                    ' Set after the settings are pushed, so the write pass that follows uses them.
                    Me.mWriteTagEvent.Set()
                    mProcessTimeOutTimer.Change(mProcessTimeOut_ms, Timeout.Infinite)

                Case CtrlEventId.TagWritten
                    ' WriteDataResponse has already been raised. This only queues the stop that
                    ' disarms the job and signals StopWriteTagWithWait.
                    Call Me.StopWriteTag()

                Case CtrlEventId.TagWriteFailed
                    Call Me.StopWriteTag()

                Case CtrlEventId.WriteTagStop, CtrlEventId.ReWriteTagStop
                    mProcessTimeOutTimer.Change(Timeout.Infinite, Timeout.Infinite)
                    Me.mWriteTagEvent.Reset()
                    ' WaitOne(0) tests the poll event without blocking. If read polling is still
                    ' on, the state goes back to ReadingTag instead of Idle.
                    If Not mPollReaderEvent.WaitOne(0, False) Then
                        mIsIdle = True
                        RaiseEvent StatusChange(Me, CtrlState.Idle)
                        Me.SetState(CtrlState.Idle)
                    Else
                        Me.SetState(CtrlState.ReadingTag)
                    End If
                    Me.mWriteTagStopped.Set()

                Case CtrlEventId.KillTagStart
                    Me.mTagToKill = DirectCast(CtrlEvt.Data, String)
                    mIsIdle = False
                    Me.SetState(CtrlState.KillingTag)
                    Call Me.SetReaderConfig()
                    Me.mKillTagEvent.Set()
                    mProcessTimeOutTimer.Change(mProcessTimeOut_ms, Timeout.Infinite)

                Case CtrlEventId.TagKilled
                    ' The stop is queued before the response is raised, and it is handled later in
                    ' the same drain.
                    Call Me.StopKillTag()
                    RaiseEvent KillTagResponse(Me, TryCast(CtrlEvt.Data, UInt16()), True, Nothing)

                Case CtrlEventId.TagKillFailed
                    Call Me.StopKillTag()
                    ' Data holds the FailedMsg string that KillTag returned.
                    RaiseEvent KillTagResponse(Me, Nothing, False, CtrlEvt.Data.ToString)

                Case CtrlEventId.KillTagStop
                    mProcessTimeOutTimer.Change(Timeout.Infinite, Timeout.Infinite)
                    Me.mKillTagEvent.Reset()
                    If Not mPollReaderEvent.WaitOne(0, False) Then
                        mIsIdle = True
                        Me.SetState(CtrlState.Idle)
                    Else
                        Me.SetState(CtrlState.ReadingTag)
                    End If
                    Me.mKillTagStopped.Set()

                Case CtrlEventId.ProcessTimeout
                    ' Only the poll event is reset here, and no stop waiter is signaled. Listeners
                    ' are told through RFIDProcessTimeout.
                    mIsIdle = True
                    mPollReaderEvent.Reset()
                    Me.SetState(CtrlState.Idle)
                    RaiseEvent RFIDProcessTimeout(Me)

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Raises StatusChange only on a real change. Repeated Faulted results from failing read passes
    ''' produce a single event.
    ''' </summary>
    Protected Sub SetState(ByVal NewState As CtrlState)
        If Me.mCurrentState <> NewState Then
            RaiseEvent StatusChange(Me, NewState)
        End If
        Me.mCurrentState = NewState
    End Sub

    Private Sub Connect()
        If True Then
            Dim Error_Code As String = Nothing
            ' Overwritten by the open functions with the rate that worked. It is read only after a
            ' successful open.
            Dim BaudRate As Integer = 9600
            ' A reader that keeps failing alternates between Initializing and Faulted on each
            ' retry, and both changes are raised.
            Call Me.SetState(CtrlState.Initializing)
            ' A USB serial number takes priority over a port name when both are set.
            If Not String.IsNullOrEmpty(Me.mSerialNumber) Then
                Error_Code = Me.OpenMyUSBComm(Me.mSerialNumber, BaudRate)      'Need to know what the baud rate was to set it to 115200 (which is highest for FTDI)
            ElseIf Not String.IsNullOrEmpty(Me.mComPort) Then
                Error_Code = Me.OpenMyComm(Me.mComPort, BaudRate)
            Else
                Error_Code = "No ComPort or SerialNumber specified for ComPort"
            End If
            If Not String.IsNullOrEmpty(Error_Code) Then
                Me.SetState(CtrlState.Faulted)
                ' One-second pause before ThreadMain's next connect attempt.
                Call System.Threading.Thread.Sleep(1000)
            Else

                If BaudRate <> 115200 Then
                    ' Moves a reader found at another rate to 115200, which is the first rate the
                    ' open functions try on a later connect.
                    Call Me.mMercuryComm.SetBaudRate(115200)
                End If
                If Me.InitReader Then
                    RaiseEvent ConnectionStatusChanged(True)
                    RaiseEvent ReaderInformationChange(Me, Me.mMercuryComm.ReaderInfo)
                    Call Me.SetState(CtrlState.Idle)
                    mIsIdle = True
                Else
                    ' A reader that opened but would not take its settings is closed again, and
                    ' the whole connect repeats on the next pass.
                    Me.Disconnect()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Reuses the existing MercuryComm after closing it. It tries each rate in BaudRateList order
    ''' and stops at the first one that connects. An empty port name leaves it disconnected and
    ''' returns the error text.
    ''' </summary>
    Private Function OpenMyComm(ByVal ComPort As String, ByRef BaudRate As Integer) As String

        If Me.mMercuryComm Is Nothing Then
            Me.mMercuryComm = New MercuryComm
        Else
            Call Me.mMercuryComm.Disconnect()
        End If

        If Not String.IsNullOrEmpty(ComPort) Then
            For Each Rate As Integer In Me.BaudRateList
                Call Me.mMercuryComm.Connect(ComPort, Rate)
                If Me.mMercuryComm.IsConnected Then
                    BaudRate = Rate
                    Exit For
                End If
            Next
        End If

        ' Listeners see True here as soon as the port opens, and again from Connect after
        ' InitReader succeeds.
        RaiseEvent ConnectionStatusChanged(Me.mMercuryComm.IsConnected)
        Return If(Me.mMercuryComm.IsConnected, Nothing, "Can not connect to communications port")
    End Function

    ''' <summary>
    ''' Same as OpenMyComm, but it opens the FTDI USB device with this serial number through a new
    ''' connection for each rate tried, at 8 data bits, no parity and 1 stop bit.
    ''' </summary>
    Private Function OpenMyUSBComm(ByVal SerialNumber As String, ByRef BaudRate As Integer) As String

        If Me.mMercuryComm Is Nothing Then
            Me.mMercuryComm = New MercuryComm
        Else
            Call Me.mMercuryComm.Disconnect()
        End If

        If Not String.IsNullOrEmpty(SerialNumber) Then

            For Each Rate As Integer In Me.BaudRateList
                Dim FTDIConn As New FTDIUSBConnection(SerialNumber, Rate, FTDI.Data_Bits.Eight, FTDI.Parity.None, FTDI.Stop_Bits.One)
                Call Me.mMercuryComm.Connect(CType(FTDIConn, ByteStreamIO))
                If Me.mMercuryComm.IsConnected Then
                    BaudRate = Rate
                    Exit For
                End If
            Next Rate
        End If

        RaiseEvent ConnectionStatusChanged(Me.mMercuryComm.IsConnected)
        Return If(Me.mMercuryComm.IsConnected, Nothing, "Can not connect to communications port")
    End Function

    ''' <summary>
    ''' Raises ConnectionStatusChanged(False) even when nothing was connected. The return value is
    ''' always 0.
    ''' </summary>
    Private Function Disconnect() As Integer
        If Me.mMercuryComm IsNot Nothing AndAlso Me.mMercuryComm.IsConnected Then
            Call Me.mMercuryComm.Disconnect()
        End If
        RaiseEvent ConnectionStatusChanged(False)

        Return 0
    End Function

    ''' <summary>
    ''' Applies the Gen2 protocol, region and reader settings in order. Each step runs only if the
    ''' previous one succeeded, and the first failure returns False.
    ''' </summary>
    Private Function InitReader() As Boolean
        If True Then
            Dim Status As Boolean = False
            Dim RegionCode As RegionCodes = RegionCodes.NA            'This default should be set by the Shell - In the constructor
            ' The return value is ignored. Whatever RegionCode holds afterward is used, and that
            ' stays NA unless this call changes it.
            Call Me.mMercuryComm.GetValidRegion(RegionCode)
            Status = Me.mMercuryComm.SetCurrentTagProtocol(ProtocolValue.Gen2)
            If Status Then Status = Me.mMercuryComm.SetCurrentRegion(RegionCode)
            If Status Then Status = Me.mMercuryComm.SetReaderConfiguration(ReaderConfigCode.PowerMode, CByte(1))
            If Status Then Status = Me.mMercuryComm.SetReaderConfiguration(ReaderConfigCode.N, CByte(0))
            If Status Then Status = Me.mMercuryComm.SetReaderConfiguration(ReaderConfigCode.M, CByte(1))
            If Status Then Status = Me.SetReaderConfig()
            Return Status
        End If
    End Function

    ''' <summary>
    ''' Stops at the first setting that fails and returns False. Only InitReader checks the result;
    ''' the job starts call it and ignore the result.
    ''' </summary>
    Private Function SetReaderConfig() As Boolean
        If True Then

            Dim Status As Boolean = False

            ' For example, 30 dBm is sent as 3000. The same value is used for read power on the
            ' next line.
            Status = Me.mMercuryComm.SetWriteTxPower(CUShort(Me.mTxPower_dBm * 100))
            If Status Then Status = Me.mMercuryComm.SetReadTxPower(CUShort(Me.mTxPower_dBm * 100))

            ' Select Single Antenna
            If Status Then Status = Me.mMercuryComm.SetSingleTagAntennaPort(Me.mAntenna, Me.mAntenna)

            'Configure Gen2 "SES" session
            If Status Then Status = Me.mMercuryComm.SetProtocolConfiguration(ProtocolValue.Gen2, Gen2ProtocolParameter.Session, Nothing, CByte(Me.mGen2Session))
            'Set Gen2 toggle target for A->B, then B->A
            If Status Then Status = Me.mMercuryComm.SetProtocolConfiguration(ProtocolValue.Gen2, Gen2ProtocolParameter.ToggleTarget, CByte(0), Nothing)
            'Set Gen2 target NOTE!!! Inventory only works when Target = A and Session - s0 or s1 - used as target
            If Status Then Status = Me.mMercuryComm.SetProtocolConfiguration(ProtocolValue.Gen2, Gen2ProtocolParameter.Target, CByte(1), CByte(Me.mGen2Target))
            'Set initial Q value
            If Status Then Status = Me.mMercuryComm.SetProtocolConfiguration(ProtocolValue.Gen2, Gen2ProtocolParameter.InitialQValue, Nothing, CByte(1))

            Return Status
        End If
    End Function

    ''' <summary>
    ''' Inventories the field without tag data and raises the full list, with no TID filtering.
    ''' </summary>
    Private Sub ReadTagMultiple(Optional ByVal Timeout_ms As UInt16 = 500)
        If True Then
            Dim TagCount As Byte
            Dim Tags As New List(Of RFIDTag)
            Dim AccumTagList As New List(Of RFIDTag)
            Dim Status As Boolean = False
            Dim THCode As Integer = 0
            Try

                Status = Me.mMercuryComm.ClearTagBuffer()          'Preemptive to be safe

                Status = Me.mMercuryComm.ReadTagMultiple(Timeout_ms, TagCount)
                If Status AndAlso TagCount > 0 Then
                    ' The buffer is read in batches until GetNumberTagsInBuffer reports none left.
                    ' Each batch is added to the accumulated list.
                    Do
                        Status = Me.mMercuryComm.GetTagsInBuffer(MetaDataFlags.None, Tags)
                        Status = Me.mMercuryComm.GetNumberTagsInBuffer(THCode)
                        AccumTagList.AddRange(Tags)
                    Loop Until THCode <= 0

                End If
                ' Status comes from the last reader call only. Faulted is set only when that call
                ' failed with a status other than Success.
                If Not Status AndAlso Me.mMercuryComm.LastStatusCode <> StatusCode.Success Then
                    Me.SetState(CtrlState.Faulted)
                End If
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Exception, "Reading tag: {0}", ex.Message)
                Call Me.SetState(CtrlState.Faulted)
            End Try

            RaiseEvent RFIDTagsRead(Me, AccumTagList)

        End If
    End Sub

    ''' <summary>
    ''' Reads TID data from tags in the field. Only tags whose TID passes VerifySerializedTID are
    ''' raised, and the event is raised even when the list is empty or an exception occurred.
    ''' </summary>
    Private Sub ReadTagMultipleWithData(ByVal Bank As Byte, ByVal Timeout_ms As UInt16)
        If True Then
            Dim TagList As New List(Of C1G2.RFIDTag)
            Dim TempTagList As New List(Of C1G2.RFIDTag)
            Dim dataCount As Byte = 0                                                                        'total bytes read
            Dim Status As Boolean = False
            Dim THCode As Integer = 0

            Try

                Status = Me.mMercuryComm.ClearTagBuffer()          'Preemptive to be safe
                'READ TID Memory
                Status = Me.mMercuryComm.ReadTagMultipleWithData(AntennaSelection.Single, C1G2.MemoryBank.TID, 0, Bank, Timeout_ms, dataCount)

                ' dataCount is filled by the reader call. Zero means nothing was read, and the
                ' buffer is not drained.
                If Status AndAlso dataCount > 0 Then
                    Do
                        Status = Me.mMercuryComm.GetTagsInBuffer(MetaDataFlags.AllData, TempTagList)
                        For Each Tag As C1G2.RFIDTag In TempTagList
                            If (Functions.VerifySerializedTID(Tag.TagData)) Then
                                TagList.Add(Tag)
                            End If
                        Next

                        Status = Me.mMercuryComm.GetNumberTagsInBuffer(THCode)
                        AppLogger.LogMsg(LogLevel.Debug, "Tags remaining in buffer: {0}", THCode.ToString)
                    Loop Until THCode <= 0
                End If
                ' NoTagToRead is treated as a normal empty field, so a poll with no tags present
                ' does not mark the reader Faulted.
                If Not Status AndAlso Me.mMercuryComm.LastStatusCode <> StatusCode.Success AndAlso Me.mMercuryComm.LastStatusCode <> StatusCode.NoTagToRead Then
                    Me.SetState(CtrlState.Faulted)
                End If
            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Exception, "Reading tag with data: {0}", ex.Message)
                Call Me.SetState(CtrlState.Faulted)
            End Try

            RaiseEvent RFIDTagsRead(Me, TagList)

        End If
    End Sub

    ''' <summary>
    ''' Same read as the Sub overload, but it returns the filtered list through TagList instead of
    ''' raising RFIDTagsRead. TagList is always a new list, even on failure, and the return value is
    ''' the status of the last reader call.
    ''' </summary>
    Private Function ReadTagMultipleWithData(ByVal Bank As Byte, ByVal Timeout_ms As UInt16, ByRef TagList As List(Of C1G2.RFIDTag)) As Boolean
        TagList = New List(Of C1G2.RFIDTag)
        Dim TempTagList As New List(Of C1G2.RFIDTag)
        Dim dataCount As Byte = 0                                                                        'total bytes read
        Dim Status As Boolean = False
        Dim THCode As Integer = 0

        Try

            Status = Me.mMercuryComm.ClearTagBuffer()          'Preemptive to be safe
            'READ TID Memory

            Status = Me.mMercuryComm.ReadTagMultipleWithData(AntennaSelection.Single, C1G2.MemoryBank.TID, 0, Bank, Timeout_ms, dataCount)

            If Status AndAlso dataCount > 0 Then
                Do
                    Status = Me.mMercuryComm.GetTagsInBuffer(MetaDataFlags.UserData, TempTagList)

                    For Each Tag As C1G2.RFIDTag In TempTagList
                        If (Functions.VerifySerializedTID(Tag.TagData)) Then
                            TagList.Add(Tag)
                        End If
                    Next

                    Status = Me.mMercuryComm.GetNumberTagsInBuffer(THCode)

                Loop Until THCode <= 0
            End If
            If Not Status AndAlso Me.mMercuryComm.LastStatusCode <> StatusCode.Success AndAlso Me.mMercuryComm.LastStatusCode <> StatusCode.NoTagToRead Then
                Me.SetState(CtrlState.Faulted)
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Exception, "Reading tag with data: {0}", ex.Message)
            Call Me.SetState(CtrlState.Faulted)
        End Try

        Return Status

    End Function

    'Reads and verifies a valid TID, then writes the new tag data
    Private Function WriteTagToMemoryBank(ByVal TagData As UInt16(), ByRef NewTagData As UInt16(), ByRef FailedMsg As String) As Boolean

        Try
            Dim tagList As List(Of RFIDTag) = Nothing
            ' A Nothing TagData throws here, and the Catch reports that as a failed bank write.
            NewTagData = New UInt16(TagData.Length - 1) {}
            FailedMsg = Nothing

            Me.mMercuryComm.ClearTagBuffer()
            Dim dataCount As Byte
            Dim Status As Boolean = False

            Status = Me.ReadTagMultipleWithData(6, DEFAULT_TIMEOUT_MS, tagList)
            ' More than 255 verified tags would overflow the Byte and end in the Catch.
            dataCount = CType(tagList.Count, Byte)

            ' Each early exit raises WriteDataResponse through RaiseWriteDataResponse, which also
            ' ends the job.
            If tagList Is Nothing OrElse Not Status Then
                FailedMsg = "Can't read tag"                                'Tag not present
                Call Me.RaiseWriteDataResponse(False, Nothing, FailedMsg)
                Return False
            End If

            If dataCount = 0 Then
                FailedMsg = "No tags found"                                 'Tag not present
                Call Me.RaiseWriteDataResponse(False, Nothing, FailedMsg)
                Return False
            End If

            ' The write needs exactly one tag, because it is addressed by the TID just read.
            If dataCount > 1 Then
                FailedMsg = "Multiple tags found"
                Call Me.RaiseWriteDataResponse(False, Nothing, FailedMsg)
                Return False
            End If


            Dim currTag As RFIDTag = tagList(0)


            'We expect to pre-verify TIDs before getting to this function, reality is that we send a blank TID to write a TID
            'so there is no idea what tag will get written
            If Not String.IsNullOrWhiteSpace(Me.mTagTIDToWrite) AndAlso Me.mTagTIDToWrite <> currTag.TagDataHexString Then
                AppLogger.LogMsg(LogLevel.Warning, "Expected to verify saved TID - {0}, but got - {1}", Me.mTagTIDToWrite, currTag.TagDataHexString)
                FailedMsg = "Unexpected TID read from tag - " + Me.mTagTIDToWrite + ", Verified TID - " + currTag.TagDataHexString
                Call Me.RaiseWriteDataResponse(False, currTag, FailedMsg)
                Return False
            End If

            'Configure the new tag data to write into memory
            For x As Integer = 0 To TagData.Length - 1
                ' The data is copied into NewTagData, so the caller gets back its own array of
                ' what was written.
                NewTagData(x) = TagData(x)
            Next

            ' ThreadMain sets this to zero before each call, so the logged count is per call.
            Me.mTagWriteAttempts += 1
            AppLogger.LogMsg(LogLevel.Debug, "Write try " + Me.mTagWriteAttempts.ToString)

            'Write the new tag data to the EPC memory bank
            Dim selectCrit As New SelectFilter(SelectContents.SelectOnTID, False, False, 0, 96, currTag.TagDataBytes)
            ' Writes NewTagData into the EPC bank, starting at address 0.
            Status = Me.mMercuryComm.C1G2WriteMemoryBank(1, C1G2.MemoryBank.EPC, 0, selectCrit, NewTagData, DEFAULT_TIMEOUT_MS)


            If Not Status Then
                FailedMsg = "Couldn't perform bank write operation"
                Call Me.RaiseWriteDataResponse(False, currTag, FailedMsg)
                Return False
            End If

            Call Me.RaiseWriteDataResponse(True, currTag, "Data written to tag.")

            Return True

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Exception, "Writing tag: {0}", ex.Message)
            FailedMsg = "Couldn't perform bank write operation"
            Call Me.RaiseWriteDataResponse(False, Nothing, FailedMsg)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Every outcome of WriteTagToMemoryBank ends here. It raises the response, resets the write
    ''' event and disarms the timer so the attempt is not repeated, then queues a result id that
    ''' ProcessQueuedEvent turns into WriteTagStop.
    ''' </summary>
    Private Sub RaiseWriteDataResponse(ByVal status As Boolean, ByVal tag As C1G2.RFIDTag, ByVal msg As String)
        If True Then

            If (tag IsNot Nothing) Then
                RaiseEvent WriteDataResponse(Me, status, tag.EPCData, msg)
            Else
                RaiseEvent WriteDataResponse(Me, status, Nothing, msg)
            End If
            Me.mWriteTagEvent.Reset()
            mProcessTimeOutTimer.Change(Timeout.Infinite, Timeout.Infinite)

            If status Then
                Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagWritten, tag.EPCData))
            Else
                Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagWriteFailed, msg))
            End If

            ' Idle is set even while polling is on. The later WriteTagStop moves the state back to
            ' ReadingTag in that case.
            Call Me.SetState(CtrlState.Idle)

        End If
    End Sub

    ''' <summary>
    ''' Kills the single tag in the field if its EPC matches EPCToKillHexStr. The reader's tag count
    ''' and the buffer list must both show exactly one tag, and every failure returns False with a
    ''' message.
    ''' </summary>
    Private Function KillTag(ByVal EPCToKillHexStr As String, ByRef KilledTagEPC As UInt16(), ByRef FailedMsg As String) As Boolean
        Try

            Dim dataCount As Byte = 0
            Dim tagList As List(Of RFIDTag) = Nothing
            KilledTagEPC = Nothing
            FailedMsg = Nothing

            Me.mMercuryComm.ClearTagBuffer()

            'Read the tag so to identify it and find the appropriate ID to use for the kill options
            If Not Me.mMercuryComm.ReadTagMultiple(DEFAULT_TIMEOUT_MS, dataCount) Then
                FailedMsg = "Can't read tag"                                'Tag not present
                Return False
            End If

            If dataCount = 0 Then
                FailedMsg = "No tags found"                                 'Tag not present
                Return False

            End If

            If dataCount > 1 Then
                FailedMsg = "Multiple tags found"
                Return False
            End If

            If Not Me.mMercuryComm.GetTagsInBuffer(MetaDataFlags.None, tagList) Then
                FailedMsg = "Unable to retrieve tag list"
                Return False
            End If

            If tagList Is Nothing OrElse tagList.Count = 0 Then
                FailedMsg = "Tag list is empty"
                Return False
            End If

            If tagList.Count > 1 Then
                FailedMsg = "Multiple tags found"
                Return False
            End If

            Dim selectCrit As SelectFilter = Nothing
            Dim currTag As RFIDTag = tagList(0)
            If currTag.FullEPCHexString <> EPCToKillHexStr Then
                FailedMsg = "Invalid TIDToKill found"
                Return False
            End If

            ' Addresses the kill at the tag just read, by its EPC memory contents. Both the
            ' password write and the kill use this filter.
            selectCrit = New SelectFilter(SelectContents.SelectOnEPCMemory, False, False, 16, 144, currTag.FullEPCBytes)

            'It is necessary to write the kill password to the kill password memory before killing the tag
            If Not Me.mMercuryComm.C1G2WriteMemoryBank(0, C1G2.MemoryBank.Reserved, 0, selectCrit, KILL_PASSWORD_ARRAY, DEFAULT_TIMEOUT_MS) Then
                FailedMsg = "Couldn't perform Bank Write operation: failure-" & Me.mMercuryComm.LastStatusCode
                Return False
            End If

            If Not Me.mMercuryComm.C1G2KillTag(KILL_PASSWORD, selectCrit) Then
                FailedMsg = "Couldn't perform kill operation: failure-" & Me.mMercuryComm.LastStatusCode
                Return False
            End If

            KilledTagEPC = currTag.FullEPC
            Return True

        Catch ex As Exception
            ' The exception itself is not passed on; only this message is returned.
            FailedMsg = "Couldn't perform kill operation"
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Queries the reader's bootloader version. On success, listeners get the updated ReaderInfo;
    ''' on failure, the state becomes Faulted.
    ''' </summary>
    Private Sub GetBootLoaderVersion()
        If True Then

            If Not Me.mMercuryComm.GetBootLoaderVersion() Then
                Me.SetState(CtrlState.Faulted)
            Else
                RaiseEvent ReaderInformationChange(Me, Me.mMercuryComm.ReaderInfo)
            End If

        End If
    End Sub

#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Runs on a timer thread. It only queues an event, so the timeout is handled on the worker
    ''' thread like every other event.
    ''' </summary>
    Private Sub ProcessTimeOutEvent(ByVal s As Object)
        Call Me.mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ProcessTimeout))
    End Sub

#End Region

#Region "DetectReader"

    ''' <summary>
    ''' Shared probe that uses its own MercuryComm and never touches an instance. It opens ComPort
    ''' with Connect's default settings, reports whether that connected, and closes it; any
    ''' exception gives False.
    ''' </summary>
    Public Overloads Shared Function DetectReader(ByVal ComPort As String) As Boolean
        Dim Status As Boolean = False
        Dim Detector As MercuryComm = New MercuryComm
        Try
            Detector.Connect(ComPort)
            Status = Detector.IsConnected
            Call Detector.Disconnect()
            Detector = Nothing
        Catch ex As Exception
            Status = False
        End Try

        Return Status
    End Function

#End Region

End Class
