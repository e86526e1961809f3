' Stand-in for the serial and network ports of a ThingMagic reader: a pseudo-terminal and a localhost TCP port carrying the Mercury protocol.
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices

''' <summary>
''' The reader's serial port: the master side of a pseudo-terminal. The program opens the slave
''' (printed, and linked at a chosen path) as its serial port. Bytes sent while the slave is set to
''' another baud rate than the module's UART are garbage to the module and are dropped.
''' </summary>
Public Class PtyLink
    Implements IDisposable

#Region "libc"
    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public Fd As Integer
        Public Events As Short
        Public REvents As Short
    End Structure

    Private Declare Function posix_openpt Lib "libc" (ByVal Flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal Fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal Fd As Integer) As Integer
    Private Declare Function ptsname Lib "libc" (ByVal Fd As Integer) As IntPtr
    Private Declare Ansi Function open Lib "libc" (ByVal Path As String, ByVal Flags As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal Fd As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal Fd As Integer, ByVal Buffer() As Byte, ByVal Count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal Fd As Integer, ByVal Buffer() As Byte, ByVal Count As IntPtr) As IntPtr
    Private Declare Function poll Lib "libc" (ByRef Fds As PollFd, ByVal Count As UInteger, ByVal Timeout As Integer) As Integer
    Private Declare Function tcgetattr Lib "libc" (ByVal Fd As Integer, ByVal Termios() As Byte) As Integer
    Private Declare Function tcsetattr Lib "libc" (ByVal Fd As Integer, ByVal Actions As Integer, ByVal Termios() As Byte) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal Termios() As Byte)
    Private Declare Function cfgetospeed Lib "libc" (ByVal Termios() As Byte) As UInteger
    Private Declare Ansi Function unlink Lib "libc" (ByVal LinkPath As String) As Integer
    Private Declare Ansi Function symlink Lib "libc" (ByVal Target As String, ByVal LinkPath As String) As Integer

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const POLLIN As Short = 1
    ''' <summary>Linux speed_t codes -> baud</summary>
    Private Shared ReadOnly SPEEDS As New Dictionary(Of UInteger, Integer) From {
        {13, 9600}, {14, 19200}, {15, 38400}, {4097, 57600}, {4098, 115200}, {4099, 230400}, {4100, 460800}}
#End Region

    Private ReadOnly mReader As MercuryReader
    Private ReadOnly mMaster As Integer
    Private ReadOnly mSlave As Integer
    Private ReadOnly mLinkPath As String
    Private ReadOnly mThread As Thread
    Private mStop As Boolean

    Public ReadOnly SlavePath As String

    ''' <summary>
    ''' Open the pseudo-terminal, link its slave at LinkPath (an existing link there is replaced)
    ''' and start serving the reader on it.
    ''' </summary>
    Public Sub New(ByVal Reader As MercuryReader, ByVal LinkPath As String)
        mReader = Reader
        mMaster = posix_openpt(O_RDWR Or O_NOCTTY)
        If mMaster < 0 OrElse grantpt(mMaster) <> 0 OrElse unlockpt(mMaster) <> 0 Then Throw New IOException("No pseudo-terminal could be opened")
        SlavePath = Marshal.PtrToStringAnsi(ptsname(mMaster))
        ' The slave is kept open here so the master never sees a hang-up while the program has its
        ' port closed; raw mode until the program sets its own line settings.
        mSlave = open(SlavePath, O_RDWR Or O_NOCTTY)
        Dim Termios(255) As Byte
        tcgetattr(mSlave, Termios)
        cfmakeraw(Termios)
        tcsetattr(mSlave, 0, Termios)
        If Not String.IsNullOrEmpty(LinkPath) Then
            mLinkPath = Path.GetFullPath(LinkPath)
            unlink(mLinkPath)
            If symlink(SlavePath, mLinkPath) <> 0 Then Throw New IOException("Cannot link " & mLinkPath)
        End If
        mThread = New Thread(AddressOf Serve) With {.IsBackground = True, .Name = "pty " & SlavePath}
        mThread.Start()
    End Sub

    ''' <summary>
    ''' The baud rate the program has set on its side of the line, or 0 if not a known rate.
    ''' </summary>
    Private Function LineBaudRate() As Integer
        Dim Termios(255) As Byte
        Dim Baud As Integer = 0
        If tcgetattr(mSlave, Termios) = 0 Then SPEEDS.TryGetValue(cfgetospeed(Termios), Baud)
        Return Baud
    End Function

    Private Sub Serve()
        Dim Rx As New List(Of Byte)
        Dim Buffer(1023) As Byte
        Do Until mStop
            Dim p As New PollFd With {.Fd = mMaster, .Events = POLLIN}
            If poll(p, 1, 200) <= 0 OrElse (p.REvents And POLLIN) = 0 Then Continue Do
            Dim Count As Integer = read(mMaster, Buffer, CType(Buffer.Length, IntPtr)).ToInt32()
            If Count <= 0 Then Thread.Sleep(50) : Continue Do
            Dim Baud As Integer = LineBaudRate()
            If Baud <> 0 AndAlso Baud <> mReader.BaudRate Then Rx.Clear() : Continue Do
            Rx.AddRange(Buffer.Take(Count))
            For Each Frame As Byte() In mReader.Receive(Rx)
                write(mMaster, Frame, CType(Frame.Length, IntPtr))
            Next
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mStop = True
        mThread.Join()
        close(mSlave)
        close(mMaster)
        If mLinkPath IsNot Nothing Then unlink(mLinkPath)
    End Sub

End Class

''' <summary>
''' The reader's network port: a TCP listener on localhost; each connection carries the same
''' frames as the serial line.
''' </summary>
Public Class TcpLink
    Implements IDisposable

    Private ReadOnly mReader As MercuryReader
    Private ReadOnly mListener As TcpListener
    Private ReadOnly mClients As New List(Of TcpClient)

    ''' <summary>
    ''' Listen on 127.0.0.1 at Port (0: any free port, see the Port property).
    ''' </summary>
    Public Sub New(ByVal Reader As MercuryReader, ByVal Port As Integer)
        mReader = Reader
        mListener = New TcpListener(IPAddress.Loopback, Port)
        mListener.Start()
        Dim t As New Thread(AddressOf Accept) With {.IsBackground = True, .Name = "tcp accept"}
        t.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return DirectCast(mListener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Private Sub Accept()
        Try
            Do
                Dim Client As TcpClient = mListener.AcceptTcpClient()
                SyncLock mClients
                    mClients.Add(Client)
                End SyncLock
                Dim t As New Thread(Sub() Serve(Client)) With {.IsBackground = True, .Name = "tcp client"}
                t.Start()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Private Sub Serve(ByVal Client As TcpClient)
        Dim Rx As New List(Of Byte)
        Dim Buffer(1023) As Byte
        Try
            Using Client
                Dim Stream As NetworkStream = Client.GetStream()
                Do
                    Dim Count As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                    If Count <= 0 Then Exit Do
                    Rx.AddRange(Buffer.Take(Count))
                    For Each Frame As Byte() In mReader.Receive(Rx)
                        Stream.Write(Frame, 0, Frame.Length)
                    Next
                Loop
            End Using
        Catch ex As Exception
            ' The connection was closed.
        End Try
        SyncLock mClients
            mClients.Remove(Client)
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mListener.Stop()
        SyncLock mClients
            For Each Client As TcpClient In mClients
                Client.Close()
            Next
        End SyncLock
    End Sub

End Class
