' Keeps a duplex CoreUIClient connected from a background loop, reconnecting after failures and
' raising ConnectionStatusChanged on changes. ThreadMain owns the lifecycle: OpenConnection
' subscribes, CloseConnection tears the client down, sets MyClient to Nothing and signals
' WaitTimerReset, and the loop answers that signal by building a fresh client on the shared
' InstanceContext. While connected the loop pings the service with GetVersion whenever its wait
' times out. The public wrappers call the service only when IsConnected and swallow exceptions.
Imports RenleTro
Imports System.ServiceModel
Imports RenleTro.Threading
Imports RenleTro.Logger

Public Class CoreUIClientControl
    Inherits ThreadManager

    Public Delegate Sub ConnectionStatusChangedDelegate(sender As Object, IsConnected As Boolean)

    Private ResponseString As String = "WSDualHttpBinding_ICoreUIService"
    ''' <summary>
    ''' Becomes the WaitAny timeout once connected, so an idle connection is pinged every 15000 ms.
    ''' </summary>
    Private Const CONNECT_WAIT_INTERVAL_FAST As Integer = 15000 '15 seconds
    Private Const CONNECT_WAIT_INTERVAL As Integer = 5000 '5 seconds
    ''' <summary>
    ''' 1 hour
    ''' </summary>
    ''' <remarks></remarks>
    Private Const VERSION_CHECK_INTERVAL As Integer = 3600000
    ''' <summary>
    ''' 1 day
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DBCLEANUP_INT As Integer = 86400000

    ''' <summary>
    ''' ThreadMain sets this to 1, so pacing of retries comes from the waits in the loop rather than
    ''' from this field.
    ''' </summary>
    Private ReconnectionInterval As Integer = CONNECT_WAIT_INTERVAL
    Private WaitTimerReset As New System.Threading.ManualResetEvent(False)
    Private reconnectnow As New System.Threading.ManualResetEvent(False)
    Private CoreVersionChanged As New System.Threading.ManualResetEvent(False)
    ''' <summary>
    ''' The same context, and so the same callback handler, is reused for every client the loop
    ''' rebuilds.
    ''' </summary>
    Private _WorkCTX As InstanceContext                                    'to only connect once and guarantee no sneaky duplicated connections
    Private ServerURI As Uri
    Private MyClient As CoreUIClient
    Private LineName As String
    Private StationMstr As StationMaster
    Private _LastError As ErrorCode = ErrorCode.Success
    Private _LastErrorMsg As String = ""
    Private LastDBConnectFail, LastConnectAttempt As Date
    Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate

    Public Overrides ReadOnly Property Name As String
        Get
            Return "Core UI Interface Proxy"
        End Get
    End Property

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return MyClient IsNot Nothing AndAlso MyClient.State = CommunicationState.Opened
        End Get
    End Property

    Public Sub New(ByVal EndPointName As String)
        Me.ResponseString = EndPointName
        Me._WorkCTX = New InstanceContext(New CoreUICallbackHandler())
        Me.MyClient = New CoreUIClient(Me._WorkCTX, ResponseString)
    End Sub

    Protected Sub Connect()

    End Sub

    ''' <summary>
    ''' Returns an empty list both when disconnected and when the call throws, so callers cannot
    ''' tell a failure from having no stations.
    ''' </summary>
    Public Function GetAllStations() As System.Collections.Generic.List(Of StationInfo)
        Try
            If IsConnected Then
                Return MyClient.GetAllStations()
            End If
        Catch ex As Exception

        End Try
        Return New List(Of StationInfo)
    End Function

    Public Sub UpdateStationList()
        Try
            If IsConnected Then
                MyClient.UpdateStationList()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Function GetServiceStatuses() As System.Collections.Generic.List(Of ServiceStatus)
        Try
            If IsConnected Then
                Return MyClient.GetServiceStatuses()
            End If
        Catch ex As Exception

        End Try
        ' Unlike GetAllStations, this returns Nothing on failure, so callers must check for it.
        Return Nothing
    End Function

    Protected Overrides Sub ThreadMain()
        LastDBConnectFail = Date.Now
        LastConnectAttempt = Date.Now.Subtract(New TimeSpan(0, 0, 10))

        With Me
            ' WaitAny reports the lowest signaled index; only a timeout is acted on, and shutdown
            ' is caught by the 100 ms poll on the next pass.
            Dim handlers() = New System.Threading.WaitHandle() {.CoreVersionChanged, .WaitTimerReset, Me.ShutdownEvent}
            Dim Stopping As Boolean, Connected As Boolean
            Dim WaitingTimeout As Integer = CONNECT_WAIT_INTERVAL         '5 second default wait timeout
            Dim waitTimer As New Stopwatch()
            Dim num As Integer
            ReconnectionInterval = 1
            waitTimer.Start()
            Do

                Try
                    If ShutdownEvent.WaitOne(100, False) Then
                        Stopping = True
                    Else

                        ' CloseConnection sets this every time, including after a failed
                        ' Subscribe; a closed or aborted client cannot be reopened, so a new one
                        ' is built.
                        If (.WaitTimerReset.WaitOne(0, False)) Then
                            'server changed relink back to server
                            .CloseConnection()
                            .WaitTimerReset.Reset()
                            RaiseEvent ConnectionStatusChanged(Me, False)
                            MyClient = New CoreUIClient(_WorkCTX, ResponseString)
                            waitTimer = Stopwatch.StartNew
                        End If

                        If Not IsConnected Then
                            If Connected Then
                                waitTimer = Stopwatch.StartNew
                                RaiseEvent ConnectionStatusChanged(Me, False)
                                Connected = False
                            End If

                            ' Example: a failed Subscribe sets WaitTimerReset, so WaitAny returns
                            ' at once and the next pass rebuilds the client; the next attempt
                            ' normally follows the WaitAny timeout, about 5000 ms plus the 100 ms
                            ' poll while never connected.
                            If waitTimer.ElapsedMilliseconds > ReconnectionInterval Then
                                waitTimer.Reset()
                                If Not OpenConnection() Then
                                    waitTimer = Stopwatch.StartNew
                                Else
                                    Connected = True
                                    RaiseEvent ConnectionStatusChanged(Me, True)
                                End If
                            End If
                        Else
                            ' The timeout stays at 15000 ms from here on, even after a later
                            ' disconnect.
                            WaitingTimeout = CONNECT_WAIT_INTERVAL_FAST
                        End If


                        num = System.Threading.WaitHandle.WaitAny(handlers, WaitingTimeout, False)
                        If num = System.Threading.WaitHandle.WaitTimeout Then
                            ' A failing ping throws into the catch below; if it faults the
                            ' channel, IsConnected is false on the next pass.
                            If Me.IsConnected Then MyClient.GetVersion()
                        End If

                    End If

                Catch ex As Exception
                    AppLogger.LogMsg(LogLevel.Error, "Error Main-{0}", ex)
                End Try
            Loop Until Stopping

            CloseConnection()
        End With
    End Sub

    Private Function OpenConnection() As Boolean
        Try
            MyClient.Subscribe()
            Return True
        Catch ex As Exception
            CloseConnection()
        End Try
        Return False
    End Function

    Private Sub CloseConnection()
        Try
            If MyClient IsNot Nothing Then
                ' A faulted client cannot be closed, so it is aborted; Unsubscribe is attempted
                ' only while Opened.
                If Not MyClient.State = CommunicationState.Faulted Then
                    If IsConnected Then MyClient.Unsubscribe()
                    MyClient.Close()
                Else
                    MyClient.Abort()
                End If
            End If
        Catch ex As Exception
            MyClient.Abort()
        Finally
            ' MyClient is always Nothing afterwards, so ThreadMain must rebuild it before
            ' IsConnected can be true again.
            MyClient = Nothing
        End Try
        Me.WaitTimerReset.Set()

    End Sub

End Class
