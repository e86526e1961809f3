Imports System.Threading

Namespace Communications

    ''' <summary>
    ''' A two-way byte link to a device (serial port, TCP socket, FTDI USB). Connect opens the
    ''' link and starts a receive thread that raises DataRx for every block of bytes that
    ''' arrives; Send writes bytes out. Connect and Send report failure by their result rather
    ''' than by throwing, so a caller can try again.
    ''' </summary>
    Public MustInherit Class ByteStreamIO
        Implements IDisposable

        Public Delegate Sub DataRxEventHandler(ByVal Sender As ByteStreamIO, ByVal Data() As Byte, ByVal Length As Integer)

        ''' <summary>
        ''' Raised on the receive thread; only the first Length bytes of Data are valid, and the
        ''' array is reused for the next block.
        ''' </summary>
        Public Event DataRx As DataRxEventHandler

        Protected mBaudRate As Integer
        Private mRxThread As Thread
        Private mStopRx As Boolean

#Region "Link-specific members"
        Public MustOverride ReadOnly Property IsConnected As Boolean

        ''' <summary>Opens the link; False (or an exception) when it could not be opened.</summary>
        Protected MustOverride Function Open() As Boolean

        ''' <summary>Closes the link; called more than once without harm.</summary>
        Protected MustOverride Sub Close()

        Protected MustOverride Sub Write(ByVal Data() As Byte, ByVal Length As Integer)

        ''' <summary>
        ''' Waits briefly for bytes: the count read into Buffer, 0 when none came, -1 when the
        ''' link has been closed by the other end.
        ''' </summary>
        Protected MustOverride Function Read(ByVal Buffer() As Byte) As Integer
#End Region

        ''' <summary>The line rate; links without one report the rate they were given.</summary>
        Public Overridable ReadOnly Property BaudRate As Integer
            Get
                Return mBaudRate
            End Get
        End Property

        ''' <summary>Changes the local line rate of an open link.</summary>
        Public Overridable Sub SetBaudRate(ByVal BaudRate As Integer)
            mBaudRate = BaudRate
        End Sub

        Public Function Connect() As Boolean
            If IsConnected Then Return True
            Try
                If Not Open() Then
                    Close()
                    Return False
                End If
            Catch ex As Exception
                Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0}.Connect failed: {1}", Me.GetType().Name, ex.Message)
                Close()
                Return False
            End Try
            mStopRx = False
            mRxThread = New Thread(AddressOf RxLoop) With {.Name = Me.GetType().Name & " Rx", .IsBackground = True}
            mRxThread.Start()
            Return True
        End Function

        Public Sub Disconnect()
            mStopRx = True
            Close()
            Dim RxThread As Thread = mRxThread
            If RxThread IsNot Nothing AndAlso RxThread IsNot Thread.CurrentThread Then RxThread.Join(1000)
            mRxThread = Nothing
        End Sub

        ''' <summary>Writes the first Length bytes of Data; False when the link is down or the write failed.</summary>
        Public Function Send(ByVal Data() As Byte, ByVal Length As Integer) As Boolean
            If Not IsConnected Then Return False
            Try
                Write(Data, Length)
                Return True
            Catch ex As Exception
                Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0}.Send failed: {1}", Me.GetType().Name, ex.Message)
                Return False
            End Try
        End Function

        Private Sub RxLoop()
            Dim Buffer(4095) As Byte
            Do Until mStopRx
                Dim Count As Integer
                Try
                    Count = Read(Buffer)
                Catch ex As Exception
                    If mStopRx Then Exit Do
                    Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0} receive failed: {1}", Me.GetType().Name, ex.Message)
                    Count = -1
                End Try
                If Count < 0 Then
                    ' The link is gone: close it so IsConnected reports it.
                    Close()
                    Exit Do
                End If
                If Count > 0 Then
                    Try
                        RaiseEvent DataRx(Me, Buffer, Count)
                    Catch ex As Exception
                        Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "{0} DataRx handler failed: {1}", Me.GetType().Name, ex.ToString())
                    End Try
                End If
            Loop
        End Sub

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Disconnect()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
