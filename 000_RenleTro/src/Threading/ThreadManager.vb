Imports System.Threading

Namespace Threading

    ''' <summary>
    ''' Base of the background controls: runs ThreadMain on its own thread and asks it to stop
    ''' through ShutdownEvent.
    ''' </summary>
    Public MustInherit Class ThreadManager
        Private mThread As Thread
        Private ReadOnly mShutdownEvent As New ManualResetEvent(False)

        ''' <summary>The worker thread's name.</summary>
        Public MustOverride ReadOnly Property Name As String

        ''' <summary>The worker's body; it returns once ShutdownEvent is set.</summary>
        Protected MustOverride Sub ThreadMain()

        ''' <summary>Set when the worker is asked to stop.</summary>
        Public ReadOnly Property ShutdownEvent As ManualResetEvent
            Get
                Return mShutdownEvent
            End Get
        End Property

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mThread IsNot Nothing AndAlso mThread.IsAlive
            End Get
        End Property

        ''' <summary>Starts the worker thread unless it is running already.</summary>
        Public Overridable Sub Start()
            If IsRunning Then Return
            mShutdownEvent.Reset()
            mThread = New Thread(AddressOf Run) With {.Name = Name, .IsBackground = True}
            mThread.Start()
        End Sub

        Private Sub Run()
            Try
                ThreadMain()
            Catch ex As ThreadAbortException
            Catch ex As Exception
                Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0} thread ended with an error: {1}", Name, ex.ToString())
            End Try
        End Sub

        ''' <summary>Asks the worker to stop without waiting for it.</summary>
        Public Overridable Sub Shutdown()
            mShutdownEvent.Set()
        End Sub

        ''' <summary>Asks the worker to stop and waits up to Timeout_ms; True once it has ended.</summary>
        Public Function ShutdownWithWait(ByVal Timeout_ms As Integer) As Boolean
            Shutdown()
            Return mThread Is Nothing OrElse mThread.Join(Timeout_ms)
        End Function
    End Class

End Namespace
