Imports System.IO.Ports

Namespace Communications

    ''' <summary>
    ''' A ByteStreamIO over a serial (COM) port. The port is read on the receive thread with a
    ''' short timeout, because Mono's SerialPort never raises DataReceived.
    ''' </summary>
    Public Class SerialConnection
        Inherits ByteStreamIO

        ''' <summary>
        ''' Read timeout for the port; a read that gets no bytes returns after this long, so the
        ''' receive loop checks its stop flag at least this often.
        ''' </summary>
        Private Const READ_TIMEOUT_MS As Integer = 100

        Private mPort As SerialPort
        Private ReadOnly mPortName As String
        Private ReadOnly mParity As Parity
        Private ReadOnly mDataBits As Integer
        Private ReadOnly mStopBits As StopBits

        Public Sub New(ByVal PortName As String, ByVal BaudRate As Integer, Optional ByVal Parity As Parity = Parity.None, Optional ByVal DataBits As Integer = 8, Optional ByVal StopBits As StopBits = StopBits.One)
            mPortName = PortName
            ' Kept in the base field, so BaudRate reports it before the port is opened and Open
            ' uses it.
            mBaudRate = BaudRate
            mParity = Parity
            mDataBits = DataBits
            mStopBits = StopBits
        End Sub

        Public ReadOnly Property PortName As String
            Get
                Return mPortName
            End Get
        End Property

        Public Overrides ReadOnly Property IsConnected As Boolean
            Get
                Dim Port As SerialPort = mPort
                Return Port IsNot Nothing AndAlso Port.IsOpen
            End Get
        End Property

        Public Overrides Sub SetBaudRate(ByVal BaudRate As Integer)
            MyBase.SetBaudRate(BaudRate)
            ' The base stores the rate for the next Open; a port that is already open is also
            ' switched at once.
            If IsConnected Then mPort.BaudRate = BaudRate
        End Sub

        Protected Overrides Function Open() As Boolean
            ' A new SerialPort is built on every Open from the stored settings, so a rate set
            ' while closed takes effect here.
            mPort = New SerialPort(mPortName, mBaudRate, mParity, mDataBits, mStopBits) With {.Handshake = Handshake.None, .ReadTimeout = READ_TIMEOUT_MS}
            mPort.Open()
            Return mPort.IsOpen
        End Function

        Protected Overrides Sub Close()
            Dim Port As SerialPort = mPort
            If Port Is Nothing Then Return
            Try
                ' mPort stays set after closing; IsConnected turns False through IsOpen.
                ' Exceptions are swallowed because Disconnect and the receive loop may both close
                ' the same port.
                Port.Close()
            Catch ex As Exception
            End Try
        End Sub

        Protected Overrides Sub Write(ByVal Data() As Byte, ByVal Length As Integer)
            mPort.Write(Data, 0, Length)
        End Sub

        Protected Overrides Function Read(ByVal Buffer() As Byte) As Integer
            Try
                Return mPort.Read(Buffer, 0, Buffer.Length)
            Catch ex As TimeoutException
                ' A timeout only means no bytes came, so it maps to 0 and the receive loop keeps
                ' going; any other exception reaches RxLoop, which treats it as a lost link.
                Return 0
            End Try
        End Function

    End Class

End Namespace
